' Handles events of the balka form: hover highlighting on the status-bar panels, opening enlarged
' copies of the scheme, Q and M diagrams in the F4 viewer, cycling the seismic-rating button,
' preparing the formt window, and shutting the program down. Each enlargement handler follows the
' same order: resize a picture box to F4.P1, redraw it, copy the image, then restore the size and
' redraw again. Shutdown can go through the FormClosing handler, which may save, closes the other
' forms and ends the process. Text27 also acts as a command channel: "end" stops the program, and
' other non-numeric text runs svaya and writes marker files in stempdir_.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	
	Public WithEvents _SB1_Panel7 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _SB1_Panel8 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _SB1_Panel9 As System.Windows.Forms.ToolStripStatusLabel
	
	''' <summary>
	''' Keeps protokol.txt in stempdir_ in step with s_protokol. An empty s_protokol deletes the
	''' file, and a missing file is ignored through L2. Otherwise a timestamp line and the text are
	''' appended. If the open fails, control jumps to L1, which skips FileClose because nothing was
	''' opened. If a write fails, control jumps to L0 so file number 134 is still closed.
	''' </summary>
	Private Sub protokol()

        If s_protokol = "" Then
            On Error GoTo L2
            Kill(stempdir_ & "protokol.txt")
            Exit Sub
        Else
            On Error GoTo L3
            FileOpen(134, stempdir_ & "protokol.txt", OpenMode.Append)
            On Error GoTo L4


            Print(134, Date.Now.ToString & vbCrLf)
            Print(134, s_protokol & vbCrLf)
        End If

L0:
        FileClose(134)
L1:
        On Error GoTo 0
        Exit Sub
L2:
        Resume Next
L3:
        GoTo L1
