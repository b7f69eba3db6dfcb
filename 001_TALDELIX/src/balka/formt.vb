' Copies reinforcement settings from the main balka form into this dialog and redraws through ris.
' Buttons copy bar counts, diameter selections and spacing into local text boxes and combos once
' each is set, and every combo change or successful copy calls ris. ch3jk reads the main form's
' Combo6, its Check2 items and the st12 table to set the ikons flag. Data is shared through the
' main form's controls and the values kchr, kchs, kchp and st12, which must be filled before the
' buttons copy anything.
Option Strict Off
Option Explicit On
Namespace balka
Partial Friend Class formt
	Inherits System.Windows.Forms.Form
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	Public WithEvents Combo3 As System.Windows.Forms.ComboBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Combo2 As System.Windows.Forms.ComboBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Option7 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Friend WithEvents P1 As System.Windows.Forms.PictureBox
	''' <summary>
	''' Set to 0 or 1 by ch3jk: it is 1 when any of that method's three conditions holds.
	''' </summary>
	Dim ikons As Short
	
	''' <summary>
	''' The conditions are tried in order, and the first true one sets ikons to 1. Only when none
	''' holds is Option7 item 7 checked instead. VB's And does not short-circuit, so st12 is read
	''' even when the matching box is checked. Example: Combo6 index 0, Check2(2) checked, Check2(3)
	''' unchecked and st12(2,12) = "5" give ikons = 1 and leave Option7 as it was.
	''' </summary>
	Private Sub ch3jk()
		
		ikons = 0
		If My.Forms.balka.Combo6.SelectedIndex > 0 Then
            ikons = 1
        Else
            ' Val reads only a leading number, so text that does not start with a positive number
            ' counts as not above zero and falls through to the next test.
            If Not My.Forms.balka.Check2.Item(2).Checked And Val(st12(2, 6)) > 0 Then
                ikons = 1
            Else
                If Not My.Forms.balka.Check2.Item(3).Checked And Val(st12(2, 12)) > 0 Then ikons = 1 Else Option7.Item(7).Checked = True
            End If
        End If
	End Sub
	''' <summary>
	''' Each combo's text and selection handlers only call ris, so the picture follows any edit.
	''' </summary>
	Private Sub Combo1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Call ris()
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Call ris()
    End Sub

    Private Sub Combo2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Call ris()
    End Sub

    Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Call ris()
    End Sub

    Private Sub Combo4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Call ris()
    End Sub

    Private Sub Combo4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Call ris()
    End Sub

    ''' <summary>
    ''' Copies the main form's bar count and diameter index into Text1 and Combo1. The checks run in
    ''' order: check mode on, kchr not -1, count nonzero. The first one that fails shows a warning
    ''' and changes nothing.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If My.Forms.balka.errtg.Checked = False Then
            MsgBox("Для выполнения команды в основном окне необходимо включить режим проверки, задать диаметр и количество стержней.", MsgBoxStyle.Exclamation, "Продольное армирование")
        Else
            If kchr = -1 Then
                MsgBox("Для выполнения команды в основном окне необходимо задать диаметр стержней.", MsgBoxStyle.Exclamation, "Продольное армирование")
            Else
                If Val(My.Forms.balka.krst.Text) = 0 Then
                    MsgBox("Для выполнения команды в основном окне необходимо задать количество стержней.", MsgBoxStyle.Exclamation, "Продольное армирование")
                Else
                    ' Val turns text such as "4 pcs" into 4, so only the numeric part reaches
                    ' Text1.
                    Text1.Text = Val(My.Forms.balka.krst.Text)
                    If kchr <> -1 Then Combo1.SelectedIndex = kchr
                    ' ris runs once both controls are set, so the drawing uses the new count and
                    ' diameter together.
                    Call ris()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as Command1 for the second bar group, using kchs and ksst and filling Text2
    ''' and Combo2.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If My.Forms.balka.errtg.Checked = False Then
            MsgBox("Для выполнения команды в основном окне необходимо включить режим проверки, задать диаметр и количество стержней.", MsgBoxStyle.Exclamation, "Продольное армирование")
        Else
            If kchs = -1 Then
                MsgBox("Для выполнения команды в основном окне необходимо задать диаметр стержней.", MsgBoxStyle.Exclamation, "Продольное армирование")
            Else
                If Val(My.Forms.balka.ksst.Text) = 0 Then
                    MsgBox("Для выполнения команды в основном окне необходимо задать количество стержней.", MsgBoxStyle.Exclamation, "Продольное армирование")
                Else
                    Text2.Text = Val(My.Forms.balka.ksst.Text)
                    If kchs <> -1 Then Combo2.SelectedIndex = kchs
                    Call ris()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Transverse variant: it is gated by efrf1 instead of errtg and also needs a nonzero spacing
    ''' in shh. It copies the count to Text5 and the spacing to Text3, then sets Combo3 from kchp.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If My.Forms.balka.efrf1.Checked = False Then
            MsgBox("Для выполнения команды в основном окне необходимо включить режим проверки, задать диаметр и количество стержней.", MsgBoxStyle.Exclamation, "Поперечное армирование")
        Else
            If kchp = -1 Then
                MsgBox("Для выполнения команды в основном окне необходимо задать диаметр стержней.", MsgBoxStyle.Exclamation, "Продольное армирование")
            Else
                If Val(My.Forms.balka.kst3.Text) = 0 Then
                    MsgBox("Для выполнения команды в основном окне необходимо задать количество стержней.", MsgBoxStyle.Exclamation, "Продольное армирование")
                Else
                    If Val(My.Forms.balka.shh.Text) = 0 Then
                        MsgBox("Для выполнения команды в основном окне необходимо задать шаг стержней.", MsgBoxStyle.Exclamation, "Продольное армирование")
                    Else
                        Text5.Text = Val(My.Forms.balka.kst3.Text)
                        Text3.Text = Val(My.Forms.balka.shh.Text)
                        If kchp <> -1 Then Combo3.SelectedIndex = kchp
                        Call ris()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Help only: states that the total number of vertical transverse bars is expected and that
    ''' only the outermost bars along the section perimeter count toward torque.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        MsgBox("Следует задавать общее количество вертикальных вертикальных стержней поперечной арматуры в сечении. В расчете на восприятие крутящего момента учитываются только крайние стержни поперечной арматуры (по периметру сечения).", MsgBoxStyle.Information, "Справка")
    End Sub
End Class
End Namespace
