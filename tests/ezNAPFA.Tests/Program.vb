Friend Class Program
    ' Mono 6.8 can abort at exit when the runner's last task starts the first timer of the
    ' process while it shuts down, so a timer is started before the run.
    Public Shared Function Main(args As String()) As Integer
        Threading.Tasks.Task.Delay(1).Wait()
        Return Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult()
    End Function
End Class
