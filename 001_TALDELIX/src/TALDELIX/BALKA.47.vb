' Part of the balka form that computes section properties and appends each formula with its value
' to a report in Form3.R1, and a shorter one in Text5 when b_otchet is True. kot_5 derives qired,
' the reduced-section moment of inertia in cm4. It starts from a centroid height (qyt, or h/2 in
' the symmetric case), the section dimensions and the steel terms qalf*qasprn1 and qalf*qasprv1,
' and takes the section shape from the checked Toolbar4 button. kot_6 reports a long-term moment
' and vertical forces, each divided by the factor typed in kprklkf1. proc1 to proc4 compare
' ishag_1 with a threshold chosen by k1_1. When ishag_1 is below it, they zero ishag_1 and
' ikolst_1 and store a label in s1_proc1. Every method reads and writes form-level fields, so
' those must be set before the call.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Fills qired. The first branch runs when kwall1 = 1, or when the command line starts with
	''' "svaya" and kcom &lt; 3, and in either case only if qdsvn is nonzero. It puts the centroid
	''' at mid-height and uses a rectangle. Otherwise the existing qyt is used and Toolbar4 picks
	''' the shape. Report text is written only when kot = 1, and ktra chooses which heading and
	''' printed formula go with the value.
	''' </summary>
	Private Sub kot_5()
		Dim k1, k2 As String
		Dim a As Double
		If (kwall1 = 1 Or (VB.Left(VB.Command(), 5) = "svaya" And kcom < 3)) And (qdsvn <> 0) Then
			qyt1 = qh / 2
			If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "При симметричном армировании Yt1 = h/2 = " & Format(qyt1, "0.0##") & "см" & vbCrLf
			If b_otchet = True Then Text5.Text = Text5.Text & "Yt1 = " & Format(qyt1, "0.0##") & "см" & vbCrLf
			' b*h^3/12 with b = Text1(1)*100 and h = Text1(0)*100, since Text1(0)^3 * 1000000
			' equals (Text1(0)*100)^3. Example: Text1(0) = 0.5 and Text1(1) = 0.3 give 30*50^3/12
			' = 312500. Each steel term adds qalf*area*distance^2, with the distances from qyt1
			' taken through covers Text1(20) and Text1(25).
			If kfw = 9960 Or kkonzs = 0 Then qired = Val(Text1(1).Text) * 100 * Val(Text1(0).Text) ^ 3 * 1000000.0# / 12 + qalf * qasprn1 * (qyt1 - Val(Text1(20).Text)) ^ 2 + qalf * qasprv1 * (Val(Text1(0).Text) * 100 - qyt1 - Val(Text1(25).Text)) ^ 2
			' When kfw = 9960 and kkonzs = 1, the line above runs too, and this line then
			' overwrites qired with the two cover fields swapped. When kkonzs = 1 and kfw has any
			' other value, neither line runs and qired keeps its earlier value.
			If kfw = 9960 And kkonzs = 1 Then qired = Val(Text1(1).Text) * 100 * Val(Text1(0).Text) ^ 3 * 1000000.0# / 12 + qalf * qasprn1 * (qyt1 - Val(Text1(25).Text)) ^ 2 + qalf * qasprv1 * (Val(Text1(0).Text) * 100 - qyt1 - Val(Text1(20).Text)) ^ 2
			If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Момент инерции приведенного сечения относительно его центра тяжести (формула 8.125):" & vbCrLf
			If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Момент инерции приведенного сечения относительно его центра тяжести (формула 6.50 СП 295.1325800.2017):" & vbCrLf
			If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Ired = b*h*h*h/12+A*As*(Yt1-а)^2+A*As'*(h-Yt1-a')^2 =" & Format(qired, "0.0##") & "см4" & vbCrLf
			If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Ired = b*h*h*h/12+A*As*(Yt1-а)^2 =" & Format(qired, "0.0##") & "см4" & vbCrLf
		Else
			' qh is reset here from Text1(0) because the shape formulas below depend on it.
			qh = Val(Text1(0).Text) * 100
			' k1 is the cover paired with qasprn1 and k2 the one paired with qasprv1. kkonzs = 1
			' with kfw = 9960 swaps them, the same way the symmetric branch does.
			If kkonzs = 0 Then k1 = Text1(20).Text
			If kkonzs = 0 Then k2 = Text1(25).Text
			If kfw = 9960 And kkonzs = 1 Then k1 = Text1(25).Text
			If kfw = 9960 And kkonzs = 1 Then k2 = Text1(20).Text
			' Prints qyt as it already stands; this method does not compute it.
			If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Yt = Sred/Ared = " & Format(qyt, "0.0##") & "см" & vbCrLf
			If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Момент инерции приведенного сечения относительно его центра тяжести (формула 8.125):" & vbCrLf
			If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Момент инерции приведенного сечения относительно его центра тяжести (формула 6.50 СП 295.1325800.2017):" & vbCrLf
			' a is the steel part shared by all four shape formulas: qalf times each bar area
			' times the squared distance from qyt to that bar row.
			a = qalf * qasprn1 * (qyt - Val(k1)) ^ 2 + qalf * qasprv1 * (Val(Text1(0).Text) * 100 - qyt - Val(k2)) ^ 2
            ' Each checked button overwrites qired in turn, so if several are checked the last one
            ' wins. If none is checked, qired keeps its earlier value. Button1 is the plain
            ' rectangle, the same formula as the symmetric branch but taken about qyt.
            If _Toolbar4_Button1.Checked = True Then
                qired = Val(Text1(1).Text) * 100 * Val(Text1(0).Text) ^ 3 * 1000000.0# / 12 + a
                If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Ired = b*h*h*h/12+A*As*(Yt-а)^2+A*As'*(h-Yt-a')^2 =" & Format(qired, "0.0##") & "см4" & vbCrLf
                If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Ired = b*h*h*h/12+A*As*(Yt-а)^2 =" & Format(qired, "0.0##") & "см4" & vbCrLf
            End If
            If _Toolbar4_Button2.Checked = True Then
                ' Three stacked rectangles: jb x jh1 at the face qyt is measured from, qb x jh0
                ' above it, and jb_ x jhf at the far face of height qh. Each adds
                ' width*height^3/12 plus its area times the squared distance from its own
                ' mid-height to qyt.
                qired = jb * jh1 ^ 3 / 12 + qb * jh0 ^ 3 / 12 + jb_ * jhf ^ 3 / 12 + jb * jh1 * (qyt - jh1 / 2) ^ 2 + qb * jh0 * Math.Abs((qyt - jh1 - jh0 / 2)) ^ 2 + jb_ * jhf * (qh - qyt - jhf / 2) ^ 2 + a
                If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Ired = b1*h1^3/12+b*h0^3/12+bf*hf^3/12+b1*h1*(Yt-h1/2)^2+b*h0*|Yt-h1-h0/2|^2+bf*hf*(h-Yt-hf/2)^2+A*As*(Yt-а)^2+A*As'*(h-Yt-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Ired = b1*h1^3/12+b*h0^3/12+bf*hf^3/12+b1*h1*(Yt-h1/2)^2+b*h0*|Yt-h1-h0/2|^2+bf*hf*(h-Yt-hf/2)^2+A*As*(Yt-а)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
            End If
            If _Toolbar4_Button3.Checked = True Then
                ' Two rectangles: qb x jh0 from the base and jb_ x jhf at the top. Example: qb=20,
                ' jh0=40, jb_=60, jhf=10, qh=50, qyt=30 gives 106666.7 + 5000 + 800*10^2 +
                ' 600*15^2 = 326666.7, plus a.
                qired = qb * jh0 ^ 3 / 12 + jb_ * jhf ^ 3 / 12 + qb * jh0 * Math.Abs((qyt - jh0 / 2)) ^ 2 + jb_ * jhf * (qh - qyt - jhf / 2) ^ 2 + a
                If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Ired = b*h0^3/12+bf*hf^3/12+b*h0*|Yt-h0/2|^2+bf*hf*(h-Yt-hf/2)^2+A*As*(Yt-а)^2+A*As'*(h-Yt-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Ired = b*h0^3/12+bf*hf^3/12+b*h0*|Yt-h0/2|^2+bf*hf*(h-Yt-hf/2)^2+A*As*(Yt-а)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
            End If
            If _Toolbar4_Button4.Checked = True Then
                ' A lower rectangle jb wide and qh - jh0 high, with qb x jh0 above it. Their
                ' mid-heights sit at (qh - jh0)/2 and (qh - jh0) + jh0/2 from the same face as
                ' qyt.
                qired = jb * (qh - jh0) ^ 3 / 12 + qb * jh0 ^ 3 / 12 + jb * (qh - jh0) * (qyt - (qh - jh0) / 2) ^ 2 + qb * jh0 * Math.Abs((qyt - (qh - jh0) - jh0 / 2)) ^ 2 + a
                If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Ired = b1*(h-h0)^3/12+b*h0^3/12+b1*(h-h0)*(Yt-(h-h0)/2)^2+b*h0*|Yt-(h-h0)-h0/2|^2+A*As*(Yt-а)^2+A*As'*(h-Yt-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Ired = b1*(h-h0)^3/12+b*h0^3/12+b1*(h-h0)*(Yt-(h-h0)/2)^2+b*h0*|Yt-(h-h0)-h0/2|^2+A*As*(Yt-а)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
            End If
        End If
	End Sub
	''' <summary>
	''' Reports Ml = (qm - qrmmaxcrc3) / Val(kprklkf1.Text). For example, qm = 120000, qrmmaxcrc3 =
	''' 20000 and kprklkf1 "1.2" give 83333.333 kg*cm. It only produces text; the "Ml &lt;= 0" line
	''' is a message and ends no calculation here.
	''' </summary>
	Private Sub kot_6()
		' Clamps the shared field itself, so any later reader of qrmmaxcrc3 also sees the clamped
		' value. A negative value would otherwise make Ml larger than qm alone.
		If qrmmaxcrc3 < 0 Then qrmmaxcrc3 = 0
		If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение момента от действия нормативных продолжительных и постоянных нагрузок Ml = " & Format((qm - qrmmaxcrc3) / Val(kprklkf1.Text), "0.0##") & "кг*см" & vbCrLf
		If kot = 1 And qm - qrmmaxcrc3 <= 0 Then Form3.R1.Text = Form3.R1.Text & " Ml <= 0 - расчет не производим" & vbCrLf
		If b_otchet = True Then Text5.Text = Text5.Text & "Ml = " & Format((qm - qrmmaxcrc3) / Val(kprklkf1.Text), "0.0##") & "кг*см" & vbCrLf
		' Same condition as kot_5's first branch but without the qdsvn test. Nl scales qdsvn by
		' qkdsvn, Nn uses qdsvn alone, and both are divided by the same kprklkf1 factor.
		If kot = 1 And (kwall1 = 1 Or (VB.Left(VB.Command(), 5) = "svaya" And kcom < 3)) Then
			Form3.R1.Text = Form3.R1.Text & "Значение вертикальной силы от действия нормативных продолжительных и постоянных нагрузок Nl = " & Format(qdsvn * qkdsvn / Val(kprklkf1.Text), "0.0##") & "кг" & vbCrLf
			Form3.R1.Text = Form3.R1.Text & "Значение вертикальной силы от действия всех нормативных нагрузок Nn = " & Format(qdsvn / Val(kprklkf1.Text), "0.0##") & "кг" & vbCrLf & vbCrLf
		End If
	End Sub
	''' <summary>
	''' Picks a threshold by k1_1 from 1 to 16. If ishag_1 is below it, zeroes ishag_1 and ikolst_1
	''' and sets s1_proc1 to "&lt; 2d". At most one block fires, since each tests a different k1_1
	''' and the two k1_1 = 1 blocks need different Text2 values. For k1_1 outside 1..16 nothing
	''' changes. s1_proc1 is never cleared here.
	''' </summary>
	Private Sub proc1()
		' For k1_1 = 1 the threshold depends on Val of the first three characters of Text2: 5
		' gives 10, 6 gives 12, and any other value skips the check. Example: Text2 "6" with
		' ishag_1 = 11 triggers the reset.
		If k1_1 = 1 And ishag_1 < 10 And Val(VB.Left(Text2.Text, 3)) = 5 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 1 And ishag_1 < 12 And Val(VB.Left(Text2.Text, 3)) = 6 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 2 And ishag_1 < 14 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 3 And ishag_1 < 16 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 4 And ishag_1 < 18 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 5 And ishag_1 < 20 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 6 And ishag_1 < 24 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 7 And ishag_1 < 28 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 8 And ishag_1 < 32 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 9 And ishag_1 < 36 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 10 And ishag_1 < 40 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 11 And ishag_1 < 44 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 12 And ishag_1 < 50 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 13 And ishag_1 < 56 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 14 And ishag_1 < 64 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 15 And ishag_1 < 72 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
		
		If k1_1 = 16 And ishag_1 < 80 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 2d"
		End If
	End Sub
	''' <summary>
	''' Same pattern as proc1, but every threshold is exactly half of proc1's (k1_1 = 2: 7 against
	''' 14; k1_1 = 16: 40 against 80), and the label is "&lt; d".
	''' </summary>
	Private Sub proc2()
		
		If k1_1 = 1 And ishag_1 < 5 And Val(VB.Left(Text2.Text, 3)) = 5 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 1 And ishag_1 < 6 And Val(VB.Left(Text2.Text, 3)) = 6 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 2 And ishag_1 < 7 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 3 And ishag_1 < 8 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 4 And ishag_1 < 9 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 5 And ishag_1 < 10 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 6 And ishag_1 < 12 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 7 And ishag_1 < 14 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 8 And ishag_1 < 16 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 9 And ishag_1 < 18 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 10 And ishag_1 < 20 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 11 And ishag_1 < 22 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 12 And ishag_1 < 25 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 13 And ishag_1 < 28 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 14 And ishag_1 < 32 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 15 And ishag_1 < 36 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
		
		If k1_1 = 16 And ishag_1 < 40 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< d"
		End If
	End Sub
	''' <summary>
	''' Thresholds are imd plus proc2's value for each k1_1. With imd = 25 and k1_1 = 4, any ishag_1
	''' below 34 is reset and the label becomes "&lt; 25+d". The offset comes only from the current
	''' imd.
	''' </summary>
	Private Sub proc3()
		
		If k1_1 = 1 And ishag_1 < imd + 5 And Val(VB.Left(Text2.Text, 3)) = 5 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 1 And ishag_1 < imd + 6 And Val(VB.Left(Text2.Text, 3)) = 6 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 2 And ishag_1 < imd + 7 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 3 And ishag_1 < imd + 8 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 4 And ishag_1 < imd + 9 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 5 And ishag_1 < imd + 10 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 6 And ishag_1 < imd + 12 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 7 And ishag_1 < imd + 14 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 8 And ishag_1 < imd + 16 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 9 And ishag_1 < imd + 18 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 10 And ishag_1 < imd + 20 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 11 And ishag_1 < imd + 22 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 12 And ishag_1 < imd + 25 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 13 And ishag_1 < imd + 28 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 14 And ishag_1 < imd + 32 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 15 And ishag_1 < imd + 36 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
		
		If k1_1 = 16 And ishag_1 < imd + 40 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 25+d"
		End If
	End Sub
	''' <summary>
	''' Uses the same thresholds as proc3, imd plus proc2's value for each k1_1, and differs only in
	''' writing "&lt; 30+d". The label string plays no part in the comparison.
	''' </summary>
	Private Sub proc4()
		
		If k1_1 = 1 And ishag_1 < imd + 5 And Val(VB.Left(Text2.Text, 3)) = 5 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 1 And ishag_1 < imd + 6 And Val(VB.Left(Text2.Text, 3)) = 6 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 2 And ishag_1 < imd + 7 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 3 And ishag_1 < imd + 8 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 4 And ishag_1 < imd + 9 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 5 And ishag_1 < imd + 10 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 6 And ishag_1 < imd + 12 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 7 And ishag_1 < imd + 14 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 8 And ishag_1 < imd + 16 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 9 And ishag_1 < imd + 18 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 10 And ishag_1 < imd + 20 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 11 And ishag_1 < imd + 22 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 12 And ishag_1 < imd + 25 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 13 And ishag_1 < imd + 28 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 14 And ishag_1 < imd + 32 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 15 And ishag_1 < imd + 36 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
		
		If k1_1 = 16 And ishag_1 < imd + 40 Then
			ishag_1 = 0 : ikolst_1 = 0
			s1_proc1 = "< 30+d"
		End If
	End Sub
End Class
End Namespace
