' Draws a scaled plate outline into the P1 picture box, with dimension lines, axes, hatching and
' markers, and checks the Text3 input boxes, redrawing when the sizes change. The sizes in Text3
' items 6 and 8 drive the drawing. ris fits them into P1 while keeping their ratio, then reads the
' Checked state of twelve toolbar buttons, three per side, to place dimension ends, hatching or
' dashed axes. Text3_TextChanged clamps and normalises typed values and, once i_start_fm4 is 1,
' calls pro, ris and ras in that order. Both methods share the pen1 field, whose width, colour and
' dash style ris sets step by step.
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math

Namespace balka
Partial Friend Class Fm4
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Text3_TextChanged returns at once unless this flag is True.
	''' </summary>
	Dim IsInitializing As Boolean
	''' <summary>
	''' Shared by every drawing step in ris. Each step sets the width, colour and dash style it
	''' needs, because the pen keeps whatever the previous step or call left.
	''' </summary>
	Private pen1 As System.Drawing.Pen
	Public WithEvents Ch1 As System.Windows.Forms.CheckBox
	''' <summary>
	''' In __Tb1_N_ButtonK, N picks a side in ris: 0 left, 1 top, 2 right, 3 bottom. Button1 moves
	''' that side's dimension extension 10 px inward and drops the axis stubs toward it. Button2
	''' draws hatching along it and, when Ch1 is checked, a blue marker. Button3 skips that side's
	''' axis.
	''' </summary>
	Public WithEvents __Tb1_2_Button1 As System.Windows.Forms.ToolStripButton
	Public WithEvents __Tb1_2_Button2 As System.Windows.Forms.ToolStripButton
	Public WithEvents __Tb1_2_Button3 As System.Windows.Forms.ToolStripButton
	Public WithEvents __Tb1_1_Button1 As System.Windows.Forms.ToolStripButton
	Public WithEvents __Tb1_1_Button2 As System.Windows.Forms.ToolStripButton
	Public WithEvents __Tb1_1_Button3 As System.Windows.Forms.ToolStripButton
	Public WithEvents __Tb1_0_Button1 As System.Windows.Forms.ToolStripButton
	Public WithEvents __Tb1_0_Button2 As System.Windows.Forms.ToolStripButton
	Public WithEvents __Tb1_0_Button3 As System.Windows.Forms.ToolStripButton
	Public WithEvents __Tb1_3_Button1 As System.Windows.Forms.ToolStripButton
	Public WithEvents __Tb1_3_Button2 As System.Windows.Forms.ToolStripButton
	Public WithEvents __Tb1_3_Button3 As System.Windows.Forms.ToolStripButton
	''' <summary>
	''' Item 6 holds the horizontal size and item 8 the vertical size drawn by ris. In items 9 to
	''' 18, Text3_TextChanged turns a decimal comma into a point.
	''' </summary>
	Public WithEvents Text3 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	''' <summary>
	''' ris replaces its Image with a freshly drawn bitmap sized to its client area.
	''' </summary>
	Friend WithEvents P1 As System.Windows.Forms.PictureBox

    'Рисование контура плиты
    Private Sub ris()
        ' Redraws everything on each call into a new bitmap, so nothing from the previous drawing
        ' survives. The bitmap is swapped into P1 only at the end.
        Dim image1 As System.Drawing.Bitmap
        image1 = New System.Drawing.Bitmap(Me.P1.ClientRectangle.Width, Me.P1.ClientRectangle.Height)
        Dim LG As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(image1)
        Dim LF As New System.Drawing.Font("Arial", 7)
        LG.Clear(System.Drawing.Color.White)
        Dim mx, my As Integer
        Dim ii As Short
        ' Val reads the leading number and gives 0 for empty or non-numeric text. Zero is then
        ' replaced by 1, so the scale divisions below never divide by zero.
        mx = Val(Me.Text3.Item(6).Text)
        my = Val(Me.Text3.Item(8).Text)
        If mx = 0 Then mx = 1
        If my = 0 Then my = 1
        pen1.Width = 2
        pen1.Color = Color.Black
        pen1.DashStyle = Drawing2D.DashStyle.Solid
        Dim mx1 As Integer
        Dim my1 As Integer
        ' KF and KF1 are pixels per unit on each axis, leaving a 50 px margin on every side. The
        ' smaller one decides, so the outline keeps the plate's proportions. Example: client
        ' 500x400 with sizes 6000 and 3000 gives KF 0.067 and KF1 0.1, so mx1 is 400 and my1 is
        ' 300*0.067/0.1 = 200.
        Dim KF = (Me.P1.ClientRectangle.Width - 100) / mx
        Dim KF1 = (Me.P1.ClientRectangle.Height - 100) / my
        If KF <= KF1 Then
            mx1 = Me.P1.ClientRectangle.Width - 100
            my1 = (Me.P1.ClientRectangle.Height - 100) * KF / KF1
        Else
            mx1 = (Me.P1.ClientRectangle.Width - 100) * KF1 / KF
            my1 = Me.P1.ClientRectangle.Height - 100
        End If
        pen1.Width = 2
        ' Centres the outline in P1. In the example above its top-left corner lands at (50, 100).
        LG.DrawRectangle(pen1, Me.P1.ClientRectangle.Width / 2 - mx1 / 2, Me.P1.ClientRectangle.Height / 2 - my1 / 2, mx1, my1)
        pen1.Width = 1
        'Размер на низу контура плиты
        Dim x3, y3 As Integer
        ' Bottom dimension. The left extension line starts at the outline's left edge, or 10 px
        ' inside it when __Tb1_0_Button1 is checked, which lines it up with the dashed left axis
        ' drawn 10 px inside the edge further down.
        If Me.__Tb1_0_Button1.Checked = False Then
            x3 = Me.P1.ClientRectangle.Width / 2 - mx1 / 2
            y3 = Me.P1.ClientRectangle.Height / 2 + my1 / 2 + 5
        Else
            x3 = Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10
            y3 = Me.P1.ClientRectangle.Height / 2 + my1 / 2 + 5
        End If
        ' Draws a 30 px extension line, then a short slash tick across its foot. Afterwards x3,y3
        ' sit 5 px left of the extension line and 25 px below its start, where the dimension line
        ' begins.
        LG.DrawLine(pen1, x3, y3, x3, y3 + 30)
        LG.DrawLine(pen1, x3, y3 + 30, x3, y3 + 30 - 5)
        LG.DrawLine(pen1, x3, y3 + 30 - 5, x3 - 5, y3 + 30 - 5 + 5)
        LG.DrawLine(pen1, x3 - 5, y3 + 30 - 5 + 5, x3 - 5 + 10, y3 + 30 - 5 + 5 - 10)
        LG.DrawLine(pen1, x3 - 5 + 10, y3 + 30 - 5 + 5 - 10, x3 - 5 + 10 - 5, y3 + 30 - 5 + 5 - 10 + 5)
        LG.DrawLine(pen1, x3 - 5 + 10 - 5, y3 + 30 - 5 + 5 - 10 + 5, x3 - 5 + 10 - 5 - 5, y3 + 30 - 5 + 5 - 10 + 5)
        x3 = x3 - 5 + 10 - 5 - 5
        y3 = y3 + 30 - 5 + 5 - 10 + 5
        ' Exactly one of these four cases runs. The length puts the right extension on the right
        ' edge, or 10 px inside it when __Tb1_2_Button1 is checked. With neither button checked
        ' the line runs mx1+10 from x-5 and ends 5 px past the edge; the closing tick then steps
        ' back those 5 px.
        If Me.__Tb1_0_Button1.Checked = False And Me.__Tb1_2_Button1.Checked = False Then
            LG.DrawLine(pen1, x3, y3, x3 + mx1 + 10, y3)
            x3 = x3 + mx1 + 10
        End If
        If Me.__Tb1_0_Button1.Checked = True And Me.__Tb1_2_Button1.Checked = True Then
            LG.DrawLine(pen1, x3, y3, x3 + mx1 - 10, y3)
            x3 = x3 + mx1 - 10
        End If
        If Me.__Tb1_0_Button1.Checked = False And Me.__Tb1_2_Button1.Checked = True Then
            LG.DrawLine(pen1, x3, y3, x3 + mx1, y3)
            x3 = x3 + mx1
        End If
        If Me.__Tb1_0_Button1.Checked = True And Me.__Tb1_2_Button1.Checked = False Then
            LG.DrawLine(pen1, x3, y3, x3 + mx1, y3)
            x3 = x3 + mx1
        End If
        ' The closing tick mirrors the opening one and ends with a 30 px extension line running
        ' back up toward the outline.
        LG.DrawLine(pen1, x3, y3, x3 - 5, y3)
        LG.DrawLine(pen1, x3 - 5, y3, x3 - 5 - 5, y3 + 5)
        LG.DrawLine(pen1, x3 - 5 - 5, y3 + 5, x3 - 5 - 5 + 10, y3 + 5 - 10)
        LG.DrawLine(pen1, x3 - 5 - 5 + 10, y3 + 5 - 10, x3 - 5 - 5 + 10 - 5, y3 + 5 - 10 + 5)
        LG.DrawLine(pen1, x3 - 5 - 5 + 10 - 5, y3 + 5 - 10 + 5, x3 - 5 - 5 + 10 - 5, y3 + 5 - 10 + 5 + 5)
        LG.DrawLine(pen1, x3 - 5 - 5 + 10 - 5, y3 + 5 - 10 + 5 + 5, x3 - 5 - 5 + 10 - 5, y3 + 5 - 10 + 5 + 5 - 30)
        ' The label shows the entered value of item 6, not the pixel length, near the bottom
        ' centre.
        LG.DrawString(Val(Me.Text3.Item(6).Text), LF, System.Drawing.Brushes.Black, Me.P1.ClientRectangle.Width / 2 - 20, Me.P1.ClientRectangle.Height / 2 + my1 / 2 + 10)
        'Размер от правой части контура плиты
        If Me.__Tb1_3_Button1.Checked = False Then
            x3 = Me.P1.ClientRectangle.Width / 2 + mx1 / 2 + 5
            y3 = Me.P1.ClientRectangle.Height / 2 + my1 / 2
        Else
            x3 = Me.P1.ClientRectangle.Width / 2 + mx1 / 2 + 5
            y3 = Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10
        End If
        LG.DrawLine(pen1, x3, y3, x3 + 30, y3)
        LG.DrawLine(pen1, x3 + 30, y3, x3 + 30 - 5, y3)
        LG.DrawLine(pen1, x3 + 30 - 5, y3, x3 + 30 - 5 + 5, y3 + 5)
        LG.DrawLine(pen1, x3 + 30 - 5 + 5, y3 + 5, x3 + 30 - 5 + 5 - 10, y3 + 5 - 10)
        LG.DrawLine(pen1, x3 + 30 - 5 + 5 - 10, y3 + 5 - 10, x3 + 30 - 5 + 5 - 10 + 5, y3 + 5 - 10 + 5)
        LG.DrawLine(pen1, x3 + 30 - 5 + 5 - 10 + 5, y3 + 5 - 10 + 5, x3 + 30 - 5 + 5 - 10 + 5, y3 + 5 - 10 + 5 + 5)
        x3 = x3 + 30 - 5 + 5 - 10 + 5
        y3 = y3 + 5 - 10 + 5 + 5
        If Me.__Tb1_1_Button1.Checked = False And Me.__Tb1_3_Button1.Checked = False Then
            LG.DrawLine(pen1, x3, y3, x3, y3 - my1 - 10)
            y3 = y3 - my1 - 10
        End If
        If Me.__Tb1_1_Button1.Checked = True And Me.__Tb1_3_Button1.Checked = True Then
            LG.DrawLine(pen1, x3, y3, x3, y3 - my1 + 10)
            y3 = y3 - my1 + 10
        End If
        If Me.__Tb1_1_Button1.Checked = False And Me.__Tb1_3_Button1.Checked = True Then
            LG.DrawLine(pen1, x3, y3, x3, y3 - my1)
            y3 = y3 - my1
        End If
        If Me.__Tb1_1_Button1.Checked = True And Me.__Tb1_3_Button1.Checked = False Then
            LG.DrawLine(pen1, x3, y3, x3, y3 - my1)
            y3 = y3 - my1
        End If
        LG.DrawLine(pen1, x3, y3, x3, y3 + 5)
        LG.DrawLine(pen1, x3, y3 + 5, x3 + 5, y3 + 5 + 5)
        LG.DrawLine(pen1, x3 + 5, y3 + 5 + 5, x3 + 5 - 10, y3 + 5 + 5 - 10)
        LG.DrawLine(pen1, x3 + 5 - 10, y3 + 5 + 5 - 10, x3 + 5 - 10 + 5, y3 + 5 + 5 - 10 + 5)
        LG.DrawLine(pen1, x3 + 5 - 10 + 5, y3 + 5 + 5 - 10 + 5, x3 + 5 - 10 + 5 + 5, y3 + 5 + 5 - 10 + 5)
        LG.DrawLine(pen1, x3 + 5 - 10 + 5 + 5, y3 + 5 + 5 - 10 + 5, x3 + 5 - 10 + 5 + 5 - 30, y3 + 5 + 5 - 10 + 5)
        LG.DrawString(Val(Me.Text3.Item(8).Text), LF, System.Drawing.Brushes.Black, Me.P1.ClientRectangle.Width / 2 + mx1 / 2 + 35, Me.P1.ClientRectangle.Height / 2 - 10)
        ' Drawn only when Ch1 is checked: blue 20 px strokes across each side whose Button2 is
        ' checked, then a green cross with two labels at the centre of P1.
        If Me.Ch1.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.P1.ForeColor = System.Drawing.Color.Blue
            pen1.Color = System.Drawing.Color.Blue
            pen1.Width = 1
            'Запись направлений Mx(оп),Mx(пр),My(оп),My(пр)
            'Mx(оп) 1 Нижняя
            If Me.__Tb1_0_Button2.Checked = True Then
                pen1.Width = 2
                LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 - 10, Me.P1.ClientRectangle.Height / 2, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 - 10 + 20, Me.P1.ClientRectangle.Height / 2)
                LG.DrawString("MXоп1", LF, System.Drawing.Brushes.Blue, CInt(Me.P1.ClientRectangle.Width / 2 - mx1 / 2 - 10 + 20), CInt(Me.P1.ClientRectangle.Height / 2))
            End If
            'Mx(оп) 2 Верхняя
            If Me.__Tb1_2_Button2.Checked = True Then
                pen1.Width = 2
                LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 + mx1 / 2 - 10, Me.P1.ClientRectangle.Height / 2, CInt(Me.P1.ClientRectangle.Width / 2 + mx1 / 2 - 10) + 20, Me.P1.ClientRectangle.Height / 2)
                x3 = CInt(Me.P1.ClientRectangle.Width / 2 + mx1 / 2 - 10) + 20
                y3 = Me.P1.ClientRectangle.Height / 2
                LG.DrawString("MXоп2", LF, System.Drawing.Brushes.Blue, x3 - 50, y3 + 3)
            End If
            pen1.Width = 1
            'My(оп) 1 Левая
            If Me.__Tb1_1_Button2.Checked = True Then
                pen1.Width = 2
                LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2, Me.P1.ClientRectangle.Height / 2 - my1 / 2 - 10, Me.P1.ClientRectangle.Width / 2, CInt(Me.P1.ClientRectangle.Height / 2 - my1 / 2 - 10) + 20)
                LG.DrawString("MYоп1", LF, System.Drawing.Brushes.Blue, CInt(Me.P1.ClientRectangle.Width / 2), CInt(Me.P1.ClientRectangle.Height / 2 - my1 / 2 - 10) + 20)
            End If
            'My(оп) 2 Правая
            pen1.Color = System.Drawing.Color.Blue
            pen1.Width = 1
            If Me.__Tb1_3_Button2.Checked = True Then
                pen1.Width = 2
                LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10, Me.P1.ClientRectangle.Width / 2, CInt(Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10) + 20)
                LG.DrawString("MYоп2", LF, System.Drawing.Brushes.Blue, CInt(Me.P1.ClientRectangle.Width / 2), CInt(Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 100) + 75)
            End If
            'M(пр) 1 Середина + 2 - включает Mx(пр), My(пр)
            pen1.Color = ColorTranslator.FromOle(&H8000)
            pen1.Width = 2
            LG.DrawLine(pen1, CInt(Me.P1.ClientRectangle.Width / 2) - 10, Me.P1.ClientRectangle.Height / 2, CInt(Me.P1.ClientRectangle.Width / 2) + 10, Me.P1.ClientRectangle.Height / 2)
            LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2, CInt(Me.P1.ClientRectangle.Height / 2) - 10, Me.P1.ClientRectangle.Width / 2, CInt(Me.P1.ClientRectangle.Height / 2) + 10)
            LG.DrawString("MYпр", LF, System.Drawing.Brushes.Green, CInt(Me.P1.ClientRectangle.Width / 2) - 5, CInt(Me.P1.ClientRectangle.Height / 2 + 20))
            LG.DrawString("MXпр", LF, System.Drawing.Brushes.Green, CInt(Me.P1.ClientRectangle.Width / 2) + 10, CInt(Me.P1.ClientRectangle.Height / 2) - 15)
        End If
        pen1.Width = 1
        pen1.Color = Color.Black
        'Ось 1 (нижняя)
        If Me.__Tb1_0_Button3.Checked = True Then GoTo aos2
        If Me.__Tb1_0_Button2.Checked = True Then GoTo zad1
        pen1.DashStyle = Drawing2D.DashStyle.Dash
        LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10 - my1 + 20)
        ' A 10 px stub continues the axis toward the top edge only while __Tb1_1_Button1 is
        ' unchecked. The next line does the same toward the bottom for __Tb1_3_Button1.
        If Me.__Tb1_1_Button1.Checked = False Then LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10 - my1 + 20, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10 - my1 + 20 - 10)
        If Me.__Tb1_3_Button1.Checked = False Then LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10, CInt(Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10) + 10)
        GoTo aos2