L4:
        GoTo L0
	End Sub
	
	
	Private Sub _Text26_0_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		

	End Sub
	
	
	Private Sub _Option7_8_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Option7_8.CheckedChanged
	End Sub
	
	
	Private Sub balka_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The save prompt appears only when the program was started without command-line arguments
        ' and b_soglash is set. MsgBoxStyle.OkCancel (1) plus AbortRetryIgnore (2) gives 3, which
        ' is YesNoCancel, so the user sees Yes, No and Cancel. Cancel aborts the close, Yes saves
        ' through mnuSAVEAS_Click before continuing, and No closes without saving.
        If Command() = "" And b_soglash Then
            Dim g As Short = MsgBox("Cохранить данные ?", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, "Выход из программы")

            If g = vbCancel Then
                eventArgs.Cancel = True
                Exit Sub
            ElseIf g = vbYes Then
                mnuSAVEAS_Click(mnuSAVEAS, New System.EventArgs())
            End If

        End If


        ' Each dependent form is closed in turn. Several of them first get "end" written into a
        ' text box, which is the same marker this form's own Text27 handler treats as a stop
        ' request.
        sys9 = sys8
        Form2.Close()
        Form3.Close()
        F4.Close()
        Fm4.Close()
        keyhttp.Close()
        bdan.Close()
        Form4.Close()
        f_otv.Text5.Text = "end"
        f_otv.Close()
        prodav.Text4.Text = "end"
        prodav.Close()
        formt.Text4.Text = "end"
        formt.Close()
        formq.Text14.Text = "end"
        formq.Close()
        poppod.Close()
        kifa.Close()
        Form5.Close()
        keyhttp.Close()
        ndm.Text7.Text = "end"
        ndm.Close()
        pole.Text7.Text = "end"
        pole.Close()

        ' File number 11 is closed only in the no-argument run, which is the same condition used
        ' for the save prompt.
        If Command() = "" Then
            FileClose(11)
        End If

        ' A nonzero kpod becomes -3. A zero kpod is left unchanged. End then terminates the
        ' process at once, without further events.
        If kpod <> 0 Then kpod = -3
        End
	End Sub
	Private Sub SB1_ItemClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolStripItemClickedEventArgs)
		
		
	End Sub
	
	Private Sub _SB1_Panel1_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _SB1_Panel1.MouseLeave
		_SB1_Panel1.BackColor = Me.BackColor
	End Sub
	
	
	Private Sub _SB1_Panel1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel1.MouseMove
		_SB1_Panel1.BackColor = System.Drawing.Color.Aquamarine
	End Sub
	
	
	Private Sub _SB1_Panel2_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _SB1_Panel2.MouseLeave
		_SB1_Panel2.BackColor = Me.BackColor
	End Sub
	
	
	Private Sub _SB1_Panel2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel2.MouseMove
		_SB1_Panel2.BackColor = System.Drawing.Color.Aquamarine
	End Sub
	
	
	''' <summary>
	''' Despite its name, this handler is wired to _SB1_Panel3.MouseLeave.
	''' </summary>
	Private Sub _SB3_Panel3_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _SB1_Panel3.MouseLeave
		_SB1_Panel3.BackColor = Me.BackColor
	End Sub
	
	
	Private Sub _SB1_Panel3_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel3.MouseMove
		_SB1_Panel3.BackColor = System.Drawing.Color.Aquamarine
	End Sub
	
	
	Private Sub _SB1_Panel4_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _SB1_Panel4.MouseLeave
		_SB1_Panel4.BackColor = Me.BackColor
	End Sub
	
	
	Private Sub _SB1_Panel4_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel4.MouseMove
		_SB1_Panel4.BackColor = System.Drawing.Color.Aquamarine
	End Sub
	
	
	Private Sub _SB1_Panel5_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _SB1_Panel5.MouseLeave
		_SB1_Panel5.BackColor = Me.BackColor
	End Sub
	
	
	Private Sub _SB1_Panel5_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel5.MouseMove
		_SB1_Panel5.BackColor = System.Drawing.Color.Aquamarine
	End Sub
	
	
	Private Sub _SB1_Panel6_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _SB1_Panel6.MouseLeave
		_SB1_Panel6.BackColor = Me.BackColor
	End Sub
	
	
	Private Sub _SB1_Panel6_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel6.MouseMove
		_SB1_Panel6.BackColor = System.Drawing.Color.Aquamarine
	End Sub
	
	
	''' <summary>
	''' This handler and the others for panels 7 to 9 have no Handles clause, so they run only if
	''' they are attached with AddHandler.
	''' </summary>
	Private Sub _SB1_Panel7_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		_SB1_Panel7.BackColor = Me.BackColor
	End Sub
	
	
	Private Sub _SB1_Panel7_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		_SB1_Panel7.BackColor = System.Drawing.Color.Aquamarine
	End Sub
	
	
	Private Sub _SB1_Panel8_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		_SB1_Panel8.BackColor = Me.BackColor
	End Sub
	
	
	Private Sub _SB1_Panel8_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		_SB1_Panel8.BackColor = System.Drawing.Color.Aquamarine
	End Sub
	
	
	
	Private Sub _SB1_Panel9_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		_SB1_Panel9.BackColor = Me.BackColor
	End Sub
	
	
	Private Sub _SB1_Panel9_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		_SB1_Panel9.BackColor = System.Drawing.Color.Aquamarine
	End Sub
	
	
	Private Sub _Text1_11_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Text1_11.TextChanged
		
	End Sub
	
	Private Sub Tb4_ItemClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles Tb4.ItemClicked
		
		
	End Sub
	
	Private Sub _Text1_3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Text1_3.TextChanged
		
	End Sub
	
	Private Sub MS6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MS6.Enter
		
	End Sub
	
	''' <summary>
	''' Shows an enlarged scheme in F4. p2 is hidden while it is temporarily resized to F4.P1 and
	''' redrawn by ris1. A clone of the image goes to F4, so F4 keeps its own bitmap after p2 is
	''' restored to its saved width and height and redrawn at normal size.
	''' </summary>
	Private Sub p2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles p2.Click
        Dim i As Integer
		
		p2.Visible = False
		i = p2.Width
		Dim h As Integer = p2.Height
		p2.Width = F4.P1.Width
		p2.Height = F4.P1.Height
		ris1()
		F4.P1.Image = CType(p2.Image.Clone, System.Drawing.Image)
		F4.Text = "Схемы"
		F4.ewe.Text = shf55 & " - Шаг сетки, мм"
		F4.Show()
		p2.Width = i
		p2.Height = h
		ris1()
		
		p2.Visible = True
		f4setka()
	End Sub
	
	Private Sub p4_MouseClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles p4.MouseClick
		
	End Sub

	Private Sub p3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles p3.Click
        Dim i As Integer
		
		p3.Visible = False
		i = p3.Width
		Dim h As Integer = p3.Height
		p3.Width = F4.P1.Width
		p3.Height = F4.P1.Height
		risq()
		F4.P1.Image = CType(p3.Image.Clone, System.Drawing.Image)
		F4.Text = "Эпюра Q (т)"
		F4.Show()
		' shf55 defaults to "0" here so the grid-step caption never shows an empty value.
		If shf55 = "" Then shf55 = "0"
		F4.ewe.Text = shf55 & " - Шаг сетки, мм"
		p3.Width = i
		p3.Height = h
		risq()
		
		p3.Visible = True
		f4setka()
	End Sub
	
	''' <summary>
	''' Works like the Q diagram handler, but the redraw height is 30 pixels less than F4.P1. ch3jk
	''' runs before each redraw. When ikons is 0, qmpre is reset and rism draws the moment diagram;
	''' otherwise risq draws into p4.
	''' </summary>
	Private Sub p4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles p4.Click
        Dim i As Integer
		
		p4.Visible = False
		i = p4.Width
		Dim h As Integer = p4.Height
		p4.Width = F4.P1.Width
		p4.Height = F4.P1.Height - 30
		ch3jk()
		If ikons = 0 Then
			qmpre = 0
			rism()
		Else
			risq()
		End If
		F4.P1.Image = CType(p4.Image.Clone, System.Drawing.Image)
		F4.Text = "Эпюра M (тм)"
		F4.Show()
		If shf55 = "" Then shf55 = "0"
		F4.ewe.Text = shf55 & " - Шаг сетки, мм"
		p4.Width = i
		p4.Height = h
		ch3jk()
		If ikons = 0 Then
			qmpre = 0
			rism()
		Else
			risq()
		End If
		
		p4.Visible = True
		f4setka()
	End Sub
	
	Private Sub Command8_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click

        ' Val reads the leading number of the caption, so "7 баллов - сейсмика" gives 7 and the
        ' rating advances to 8. The cycle is 6, 7, 8, 9, then back to 6, and each step sets its
        ' own colour. A caption whose leading number is outside 6 to 9 leaves the button
        ' unchanged.
        If Val(Command8.Text) = 6 Then
            Command8.Text = "7 баллов - сейсмика"
            Command8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            p2.Focus()
        ElseIf Val(Command8.Text) = 7 Then
            Command8.Text = "8 баллов - сейсмика"
            Command8.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
            p2.Focus()
        ElseIf Val(Command8.Text) = 8 Then
            Command8.Text = "9 баллов - сейсмика"
            Command8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            p2.Focus()
        ElseIf Val(Command8.Text) = 9 Then
            Command8.Text = "6 баллов - сейсмика"
            Command8.BackColor = System.Drawing.Color.Lime
            p2.Focus()
        End If
	End Sub
	
	Private Sub _Option7_6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Option7_6.CheckedChanged
	End Sub
	
	
	Private Sub _Option7_7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Option7_7.CheckedChanged
	End Sub
	
	Private Sub _mnuspravka3_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _mnuspravka3_4.Click
	End Sub
	
	Private Sub _Command9_13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub
	
	Private Sub _Op6_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Op6_0.CheckedChanged
		
	End Sub
	
	''' <summary>
	''' Switches Frame12 to the moment diagram by showing p4 and hiding p5.
	''' </summary>
	Private Sub _Command9_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Command9_5.Click
		
		
		Frame12.Text = "Эпюра M (тм)"
		p4.Visible = True
		p5.Visible = False
		Frame12.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC00000)
	End Sub
	
	Private Sub balka_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Leave
	End Sub
	
	Private Sub _Command9_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub
	
	
	Private Sub _cmdrasch_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdrasch_0.Click
		
	End Sub
	
	Private Sub _Text1_10_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Text1_10.TextChanged
		
	End Sub
	
	Private Sub _cmdrasch_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdrasch_1.Click
		
	End Sub
	Private Sub Toolbar3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Toolbar3.Click
	End Sub
	
	
	''' <summary>
	''' Reveals both calculation buttons, hides itself, and enables the controls needed for the next
	''' step.
	''' </summary>
	Private Sub cmd2_Click1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd2.Click
		cmdrasch(1).Visible = True
		cmdrasch(0).Visible = True
		cmd2.Visible = False
		Combo1(1).Enabled = True
		Command7.Enabled = True
		ere.Enabled = True
	End Sub
	
	''' <summary>
	''' Opens formt after checks. The form must have rectangular sections, at least one of elements
	''' 6 to 12 must have a torque (st13(8,i) &gt; 0 or more than 2 rows in formq.MS4(i)), and all
	''' their section sizes must be nonzero.
	''' </summary>
	Private Sub _Command9_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Command9_4.Click
		
		If _Toolbar4_Button1.Checked = False Then
			MsgBox("Недоступно для непрямоугольных сечений.", MsgBoxStyle.Exclamation, "Исходные данные")
			Exit Sub
		End If

        Dim i As Short
		For i = 6 To 12
			If Val(st13(8, i)) > 0 Or formq.MS4(i).Rows > 2 Then GoTo L0
		Next 
		
		MsgBox("Не заданы крутящие моменты на схеме.", MsgBoxStyle.Exclamation, "Исходные данные")
		Exit Sub


' All diagrams are redrawn, and bitmap copies are taken into img33_, img44_ and img55_ before any
' section-size check. A later failure therefore still leaves these copies and formt's option
' states updated.
L0:
		ris1()
		risq()
		rist()
		ch3jk()
		If ikons = 0 Then rism()
        img33_ = New System.Drawing.Bitmap(p3.Image)
        img44_ = New System.Drawing.Bitmap(p4.Image)
        img55_ = New System.Drawing.Bitmap(p5.Image)
		
		For i = 6 To 12
			' And binds tighter than Or, so this reads st13 > 0 Or (rows > 2 And
			' Option7(i).Enabled). For example, st13(8,i) = 5 enables formt.Option7(i) even when
			' this form's Option7(i) is disabled.
			If Val(st13(8, i)) > 0 Or formq.MS4(i).Rows > 2 And Option7(i).Enabled = True Then
				formt.Option7(i).Enabled = True
			Else
				formt.Option7(i).Enabled = False
			End If
		Next 
		
		' Elements 6 and 12 are the ends of the range. Their formt options are switched off by the
		' toolbar buttons when Combo6 is 1, and by _Check2_2 and _Check2_3 otherwise.
		If Val(Combo6.Text) = 1 Then
			If _Toolbar3_Button2.Checked = True And _Toolbar3_Button2.Enabled = True Then formt.Option7(6).Enabled = False
			If _Toolbar3_Button5.Checked = True And _Toolbar3_Button5.Enabled = True Then formt.Option7(12).Enabled = False
			
		Else
			
			If _Check2_2.Checked = True Then formt.Option7(6).Enabled = False
			If _Check2_3.Checked = True Then formt.Option7(12).Enabled = False
			
		End If

		
		For i = 6 To 12
			If Val(st12(0, i)) = 0 Or Val(st12(1, i)) = 0 Then
				MsgBox("Не заданы размеры сечения.", MsgBoxStyle.Exclamation, "Исходные данные")
				Exit Sub
			End If
		Next 
		' The form is hidden, and Ch3 and Ch4 are forced on, before formt is shown.
		Me.Visible = False
		If Ch3.Checked = False Then Ch3.Checked = True
		If Ch4.Checked = False Then Ch4.Checked = True
		
		
		' With Check6 set, formt's four picture boxes are painted white through CreateGraphics,
		' which draws on the screen surface and does not change their Image. Otherwise each box
		' gets its own clone of the matching diagram.
		If formt.Check6.Checked = True Then
            Dim y As System.Drawing.Graphics
			y = formt.p2.CreateGraphics
			y.Clear(Color.White)
			y.Dispose()
			y = formt.p3.CreateGraphics
			y.Clear(Color.White)
			y.Dispose()
			y = formt.p4.CreateGraphics
			y.Clear(Color.White)
			y.Dispose()
			y = formt.p5.CreateGraphics
			y.Clear(Color.White)
			y.Dispose()
		Else
			formt.p2.Image = CType(p2.Image.Clone, System.Drawing.Image)
			formt.p3.Image = CType(p3.Image.Clone, System.Drawing.Image)
			formt.p4.Image = CType(p4.Image.Clone, System.Drawing.Image)
			formt.p5.Image = CType(p5.Image.Clone, System.Drawing.Image)
		End If
		formt.Show()
		
	End Sub
	
	Private Sub balka_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.TextChanged
	End Sub
	
	Private Sub Text27_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text27.TextChanged
	
		' The handler acts only while IsInitializing is True. It ignores "!" and any positive
		' number.
		If IsInitializing = False Then Exit Sub
		If Text27.Text = "!" Then Exit Sub
		If Val(Text27.Text) > 0 Then Exit Sub
		
		' "end" closes Form4, removes the astra_bl_end marker when b_astra is set (a missing file
		' is skipped through L0), and ends the process.
		If Text27.Text = "end" Then
            Form4.Close()
            If b_astra Then
                On Error GoTo L0
                Kill(stempdir_ & "astra_bl_end")
                On Error GoTo 0
            End If
            End
        End If
		svaya()
        ' Setting "!" raises TextChanged again, and the early exit on "!" stops that second call
        ' from rerunning svaya.
        Text27.Text = "!"

        Form5.TextBox1.Text = "123"
        CType(Form5, System.Windows.Forms.Form).Text = "Zenmetro_sv_xxx1"
        ' WriteLine stores "123" with quotes in bl_tr_xxx, replacing any earlier content because
        ' the file is opened for Output.
        FileOpen(1, stempdir_ & "bl_tr_xxx", OpenMode.Output)
        WriteLine(1, "123")
        FileClose(1)

        ' In the b_astra mode, the astra_bl marker is deleted, Timer166 starts and b_astra_work is
        ' cleared. A failed delete resumes at the next line, so the timer is still enabled.
        If b_astra Then
            On Error GoTo L0
            Kill(stempdir_ & "astra_bl")
            Timer166.Enabled = True
            On Error GoTo 0
            b_astra_work = False

        End If
        Exit Sub
L0:
        Resume Next
	End Sub
End Class
End Namespace
