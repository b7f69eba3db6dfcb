Imports System.Drawing
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Text.RegularExpressions

' The multi-span beam by static scheme ("Расчет на усилия", spans, "L", "Расчет",
' kifa), "Попереч", the calculation with report (Form3) and the report window, the enlarged drawings (F4).
Public Class SchemeReportTests
    Private ReadOnly b As TALDELIX.balka

    Public Sub New()
        Program.Start()
        WaitFor(Function() My.MyProject.Forms.balka.Frame5.Enabled, 90)
        b = Ui(Function() My.MyProject.Forms.balka)
    End Sub

    ' A user's click on a control that has no PerformClick (a picture) or is hidden ("Попереч").
    Private Shared Sub Click(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ' A user's left button going down on a control, as the window system hands it on (WM_LBUTTONDOWN).
    Private Shared Sub ButtonDown(c As Control)
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {Message.Create(c.Handle, &H201, IntPtr.Zero, IntPtr.Zero)})
    End Sub

    ' Scheme mode, two spans of 4 m (set in Form5_pr), h 0.3 m, b 0.2 m, q = 1 t/m on each span.
    Private Sub TwoSpans()
        Ui(Sub()
               If Not b.rasch_prolet.Visible Then b.Command7.PerformClick()
               b.Combo6.SelectedIndex = 1
               b.Text1(0).Text = "0.3"
               b.Text1(1).Text = "0.2"
               b.Command9(13).PerformClick()
               My.MyProject.Forms.Form5_pr.Text1(7).Text = "4"
               My.MyProject.Forms.Form5_pr.Text1(8).Text = "4"
               My.MyProject.Forms.Form5_pr.Command1.PerformClick()
           End Sub)
        WaitFor(Function() b.Enabled AndAlso Not b.Timer12(2).Enabled, 10)
        Ui(Sub()
               For i = 7 To 8
                   b.Option7(i).Checked = True
                   b.Text10.Text = "1"
               Next
           End Sub)
    End Sub

    ' Back to one span and the forces mode the program starts in.
    Private Sub Forces()
        Ui(Sub()
               My.MyProject.Forms.kifa.Close()
               My.MyProject.Forms.F4.Close()
               b.Combo6.SelectedIndex = 0
               If b.rasch_prolet.Visible Then b.Command7.PerformClick()
           End Sub)
    End Sub

    Private Shared Function Moments(s As String) As List(Of Double)
        Return Regex.Matches(s, "MAX Момент, кг\*см:\s*(\d+)").Cast(Of Match)().Select(Function(x) Val(x.Groups(1).Value)).ToList()
    End Function

    ' q = 1 + 1.1 * 2.5 t/m3 * 0.3 * 0.2 (own weight) = 1.165 t/m on two equal spans of 4 m:
    ' support moment qL²/8 = 2.33 tm, span moment 9qL²/128 = 1.311 tm, support shear 5qL/8 = 2.9125 t.
    <Fact>
    Public Sub TwoSpanSchemeGivesContinuousBeamMomentsAndFactorsPerSpan()
        Try
            TwoSpans()
            Ui(Sub()
                   b.rasch_prolet.PerformClick()
                   Dim k = My.MyProject.Forms.kifa
                   Assert.True(k.Visible)
                   ' kifa holds 8 boxes a span from the left cantilever: span 1 is 9..16, span 2 17..24.
                   Assert.StartsWith("M", k.Text8(10).Text)
                   Assert.Equal(k.Text8(10).Text, k.Text8(18).Text)
                   Assert.Equal("---", k.Text8(26).Text)
                   b.Option7(7).Checked = True
                   Dim m = Moments(b.Text5.Text)
                   Assert.Contains(m, Function(v) Math.Abs(v - 233000) < 2330)
                   Assert.Contains(m, Function(v) Math.Abs(v - 131100) < 1311)
                   Assert.Matches("Qmax, кг -\s*291[23]", b.Text5.Text)
                   Assert.Equal(k.Text8(10).Text, b.Text8(0).Text)
               End Sub)
            Assert.DoesNotContain("!!!!!!", Said)
            ' A left cantilever of 6 m, fixed at its right end, under a triangle of 10 t/m: its
            ' table row "q (распред.)" holds the fixed-end moment -qL²/3 (peak at the free end) or
            ' -qL²/6 (peak at the support), with the own weight's -0.165 * 6²/2 = -2.97 tm.
            Ui(Sub()
                   My.MyProject.Forms.kifa.Close()
                   b.Command9(13).PerformClick()
                   My.MyProject.Forms.Form5_pr.Text1(6).Text = "6"
                   My.MyProject.Forms.Form5_pr.Command1.PerformClick()
               End Sub)
            WaitFor(Function() b.Enabled AndAlso Not b.Timer12(2).Enabled, 10)
            Ui(Sub()
                   Dim t = My.MyProject.Forms.formq.MS3(6)
                   Dim q = Function()
                               t.Row = t.Rows - 1
                               t.Col = 1
                               Return Val(t.Text)
                           End Function
                   b.Option7(6).Checked = True
                   b._Tb4_Button3_ButtonMenu1.PerformClick()
                   b.Text16.Text = "10"
                   Assert.InRange(q(), -122.98, -122.96)
                   b._Tb4_Button4_ButtonMenu1.PerformClick()
                   Assert.InRange(q(), -62.98, -62.96)
                   b.Text14.Text = ""
               End Sub)
        Finally
            Ui(Sub()
                   b.Command9(13).PerformClick()
                   My.MyProject.Forms.Form5_pr.Text1(6).Text = ""
                   My.MyProject.Forms.Form5_pr.Command1.PerformClick()
               End Sub)
            WaitFor(Function() b.Enabled AndAlso Not b.Timer12(2).Enabled, 10)
            Forces()
        End Try
    End Sub

    ' Deflection: each span's deflection (kifa, Text25) is held to L/200 = 20 mm by default
    ' (green); L/500 = 8 mm turns it red. It cannot be less than the short-term elastic deflection
    ' of the uncracked beam, q L^4/(185 Eb Ired) = 11.65/1.1 * 400^4/(185 * 244730 * 50703) = 1.18 mm (B15, kg and cm).
    <Fact>
    Public Sub DeflectionPerSpanIsHeldToTheChosenLimit()
        Try
            TwoSpans()
            Ui(Sub()
                   b.rasch_prolet.PerformClick()
                   Dim k = My.MyProject.Forms.kifa
                   Assert.InRange(Val(k.Text8(14).Text), 1.18, 20)
                   Assert.EndsWith(" мм", k.Text8(22).Text)
                   b.Option7(7).Checked = True
                   Assert.Equal(k.Text8(14).Text, b.Text25.Text)
                   Assert.Contains("Максимально допустимый прогиб fult = 20.0мм", b.Text5.Text)
                   Assert.Equal(&HFF00, ColorTranslator.ToOle(b.Text25.BackColor))
                   b.f500.PerformClick()
                   b.rasch_prolet.PerformClick()
                   b.Option7(7).Checked = True
                   Assert.Contains("fult = 8.0мм" & vbCrLf & "Превышено значение допустимого прогиба !", b.Text5.Text)
                   Assert.Equal(&HFF, ColorTranslator.ToOle(b.Text25.BackColor))
               End Sub)
        Finally
            Ui(Sub() b.f200.PerformClick())
            Forces()
        End Try
    End Sub

    ' "Попереч" (hidden, no code shows it) recalculates the chosen span 2: its support moment qL²/8
    ' and the shear at its end support 3qL/8 = 1.747 t, which the concrete takes alone (Qb).
    <Fact>
    Public Sub PoperechRecalculatesTheChosenSpan()
        Try
            TwoSpans()
            Ui(Sub()
                   b.rasch_prolet.PerformClick()
                   My.MyProject.Forms.kifa.Close()
                   b.Option7(8).Checked = True
                   b.Text5.Text = ""
                   b.Text8(3).Text = ""
                   Click(b.Command2)
                   Assert.Contains(Moments(b.Text5.Text), Function(v) Math.Abs(v - 233000) < 2330)
                   Assert.Matches("Qmax, кг -\s*174[78]", b.Text5.Text)
                   Assert.StartsWith("Qb:", b.Text8(3).Text)
               End Sub)
        Finally
            Forces()
        End Try
    End Sub

    ' M = 200000 kg*cm, b = 20 cm, h0 = 30 - 5 = 25 cm, Rb = 78.5, Rs = 3750 kg/cm2 (B15, A-III):
    ' am = M/(Rb b h0²) = 0.20382, As = Rb b h0 (1 - sqrt(1 - 2 am))/Rs = 2.412 cm2.
    ' Then a failing check (Qh0 = 20000 > 0.3 Rb b h0 = 14718.75 kg at b = 25 cm), with the report
    ' window left open (Mono drops the box's formatting when it shows the window anew), and a
    ' scheme span, whose report bolds phrases that hold others already bolded.
    <Fact>
    Public Sub ReportShowsTheCalculationStepsInForm3()
        Forces()
        Ui(Sub()
               b.Text1(0).Text = "0.3"
               b.Text1(1).Text = "0.2"
               b.Text1(17).Text = "200000"
               b.Text1(16).Text = "1000"
               b.Text1(26).Text = "1000"
               b.Text1(27).Text = "1000"
               b.ere.PerformClick()
               Dim f = My.MyProject.Forms.Form3
               Assert.True(f.Visible)
               Assert.Contains("Ам = М/Rb/b/h0/h0 = 0.20382", f.R1.Text)
               Assert.Contains("Аs,треб = Rb*b*h0*(1-корень(1-2*Aм))/Rs = 2.412см2", f.R1.Text)
               b.Text1(1).Text = "0.25"
               b.Text1(16).Text = "3000"
               b.Text1(26).Text = "20000"
               b.ere.PerformClick()
               Const failed = "Проверка не выполняется : Qh0>0.3*Rb*b*h0"
               f.R1.SelectionStart = f.R1.Text.IndexOf(failed)
               f.R1.SelectionLength = failed.Length
               Assert.Equal(Color.Red, f.R1.SelectionColor)
               Assert.True(f.R1.SelectionFont.Bold)
               f.Close()
               b.Text1(1).Text = "0.2"
               b.Text1(26).Text = "1000"
           End Sub)
        Try
            TwoSpans()
            Ui(Sub()
                   b.ere.PerformClick()
                   Dim f = My.MyProject.Forms.Form3
                   Assert.True(f.Visible)
                   Assert.Contains("РАСЧЕТ ПРОЛЕТА № 2", f.R1.Text)
                   f.Close()
               End Sub)
        Finally
            Forces()
        End Try
    End Sub

    ' The report is named after the design saved as a.b63, from the main caption; "open" writes a
    ' copy (a.rtf -> axxx.rtf) for the system's viewer (none here).
    <Fact>
    Public Sub ReportWindowSavesTheReportBesideTheDesignAndSetsTheFontSize()
        Dim d = Path.Combine(Path.GetTempPath(), "SchemeReportTests_report")
        If Directory.Exists(d) Then Directory.Delete(d, True)
        Directory.CreateDirectory(d)
        Dim caption = Ui(Function() b.Text)
        Try
            Ui(Sub()
                   b.getfileSave.FileName = Path.Combine(d, "a.b63")
                   Reply(DialogResult.OK)
                   b.mnuSAVEAS.PerformClick()
                   Dim f = My.MyProject.Forms.Form3
                   f.Show()
                   f.Activate()
               End Sub)
            WaitFor(Function() My.MyProject.Forms.Form3.Text.EndsWith("rtf )"), 10)
            Ui(Sub()
                   Dim f = My.MyProject.Forms.Form3
                   f.R1.Text = "Report As = 2.412"
                   f.shr12.PerformClick()
                   Assert.Equal(12, f.R1.Font.Size)
                   Assert.True(f.shr12.Checked)
                   Assert.False(f.shr8.Checked)
                   Said.Clear()
                   f.dsf.PerformClick()
                   Assert.Contains("Отчет сохранен !", Said)
                   f.ert.PerformClick()
                   f.Close()
               End Sub)
            ' The title's path without its " )": a.rtf, an RTF file (a name with a trailing blank was
            ' saved as plain text).
            Dim saved = File.ReadAllText(Path.Combine(d, "a.rtf"))
            Assert.StartsWith("{\rtf", saved)
            Assert.Contains("Report As = 2.412", saved)
            Assert.True(File.Exists(Path.Combine(d, "axxx.rtf")))
        Finally
            Ui(Sub() b.Text = caption)
            Directory.Delete(d, True)
        End Try
    End Sub

    ' "Расчет на усилия" goes to the scheme and back: Text1(2) shows each mode's own length (the
    ' element's, empty, in forces mode; the chosen span's in the scheme), the spans keep theirs, and
    ' forces mode calculates again. A click on the q box prompts once and hands the focus to "P".
    <Fact>
    Public Sub SchemeAndBackKeepEachModesInputs()
        Try
            Forces()
            Ui(Sub() b.Text1(2).Text = "")
            TwoSpans()
            Reply("2")
            Ui(Sub() ButtonDown(b.Text10))
            WaitFor(Function() b.ActiveControl Is b.Command9(7), 10)
            Ui(Sub()
                   Assert.False(b.Text10.Capture)
                   Assert.Equal("2", b.Text10.Text)
                   Assert.Equal("4", b.Text1(2).Text)
                   b.Command7.PerformClick()
                   Assert.True(b.cmdrasch(1).Visible)
                   Assert.Equal("", b.Text1(2).Text)
                   Assert.Equal({"4", "4"}, {TALDELIX.Module1.st12(2, 7), TALDELIX.Module1.st12(2, 8)})
                   b.Text1(17).Text = "200000"
                   b.Text1(16).Text = "1000"
                   b.Text1(27).Text = "1000"
                   b.Text8(0).Text = ""
                   b.cmdrasch(1).PerformClick()
                   Assert.StartsWith("M", b.Text8(0).Text)
                   b.Command7.PerformClick()
                   Assert.Equal("4", b.Text1(2).Text)
               End Sub)
        Finally
            Forces()
        End Try
    End Sub

    ' Demo mode allows two spans; Form5_pr takes a comma as the decimal point and shows only the
    ' spans in use.
    <Fact>
    Public Sub SchemeSpanCountAndLengthRules()
        Try
            Said.Clear()
            Ui(Sub()
                   If Not b.rasch_prolet.Visible Then b.Command7.PerformClick()
                   b.Combo6.SelectedIndex = 3
                   Assert.Equal(1, b.Combo6.SelectedIndex)
                   Assert.Contains("В деморежиме не более 2 пролетов.", Said)
                   b.Command9(13).PerformClick()
                   Dim f = My.MyProject.Forms.Form5_pr
                   Assert.True(f.Text1(8).Visible)
                   Assert.False(f.Text1(9).Visible)
                   f.Text1(8).Text = "4,5"
                   f.Command1.PerformClick()
                   Assert.Equal("4.5", TALDELIX.Module1.st12(2, 8))
               End Sub)
            WaitFor(Function() b.Enabled AndAlso Not b.Timer12(2).Enabled, 10)
        Finally
            Forces()
        End Try
    End Sub

    ' The scheme report needs a span (not an empty cantilever); the report window needs a saved design.
    <Fact>
    Public Sub ReportRefusals()
        Try
            Said.Clear()
            Ui(Sub()
                   If Not b.rasch_prolet.Visible Then b.Command7.PerformClick()
                   b.Combo6.SelectedIndex = 1
                   b.Option7(6).Checked = True
                   b.ere.PerformClick()
                   Assert.Contains("Выберите активный пролет для формирования отчета по расчету", Said)
                   Dim f = My.MyProject.Forms.Form3
                   f.Text = "Отчет"
                   f.dsf.PerformClick()
                   f.ert.PerformClick()
                   Assert.Equal(2, Said.Where(Function(x) x = "Сохраните предварительно расчет !").Count())
                   f.Close()
               End Sub)
        Finally
            Forces()
        End Try
    End Sub

    ' Whether the picture holds a drawn pixel right of x0 (unlike its corner's background, or of
    ' the OLE colour ink).
    Private Shared Function Drawn(img As Bitmap, x0 As Integer, Optional ink As Integer = -1) As Boolean
        For x = x0 To img.Width - 1
            For y = 0 To img.Height - 1
                If If(ink = -1, img.GetPixel(x, y) <> img.GetPixel(1, 1), ColorTranslator.ToOle(img.GetPixel(x, y)) = ink) Then Return True
            Next
        Next
        Return False
    End Function

    ' Clicking a picture redraws it at F4's size and shows it there; M/T switch the lower diagram.
    <Fact>
    Public Sub PicturesOpenEnlargedInF4()
        Try
            TwoSpans()
            Ui(Sub()
                   Dim f = My.MyProject.Forms.F4
                   ' The Q curve is drawn in &HC0 and the M curve in &HC00000 (OLE colours).
                   For Each p In {b.p2, b.p3, b.p4}
                       f.P1.Image = Nothing
                       Click(p)
                       Assert.True(f.Visible)
                       Assert.Equal(f.P1.Width, f.P1.Image.Width)
                       Assert.True(Drawn(CType(f.P1.Image, Bitmap), p.Width + 10, If(p Is b.p3, &HC0, If(p Is b.p4, &HC00000, -1))))
                   Next
                   Assert.Equal("Эпюра M (тм)", f.Text)
                   b.Command9(6).PerformClick()
                   Assert.True(b.p5.Visible)
                   Assert.Equal("Эпюра T (тм)", b.Frame12.Text)
                   Click(b.p5)
                   Assert.Equal("Эпюра T (тм)", f.Text)
                   b.Command9(5).PerformClick()
                   Assert.True(b.p4.Visible)
                   Assert.False(b.p5.Visible)
                   Click(f.P1)
                   Assert.False(f.Visible)
               End Sub)
        Finally
            Forces()
        End Try
    End Sub
End Class