zad1:
        pen1.DashStyle = Drawing2D.DashStyle.Solid
        ' Hatching draws solid 45-degree strokes every 10 px along the left edge, each reaching 10
        ' px outward. The loop covers the whole edge, ii running from 0 to my1.
        For ii = 0 To my1 Step 10
            LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 - mx1 / 2, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - ii, CInt(Me.P1.ClientRectangle.Width / 2 - mx1 / 2) - 10, CInt(Me.P1.ClientRectangle.Height / 2 + my1 / 2 - ii) + 10)
        Next ii
aos2: 'Ось 2 (нижняя)
        If Me.__Tb1_2_Button3.Checked = True Then GoTo aos3
        If Me.__Tb1_2_Button2.Checked = True Then GoTo zad2
        pen1.DashStyle = Drawing2D.DashStyle.Dash
        ' Mirrors the left-side block on the right edge, with the same two conditional stubs.
        LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 + mx1 / 2 - 10, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10, Me.P1.ClientRectangle.Width / 2 + mx1 / 2 - 10, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10 - my1 + 20)
        If Me.__Tb1_1_Button1.Checked = False Then LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 + mx1 / 2 - 10, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10 - my1 + 20, Me.P1.ClientRectangle.Width / 2 + mx1 / 2 - 10, CInt(Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10 - my1 + 20) - 10)
        If Me.__Tb1_3_Button1.Checked = False Then LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 + mx1 / 2 - 10, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10, Me.P1.ClientRectangle.Width / 2 + mx1 / 2 - 10, CInt(Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10) + 10)
        GoTo aos3
