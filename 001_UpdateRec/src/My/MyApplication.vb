Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            ' UpdateRec opens fmLoad first, not the main screen fmezNAPFA.
            Me.MainForm = Global.UpdateRec.fmLoad
        End Sub
    End Class
End Namespace
