' Event handlers for the form's menu items and check boxes, plus two helpers. The menu items a6,
' a8, a10 and a12 act as one exclusive choice: a click multiplies the clicked item's numeric
' caption by Text1(21), writes the result to Text1(14), checks that item and clears the other
' three. Most option changes then copy sys8 into sys9. The Ch3, Ch4 and Check2 handlers redraw
' through ris1, risq, ch3jk and, when ikons is 0, rism, but only while IsInitializing is True.
' dddlll blanks a set of output fields, and checkkk sets ichhkkk when no load is entered.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Management
Namespace balka
Partial Friend Class balka
    Inherits System.Windows.Forms.Form
	
	
	Private Const SYNCHRONIZE As Integer = &H100000

	Public WithEvents a6 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents a8 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents a10 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents a12 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents bgh As System.Windows.Forms.ToolStripMenuItem
	
	Sub a10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles a10.Click
        ' Val reads only the leading numeric part of each text, so a non-numeric value gives 0.
        ' For example, a caption of "1.2" times Text1(21) = "2.5" gives "3.000".
        Text1(14).Text = Format(Val(a10.Text) * Val(Text1(21).Text), "0.000")
        a10.Checked = True


        ' Each of the four menu handlers copies sys8 into sys9 after switching the checked item.
        sys9 = sys8
        a6.Checked = False
        a8.Checked = False
        a12.Checked = False
    End Sub
    Sub a12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles a12.Click
        Text1(14).Text = Format(Val(a12.Text) * Val(Text1(21).Text), "0.000")
        a12.Checked = True


        sys9 = sys8
        a6.Checked = False
        a8.Checked = False
        a10.Checked = False
    End Sub
    Sub a6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles a6.Click
        Text1(14).Text = Format(Val(a6.Text) * Val(Text1(21).Text), "0.000")
        a6.Checked = True
        a10.Checked = False

        sys9 = sys8
        a8.Checked = False
        a12.Checked = False
    End Sub
    Sub a8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles a8.Click
        Text1(14).Text = Format(Val(a8.Text) * Val(Text1(21).Text), "0.000")
        a8.Checked = True
        a6.Checked = False

        sys9 = sys8
        a10.Checked = False
        a12.Checked = False
    End Sub
    Sub arz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles arz.Click
        ' arz toggles its own check mark. The extra check below runs only when arz is being turned
        ' on.
        If arz.Checked = True Then
            arz.Checked = False
        Else
            arz.Checked = True
            ' The dialog fires only when all four hold: Text1(20) and Text1(25) differ
            ' numerically, www is unchecked, and ergr and dfr are both checked. It then forces www
            ' on and qqq off.
            If Val(Text1(20).Text) <> Val(Text1(25).Text) And Not www.Checked And ergr.Checked And dfr.Checked Then
                www.Checked = True
                qqq.Checked = False
                MsgBox("При зеркальном армировании и разных защитных слоях включена настройка 'Количество стержней неизменно при корректировке размеров сечения и значений защитных слоев'", MsgBoxStyle.Information, "Зеркальное армирование")
            End If
        End If

        sys9 = sys8
    End Sub
    Sub bgh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bgh.Click
        ' bgh toggles itself, but sys9 is updated only when it becomes checked.
        If bgh.Checked = True Then
            bgh.Checked = False
        Else
            bgh.Checked = True
            sys9 = sys8
        End If
    End Sub
    Sub bzda_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bzda.Click
        bdan.Show()
    End Sub
	
	Private Sub Ch3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Ch3.CheckStateChanged
		' The handler returns at once unless IsInitializing is True.
		If IsInitializing = False Then Exit Sub
		
        ris1()
		risq()
		ch3jk()
		' rism is called only when ikons is 0. ris1, risq and ch3jk always run first.
		If ikons = 0 Then rism()
		
	End Sub
	
	Private Sub Ch3_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Ch3.MouseUp
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X
		Dim Y As Single = eventArgs.Y
		Dim kty As Short
		' Re-raises Option7_CheckedChanged for every checked option with index 6 to 12, so the
		' selected option is applied again after the mouse release.
		For kty = 6 To 12
			If Option7(kty).Checked And Option7(kty).Checked = True Then Option7_CheckedChanged(Option7.Item(kty), New System.EventArgs())
		Next kty
	End Sub
	
	Private Sub Ch4_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Ch4.MouseUp
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X
		Dim Y As Single = eventArgs.Y
		Dim kty As Short
		For kty = 6 To 12
			If Option7(kty).Checked And Option7(kty).Checked = True Then Option7_CheckedChanged(Option7.Item(kty), New System.EventArgs())
		Next kty
	End Sub
	
	
	Private Sub Ch4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Ch4.CheckStateChanged
		If IsInitializing = False Then Exit Sub
		
        ris1()
		risq()
		ch3jk()
		If ikons = 0 Then rism()
		
	End Sub
	
	Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
		If IsInitializing = False Then Exit Sub
		
		' Which Check2 box raised the event selects the branch below. kkvv1 = 1 suppresses every
		' branch.
		Dim index As Short = Check2.GetIndex(eventSender)
		Dim vvdss As Short
		If kkvv1 = 1 Then Exit Sub
		
		If index = 0 Then
			If Check2(0).Checked Then
				' usv_Click is called only when usv.Checked disagrees with Check2(0), so the two
				' states end up matching.
				If usv.Checked = False Then usv_Click(usv, New System.EventArgs())
			Else
				If usv.Checked = True Then usv_Click(usv, New System.EventArgs())
            End If
			m_obn()
        End If

        If index = 2 Or index = 3 Then
            ris1()
            risq()
            rist()
            ch3jk()
            If ikons = 0 Then rism()
            m_obn()
        End If

        ' Clearing _Check2_1 raises this event again with index 1 unchecked. The block at the next
        ' branch therefore runs inside that nested call and again in this one.
        If index = 1 And Check2(1).Checked AndAlso _Toolbar4_Button1.Checked = False Then
            _Check2_1.Checked = False
            MsgBox("Для непрямоугольных сечений недоступен параметр 'Размер сечения в пролетах различный'.", MsgBoxStyle.Information, "Параметры расчета")
        End If

        If index = 1 And Not Check2(1).Checked Then
			' With per-span sizes turned off, entries 6 to 12 of st12 rows 0 and 1 all take the
			' common values from Text1(0) and Text1(1).
			For vvdss = 6 To 12
				st12(0, vvdss) = Text1(0).Text
				st12(1, vvdss) = Text1(1).Text
			Next vvdss
			ris1()
			risq()
			rist()
            ch3jk()

            If ikons = 0 Then rism()
        End If

        ' zapoma runs only when Check2(4) is cleared, not when it is set.
        If index = 4 And Not Check2(4).Checked Then
            zapoma()
        End If
		
		
	End Sub
	
	''' <summary>
	''' Greys the background of nine output fields with OLE colour &amp;HE0E0E0 and shows "---" in
	''' each.
	''' </summary>
	Private Sub dddlll()
		Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text8(2).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text8(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text8(4).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text23.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text24.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text25.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text29.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		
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
		' The warning fires only when all conditions hold: MS6, MS5 and MS1 each have exactly 2
		' rows, every listed load field reads 0, and Check2(0) is unchecked. ichhkkk is set to 1
		' here but never cleared, so callers must reset it themselves.
		If MS6.Rows = 2 And MS5.Rows = 2 And MS1.Rows = 2 And Val(Text10.Text) = 0 And Val(Text100.Text) = 0 And Not Check2(0).Checked And Val(Text14.Text) = 0 And Val(Text140.Text) = 0 And Val(Text16.Text) = 0 And Val(Text160.Text) = 0 And Val(Text1(3).Text) = 0 And Val(Text1(7).Text) = 0 Then
			MsgBox("Нагрузка не задана !", MsgBoxStyle.Information, "Расчет")
			
			ichhkkk = 1
		End If
	End Sub
End Class
End Namespace
