' Partial form class holding menu and check-box click handlers for a calculation window. Each
' handler changes check states or text fields, and most copy sys8 into sys9. Several then rerun a
' fixed chain of drawing routines: ris1, risq, optionally rist, ch3jk, and rism only when ikons is
' 0. The last two helpers either blank a set of result fields or check whether any load was
' entered, setting ichhkkk to 1 if none was.
Namespace TALDELIX
Partial Class balka
    Inherits System.Windows.Forms.Form
    Private Const SYNCHRONIZE As Integer = &H100000

    Public Sub a10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles a10.Click
        ' Val reads only the leading number, so a10.Text "10" and Text1(21) "1.5" give "15.000",
        ' and non-numeric text counts as 0.
        Text1(14).Text = Format(Val(a10.Text) * Val(Text1(21).Text), "0.000")
        ' a6, a8, a10 and a12 behave as one exclusive group: each handler checks itself and clears
        ' the other three.
        a10.Checked = True
        sys9 = sys8
        a6.Checked = False
        a8.Checked = False
        a12.Checked = False
    End Sub

    Public Sub a12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles a12.Click
        Text1(14).Text = Format(Val(a12.Text) * Val(Text1(21).Text), "0.000")
        a12.Checked = True
        sys9 = sys8
        a6.Checked = False
        a8.Checked = False
        a10.Checked = False
    End Sub

    Public Sub a6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles a6.Click
        Text1(14).Text = Format(Val(a6.Text) * Val(Text1(21).Text), "0.000")
        a6.Checked = True
        a10.Checked = False
        sys9 = sys8
        a8.Checked = False
        a12.Checked = False
    End Sub

    Public Sub a8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles a8.Click
        Text1(14).Text = Format(Val(a8.Text) * Val(Text1(21).Text), "0.000")
        a8.Checked = True
        a6.Checked = False
        sys9 = sys8
        a10.Checked = False
        a12.Checked = False
    End Sub

    Public Sub arz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles arz.Click
        ' Copying sys8 into sys9 happens on both branches below, unlike bgh_Click, which copies
        ' only when switching on.
        If arz.Checked = True Then
            arz.Checked = False
        Else
            arz.Checked = True
            ' This runs only when switching on. The And operators do not short-circuit, so every
            ' operand is evaluated. The field values are compared numerically through Val.
            If Val(Text1(20).Text) <> Val(Text1(25).Text) And www.Checked = False And ergr.Checked = True And dfr.Checked = True Then
                ' Forcing www on and qqq off keeps the bar count fixed when the two covers differ.
                ' The message box tells the user that this setting was switched on.
                www.Checked = True
                qqq.Checked = False
                MsgBox("При зеркальном армировании и разных защитных слоях включена настройка 'Количество стержней неизменно при корректировке размеров сечения и значений защитных слоев'", MsgBoxStyle.Information, "Зеркальное армирование")
            End If
        End If
        sys9 = sys8
    End Sub

    Public Sub bgh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bgh.Click
        If bgh.Checked = True Then
            bgh.Checked = False
        Else
            bgh.Checked = True
            sys9 = sys8
        End If
    End Sub

    Public Sub bzda_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bzda.Click
        bdan.Show()
    End Sub

	Private Sub Ch3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Ch3.CheckStateChanged
		
	' The redraw chain runs only while IsInitializing is True; otherwise the handler exits at
	' once.
	If IsInitializing = False Then Exit Sub

	Call ris1()
	Call risq()
	Call ch3jk()
	If ikons = 0 Then Call rism()
	
End Sub
	
Private Sub Ch3_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Ch3.MouseUp
	Dim button As Short = eventArgs.Button \ &H100000
	Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
	Dim X As Single = eventArgs.X
	Dim Y As Single = eventArgs.Y
	
	
	' Indices 6 through 12 of Option7 are scanned, and the Option7 handler is called again for
	' each checked one.
	Dim j As Short
	j = 6
	Do While j <= 12
		If Option7(j).Checked And Option7(j).Checked Then
			Call Option7_CheckedChanged(Option7.Item(j), New System.EventArgs())
		End If
		j = j + 1
	Loop 
End Sub

