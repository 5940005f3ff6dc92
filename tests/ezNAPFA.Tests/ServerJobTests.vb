Imports UpdateRec
Imports UpdateRec.ServiceReference1

' The main screen's jobs that talk to the service, each starting with the service emptied by Delete.
Public Class ServerJobTests
    Implements IDisposable

    ''' <summary>
    ''' Every header field is quoted here; the result files that Download writes carry the same
    ''' header without quotes.
    ''' </summary>
    Private Const Header As String = """NAPFA Test Results""" & vbCrLf &
        """No"",""Name"",""Student Code"",""Class"",""Gender"",""DOB"",""Attendance"",""Sit Up"",""Broad Jump"",""Sit and Reach"",""Pull Up"",""Shuttle Run"",""Run"",""Test Date"",""End""" & vbCrLf
    ''' <summary>
    ''' Initializers run in declaration order: Server starts the host before the form exists, and
    ''' the dialog answerer comes last.
    ''' </summary>
    Private ReadOnly client As Service1Client = Server()
    Private ReadOnly form As fmezNAPFA = OpenMainScreen()
    Private ReadOnly dialogs As New Dialogs()

    Public Sub New()
        ' Delete's confirmation is answered OK, which empties the service; clearing Seen leaves
        ' only the test's own dialogs to assert on.
        form.bnDelete.PerformClick()
        dialogs.Seen.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogs.Dispose()
        form.Dispose()
    End Sub

    Private Function Codes() As String()
        ' Service1 ignores the argument and returns every held student.
        Return client.EasyPFT_GrabIt("ava|").Select(Function(s) s.studentcode).ToArray()
    End Function

    <Fact>
    Public Sub UploadIsRefusedByLicenceCheck()
        ' An invalid registration code makes Upload refuse before sending anything.
        File.WriteAllText(Beside("RegCode.txt"), "not a registration code")
        form.bnUpload.PerformClick()
        Assert.Equal({"Upload Failed: Invalid School Code"}, dialogs.Seen)
        Assert.Empty(Codes())
    End Sub

    <Fact>
    Public Sub DownloadWritesOneResultFilePerInputFile()
        ' Only S001 is on the server, while the input files list three students.
        client.EasyPFT_MassRegMultiple({Student("S001", "Tan, Ah Kow", "09:30.00")})
        Dim folder = NewFolder("testdate.txt", "14/03/2016",
            "p4a.csv", Header & "1,""Tan, Ah Kow"",S001,P4A,M,14/03/2006,,,,,,,,,*END*" & vbCrLf & "2,Lim Mei Ling,S002,P4A,F,02/04/2006,,,,,,,,,*END*" & vbCrLf,
            "p4b.csv", Header & "3,Ali bin Abu,S003,P4B,M,01/01/2006,,,,,,,,,*END*" & vbCrLf)
        form.fbd.SelectedPath = folder
        form.bnDownload.PerformClick()
        Assert.Equal("Downloaded: Downloaded 1 students", dialogs.Seen.First())
        Dim results = Directory.GetDirectories(folder).Single()
        Assert.Equal("Import Completed: Folder " & Path.GetFileName(results) & " created", dialogs.Seen.Last())
        Dim head = {"NAPFA Test Results", "No,Name,Student Code,Class,Gender,DOB,Attendance,Sit Up,Broad Jump,Sit and Reach,Pull Up,Shuttle Run,Run,Test Date,End"}
        ' S001 gets Student's defaults: 10.5 stays, run 09:30.00 becomes 0930 and date 14/03/2016
        ' becomes 14/3/2016; S002, not on the server, is marked A with empty results.
        Assert.Equal(head.Concat({"1,""Tan, Ah Kow"",S001,P4A,M,14/03/2006,P,30,180,35,10,10.5,0930,14/3/2016,*END*",
            "2,Lim Mei Ling,S002,P4A,F,02/04/2006,A,,,,,,,,*END*"}), File.ReadAllLines(Path.Combine(results, "p4a.csv")))
        ' Each input file gives a result file of the same name, even when none of its students
        ' were downloaded.
        Assert.Equal(head.Concat({"3,Ali bin Abu,S003,P4B,M,01/01/2006,A,,,,,,,,*END*"}), File.ReadAllLines(Path.Combine(results, "p4b.csv")))
    End Sub

    <Fact>
    Public Sub DownloadNeedsTestDate()
        client.EasyPFT_MassRegMultiple({Student("S001", "Tan Ah Kow")})
        Dim folder = NewFolder("p4a.csv", Header & "1,Tan Ah Kow,S001,P4A,M,14/03/2006,,,,,,,,,*END*" & vbCrLf)
        form.fbd.SelectedPath = folder
        form.bnDownload.PerformClick()
        Assert.Equal("Download Failed: Test date not found in this folder", dialogs.Seen.Last())
        ' Without testdate.txt nothing is written: the folder still holds only its input file.
        Assert.Equal({Path.Combine(folder, "p4a.csv")}, Directory.GetFiles(folder, "*", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Public Sub RfidUploadSendsRunTimes()
        client.EasyPFT_MassRegMultiple({Student("S001", "Tan Ah Kow"), Student("S002", "Lim Mei Ling"), Student("S003", "Ali bin Abu")})
        ' The run cells 930, 1030 and an empty one are sent as run times for the three held
        ' students.
        form.fbd.SelectedPath = NewFolder("p4a.csv", Header &
            "1,Tan Ah Kow,S001,P4A,M,14/03/2006,P,30,180,35,10,10.5,930,14/3/2016,*END*" & vbCrLf &
            "2,Lim Mei Ling,S002,P4A,F,02/04/2006,P,30,180,35,10,10.5,1030,14/3/2016,*END*" & vbCrLf &
            "3,Ali bin Abu,S003,P4A,M,01/01/2006,P,30,180,35,10,10.5,,14/3/2016,*END*" & vbCrLf)
        form.bnRFID.PerformClick()
        Assert.Equal("Upload Completed: 3 records uploaded", dialogs.Seen.Last())
        ' 930 and 1030 become 09:30.00 and 10:30.00, and S003's empty cell leaves its result at
        ' "-".
        Assert.Equal({"09:30.00", "10:30.00", "-"}, client.EasyPFT_GrabIt("ava|").Select(Function(s) s.NR_Rep))
    End Sub

    <Fact>
    Public Sub RfidUploadNeedsFolder()
        ' Cancel makes the dialog answerer cancel the folder dialog, so no folder is chosen.
        dialogs.Cancel = True
        form.bnRFID.PerformClick()
        Assert.Equal("ezNAPFA: You need to select a folder to proceed", dialogs.Seen.Last())
    End Sub

    <Fact>
    Public Sub DeleteEmptiesServerOnlyWhenConfirmed()
        client.EasyPFT_MassRegMultiple({Student("S001", "Tan Ah Kow")})
        ' Cancelling the confirmation must leave S001 on the server; answering OK then empties it.
        dialogs.Cancel = True
        form.bnDelete.PerformClick()
        Assert.StartsWith("Alert!: Deleting the records on the server is irrecoverable.", dialogs.Seen.Single())
        Assert.Equal({"S001"}, Codes())
        dialogs.Cancel = False
        form.bnDelete.PerformClick()
        Assert.Equal("Server:: Data deleted", dialogs.Seen.Last())
        Assert.Empty(Codes())
    End Sub
End Class
