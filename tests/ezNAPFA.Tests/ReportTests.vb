Imports ClosedXML.Excel

Public Class ReportTests
    ''' <summary>
    ''' The header lines of a result file, without the quotes that Download's input files carry;
    ''' data rows follow it.
    ''' </summary>
    Private Const Header As String = "NAPFA Test Results" & vbCrLf &
        "No,Name,Student Code,Class,Gender,DOB,Attendance,Sit Up,Broad Jump,Sit and Reach,Pull Up,Shuttle Run,Run,Test Date,End" & vbCrLf

    <Fact>
    Public Sub ReportFillsDataSheetFromEveryResultFile()
        Dim form = OpenMainScreen()
        form.fbd.SelectedPath = NewFolder(
            "p4a.csv", Header & "1,""Tan, Ah Kow"",S001,P4A,M,14/03/2006,P,30,180,35,10,10.5,0930,14/3/2016,*END*" & vbCrLf,
            "p4b.csv", Header & "3,Ali bin Abu,S003,P4B,M,01/01/2006,P,25,170,30,8,11.2,1015,14/3/2016,*END*" & vbCrLf)
        Using book As New XLWorkbook(Generate(form))
            Dim sheet = book.Worksheet("Data")
            ' Rows 5 and 6 hold the two files' students in listing order, which can vary, so the
            ' No values are sorted before comparing.
            Assert.Equal({1.0, 3.0}, {5, 6}.Select(Function(r) sheet.Cell(r, 1).GetDouble()).OrderBy(Function(n) n))
            Dim row = sheet.Row({5, 6}.First(Function(r) sheet.Cell(r, 1).GetDouble() = 1)).RowNumber()
            ' The quoted name keeps its comma, and 10.5 and 0930 are stored as the numbers 105 and
            ' 930.
            Assert.Equal({"Tan, Ah Kow", "P4A", "M", "DOB", "10", "P", "30", "180", "35", "10", "105", "930"},
                {2, 3, 4, 5, 6, 7, 8, 10, 12, 14, 17, 19}.Select(Function(c) sheet.Cell(row, c).Value.ToString()))
            ' The escaped point is a literal, so 105 shows as 10.5; likewise 930 under #0\:00
            ' shows as 9:30.
            Assert.Equal("#0\.0", sheet.Cell(row, 17).Style.NumberFormat.Format)
            Assert.Equal("#0\:00", sheet.Cell(row, 19).Style.NumberFormat.Format)
            ' Only the formula text is compared; CalculateNAPFAPoint and the other functions are
            ' not evaluated here.
            Assert.Equal($"CalculateNAPFAPoint(F{row},D{row},G{row},H{row},TRUE,9)", sheet.Cell(row, 9).FormulaA1)
            Assert.Equal($"getRunType( TRUE, F{row})", sheet.Cell(row, 20).FormulaA1)
            Assert.Equal($"CalculateNAPFA_Award(F{row},G{row},I{row},K{row},M{row},P{row},R{row},U{row})", sheet.Cell(row, 23).FormulaA1)
        End Using
    End Sub

    <Fact>
    Public Sub ReportHoldsEachStudentOnceBesideFilesThatAreNotCsv()
        Dim form = OpenMainScreen()
        Dim folder = NewFolder("p4a.csv", Header & "1,Tan Ah Kow,S001,P4A,M,14/03/2006,P,30,180,35,10,10.5,0930,14/3/2016,*END*" & vbCrLf)
        ' Random names make the listing order unknown, so .txt files are added until one sorts
        ' after the CSV file.
        Do ' until a file that is not a CSV file comes after the CSV file in the folder's listing
            File.WriteAllText(Path.Combine(folder, Path.GetRandomFileName() & ".txt"), "notes")
        Loop Until New DirectoryInfo(folder).GetFiles().Last().Extension = ".txt"
        form.fbd.SelectedPath = folder
        Using book As New XLWorkbook(Generate(form))
            Assert.Equal(1.0, book.Worksheet("Data").Cell(5, 1).GetDouble())
            Assert.True(book.Worksheet("Data").Cell(6, 1).IsEmpty())
        End Using
    End Sub

    ' Presses Generate Report on the screen and returns the path of the report it saved.
    Private Function Generate(form As UpdateRec.fmezNAPFA) As String
        Dim desktop = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        ' The report is saved on the desktop, which may not exist on a test machine.
        Directory.CreateDirectory(desktop)
        Using dialogs As New Dialogs()
            form.bnGenerate.PerformClick()
            form.Dispose()
            Dim message = dialogs.Seen.Last()
            Assert.StartsWith("Generate Report: Report generated and saved at desktop as Report - ", message)
            ' The file name is cut from the message at "Report - ", so "... as Report - 1" gives
            ' the desktop path joined with "Report - 1".
            Return Path.Combine(desktop, message.Substring(message.IndexOf("Report - ")))
        End Using
    End Function
End Class
