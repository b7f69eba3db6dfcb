' Runs xunit.runner.console (path in XUNIT_CONSOLE, arguments in XUNIT_ARGS) inside this process,
' which has no command line of its own: the design program reads Command() to tell a user's start
' from another program's call, so its tests must start as a user starts it.
Public Module Host
    Public Sub Main()
        Dim args = Environment.GetEnvironmentVariable("XUNIT_ARGS").Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        ' Exit at once: the program's UI thread would keep the process up.
        Environment.Exit(AppDomain.CurrentDomain.ExecuteAssembly(Environment.GetEnvironmentVariable("XUNIT_CONSOLE"), args))
    End Sub
End Module
