Imports System.Diagnostics
Imports System.IO
Imports Xunit

' Runs the built Kill_file exe from a temporary folder, as the design program starts it.
Public Class KillFileTests
    ''' <summary>
    ''' Each test gets its own empty folder, because xUnit builds a new instance of this class for
    ''' every test, and the Killfile.exe copied into it is the program under test.
    ''' </summary>
    Private ReadOnly dir As String

    Public Sub New()
        dir = Path.Combine(Path.GetTempPath(), "killfile_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(KillFileTests).Assembly.Location), "Killfile.exe"), Path.Combine(dir, "Killfile.exe"))
    End Sub

    ''' <summary>
    ''' Writes each listed file with the text "x", then runs Killfile.exe with args under Mono in
    ''' that folder, and fails unless it exits with code 0 within 60 seconds.
    ''' </summary>
    Private Sub Run(args As String, ParamArray files() As String)
        For Each f In files
            File.WriteAllText(Path.Combine(dir, f), "x")
        Next
        Dim si As New ProcessStartInfo("mono", "Killfile.exe " & args)
        si.WorkingDirectory = dir
        si.UseShellExecute = False
        si.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(si)
            Assert.True(p.WaitForExit(60000))
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    Private Function Left(f As String) As Boolean
        Return File.Exists(Path.Combine(dir, f))
    End Function

    <Fact>
    Public Sub OsTrDeletesExchangeFiles()
        Run("os_tr_xxx", "os_tr_xxx", "datasys$$$.$$$", "1.rms")
        Assert.False(Left("os_tr_xxx"))
        Assert.False(Left("datasys$$$.$$$"))
        Assert.True(Left("1.rms"))
    End Sub

    <Fact>
    Public Sub TxtDeletesTheNamedFile()
        Run("a.txt", "a.txt", "b.txt")
        Assert.False(Left("a.txt"))
        Assert.True(Left("b.txt"))
    End Sub

    <Fact>
    Public Sub RmsDeletesTheRestPastAMissingOne()
        ' No file named x.rms exists here, yet 1.rms, 2.rmo and bl_tr_xxx are still expected to be
        ' deleted while os_tr_xxx stays.
        Run("x.rms", "1.rms", "2.rmo", "bl_tr_xxx", "os_tr_xxx")
        Assert.False(Left("1.rms"))
        Assert.False(Left("2.rmo"))
        Assert.False(Left("bl_tr_xxx"))
        Assert.True(Left("os_tr_xxx"))
    End Sub
End Class
