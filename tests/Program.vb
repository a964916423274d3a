' Runs the tests and ends through Environment.Exit: on Mono, returning from Main aborts the
' runner's pool threads at shutdown, which at times crashes the runtime after the tests passed.
Module Program
    Sub Main(args As String())
        Environment.Exit(Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult())
    End Sub
End Module