Private Sub Ch4_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Ch4.MouseUp
	Dim button As Short = eventArgs.Button \ &H100000
	Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
	Dim X As Single = eventArgs.X
	Dim Y As Single = eventArgs.Y
	
	
	Dim j As Short
	j = 6
	Do While j <= 12
		If Option7(j).Checked And Option7(j).Checked Then
			Call Option7_CheckedChanged(Option7.Item(j), New System.EventArgs())
		End If
		j = j + 1
	Loop 
End Sub

	Private Sub Ch4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Ch4.CheckStateChanged
		
	If IsInitializing = False Then Exit Sub

	Call ris1()
	Call risq()
	Call ch3jk()
	If ikons = 0 Then Call rism()
	
End Sub

Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
	If IsInitializing = False Then Exit Sub
	Dim Index As Short = Check2.GetIndex(eventSender)
	
	' While kkvv1 is 1, every change is ignored.
	If kkvv1 = 1 Then Exit Sub
	
	If Index = 0 Then
		If Check2(0).Checked = True Then
			' usv_Click is called only when usv's check state differs from Check2(0), so a
			' matching state causes no extra call.
			If usv.Checked = False Then Call usv_Click(usv, New System.EventArgs())
		Else
			If usv.Checked = True Then Call usv_Click(usv, New System.EventArgs())
		End If
		
		Call m_obn()
		
	End If
	
	' Indices 2 and 3 also run rist and m_obn, which the Ch3/Ch4 chain does not.
	If Index = 2 Or Index = 3 Then
		Call ris1()
		Call risq()
		Call rist()
		Call ch3jk()
		
		If ikons = 0 Then Call rism()
		
		Call m_obn()
		
		
	End If
	
	If Index = 1 And Check2(1).Checked = True Then
		' Turning on index 1 is refused unless _Toolbar4_Button1 is checked.
		If _Toolbar4_Button1.Checked = False Then
			_Check2_1.Checked = False
			MsgBox("Для непрямоугольных сечений недоступен параметр 'Размер сечения в пролетах различный'.", MsgBoxStyle.Information, "Параметры расчета")
		End If
	End If
	
	If Index = 1 And Check2(1).Checked = False Then
		Dim j As Short
		j = 6
		' Text1(0) and Text1(1) are copied into rows 0 and 1 of st12 for all seven columns 6 to
		' 12, so every span gets the current section size.
		Do While j <= 12
			st12(0, j) = Text1(0).Text
			st12(1, j) = Text1(1).Text
			j = j + 1
		Loop 
		Call ris1()
		Call risq()
		Call rist()
		Call ch3jk()
		If ikons = 0 Then Call rism()
	End If
	
	If Index = 4 And Check2(4).Checked = False Then Call zapoma()
	
End Sub

	
	Private Sub dddlll()
		
		' &HE0E0E0 has equal red, green and blue bytes (224 each), so these nine fields turn light
		' gray.
		Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text8(2).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text8(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text8(4).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		
		Text23.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text24.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text25.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text29.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)

        ' Showing "---" clears stale results instead of leaving old numbers on screen.
        Text8(0).Text = "---"
		Text8(1).Text = "---"
		Text8(2).Text = "---"
		Text8(3).Text = "---"
		Text8(4).Text = "---"
		
		Text23.Text = "---"
		Text24.Text = "---"
		Text25.Text = "---"
		Text29.Text = "---"
		
		
	End Sub

Private Sub checkkk()

    ' The check passes only when all three grids have 2 rows, every listed field reads 0 through
    ' Val (blank text included), and Check2(0) is off.
    If MS6.Rows = 2 And MS5.Rows = 2 And MS1.Rows = 2 And Val(Text10.Text) = 0 And Val(Text100.Text) = 0 And Check2(0).Checked = False And Val(Text14.Text) = 0 And Val(Text140.Text) = 0 And Val(Text16.Text) = 0 And Val(Text160.Text) = 0 And Val(Text1(3).Text) = 0 And Val(Text1(7).Text) = 0 Then
        MsgBox("Нагрузка не задана !", MsgBoxStyle.Information, "Расчет")
        ' ichhkkk is only ever set to 1 here and never cleared, so the caller must reset it before
        ' calling.
        ichhkkk = 1
        Exit Sub
    Else

    End If
End Sub
End Class
End Namespace
