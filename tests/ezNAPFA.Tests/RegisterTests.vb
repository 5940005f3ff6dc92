Imports ezNAPFA_Register

' The register program's form, against the service stand-in, whose licence check always refuses.
Public Class RegisterTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a fresh form and its own dialog
    ''' answerer.
    ''' </summary>
    Private ReadOnly form As New Form1()
    Private ReadOnly dialogs As New Dialogs()

    Public Sub New()
        Server()
        ' Deleting both files starts each test unregistered; File.Delete does nothing when a file
        ' is missing.
        File.Delete(Beside("SchoolCode.txt"))
        File.Delete(Beside("RegCode.txt"))
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogs.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Fills each of the five serial boxes with five characters, then the school code, then presses
    ''' Register.
    ''' </summary>
    Private Sub Key(code As String)
        For Each box In {form.txtOne, form.txtTwo, form.txtThree, form.txtFour, form.txtFive}
            box.Text = "ABCDE"
        Next
        form.txtCode.Text = code
        form.btnRegister.PerformClick()
    End Sub

    <Fact>
    Public Sub RegisterWritesSchoolCodeAndIsRefused()
        Key("S123")
        ' This outcome follows a call to EasyPFT_IsActivate, so the test pumps events until a
        ' dialog is noted.
        Dialogs.WaitFor(Function() dialogs.Seen.Any())
        Assert.Equal({"Register: Registration failed. Please, key in correct registration number."}, dialogs.Seen)
        ' The school code is written even though the licence is refused; RegCode.txt is not.
        Assert.Equal("S123", File.ReadAllText(Beside("SchoolCode.txt")).Trim())
        Assert.False(File.Exists(Beside("RegCode.txt")))
    End Sub

    <Fact>
    Public Sub WrongLengthsWriteNothing()
        ' S12 has three characters against S123's four; the length check refuses before any file
        ' is written.
        Key("S12")
        Assert.StartsWith("Register: Sorry, cannot register.", dialogs.Seen.Single())
        Assert.False(File.Exists(Beside("SchoolCode.txt")))
    End Sub

    <Fact>
    Public Sub FullSerialBoxMovesToNextBox()
        Dim boxes = {form.txtOne, form.txtTwo, form.txtThree, form.txtFour, form.txtFive, form.txtCode}
        For i = 0 To 4
            boxes(i).Text = "ABCDE"
            Assert.Same(boxes(i + 1), form.ActiveControl)
        Next
    End Sub
End Class
