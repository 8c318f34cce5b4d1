''' <summary>
''' Runs xUnit's console runner, then leaves through libc's _exit: Mono was seen to abort now and then
''' on a timer the runner starts while the program shuts down.
''' </summary>
Module TestProgram
    <Runtime.InteropServices.DllImport("libc")>
    Private Sub _exit(ByVal status As Integer)
    End Sub

    Function Main(ByVal args() As String) As Integer
        Dim result As Integer = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult()
        Console.Out.Flush()
        _exit(result)
        Return result
    End Function
End Module