zad2:
        pen1.DashStyle = Drawing2D.DashStyle.Solid
        For ii = 0 To my1 Step 10
            LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 + mx1 / 2, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - ii, CInt(Me.P1.ClientRectangle.Width / 2 + mx1 / 2) + 10, CInt(Me.P1.ClientRectangle.Height / 2 + my1 / 2 - ii) - 10)
        Next ii
aos3: 'Ось 3 (правая)
        If Me.__Tb1_1_Button3.Checked = True Then GoTo aos4
        If Me.__Tb1_1_Button2.Checked = True Then GoTo zad3
        pen1.DashStyle = Drawing2D.DashStyle.Dash
        ' Horizontal axes span mx1-20 between the two vertical axes. Their stubs depend on
        ' __Tb1_2_Button1 and __Tb1_0_Button1 instead.
        LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10, Me.P1.ClientRectangle.Height / 2 - my1 / 2 + 10, CInt(Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10) + mx1 - 20, Me.P1.ClientRectangle.Height / 2 - my1 / 2 + 10)
        If Me.__Tb1_2_Button1.Checked = False Then LG.DrawLine(pen1, CInt(Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10) + mx1 - 20, Me.P1.ClientRectangle.Height / 2 - my1 / 2 + 10, CInt(Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10) + mx1 - 20 + 10, Me.P1.ClientRectangle.Height / 2 - my1 / 2 + 10)
        If Me.__Tb1_0_Button1.Checked = False Then LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10, Me.P1.ClientRectangle.Height / 2 - my1 / 2 + 10, CInt(Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10) - 10, Me.P1.ClientRectangle.Height / 2 - my1 / 2 + 10)
        GoTo aos4
