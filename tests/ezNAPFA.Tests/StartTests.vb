Imports System.Diagnostics

' UpdateRec started as a user starts it, in a process of its own, as its licence check ends it.
Public Class StartTests
    ''' <summary>
    ''' Asks xdotool for visible windows whose whole name is title and returns their ids, or empty
    ''' when none is shown.
    ''' </summary>
    Private Shared Function Windows(title As String) As String
        Dim search = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --name ""^" & title & "$""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim found = search.StandardOutput.ReadToEnd()
        search.WaitForExit()
        Return found.Trim()
    End Function

    <Fact>
    Public Sub RefusedLicenceEndsBeforeMainScreen()
        Server()
        File.WriteAllText(Beside("RegCode.txt"), "not a registration code")
        File.WriteAllText(Beside("SchoolCode.txt"), "S123")
        ' Runs under mono in the test folder, so UpdateRec reads the two files written just above.
        Dim program = Process.Start(New ProcessStartInfo("mono", "UpdateRec.exe") With {.UseShellExecute = False, .WorkingDirectory = Beside("")})
        Try
            Dialogs.WaitFor(Function() Windows("Connection Error") <> "")
            ' While the refusal waits, no ezNAPFA window may be showing.
            Assert.Equal("", Windows("ezNAPFA"))
            ' Pressing Return closes the refusal, after which the program must exit within 20
            ' seconds.
            Process.Start("xdotool", "key Return").WaitForExit()
            Assert.True(program.WaitForExit(20000))
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub
End Class
