Imports ClosedXML.Excel

Public Class ReportTests
    Private Const Header As String = "NAPFA Test Results" & vbCrLf &
        "No,Name,Student Code,Class,Gender,DOB,Attendance,Sit Up,Broad Jump,Sit and Reach,Pull Up,Shuttle Run,Run,Test Date,End" & vbCrLf

    <Fact>
    Public Sub ReportFillsDataSheetFromEveryResultFile()
        Dim desktop = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Directory.CreateDirectory(desktop)
        Dim form = OpenMainScreen()
        form.fbd.SelectedPath = NewFolder(
            "p4a.csv", Header & "1,""Tan, Ah Kow"",S001,P4A,M,14/03/2006,P,30,180,35,10,10.5,0930,14/3/2016,*END*" & vbCrLf,
            "p4b.csv", Header & "3,Ali bin Abu,S003,P4B,M,01/01/2006,P,25,170,30,8,11.2,1015,14/3/2016,*END*" & vbCrLf)
        Using dialogs As New Dialogs()
            form.bnGenerate.PerformClick()
            form.Dispose()
            Dim message = dialogs.Seen.Last()
            Assert.StartsWith("Generate Report: Report generated and saved at desktop as Report - ", message)
            Dim report = Path.Combine(desktop, message.Substring(message.IndexOf("Report - ")))
            Using book As New XLWorkbook(report)
                Dim sheet = book.Worksheet("Data")
                Assert.Equal({1.0, 3.0}, {5, 6}.Select(Function(r) sheet.Cell(r, 1).GetDouble()).OrderBy(Function(n) n))
                Dim row = sheet.Row({5, 6}.First(Function(r) sheet.Cell(r, 1).GetDouble() = 1)).RowNumber()
                Assert.Equal({"Tan, Ah Kow", "P4A", "M", "DOB", "10", "P", "30", "180", "35", "10", "105", "930"},
                    {2, 3, 4, 5, 6, 7, 8, 10, 12, 14, 17, 19}.Select(Function(c) sheet.Cell(row, c).Value.ToString()))
                Assert.Equal("#0\.0", sheet.Cell(row, 17).Style.NumberFormat.Format)
                Assert.Equal("#0\:00", sheet.Cell(row, 19).Style.NumberFormat.Format)
                Assert.Equal($"CalculateNAPFAPoint(F{row},D{row},G{row},H{row},TRUE,9)", sheet.Cell(row, 9).FormulaA1)
                Assert.Equal($"getRunType( TRUE, F{row})", sheet.Cell(row, 20).FormulaA1)
                Assert.Equal($"CalculateNAPFA_Award(F{row},G{row},I{row},K{row},M{row},P{row},R{row},U{row})", sheet.Cell(row, 23).FormulaA1)
            End Using
        End Using
    End Sub
End Class
