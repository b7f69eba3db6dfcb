Imports System.Diagnostics
Imports System.IO
Imports System.Threading

' The calculation service for the pile program: the program started with the command line svaya
' in its working folder, driven with files as the calling program drives it under Linux (1.rms,
' the markers astra_bl and astra_bl_end, the answer 1.rmo and bl_tr_xxx). A process of its own,
' since the in-process harness starts the program with no command line.
Public Class ServiceTests
    ' A pedestal (iarm_sva 0), one pass a direction (ksk 1), no report; the four slab faces are
    ' skipped (plus/minus). Mx: h = b = 0.3 m (the demo limit), a = 4 cm, C = 0.2 m, M = 300000 kg*cm, Q = 5000 kg,
    ' 3 bars; My: M = 200000, Q = 3000; Rb = 78.5, Rbt = 6.83 kg/cm2, Rs = 3750.
    Private Const Rms As String =
        "#TRUE#,#TRUE#,#TRUE#,#TRUE#,#TRUE#,#TRUE#,#TRUE#,#TRUE#,#TRUE#,#TRUE#,#TRUE#,#TRUE#,#TRUE#,#TRUE#" & vbCrLf &
        "0,0,0,0,0,0" & vbCrLf &
        "0,0,0,0,0,""0"",1,""1""" & vbCrLf &
        """6 баллов - сейсмика"",""0"",0,0" & vbCrLf &
        "#FALSE#,""112"",""11.2"",""245000"",""3750 (A-III10-40)"",0,0,0,0,""0.4 (мм)"",""0.3 (мм)"",""1.1"",1,"""",""1800 (A-I)"",1,""0""" & vbCrLf &
        "0.3,0.3,0.2,4,300000,1,5000,""3750 (A-III10-40)"",-1,78.5,6.83,-1,3,3,200" & vbCrLf &
        "0.3,0.3,0.2,4,200000,1,3000,78.5,6.83,-1,3,3" & vbCrLf &
        "0" & vbCrLf &
        """plus"",1,0.5,4,0,0,""3750 (A-III10-40)"",78.5,6.83,1,-1,200" & vbCrLf &
        """minus"",1,0,0.5,4,0,""3750 (A-III10-40)"",78.5,6.83,1,-1,200" & vbCrLf &
        """plus"",1,0.5,4,0,0,""3750 (A-III10-40)"",78.5,6.83,1,-1,200" & vbCrLf &
        """minus"",1,0,0.5,4,0,""3750 (A-III10-40)"",78.5,6.83,1,-1,200" & vbCrLf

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
        File.WriteAllText(f("1.rms"), Rms)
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
