' Stand-in for Microsoft Excel, which is not to be had here: the class that
' CreateObject("Excel.Application") makes, with only the members that fmezNAPFA.bnGenerate_Click
' calls. The workbooks themselves are read and written by ClosedXML.
Imports System.Globalization
Imports ClosedXML.Excel

<System.Runtime.InteropServices.ProgId("Excel.Application")>
Public Class Application
    Public Property Visible As Boolean
    Public Property DisplayAlerts As Boolean = True
    Public ReadOnly Property Workbooks As New Workbooks

    ' The sheets of the workbook opened last, as Excel's active workbook.
    Public ReadOnly Property Worksheets(ByVal name As String) As Worksheet
        Get
            Return New Worksheet(Workbooks.Active.Book.Worksheet(name))
        End Get
    End Property

    Public Sub Quit()
        Workbooks.Close()
    End Sub
End Class

Public Class Workbooks
    Implements IEnumerable
    Private ReadOnly books As New List(Of Workbook)

    Friend ReadOnly Property Active As Workbook
        Get
            Return books(books.Count - 1)
        End Get
    End Property

    Public Function Open(ByVal filename As String) As Workbook
        books.Add(New Workbook(New XLWorkbook(filename)))
        Return Active
    End Function

    Public Sub Close()
        For Each wb In books
            wb.Book.Dispose()
        Next
        books.Clear()
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return books.ToArray().GetEnumerator()
    End Function
End Class

Public Class Workbook
    Friend ReadOnly Book As XLWorkbook

    Friend Sub New(ByVal book As XLWorkbook)
        Me.Book = book
    End Sub

    Public Sub Save()
        Book.Save()
    End Sub
End Class

Public Class Worksheet
    Private ReadOnly sheet As IXLWorksheet

    Friend Sub New(ByVal sheet As IXLWorksheet)
        Me.sheet = sheet
    End Sub

    Public ReadOnly Property Cells(ByVal row As Integer, ByVal column As Integer) As Range
        Get
            Return New Range(sheet.Cell(row, column))
        End Get
    End Property
End Class

Public Class Range
    Private ReadOnly cell As IXLCell

    Friend Sub New(ByVal cell As IXLCell)
        Me.cell = cell
    End Sub

    ' As in Excel, text that reads as a number is stored as that number.
    Public WriteOnly Property Value As Object
        Set(ByVal value As Object)
            Dim number As Double
            If TypeOf value Is String AndAlso Double.TryParse(CStr(value), NumberStyles.Float, CultureInfo.CurrentCulture, number) Then
                cell.Value = number
            Else
                cell.Value = XLCellValue.FromObject(value, CultureInfo.CurrentCulture)
            End If
        End Set
    End Property

    Public WriteOnly Property Formula As String
        Set(ByVal value As String)
            cell.FormulaA1 = value
        End Set
    End Property

    Public WriteOnly Property NumberFormat As String
        Set(ByVal value As String)
            cell.Style.NumberFormat.Format = value
        End Set
    End Property
End Class