zad3:
        pen1.DashStyle = Drawing2D.DashStyle.Solid
        ' Horizontal sides step ii along mx1 instead of my1.
        For ii = 0 To mx1 Step 10
            LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + ii, Me.P1.ClientRectangle.Height / 2 - my1 / 2, CInt(Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + ii) + 10, CInt(Me.P1.ClientRectangle.Height / 2 - my1 / 2) - 10)
        Next ii
aos4: 'Ось 4 (левая)
        If Me.__Tb1_3_Button3.Checked = True Then GoTo aos5
        If Me.__Tb1_3_Button2.Checked = True Then GoTo zad4
        pen1.DashStyle = Drawing2D.DashStyle.Dash
        LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10 + mx1 - 20, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10)
        If Me.__Tb1_2_Button1.Checked = False Then LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10 + mx1 - 20, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10 + mx1 - 20 + 10, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10)
        If Me.__Tb1_0_Button1.Checked = False Then LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + 10 - 10, Me.P1.ClientRectangle.Height / 2 + my1 / 2 - 10)
        GoTo aos5
zad4:
        pen1.DashStyle = Drawing2D.DashStyle.Solid
        For ii = 0 To mx1 Step 10
            LG.DrawLine(pen1, Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + ii, Me.P1.ClientRectangle.Height / 2 + my1 / 2, CInt(Me.P1.ClientRectangle.Width / 2 - mx1 / 2 + ii) - 10, CInt(Me.P1.ClientRectangle.Height / 2 + my1 / 2) + 10)
        Next ii
