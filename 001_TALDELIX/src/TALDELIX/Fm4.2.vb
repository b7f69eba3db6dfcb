' Dialog form that edits settings kept in the main form balka's Text7 array. On load it copies
' each Text7 entry into its own text boxes, toolbar buttons, check boxes and option buttons, and
' on closing it writes them back, turning boolean text into "1"/"0". Activation and most control
' changes re-run pro, ris and ras. Each of the three command buttons checks the load coefficients,
' stores a code "1", "2" or "3" in balka.TextBox38 and closes. A non-empty code makes the closing
' handler start balka.Timer15 and keep the form alive but hidden instead of letting it close.
Option Strict Off
Option Explicit On

Namespace TALDELIX
Partial Friend Class Fm4
	Inherits System.Windows.Forms.Form
	
	Private Sub Ch1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Ch1.CheckStateChanged
        ' The redraw runs only while IsInitializing is True, which Fm4_Load sets before it
        ' restores Ch1, so the restore itself can already trigger ris.
        If IsInitializing Then ris()
	End Sub
	
	Private Sub Ch2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Ch2.CheckStateChanged
        ' The colon-joined statements all belong to the single-line If, so pro, ris and ras run
        ' together or not at all.
        If IsInitializing Then pro() : ris() : ras()
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim a As Short
		Dim z As Double

        ' A visible balka.kl marks demo mode, in which plate reinforcement calculation is refused
        ' before any setting is changed.
        If balka.kl.Visible = True Then MsgBox("Расчет армирования плиты в деморежиме недоступен !", MsgBoxStyle.Information, "Расчет плиты") : Exit Sub

        ' Text3(11) and Text3(12) hold the long-term load coefficients, restored from Text7
        ' entries 34 and 35. Val of blank or non-numeric text is 0, so such input is also rejected
        ' here.
        If Val(Text3(12).Text) <= 0 Or Val(Text3(11).Text) <= 0 Then MsgBox("Коэффициент длительной части должен быть больше 0 !", MsgBoxStyle.Exclamation, "Нагрузки") : Exit Sub

        z = 0
		' The prompt appears only while ierr is 0 and balka.shp or balka.shp1 holds a nonzero
		' spacing. Setting ierr to 1 afterwards, whatever the answer, keeps the question from
		' being asked again on the next button press.
		If (ierr = 0) And ((Val(balka.shp.Text) <> 0) Or (Val(balka.shp1.Text) <> 0)) Then
			a = MsgBox("При расчете плиты рекомендуется включить настройку шаг арматуры неизменен. Включить настройку ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Расчет плиты")
			' 6 is the Yes result of MsgBox. Yes switches balka from the www option to the qqq
			' option, which the prompt calls keeping the rebar spacing unchanged.
			If a = 6 Then balka.www.Checked = False : balka.qqq.Checked = True
			ierr = 1
		End If
		' The code left in balka.TextBox38 is what Fm4_FormClosing tests to start balka.Timer15
		' and cancel the close.
		balka.TextBox38.Text = "1"

        ' With Text3(8) below 1000, Op2 is forced on before the form closes, so closing saves it
        ' as "1" in Text7 entry 31.
        If Val(Text3(8).Text) < 1000 Then Op2.Checked = True
        Me.Close()
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim a As Short
		Dim z As Double

        If balka.kl.Visible = True Then MsgBox("Расчет армирования плиты в деморежиме недоступен !", MsgBoxStyle.Information, "Расчет плиты") : Exit Sub

        If Val(Text3(12).Text) <= 0 Or Val(Text3(11).Text) <= 0 Then MsgBox("Коэффициент длительной части должен быть больше 0 !", MsgBoxStyle.Exclamation, "Нагрузки") : Exit Sub

        z = 0
		If (ierr = 0) And ((Val(balka.shp.Text) <> 0) Or (Val(balka.shp1.Text) <> 0)) Then
			a = MsgBox("При расчете плиты рекомендуется включить настройку шаг арматуры неизменен. Включить настройку ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Расчет плиты")
			If a = 6 Then balka.www.Checked = False : balka.qqq.Checked = True
			ierr = 1
		End If
        ' Same flow as Command1_Click, except that the code is "2" and the 1000 threshold is
        ' checked against Text3(6).
        balka.TextBox38.Text = "2"

        If Val(Text3(6).Text) < 1000 Then Op2.Checked = True
        Me.Close()
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim a As Short

        If balka.kl.Visible = True Then MsgBox("Расчет армирования плиты в деморежиме недоступен !", MsgBoxStyle.Information, "Расчет плиты") : Exit Sub

        If Val(Text3(12).Text) <= 0 Or Val(Text3(11).Text) <= 0 Then MsgBox("Коэффициент длительной части должен быть больше 0 !", MsgBoxStyle.Exclamation, "Нагрузки") : Exit Sub

		If (ierr = 0) And ((Val(balka.shp.Text) <> 0) Or (Val(balka.shp1.Text) <> 0)) Then
			a = MsgBox("При расчете плиты рекомендуется включить настройку шаг арматуры неизменен. Включить настройку ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Расчет плиты")
			If a = 6 Then balka.www.Checked = False : balka.qqq.Checked = True
			ierr = 1
		End If
		' Code "3" always forces Op2 on and clears Ch3, so Text7 entries 31 and 32 are saved as
		' "1" and "0".
		balka.TextBox38.Text = "3"
        Op2.Checked = True
        Ch3.CheckState = System.Windows.Forms.CheckState.Unchecked
		Me.Close()
	End Sub
	
	Private Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click
        ' Clearing first means that, if P1 holds no image, the clipboard ends up empty rather than
        ' keeping older contents.
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(P1.Image)
    End Sub
	
	Private Sub Fm4_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Once i_start_fm4 is 1, later loads no longer hide the form at start (see Fm4_Load).
        i_start_fm4 = 1

        ' The "vvv" marker in balka.TextBox37 runs the whole calculation without showing the form.
        If balka.TextBox37.Text = "vvv" Then Me.Visible = False

        ' The value in balka.Text1(0) is scaled by 1000 and shown as a whole number, e.g. 0.2
        ' gives "200".
        Label12.Text = Format(Val(balka.Text1(0).Text) * 1000, "0")
        pro()
        ris()
        ' P1 is refreshed after ris and before ras.
        P1.Refresh()
        ras()

        ' Changing the marker to "vvvv" keeps the hidden run from repeating. Code "3" then makes
        ' the closing handler hand control to balka.Timer15.
        If balka.TextBox37.Text = "vvv" Then balka.TextBox37.Text = "vvvv" : balka.TextBox38.Text = "3" : Me.Close()
    End Sub
	
	Private Sub Fm4_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		IsInitializing = True
        ' While i_start_fm4 is still 0 (before the first activation), the form starts hidden.
        If i_start_fm4 = 0 Then Me.Visible = False

        Dim i As Short

        ' The Text7 entries map as follows: 0-9 go to Text3(0-9), 10-21 go to toolbar items 1-3 of
        ' Tb1(0) to Tb1(3), 23-24 go to Tbr1 items 4-5, 25-26 go to Tbr2 items 1-2, 27-28 go to
        ' Ch1-Ch2, 29 goes to Text3(10), 30-31 go to Op1-Op2, 32-33 go to Ch3-Ch4, and 34-35 go to
        ' Text3(11-12). Entry 22 is not read back.
        For i = 0 To 35
            If i < 10 Then Text3(i).Text = balka.Text7(i).Text
            Select Case i
                Case 10
                    ' A button is checked when its entry is numeric and nonzero. Val("True") is 0,
                    ' which is why Fm4_FormClosing stores "1"/"0" rather than "True"/"False".
                    CType(Tb1(0).Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 11
                    CType(Tb1(0).Items.Item(2), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 12
                    CType(Tb1(0).Items.Item(3), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 13
                    CType(Tb1(1).Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 14
                    CType(Tb1(1).Items.Item(2), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 15
                    CType(Tb1(1).Items.Item(3), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 16
                    CType(Tb1(2).Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 17
                    CType(Tb1(2).Items.Item(2), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 18
                    CType(Tb1(2).Items.Item(3), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 19
                    CType(Tb1(3).Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 20
                    CType(Tb1(3).Items.Item(2), System.Windows.Forms.ToolStripButton).Checked = CBool(balka.Text7(i).Text)
                Case 21
                    CType(Tb1(3).Items.Item(3), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 22
                Case 23
                    CType(Tbr1.Items.Item(4), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 24
                    CType(Tbr1.Items.Item(5), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 25
                    CType(Tbr2.Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 26
                    CType(Tbr2.Items.Item(2), System.Windows.Forms.ToolStripButton).Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 27
                    Dim z As String
                    z = balka.Text7(i).Text
                    Ch1.Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 28
                    Ch2.Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 29
                    Text3(10).Text = balka.Text7(i).Text
                Case 30
                    Op1.Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 31
                    Op2.Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 32
                    Ch3.Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 33
                    Ch4.Checked = CBool(Not Val(balka.Text7(i).Text) = 0)
                Case 34
                    ' Entries 34 and 35 are read through the separate controls _Text7_34 and
                    ' _Text7_35, not through Text7(i).
                    Text3(11).Text = balka._Text7_34.Text
                Case 35
                    Text3(12).Text = balka._Text7_35.Text
            End Select
        Next i

        Label12.Text = Microsoft.VisualBasic.Compatibility.VB6.Support.Format(Val(balka.Text1(0).Text) * 1000, "0")
	End Sub
	
	Private Sub Fm4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim i As Short
		Dim ch As String

        ' This loop mirrors the mapping in Fm4_Load in reverse, except that entry 22 is written
        ' from _Tbr1_Button1 even though Load does not read it.
        For i = 0 To 35
            If i < 10 Then balka.Text7(i).Text = CStr(Text3(i).Text)
            Select Case i
                Case 10
                    balka.Text7(i).Text = CStr(__Tb1_0_Button1.Checked)
                    ch = CStr(__Tb1_0_Button1.Checked)
                Case 11
                    balka.Text7(i).Text = CStr(__Tb1_0_Button2.Checked)
                Case 12
                    balka.Text7(i).Text = CStr(__Tb1_0_Button3.Checked)
                Case 13
                    balka.Text7(i).Text = CStr(__Tb1_1_Button1.Checked)
                Case 14
                    balka.Text7(i).Text = CStr(__Tb1_1_Button2.Checked)
                Case 15
                    balka.Text7(i).Text = CStr(__Tb1_1_Button3.Checked)
                Case 16
                    balka.Text7(i).Text = CStr(__Tb1_2_Button1.Checked)
                Case 17
                    balka.Text7(i).Text = CStr(__Tb1_2_Button2.Checked)
                Case 18
                    balka.Text7(i).Text = CStr(__Tb1_2_Button3.Checked)
                Case 19
                    balka.Text7(i).Text = CStr(__Tb1_3_Button1.Checked)
                Case 20
                    balka.Text7(i).Text = CStr(__Tb1_3_Button2.Checked)
                Case 21
                    balka.Text7(i).Text = CStr(__Tb1_3_Button3.Checked)
                Case 22
                    balka.Text7(i).Text = CStr(_Tbr1_Button1.Checked)
                Case 23
                    balka.Text7(i).Text = CStr(_Tbr1_Button4.Checked)
                Case 24
                    balka.Text7(i).Text = CStr(_Tbr1_Button5.Checked)
                Case 25
                    balka.Text7(i).Text = CStr(_Tbr2_Button1.Checked)
                Case 26
                    balka.Text7(i).Text = CStr(_Tbr2_Button2.Checked)
                Case 27
                    ' CStr of a CheckState gives its numeric value, e.g. "1" for Checked, so the
                    ' check boxes already store digits.
                    balka.Text7(i).Text = CStr(Ch1.CheckState)
                Case 28
                    balka.Text7(i).Text = CStr(Ch2.CheckState)
                Case 29
                    balka.Text7(i).Text = Text3(10).Text
                Case 30
                    balka.Text7(i).Text = CStr(Op1.Checked)
                    ch = CStr(Op1.Checked)
                Case 31
                    balka.Text7(i).Text = CStr(Op2.Checked)
                Case 32
                    balka.Text7(i).Text = CStr(Ch3.CheckState)
                Case 33
                    balka.Text7(i).Text = CStr(Ch4.CheckState)
                Case 34
                    ' The "true"/"false" mapping is done inline here because the normalising loop
                    ' below covers only entries 0 to 33.
                    balka._Text7_34.Text = Text3(11).Text
                    If LCase(balka._Text7_34.Text) = "false" Then balka._Text7_34.Text = "0"
                    If LCase(balka._Text7_34.Text) = "true" Then balka._Text7_34.Text = "1"
                Case 35
                    balka._Text7_35.Text = Text3(12).Text
                    If LCase(balka._Text7_35.Text) = "false" Then balka._Text7_35.Text = "0"
                    If LCase(balka._Text7_35.Text) = "true" Then balka._Text7_35.Text = "1"
            End Select
        Next i

        For i = 0 To 33
            ' Boolean text from CStr, e.g. "True", becomes "1" so that Val in Fm4_Load reads it
            ' back as checked.
            If LCase(balka.Text7(i).Text) = "false" Then balka.Text7(i).Text = "0"
            If LCase(balka.Text7(i).Text) = "true" Then balka.Text7(i).Text = "1"
        Next i

        ' Re-enabling balka and hiding this form happen on every close, including closes that are
        ' then cancelled.
        balka.Enabled = True
        Me.Visible = False
        balka.Activate()

        ' With a command code set, the close is cancelled, so the hidden form and its control
        ' values survive while balka.Timer15 takes over. With no code set, the form really closes.
        If balka.TextBox38.Text <> "" Then balka.Timer15.Enabled = True : e.Cancel = True
    End Sub
	
	Private Sub Label12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label12.Click
        ' The plate thickness shown in Label12 is read-only here. The message points the user to
        ' parameter h on the main form.
        MsgBox("Толщину плиты можно задать на основной форме (параметр h).", MsgBoxStyle.Information, "Толщина плиты")
	End Sub
	
	Private Sub Tbr2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Tbr2_Button1.Click, _Tbr2_Button2.Click
		Dim Button As System.Windows.Forms.ToolStripItem = CType(eventSender, System.Windows.Forms.ToolStripItem)
		' Either Tbr2 button clears Tbr1 items 4 and 5 (Text7 entries 23 and 24) before
		' recalculating with pro and ras. Unlike the check boxes, this path skips ris.
		CType(Tbr1.Items.Item(4), System.Windows.Forms.ToolStripButton).Checked = False
        CType(Tbr1.Items.Item(5), System.Windows.Forms.ToolStripButton).Checked = False
		Tbr1.Refresh()
		pro()
		ras()
	End Sub
End Class
End Namespace
