' Runs the tests, then ends the process at once: Mono 6.8 can abort while it shuts down the
' runner's threads after every test has been run and reported.
Module Program
    Private Declare Sub ExitNow Lib "libc" Alias "_exit" (ByVal code As Integer)

    Function Main(ByVal args As String()) As Integer
        Dim code As Integer = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult()
        Console.Out.Flush()
        ExitNow(code)
        Return code
    End Function
End Module
