Option Strict Off
Option Explicit On
Namespace TALDELIX
Partial Friend Class ndm
	Inherits System.Windows.Forms.Form
	
	' The section as ndm_ras sees it, in kg and cm from the centre X0Y: concrete cells, bars and
	' outline points. Strains and stresses are positive in compression.
	Dim nd_n, ns_n, nv_n As Integer
	Dim nd_x(), nd_y(), nd_a() As Double
	Dim ns_x(), ns_y(), ns_a(), ns_rs(), ns_rsc(), ns_eu() As Double
	Dim ns_r() As Short
	Dim nv_x(), nv_y() As Double
	Dim nd_rb, nd_rbt, nd_eb, nd_es, nd_eb2, nd_tn, nd_l As Double
	Dim nd_n0, nd_mx0, nd_my0 As Double
	' Strain plane e = nd_e0 + nd_kx * y + nd_ky * x, and its largest concrete compression and bar
	' tension strains.
	Dim nd_e0, nd_kx, nd_ky, nd_ebm, nd_esm As Double
	
	''' <summary>
	''' Strength of the section by the nonlinear deformation model of СП 63.13330.2018 (8.1.20 to
	''' 8.1.30): bilinear (Check1: trilinear) concrete diagram, concrete in tension only with Check2,
	''' bilinear bar diagram. nkfn is N/Nult with Mx and My kept, nkfm is M/Mult with N kept; -1
	''' when no load level holds. N (t3, т, compression positive), Mx (Text1) and My (Text2, т·м)
	''' act about X0Y; a positive Mx compresses the +Y side, a positive My the +X side.
	''' </summary>
	Private Sub ndm_ras()
		Dim i As Integer
		Dim k As Single
		Dim s As Double
		Dim ak As String = Chr(13) & Chr(10)
		nkfn = -1 : nkfm = -1
		Label17.Visible = False : Text8.Visible = False : Text8.Text = ""
		nd_n0 = Val(t3.Text) * 1000
		nd_mx0 = Val(Text1.Text) * 100000
		nd_my0 = Val(Text2.Text) * 100000
		If ndm_sech() Then
			nkfn = ndm_kf(1)
			nkfm = ndm_kf(2)
		End If
		' Either factor is -1 only when the given loads fail, and then the other is above 1 or -1.
		k = nkfn
		If nkfm > k Then k = nkfm
		Text4.Text = ndm_f(nkfn)
		t4.Text = ndm_f(nkfm)
		Text6.Text = ndm_f(k)
		Text6.BackColor = System.Drawing.ColorTranslator.FromOle(vbYellow)
		If k >= 0 And k < 0.9 Then Text6.BackColor = System.Drawing.ColorTranslator.FromOle(vbGreen)
		If k > 1 Or k = -1 Then Text6.BackColor = System.Drawing.ColorTranslator.FromOle(vbRed)
		
		' Bar stresses (column 4) and the largest strains under the given loads.
		For i = 1 To MS1.Rows - 2
			MS1.Row = i : MS1.Col = 4 : MS1.Text = "" : MS1.CellBackColor = System.Drawing.Color.White
		Next i
		If nd_n > 0 Then
			If ndm_rr(nd_n0, nd_mx0, nd_my0) Then
				ndm_lim()
				For i = 0 To ns_n - 1
					s = ndm_ss(i, nd_e0 + nd_kx * ns_y(i) + nd_ky * ns_x(i))
					MS1.Row = ns_r(i) : MS1.Col = 4
					MS1.Text = Format(s, "0")
					MS1.CellBackColor = System.Drawing.Color.Yellow
					If s < 0.9 * ns_rsc(i) And -s < 0.9 * ns_rs(i) Then MS1.CellBackColor = System.Drawing.Color.Lime
					If -(nd_e0 + nd_kx * ns_y(i) + nd_ky * ns_x(i)) > ns_eu(i) Then MS1.CellBackColor = System.Drawing.Color.Red
				Next i
				Text8.Text = Format(nd_ebm, "0.00000") & " / " & Format(nd_esm, "0.00000")
				If rej = 0 Then Label17.Visible = True : Text8.Visible = True
			End If
		End If
		
		If Chk3.Checked And rej = 0 Then
			If Me.Visible Then Form3.R1.Text = ""
			Form3.R1.Text = Form3.R1.Text & ak & "<<Расчет сечения по нелинейной деформационной модели согласно требований" & ak
			Form3.R1.Text = Form3.R1.Text & "СП63.13330.2018 пункты 8.1.20...8.1.30>>" & ak & ak
			If CheckBox1.Checked Then Form3.R1.Text = Form3.R1.Text & "Рисунок. Сечение" & ak & ak
			Form3.R1.Text = Form3.R1.Text & "Rb = " & balka.Text1(5).Text & "кг/см2, Eb = " & balka.Text20.Text & "кг/см2" & ak
			Form3.R1.Text = Form3.R1.Text & "Продольная сила N = " & t3.Text & "т" & ak
			Form3.R1.Text = Form3.R1.Text & "Момент Мx = " & Text1.Text & "тм, момент Мy = " & Text2.Text & "тм" & ak & ak
			Form3.R1.Text = Form3.R1.Text & "Коэффициент использования по N = " & Text4.Text & ak
			Form3.R1.Text = Form3.R1.Text & "Коэффициент использования по M = " & t4.Text & ak
			If Text8.Visible Then Form3.R1.Text = Form3.R1.Text & "Деформации eb,max / es,max = " & Text8.Text & ak
			If k >= 0 And k <= 1 Then
				Form3.R1.Text = Form3.R1.Text & "Прочность сечения обеспечена" & ak
			Else
				Form3.R1.Text = Form3.R1.Text & "Прочность сечения не обеспечена" & ak
			End If
			If Me.Visible Then Form3.Show()
		End If
	End Sub
	
	Private Function ndm_f(ByVal k As Single) As String
		If k = -1 Then Return "-"
		Return Format(k, "0.00#")
	End Function
	
	''' <summary>
	''' Builds the cells, bars and outline from the shape (Toolbar1), its sizes in mm and the bar
	''' table, with the concrete of the main form and the bar modulus of its rebar grade. Shapes:
	''' 1 rectangle h (t1) by b (t2); 2, 3 I-section: bottom flange b by h1 (T6), web bw (Text5(2))
	''' centred on X0Y, top flange hf (Text5(0)) with overhangs b1 (Text5(1)) and b2 (Text5(3),
	''' equal to b1 for shape 2); 4, 5 T-section of width b1 + bw + b2 centred on X0Y, flange at the
	''' top (4) or bottom (5); 6 circle D (Text5(4)); 7 ring D, inner Dвн (Text5(5)).
	''' </summary>
	Private Function ndm_sech() As Boolean
		Dim h, b, h1, hf, b1, bw, b2, w, x1 As Double
		Dim i As Short
		nd_n = 0 : ns_n = 0 : nv_n = 0
		ReDim nd_x(5000) : ReDim nd_y(5000) : ReDim nd_a(5000)
		ReDim nv_x(200) : ReDim nv_y(200)
		h = Val(t1.Text) / 10 : b = Val(t2.Text) / 10 : h1 = Val(T6.Text) / 10
		hf = Val(Text5(0).Text) / 10 : b1 = Val(Text5(1).Text) / 10 : bw = Val(Text5(2).Text) / 10 : b2 = Val(Text5(3).Text) / 10
		If _Toolbar1_Button2.Checked Then b2 = b1
		If _Toolbar1_Button1.Checked Then ndm_pr(-b / 2, -h / 2, b / 2, h / 2)
		If _Toolbar1_Button2.Checked Or _Toolbar1_Button3.Checked Then
			ndm_pr(-b / 2, -h / 2, b / 2, -h / 2 + h1)
			ndm_pr(-bw / 2, -h / 2 + h1, bw / 2, h / 2 - hf)
			ndm_pr(-bw / 2 - b1, h / 2 - hf, bw / 2 + b2, h / 2)
		End If
		If _Toolbar1_Button4.Checked Or _Toolbar1_Button5.Checked Then
			w = (b1 + bw + b2) / 2 : x1 = -w + b1
			If _Toolbar1_Button4.Checked Then
				ndm_pr(-w, h / 2 - hf, w, h / 2)
				ndm_pr(x1, -h / 2, x1 + bw, h / 2 - hf)
			Else
				ndm_pr(-w, -h / 2, w, -h / 2 + hf)
				ndm_pr(x1, -h / 2 + hf, x1 + bw, h / 2)
			End If
		End If
		If _Toolbar1_Button6.Checked Then ndm_kr(0, Val(Text5(4).Text) / 20)
		If _Toolbar1_Button7.Checked Then ndm_kr(Val(Text5(5).Text) / 20, Val(Text5(4).Text) / 20)
		
		nd_rb = Val(balka.Text1(5).Text)
		nd_rbt = Val(balka.Text1(6).Text)
		nd_eb = Val(balka.Text20.Text)
		nd_eb2 = Val(balka.hthy(2).Text)
		If nd_eb2 <= 0.002 Then nd_eb2 = 0.0035
		Call less_()
		nd_es = les1
		nd_l = 0
		For i = 0 To nv_n - 1
			If Math.Abs(nv_x(i)) > nd_l Then nd_l = Math.Abs(nv_x(i))
			If Math.Abs(nv_y(i)) > nd_l Then nd_l = Math.Abs(nv_y(i))
		Next i
		nd_tn = 0
		For i = 0 To nd_n - 1
			nd_tn = nd_tn + nd_a(i) * nd_rb
		Next i
		
		ReDim ns_x(MS1.Rows) : ReDim ns_y(MS1.Rows) : ReDim ns_a(MS1.Rows) : ReDim ns_r(MS1.Rows)
		ReDim ns_rs(MS1.Rows) : ReDim ns_rsc(MS1.Rows) : ReDim ns_eu(MS1.Rows)
		For i = 1 To MS1.Rows - 1
			MS1.Row = i
			MS1.Col = 3
			If Val(MS1.Text) > 0 Then
				ns_a(ns_n) = Math.PI * (Val(MS1.Text) / 10) ^ 2 / 4
				MS1.Col = 1 : ns_x(ns_n) = Val(MS1.Text) / 10
				MS1.Col = 2 : ns_y(ns_n) = Val(MS1.Text) / 10
				MS1.Col = 5 : ns_rs(ns_n) = Val(MS1.Text)
				MS1.Col = 6 : ns_rsc(ns_n) = Val(MS1.Text)
				MS1.Col = 7 : ns_eu(ns_n) = Val(MS1.Text)
				ns_r(ns_n) = i
				nd_tn = nd_tn + ns_a(ns_n) * ns_rs(ns_n)
				ns_n = ns_n + 1
			End If
		Next i
		' Equilibrium is taken as met within 1e-5 of the section's squash load (and of it times
		' the half size for the moments).
		nd_tn = nd_tn * 0.00001
		Return nd_n > 0 And nd_rb > 0 And nd_eb > 0
	End Function
	
	' Adds a rectangle x1..x2, y1..y2 (cm) as 24 by 24 cells, and its corners to the outline.
	Private Sub ndm_pr(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
		Dim i, j As Short
		If x2 <= x1 Or y2 <= y1 Then Exit Sub
		For i = 0 To 23
			For j = 0 To 23
				nd_x(nd_n) = x1 + (x2 - x1) * (i + 0.5) / 24
				nd_y(nd_n) = y1 + (y2 - y1) * (j + 0.5) / 24
				nd_a(nd_n) = (x2 - x1) * (y2 - y1) / 576
				nd_n = nd_n + 1
			Next j
		Next i
		For i = 0 To 3
			nv_x(nv_n) = IIf(i < 2, x1, x2) : nv_y(nv_n) = IIf(i Mod 2 = 0, y1, y2)
			nv_n = nv_n + 1
		Next i
	End Sub
	
	' Adds a ring of radii r1 < r2 (cm) as 16 rings of 64 sectors (area and centroid exact), and
	' 128 points of its outer circle to the outline.
	Private Sub ndm_kr(ByVal r1 As Double, ByVal r2 As Double)
		Dim i, j As Short
		Dim ra, rb, rc, t As Double
		If r2 <= r1 Then Exit Sub
		t = Math.PI / 64
		For i = 0 To 15
			ra = r1 + (r2 - r1) * i / 16 : rb = r1 + (r2 - r1) * (i + 1) / 16
			rc = 2 / 3 * (rb ^ 3 - ra ^ 3) / (rb ^ 2 - ra ^ 2) * Math.Sin(t) / t
			For j = 0 To 63
				nd_x(nd_n) = rc * Math.Cos((j + 0.5) * 2 * t)
				nd_y(nd_n) = rc * Math.Sin((j + 0.5) * 2 * t)
				nd_a(nd_n) = (rb ^ 2 - ra ^ 2) * t
				nd_n = nd_n + 1
			Next j
		Next i
		For j = 0 To 127
			nv_x(nv_n) = r2 * Math.Cos(j * t) : nv_y(nv_n) = r2 * Math.Sin(j * t)
			nv_n = nv_n + 1
		Next j
	End Sub
	
	' Concrete stress (kg/cm2) for strain e: bilinear diagram (eb1,red = 0.0015) or with Check1
	' the trilinear one (sb1 = 0.6 Rb, eb0 = 0.002); in tension bilinear (ebt1,red = 0.00008,
	' ebt2 = 0.00015) with Check2, else none.
	Private Function ndm_sb(ByVal e As Double) As Double
		Dim e1 As Double
		If e >= 0 Then
			If Check1.Checked Then
				e1 = 0.6 * nd_rb / nd_eb
				If e <= e1 Then Return nd_eb * e
				If e < 0.002 Then Return nd_rb * (0.4 * (e - e1) / (0.002 - e1) + 0.6)
				Return nd_rb
			End If
			If e <= 0.0015 Then Return nd_rb * e / 0.0015
			Return nd_rb
		End If
		If Not Check2.Checked Or e < -0.00015 Then Return 0
		If e > -0.00008 Then Return nd_rbt * e / 0.00008
		Return -nd_rbt
	End Function
	
	' Bar stress (kg/cm2) for strain e: bilinear, limited by Rsc and Rs of its row.
	Private Function ndm_ss(ByVal i As Integer, ByVal e As Double) As Double
		Dim s As Double
		s = nd_es * e
		If s > ns_rsc(i) Then s = ns_rsc(i)
		If s < -ns_rs(i) Then s = -ns_rs(i)
		Return s
	End Function
	
	''' <summary>
	''' Strain plane in equilibrium with N, Mx, My (kg, kg·cm) by iterations of secant moduli,
	''' from zero strain. False when it does not converge or the strains run far past the limits.
	''' </summary>
	Private Function ndm_rr(ByVal n As Double, ByVal mx As Double, ByVal my As Double) As Boolean
		Dim it, i As Integer
		Dim d(2, 2), f(2) As Double
		Dim e, s, c, dt As Double
		nd_e0 = 0 : nd_kx = 0 : nd_ky = 0
		For it = 1 To 1000
			System.Array.Clear(d, 0, 9) : System.Array.Clear(f, 0, 3)
			For i = 0 To nd_n + ns_n - 1
				If i < nd_n Then
					e = nd_e0 + nd_kx * nd_y(i) + nd_ky * nd_x(i)
					s = ndm_sb(e)
					c = nd_rb / 0.0015
					If Check1.Checked Then c = nd_eb
					If e < 0 Then c = nd_rbt / 0.00008
					If Math.Abs(e) > 0.000000001 Then c = s / e
					ndm_add(d, f, nd_x(i), nd_y(i), nd_a(i), c, s)
				Else
					e = nd_e0 + nd_kx * ns_y(i - nd_n) + nd_ky * ns_x(i - nd_n)
					s = ndm_ss(i - nd_n, e)
					c = nd_es
					If Math.Abs(e) > 0.000000001 Then c = s / e
					ndm_add(d, f, ns_x(i - nd_n), ns_y(i - nd_n), ns_a(i - nd_n), c, s)
				End If
			Next i
			If Math.Abs(f(0) - n) < nd_tn And Math.Abs(f(1) - mx) < nd_tn * nd_l And Math.Abs(f(2) - my) < nd_tn * nd_l Then Return True
			' Next plane from d * (e0, kx, ky) = (N, Mx, My), by Cramer's rule.
			dt = ndm_det(d, -1, 0, 0, 0)
			If Math.Abs(dt) <= 0.000000000001 * Math.Abs(d(0, 0) * d(1, 1) * d(2, 2)) Or dt = 0 Then Return False
			nd_e0 = ndm_det(d, 0, n, mx, my) / dt
			nd_kx = ndm_det(d, 1, n, mx, my) / dt
			nd_ky = ndm_det(d, 2, n, mx, my) / dt
			ndm_lim()
			If nd_ebm > 3 * nd_eb2 Or nd_esm > 0.1 Then Return False
		Next it
		Return False
	End Function
	
	' Adds a cell or bar at (x, y) of area a, secant modulus c and stress s to the stiffness d and
	' the forces f (N, Mx, My).
	Private Sub ndm_add(ByRef d(,) As Double, ByRef f() As Double, ByVal x As Double, ByVal y As Double, ByVal a As Double, ByVal c As Double, ByVal s As Double)
		d(0, 0) = d(0, 0) + a * c : d(0, 1) = d(0, 1) + a * c * y : d(0, 2) = d(0, 2) + a * c * x
		d(1, 1) = d(1, 1) + a * c * y * y : d(1, 2) = d(1, 2) + a * c * x * y : d(2, 2) = d(2, 2) + a * c * x * x
		d(1, 0) = d(0, 1) : d(2, 0) = d(0, 2) : d(2, 1) = d(1, 2)
		f(0) = f(0) + a * s : f(1) = f(1) + a * s * y : f(2) = f(2) + a * s * x
	End Sub
	
	' Determinant of d, with column k replaced by (r0, r1, r2) when k >= 0.
	Private Function ndm_det(ByVal d(,) As Double, ByVal k As Integer, ByVal r0 As Double, ByVal r1 As Double, ByVal r2 As Double) As Double
		Dim m(2, 2) As Double
		Dim i, j As Integer
		For i = 0 To 2
			For j = 0 To 2
				m(i, j) = d(i, j)
			Next j
		Next i
		If k >= 0 Then m(0, k) = r0 : m(1, k) = r1 : m(2, k) = r2
		Return m(0, 0) * (m(1, 1) * m(2, 2) - m(1, 2) * m(2, 1)) - m(0, 1) * (m(1, 0) * m(2, 2) - m(1, 2) * m(2, 0)) + m(0, 2) * (m(1, 0) * m(2, 1) - m(1, 1) * m(2, 0))
	End Function
	
	''' <summary>
	''' True when the strain plane keeps within the limits of 8.1.30: the largest concrete
	''' compression at most eb2, or eb2 - (eb2 - eb0) * e1 / e2 when the whole section is
	''' compressed; every bar's tension at most its es,ult (column 7). Sets nd_ebm and nd_esm.
	''' </summary>
	Private Function ndm_lim() As Boolean
		Dim i As Integer
		Dim e, e1, eu As Double
		e1 = 1.0E+30 : nd_ebm = -1.0E+30
		For i = 0 To nv_n - 1
			e = nd_e0 + nd_kx * nv_y(i) + nd_ky * nv_x(i)
			If e < e1 Then e1 = e
			If e > nd_ebm Then nd_ebm = e
		Next i
		eu = nd_eb2
		If e1 > 0 Then eu = nd_eb2 - (nd_eb2 - 0.002) * e1 / nd_ebm
		ndm_lim = nd_ebm <= eu * 1.000001
		nd_esm = 0
		For i = 0 To ns_n - 1
			e = -(nd_e0 + nd_kx * ns_y(i) + nd_ky * ns_x(i))
			If e > nd_esm Then nd_esm = e
			If e > ns_eu(i) Then ndm_lim = False
		Next i
	End Function
	
	' True when the loads, with N (rj = 1) or Mx and My (rj = 2) times f, find a plane within the
	' limits.
	Private Function ndm_ok(ByVal rj As Short, ByVal f As Double) As Boolean
		If rj = 1 Then Return ndm_rr(f * nd_n0, nd_mx0, nd_my0) AndAlso ndm_lim()
		Return ndm_rr(nd_n0, f * nd_mx0, f * nd_my0) AndAlso ndm_lim()
	End Function
	
	''' <summary>
	''' 1 / (largest factor on N (rj = 1) or on Mx and My (rj = 2) that the section holds with the
	''' other loads kept): 0 when that load is zero and the section holds, -1 when no factor from
	''' 0 up holds.
	''' </summary>
	Private Function ndm_kf(ByVal rj As Short) As Single
		Dim lo, hi, m As Double
		Dim i As Short
		If rj = 1 And nd_n0 = 0 Or rj = 2 And nd_mx0 = 0 And nd_my0 = 0 Then
			If ndm_ok(rj, 1) Then Return 0
			Return -1
		End If
		If ndm_ok(rj, 1) Then
			lo = 1 : hi = 2
			Do While ndm_ok(rj, hi)
				lo = hi : hi = hi * 2
				If hi > 1000000.0# Then Return 0
			Loop
		ElseIf ndm_ok(rj, 0) Then
			lo = 0 : hi = 1
		Else
			Return -1
		End If
		For i = 1 To 30
			m = (lo + hi) / 2
			If ndm_ok(rj, m) Then lo = m Else hi = m
			If hi - lo < 0.0001 * hi Then Exit For
		Next i
		If lo = 0 Then Return -1
		Return 1 / lo
	End Function
End Class
End Namespace
