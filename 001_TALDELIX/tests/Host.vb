' Runs xunit.runner.console (path in XUNIT_CONSOLE, arguments in XUNIT_ARGS) inside this process,
' which has no command line of its own: the design program reads Command() to tell a user's start
' from another program's call, so its tests must start as a user starts it.
Public Module Host
    Public Function Main() As Integer
        Dim args = Environment.GetEnvironmentVariable("XUNIT_ARGS").Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Return AppDomain.CurrentDomain.ExecuteAssembly(Environment.GetEnvironmentVariable("XUNIT_CONSOLE"), args)
    End Function
End Module
