' Checks the slab input each time pro runs and shows either a warning or the normal note in
' Label9, swapping the visibility of Image1 and Image2. A warning enables Timer1, whose ticks make
' Label9 blink by alternating its colour with Frame6's background. Valid input stops Timer1,
' unless Timer2 is running.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Namespace balka
Partial Friend Class Fm4
	Inherits System.Windows.Forms.Form

	Public WithEvents Timer2 As System.Windows.Forms.Timer
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Image2 As System.Windows.Forms.PictureBox
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	
	Private Sub pro()
		' Kolprot counts how many of the four sides have Button3 checked. Two or more, for example
		' sides 0 and 2, gives the warning.
		Dim Kolprot As Short
        Kolprot = 0
        If __Tb1_0_Button3.Checked = True Then Kolprot = 1
        If __Tb1_1_Button3.Checked = True Then Kolprot = Kolprot + 1
        If __Tb1_2_Button3.Checked = True Then Kolprot = Kolprot + 1
        If __Tb1_3_Button3.Checked = True Then Kolprot = Kolprot + 1
        If Kolprot >= 2 Then
            Label9.Text = "Плита должна опираться как минимум по трем сторонам !"
            Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            Image2.Visible = True
            Image1.Visible = False
            Timer2.Enabled = False
            Timer1.Enabled = True
            Exit Sub
        End If
        ' Val reads non-numeric text as 0. Text3(8)="6" with Text3(6)="4" gives the warning.
        If Val(Text3(8).Text) > Val(Text3(6).Text) Then
            Label9.Text = "Размер плиты Lx должен быть не меньше размера Ly !"
            Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            Image2.Visible = True
            Image1.Visible = False
            Timer2.Enabled = False
            Timer1.Enabled = True
            Exit Sub
        End If
        ' While Timer2 runs, valid input leaves the label, images and Timer1 unchanged.
        If Timer2.Enabled = True Then Exit Sub
        Timer1.Enabled = False
        Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&H800000)
        Label9.Text = "Моменты взяты из таблиц книги  Улицкого И.И. 'Железобетонные конструкции'"
        Image2.Visible = False
        Image1.Visible = True
	End Sub
	
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Toggles only between &HC0 and Frame6.BackColor. Any other colour, such as the one set
        ' for valid input, is left as is.
        If System.Drawing.ColorTranslator.ToOle(Label9.ForeColor) = &HC0 Then
            Label9.ForeColor = Frame6.BackColor
        Else
            If System.Drawing.ColorTranslator.ToOle(Label9.ForeColor) = System.Drawing.ColorTranslator.ToOle(Frame6.BackColor) Then Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
        End If

    End Sub
End Class
End Namespace
