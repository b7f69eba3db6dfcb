' Draws a scaled cross-section of a rectangular section with its bars into picture box P1, and
' formats the result text shown in Form3.R1. The section size and cover come from balka.Text1
' items. The bar counts and diameters come from this form's text boxes and combos. ris builds a
' new bitmap on each call, and the count boxes' TextChanged handlers and Activated call it so the
' picture follows the input. Activated also keeps one enabled Option7 button checked and copies
' that choice onto balka.Option7. The Text10–Text13 handlers swap a decimal comma for a period so
' that Val can read the value, and redss colours marker phrases in the report.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Namespace balka
Partial Friend Class formt
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared pen for every outline in ris. Each drawing sets its width and colour again: 2 for the
    ''' section outline and 1 for the bars, ties and stirrup.
    ''' </summary>
    Dim pen1 As System.Drawing.Pen
    Public WithEvents Text13 As System.Windows.Forms.TextBox
    Public WithEvents Text12 As System.Windows.Forms.TextBox
    Public WithEvents Text11 As System.Windows.Forms.TextBox
    Public WithEvents Text10 As System.Windows.Forms.TextBox
    Public WithEvents Combo4 As System.Windows.Forms.ComboBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Made visible by ris only when more than two transverse bars are requested and the bottom and
    ''' top bar counts differ. In that case no inner tie lines are drawn.
    ''' </summary>
    Public WithEvents Text30 As System.Windows.Forms.TextBox

	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Help text saying that a positive moment value means the bottom face of the section is in
		' tension.
		MsgBox("Положительное значение момента - растянута нижняя грань сечения.", MsgBoxStyle.Information, "Справка")
	End Sub

	''' <summary>
	''' Makes sure one enabled button among Option7(7..11) is checked, then passes that selection on
	''' through Option7_CheckedChanged. ris at the end runs only when no enabled button ends up
	''' checked, because each successful pass exits early.
	''' </summary>
	Private Sub formt_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim i1 As Short

		For i1 = 7 To 11
			If Option7(i1).Enabled = True And Option7(i1).Checked = True Then GoTo vhod
		Next 
		' Reached only when no enabled button is checked. It checks the first enabled, unchecked
		' button.
		For i1 = 7 To 11
			If Option7(i1).Enabled = True And Option7(i1).Checked = False Then Option7(i1).Checked = True : Exit For
		Next 
vhod: 
		For i1 = 7 To 11
			If Option7(i1).Enabled = True And Option7(i1).Checked = True Then Option7_CheckedChanged(Option7(i1), New System.EventArgs()) : Exit Sub
		Next 
		Call ris()
	End Sub

	Private Sub formt_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub formt_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs)

    End Sub

	''' <summary>
	''' Renders the section onto a new bitmap. The scale m3 is chosen so that both dimensions fit P1
	''' with a 50 px margin. Bars are filled circles sized by their diameter. Each row is spaced
	''' evenly between the covers. Inner ties are drawn until the transverse-bar count maxx drops to
	''' 2, which the outer stirrup rectangle supplies.
	''' </summary>
	Private Sub ris()
		Dim i1 As Short
		Dim i2 As Short
		Dim max1 As Short
		Dim maxx As Short
		Dim xmin1 As Integer
		Dim xmax1 As Integer
		Dim ymin1 As Integer
		Dim ymax1 As Integer
		Dim m1 As Single
		Dim m2 As Single
		Dim m3 As Single
		Dim bmp As System.Drawing.Bitmap
		Dim graph As System.Drawing.Graphics
		Dim cist As System.Drawing.Brush
		
		bmp = New System.Drawing.Bitmap(P1.Width, P1.Height)
		graph = System.Drawing.Graphics.FromImage(bmp)
		' FreeFile returns the lowest unused file number, so a result of 2 means file number 1 is
		' open. In that case nothing is drawn.
		If FreeFile = 2 Then graph.Dispose() : bmp.Dispose() : Exit Sub
		graph.Clear(System.Drawing.Color.White)
		maxx = Val(Text5.Text)
		' Rejects a transverse-bar count above twice either longitudinal count, and leaves the old
		' picture in place.
		If maxx > Val(Text1.Text) * 2 Or maxx > Val(Text2.Text) * 2 Then
			MsgBox("Превышено МАХ допустимое количество поперечных стержней при заданном количестве продольных стержней!", MsgBoxStyle.Critical, "Сообщение")
			graph.Dispose()
			bmp.Dispose()
			Exit Sub
		End If
		' At least two bars per row are needed, because the row spacing divides by the count minus
		' one.
		If Val(Text1.Text) <= 1 Or Val(Text2.Text) <= 1 Then graph.Dispose() : bmp.Dispose() : Exit Sub
		' max1 is the largest of the three bar diameters. It sets the offset of the tie lines and
		' of the stirrup from the bar centres.
		max1 = Val(Combo1.Text)
		If max1 < Val(Combo2.Text) Then max1 = Val(Combo2.Text)
		If max1 < Val(Combo4.Text) Then max1 = Val(Combo4.Text)
		If maxx > 2 And Val(Text1.Text) <> Val(Text2.Text) Then
			Text30.Visible = True
		Else
			Text30.Visible = False
		End If

		' Pixels per unit in each direction. For example, P1 250 px wide and item 1 = 0.4 give m1
		' = 200 / 400 = 0.5. The smaller of m1 and m2 is used so the whole section fits.
		m1 = (P1.ClientRectangle.Width - 50) / Val(balka.Text1.Item(1).Text) / 1000
		m2 = (P1.ClientRectangle.Height - 50) / Val(balka.Text1.Item(0).Text) / 1000
		m3 = m1
		If m2 < m1 Then m3 = m2

		' Centre of P1 and the half-sizes of the section. Items 0 and 1 are scaled by 1000 and the
		' covers by 10, so they match the bar diameters.
		ymin1 = P1.ClientRectangle.Height / 2
		xmin1 = P1.ClientRectangle.Width / 2
		ymax1 = Val(balka.Text1.Item(0).Text) * 1000 / 2
		xmax1 = Val(balka.Text1.Item(1).Text) * 1000 / 2

		pen1.Width = 2
		cist = System.Drawing.Brushes.Black
		pen1.Color = System.Drawing.Color.Black
		graph.DrawRectangle(pen1, (xmin1 - xmax1 * m3), (ymin1 - ymax1 * m3), xmax1 * m3 * 2, ymax1 * m3 * 2)
		pen1.Width = 1
		Dim xx As Integer
		Dim yy As Integer
		Dim yy1 As Integer
		Dim a1 As Integer
		Dim a2 As Integer
		xx = xmin1 - (xmax1 - Val(balka.Text1.Item(20).Text) * 10) * m3
		yy = ymin1 + (ymax1 - Val(balka.Text1.Item(25).Text) * 10) * m3
		yy1 = ymin1 - (ymax1 - Val(balka.Text1.Item(25).Text) * 10 + max1 / 2) * m3

		For i1 = 1 To Val(Text1.Text)

			graph.FillEllipse(cist, CSng(xx - Val(Combo1.Text) * m3 / 2), CSng(yy - Val(Combo1.Text) * m3 / 2), CSng(Val(Combo1.Text) * m3), CSng(Val(Combo1.Text) * m3))
			graph.DrawEllipse(pen1, CSng(xx - Val(Combo1.Text) * m3 / 2), CSng(yy - Val(Combo1.Text) * m3 / 2), CSng(Val(Combo1.Text) * m3), CSng(Val(Combo1.Text) * m3))
			' Ties come only from interior bottom bars, and only when both rows have equal counts.
			' maxx is re-tested on each pass, so tying stops once it reaches 2. Example with 4
			' bars and Text5 = 4: bar 2 (2 <= 2.5) gets a left-side line, and bar 3 a right-side
			' line, leaving maxx = 2.
			If maxx - 2 > 0 And i1 > 1 And i1 < Val(Text1.Text) And Val(Text1.Text) = Val(Text2.Text) Then
				' Bars in the left half take their line on the left edge and the rest on the
				' right. For an odd count, the middle bar meets the first test and goes left.
				If i1 <= Val(Text1.Text) / 2 + 0.5 Then
					graph.DrawLine(pen1, xx - max1 * m3 / 2, yy + max1 * m3 / 2, xx - max1 * m3 / 2, yy1)
					maxx = maxx - 1
				ElseIf i1 >= Val(Text1.Text) / 2 + 0.5 Then 
					graph.DrawLine(pen1, xx + max1 * m3 / 2, yy + max1 * m3 / 2, xx + max1 * m3 / 2, yy1)
					maxx = maxx - 1
				End If
			End If
			' Step = (width − 2 × side cover) / (count − 1), so the first and last bars sit
			' exactly at the side covers.
			xx = xx + (Val(balka.Text1.Item(1).Text) * 1000 - 2 * Val(balka.Text1.Item(20).Text) * 10) / (Val(Text1.Text) - 1) * m3
		Next i1
		' Top row mirrors the bottom one: y is above the centre, and yy1 is now the bottom edge of
		' the stirrup.
		xx = xmin1 - (xmax1 - Val(balka.Text1.Item(20).Text) * 10) * m3
		yy = ymin1 - (ymax1 - Val(balka.Text1.Item(25).Text) * 10) * m3
		yy1 = ymin1 + (ymax1 - Val(balka.Text1.Item(25).Text) * 10 + max1 / 2) * m3
		For i1 = 1 To Val(Text2.Text)
			graph.FillEllipse(cist, xx - CInt(Val(Combo2.Text) * m3 / 2), yy - CInt(Val(Combo2.Text) * m3 / 2), CSng(Val(Combo2.Text) * m3), CSng(Val(Combo2.Text) * m3))

			graph.DrawEllipse(pen1, xx - CInt(Val(Combo2.Text) * m3 / 2), yy - CInt(Val(Combo2.Text) * m3 / 2), CSng(Val(Combo2.Text) * m3), CSng(Val(Combo2.Text) * m3))
			' Unlike the bottom row, the end bars may also get ties here: the first on its right
			' edge, the last on its left. They are used only if transverse bars remain after the
			' bottom row.
			If maxx - 2 > 0 And Val(Text1.Text) = Val(Text2.Text) Then
				If i1 = 1 Then
					graph.DrawLine(pen1, xx + max1 * m3 / 2, yy - max1 * m3 / 2, xx + max1 * m3 / 2, yy1)
					maxx = maxx - 1
				ElseIf i1 = Val(Text2.Text) Then 
					graph.DrawLine(pen1, xx - max1 * m3 / 2, yy - max1 * m3 / 2, xx - max1 * m3 / 2, yy1)
					maxx = maxx - 1
				ElseIf i1 <= Val(Text2.Text) / 2 + 0.5 Then 
					graph.DrawLine(pen1, xx + max1 * m3 / 2, yy - max1 * m3 / 2, xx + max1 * m3 / 2, yy1)
					maxx = maxx - 1
				ElseIf i1 >= Val(Text2.Text) / 2 + 0.5 Then 
					graph.DrawLine(pen1, xx - max1 * m3 / 2, yy - max1 * m3 / 2, xx - max1 * m3 / 2, yy1)
					maxx = maxx - 1
				End If
			End If
			xx = xx + (Val(balka.Text1.Item(1).Text) * 1000 - 2 * Val(balka.Text1.Item(20).Text) * 10) / (Val(Text2.Text) - 1) * m3
		Next i1
		yy = ymin1 + (ymax1 - Val(balka.Text1.Item(25).Text) * 10) * m3
		' Side bars, one on each vertical side per step. yy starts at the bottom row and rises by
		' (height − item 20 cover − item 25 cover) / (Text6 + 1) each pass. For example, 500, 30
		' and 30 with Text6 = 2 gives steps of about 146.7. Text6 = 0 draws none.
		For i2 = 1 To Val(Text6.Text)
			xx = xmin1 - (xmax1 - Val(balka.Text1.Item(20).Text) * 10) * m3
			yy = yy - (Val(balka.Text1.Item(0).Text) * 1000 - (Val(balka.Text1.Item(20).Text) * 10) - (Val(balka.Text1.Item(25).Text) * 10)) / (Val(Text6.Text) + 1) * m3
			graph.FillEllipse(cist, xx - CInt(Val(Combo4.Text) * m3 / 2), yy - CInt(Val(Combo4.Text) * m3 / 2), CSng(Val(Combo4.Text) * m3), CSng(Val(Combo4.Text) * m3))

			graph.DrawEllipse(pen1, xx - CInt(Val(Combo4.Text) * m3 / 2), yy - CInt(Val(Combo4.Text) * m3 / 2), CSng(Val(Combo4.Text) * m3), CSng(Val(Combo4.Text) * m3))
			xx = xmin1 + (xmax1 - Val(balka.Text1.Item(20).Text) * 10) * m3

			graph.FillEllipse(cist, xx - CInt(Val(Combo4.Text) * m3 / 2), yy - CInt(Val(Combo4.Text) * m3 / 2), CSng(Val(Combo4.Text) * m3), CSng(Val(Combo4.Text) * m3))

			graph.DrawEllipse(pen1, xx - CInt(Val(Combo4.Text) * m3 / 2), yy - CInt(Val(Combo4.Text) * m3 / 2), CSng(Val(Combo4.Text) * m3), CSng(Val(Combo4.Text) * m3))

		Next i2
		' Stirrup rectangle drawn max1/2 outside the outermost bar centres on all four sides.
		xx = xmin1 - (xmax1 - Val(balka.Text1.Item(20).Text) * 10 + max1 / 2) * m3
		yy = ymin1 - (ymax1 - Val(balka.Text1.Item(25).Text) * 10 + max1 / 2) * m3
		a1 = 2 * (xmax1 - Val(balka.Text1.Item(20).Text) * 10 + max1 / 2) * m3
		a2 = 2 * (ymax1 - Val(balka.Text1.Item(25).Text) * 10 + max1 / 2) * m3
		graph.DrawRectangle(pen1, xx, yy, a1, a2)
		graph.Dispose()
		' The new bitmap is assigned before the old image is disposed, so P1 never holds a
		' disposed image.
		Dim oldImage As System.Drawing.Image = P1.Image
		P1.Image = bmp
		If oldImage IsNot Nothing Then oldImage.Dispose()

	End Sub

    ''' <summary>
    ''' Copies a newly checked button to the same index in balka.Option7. The uncheck event is
    ''' ignored.
    ''' </summary>
    Private Sub Option7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender.Checked Then
            Dim Index As Short = Option7.GetIndex(eventSender)
            balka.Option7(Index).Checked = True
        End If
    End Sub

	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		ris()

	End Sub

	Private Sub Text10_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Val reads only a period as the decimal separator, so the first comma is replaced. If
		' this handler is attached to TextChanged, changing Text re-raises it, and each later
		' comma is handled by the nested call.
		ss = Text10.Text
		Dim i As Short
		i = InStr(1, ss, ",")

		If i > 0 Then
			ss = Strings.Left(ss, i - 1) & "." & Strings.Right(ss, Len(ss) - i)
			Text10.Text = ss


		End If
	End Sub

	Private Sub Text11_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		ss = Text11.Text
		Dim i As Short
		i = InStr(1, ss, ",")

		If i > 0 Then
			ss = Strings.Left(ss, i - 1) & "." & Strings.Right(ss, Len(ss) - i)
			Text11.Text = ss

		End If
	End Sub

	Private Sub Text12_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		ss = Text12.Text
		Dim i As Short
		i = InStr(1, ss, ",")

		If i > 0 Then
			ss = Strings.Left(ss, i - 1) & "." & Strings.Right(ss, Len(ss) - i)
			Text12.Text = ss

		End If
	End Sub

	Private Sub Text13_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		ss = Text13.Text
		Dim i As Short
		i = InStr(1, ss, ",")

		If i > 0 Then
			ss = Strings.Left(ss, i - 1) & "." & Strings.Right(ss, Len(ss) - i)
			Text13.Text = ss

		End If
	End Sub

    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ris()

    End Sub

    Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ris()

    End Sub

    Private Sub Text6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ris()

    End Sub

    ''' <summary>
    ''' Highlights the report text in Form3.R1. The 28 failure phrases turn red and bold, and the
    ''' success phrase turns black and bold. Spans in square brackets turn blue, spans between ***
    ''' markers lime, and spans between &lt;&lt; and &gt;&gt; a fixed OLE colour, all in bold.
    ''' </summary>
    Private Sub redss()
		Dim i As Short
		Dim i1 As Integer
		Dim i2 As Integer
		Dim i3 As Integer
		Dim nn As Integer
		Dim v5 As String
		For i = 1 To 28
			i2 = 1
			If i = 1 Then 
				v5 = "Предельная работа сечения - Aм >= Ar"
			ElseIf i = 2 Then 
				v5 = "Значение 1-2*Аm < 0"
			ElseIf i = 3 Then 
				v5 = "Превышено предельно допустимое значение acrc,ult (прод)"
			ElseIf i = 4 Then 
				v5 = "(не удалось подобрать арматуру)"
			ElseIf i = 5 Then 
				v5 = "Не обеспечена прочность сечения M > M0 !"
			ElseIf i = 6 Then 
				v5 = "Прочность сечения не обеспечена"
			ElseIf i = 7 Then 
				v5 = "Прочность сечения при X<0 не обеспечена"
			ElseIf i = 8 Then 
				v5 = "Прочность сечения при X1<2*a' не обеспечена"
			ElseIf i = 9 Then 
				v5 = "Проверка не выполняется : Qh0>0.3*Rb*b*h0"
			ElseIf i = 10 Then 
				v5 = "Значение шага хомутов меньше заданного минимально допустимого"
			ElseIf i = 11 Then 
				v5 = "Заданное значение шага хомутов Sw > Swmax"
			ElseIf i = 12 Then 
				v5 = "Не удалось подобрать поперечную арматуру"
			ElseIf i = 13 Then 
				v5 = "Проверка не выполняется. Прочность сечения не обеспечена"
			ElseIf i = 14 Then 
				v5 = "Заданный шаг хомутов превышает максимально допустимый"
            ElseIf i = 15 Then
                v5 = "Заданный шаг хомутов превышает значение 0.5*h0"
            ElseIf i = 16 Then
                v5 = "Заданный шаг хомутов превышает значение 30см"
            ElseIf i = 17 Then
                v5 = "Превышено предельно допустимое значение acrc,ult (непрод)"
            ElseIf i = 18 Then
                v5 = "Условие не выполняется !"
            ElseIf i = 19 Then
                v5 = "Заданный диаметр не проходит по расчету !"
            ElseIf i = 20 Then
                v5 = "Заданный диаметр не проходит по проценту армирования !"
            ElseIf i = 21 Then
                v5 = "N > Ncr - необходимо увеличить размеры сечения !"
            ElseIf i = 22 Then
                v5 = "Условие не выполняется - прочность нормального сечения не обеспечена!"
            ElseIf i = 23 Then
                v5 = "Проверка не выполняется : Qh0>0.3*Rb*b*h0*фn1"
            ElseIf i = 24 Then
                v5 = "Заданный диаметр не проходит по расчету на трещинообразование !"
            ElseIf i = 25 Then
                v5 = "Не удалось подобрать арматуру !"
            ElseIf i = 26 Then
                v5 = "Превышено значение допустимого прогиба !"
            ElseIf i = 27 Then
                v5 = "Расстояние в свету между стержнями меньше 30мм"
            ElseIf i = 28 Then
                v5 = "Проверка не выполняется : Qh0>0.3*Rb*b*h0*фn"
            End If


            Do
                ' InStr positions are 1-based and SelectionStart is 0-based, hence the −1. Moving
                ' i2 on by one finds every occurrence, even overlapping ones.
                i2 = InStr(i2, Form3.R1.Text, v5, CompareMethod.Text)
                If i2 > 0 Then
                    Form3.R1.SelectionStart = i2 - 1
                    Form3.R1.SelectionLength = Len(v5)
                    Form3.R1.SelectionColor = System.Drawing.Color.Red
                    Form3.R1.SelectionFont = VB6.FontChangeBold(Form3.R1.SelectionFont, True)
                    i2 = i2 + 1
                Else
                    Exit Do
                End If
            Loop

        Next i

        For i = 1 To 1
            i2 = 1
            If i = 1 Then v5 = "Прочность сечения обеспечена"


            Do
                i2 = InStr(i2, Form3.R1.Text, v5, CompareMethod.Text)
                If i2 > 0 Then
                    Form3.R1.SelectionStart = i2 - 1
                    Form3.R1.SelectionLength = Len(v5)
                    Form3.R1.SelectionColor = System.Drawing.Color.Black
                    Form3.R1.SelectionFont = VB6.FontChangeBold(Form3.R1.SelectionFont, True)
                    i2 = i2 + 1
                Else
                    Exit Do
                End If
            Loop

        Next i

        ' Each pass finds a "[" and its next "]". Setting i3 to the closing position makes Next
        ' continue just after it. For "[ab]", i1 = 1 and nn = 4, giving a length of 4.
        For i3 = 1 To Len(Form3.R1.Text)
            i1 = InStr(i3, Form3.R1.Text, "[", CompareMethod.Text)
            nn = InStr(i1 + 1, Form3.R1.Text, "]", CompareMethod.Text)

            ' Stops when either bracket is missing, so an unclosed "[" is left unformatted.
            If i1 = 0 Or nn = 0 Then Exit For
            Form3.R1.SelectionStart = i1 - 1
            Form3.R1.SelectionLength = nn - i1 + 1
            Form3.R1.SelectionColor = System.Drawing.Color.Blue
            Form3.R1.SelectionFont = VB6.FontChangeBold(Form3.R1.SelectionFont, True)

            i3 = nn
        Next i3

        For i3 = 1 To Len(Form3.R1.Text)
            i1 = InStr(i3, Form3.R1.Text, "***", CompareMethod.Text)
            nn = InStr(i1 + 1, Form3.R1.Text, "***", CompareMethod.Text)


            If i1 = 0 Then Exit For
            Form3.R1.SelectionStart = i1 - 1
            ' The extra 3 covers the closing marker. For "***ab***", i1 = 1 and nn = 6, so the
            ' length is 8.
            Form3.R1.SelectionLength = nn - i1 + 3
            Form3.R1.SelectionColor = System.Drawing.Color.Lime
            Form3.R1.SelectionFont = VB6.FontChangeBold(Form3.R1.SelectionFont, True)

            i3 = nn
        Next i3
        For i3 = 1 To Len(Form3.R1.Text)
            i1 = InStr(i3, Form3.R1.Text, "<<", CompareMethod.Text)
            nn = InStr(i1 + 1, Form3.R1.Text, ">>", CompareMethod.Text)


            If i1 = 0 Then Exit For
            Form3.R1.SelectionStart = i1 - 1
            ' The extra 2 covers ">>". For "<<x>>", i1 = 1 and nn = 4, giving a length of 5.
            Form3.R1.SelectionLength = nn - i1 + 2
            Form3.R1.SelectionColor = System.Drawing.ColorTranslator.FromOle(&HC000C0)
            Form3.R1.SelectionFont = VB6.FontChangeBold(Form3.R1.SelectionFont, True)

            i3 = nn
        Next i3
    End Sub
End Class
End Namespace
