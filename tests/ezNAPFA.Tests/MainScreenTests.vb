Imports System.Drawing
Imports System.Reflection
Imports UpdateRec

''' <summary>
''' Each test opens its own main screen, with school code S123, and disposes it at the end.
''' </summary>
Public Class MainScreenTests
    <Fact>
    Public Sub ShowsBuildNumberWithSchoolCode()
        Dim form = OpenMainScreen()
        Assert.Equal("Build No. " & Assembly.GetEntryAssembly().GetName().Version.ToString() & ".S123", form.lbBuild.Text)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub PointingAtButtonShowsItsInstruction()
        Dim form = OpenMainScreen()
        Assert.Equal("Point the mouse at a button to see what it does.", form.RTBInstruction.Text)
        ' OnMouseEnter is protected, so reflection raises it to act as pointing at the Delete
        ' button.
        GetType(Control).GetMethod("OnMouseEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.bnDelete, {EventArgs.Empty})
        Assert.StartsWith("Delete Data In Server", form.RTBInstruction.Text)
        Assert.Contains("This action is irrecoverable.", form.RTBInstruction.Text)
        Assert.Equal(Color.DarkGoldenrod, form.RTBInstruction.BackColor)
        form.Dispose()
    End Sub
End Class
