Imports System.Reflection

' Answers the modal dialogs that a job opens, from the test's own thread, as a user would:
' each message box, input box and folder dialog is noted as "title: text" and closed with OK,
' or with Cancel, where it has one, while Cancel is set. Mono's finalizer of a closed dialog lays
' out its owner on the finalizer thread and fails there, so answered dialogs are not finalized.
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Public Cancel As Boolean
    Public Input As String
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    Public Sub New()
        Ticker.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).ToList()
            Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Seen.Add(dialog.Text & ": " & If(text Is Nothing, "", CStr(text.GetValue(dialog))))
            For Each box In Controls(dialog).OfType(Of TextBox)()
                box.Text = Input
            Next
            Dim buttons = Controls(dialog).OfType(Of Button)().ToList()
            Dim answer = If(buttons.FirstOrDefault(Function(b) Cancel AndAlso b.Text = "Cancel"), buttons.First(Function(b) b.Text = "OK"))
            answer.PerformClick()
            GC.SuppressFinalize(dialog)
        Next
    End Sub

    Private Shared Function Controls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    ' Runs the form's events until done() holds, or fails after 20 seconds.
    Public Shared Sub WaitFor(done As Func(Of Boolean))
        Dim limit = DateTime.Now.AddSeconds(20)
        Do Until done()
            Assert.True(DateTime.Now < limit, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class