aos5:
        ' The font and graphics are released before the bitmap is handed over. The old image is
        ' disposed only after P1 points at the new one, so the box never holds a disposed bitmap.
        LF.Dispose()
        LG.Dispose()
        Dim oldImage As System.Drawing.Image = Me.P1.Image
        Me.P1.Image = image1
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    Private Sub Text3_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs)
        If Not IsInitializing Then Exit Sub
        ' Text3 is a control array. GetIndex maps the sender back to its index, so one handler
        ' serves every box.
        Dim Index As Short = Text3.GetIndex(eventSender)
        Dim nn As Short 'Номер запятой на форме кт
        If Index = 11 Or Index = 12 Then 'кт < 1
            ' Items 11 and 12 may not exceed 1. A larger value is replaced with 1 after a warning.
            If Val(Text3.Item(Index).Text) > 1 Then
                MsgBox("Коэффициент длительной части не должен быть больше 1.0 !", MsgBoxStyle.Exclamation, "Нагрузки")
                Text3.Item(Index).Text = "1"
            End If
        End If
        If Index >= 9 And Index <= 18 Then
            ss = Text3.Item(Index).Text
            ' Val treats only a point as the decimal separator and stops at a comma, so "2,5"
            ' would read as 2. InStr gives a 1-based position: for "2,5", nn is 2, the text
            ' becomes "2.5", and SelectionStart 2 leaves the caret just after the point. Assigning
            ' Text raises this event again, and that pass finds no comma or converts the next one.
            nn = InStr(1, ss, ",", CompareMethod.Text)
            If nn > 0 Then
                ss = Strings.Left(ss, nn - 1) & "." & Strings.Right(ss, Len(ss) - nn)
                Text3.Item(Index).Text = ss
                Text3.Item(Index).SelectionStart = nn
            End If
        End If

        ' Both sizes are capped at 1000000, whichever box changed.
        If Val(Me.Text3.Item(6).Text) > 1000000 Then Me.Text3.Item(6).Text = "1000000"
        If Val(Me.Text3.Item(8).Text) > 1000000 Then Me.Text3.Item(8).Text = "1000000"
        ' While balka.kl is visible, a change to either size box caps both sizes at 3000, with a
        ' message for each one cut.
        If (Index = 6 Or Index = 8) And balka.kl.Visible Then
            If Val(Me.Text3.Item(6).Text) > 3000 Then
                Me.Text3.Item(6).Text = "3000"
                MsgBox("В демо-режиме размер плиты не более 3000мм.", MsgBoxStyle.Exclamation, "Сообщение")
            End If
            If Val(Me.Text3.Item(8).Text) > 3000 Then
                Me.Text3.Item(8).Text = "3000"
                MsgBox("В демо-режиме размер плиты не более 3000мм.", MsgBoxStyle.Exclamation, "Сообщение")
            End If
        End If
        ' Recalculation and redraw happen only when i_start_fm4 is 1, both sizes are positive and
        ' the changed box is item 6, 8 or 9 to 12. Edits to other boxes redraw nothing here.
        If i_start_fm4 = 1 And Val(Me.Text3.Item(6).Text) > 0 And Val(Me.Text3.Item(8).Text) > 0 And (Index = 6 Or Index = 8 Or Index = 9 Or Index = 10 Or Index = 11 Or Index = 12) Then
            Call pro() : Call ris() : Call ras()
        End If
    End Sub
End Class
End Namespace
