Imports System.Diagnostics
Imports System.IO
Imports System.Threading

' The calculation service for the pile program: the program started with the command line svaya
' in its working folder, driven with files as the calling program drives it under Linux (1.rms,
' the markers astra_bl and astra_bl_end, the answer 1.rmo and bl_tr_xxx). A process of its own,
' since the in-process harness starts the program with no command line.
Public Class ServiceTests
    Private Shared Sub Until(cond As Func(Of Boolean), seconds As Integer)
        Dim till = DateTime.Now.AddSeconds(seconds)
        Do Until cond()
            If DateTime.Now > till Then Throw New TimeoutException()
            Thread.Sleep(200)
        Loop
    End Sub

    <Fact>
    Public Sub SvayaStartAnswersRmsWithRmoAndEndsOnAstraBlEnd()
        Dim dir = Path.Combine(Path.GetTempPath(), "svaya_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim f = Function(n As String) Path.Combine(dir, n)
        ' 1.rms (tests/1.rms, the README's example): a pedestal (iarm_sva 0), one pass a direction
        ' (ksk 1), no report; the four slab faces skipped (plus/minus). Mx: h = b = 0.3 m (the demo
        ' limit), a = 4 cm, C = 0.2 m, M = 300000 kg*cm, Q = 5000 kg, 3 bars; My: M = 200000, Q = 3000;
        ' Rb = 78.5, Rbt = 6.83 kg/cm2, Rs = 3750.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "1.rms"), f("1.rms"))
        Dim si As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.exe") & """ svaya")
        si.WorkingDirectory = dir
        si.UseShellExecute = False
        si.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim p = Process.Start(si)
        Try
            File.WriteAllText(f("astra_bl"), "")
            Until(Function() File.Exists(f("bl_tr_xxx")) And Not File.Exists(f("astra_bl")), 120)
            Dim rmo = File.ReadAllText(f("1.rmo")).Replace(vbCrLf, vbLf)
            ' Mx: am = M/(Rb b h0^2) = 0.18845, As = Rb b h0 (1 - sqrt(1 - 2 am))/Rs = 3.44 cm2, taken as
            ' 3 bars of 14 mm (4.62 cm2); Q <= 1.5 Rbt b h0^2/C = 10388.4 kg, Q/that = 0.48.
            Assert.Contains(""" 3.44""" & vbLf & """ 4.62""" & vbLf & "14,3" & vbLf & """Qb:0.48""", rmo)
            ' My: am = 0.12563, As = 2.20 cm2, 3 bars of 10 mm (2.355 cm2); 3000/10388.4 = 0.29.
            Assert.Contains(""" 2.2""" & vbLf & """ 2.355""" & vbLf & "10,3" & vbLf & """Qb:0.29""", rmo)
            Assert.Equal("""123""", File.ReadAllText(f("bl_tr_xxx")).Trim())
            File.WriteAllText(f("astra_bl_end"), "")
            Assert.True(p.WaitForExit(60000))
            Assert.False(File.Exists(f("astra_bl_end")))
        Finally
            If Not p.HasExited Then p.Kill()
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class
