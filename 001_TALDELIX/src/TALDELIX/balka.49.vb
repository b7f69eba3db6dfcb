' Event handlers for the main beam-calculation form. Closing offers to save, then closes every
' companion form, writing "end" into a text box on several of them first, and ends the process.
' Clicking one of the small diagram boxes p2, p3 or p4 redraws it at the size of F4.P1, copies the
' bitmap into F4 and restores the small view. _Command9_4 checks the globals st13, st12 and
' formq.MS4 before handing the diagrams to formt. Text27 works as a text-driven command channel.
' Globals such as shf55, ikons, qmpre, stempdir_ and b_astra are shared with the drawing routines
' and the other forms.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    Private Sub balka_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim zn As Short
        ' The prompt appears only when Command is empty (no command-line arguments) and b_soglash
        ' is set. In any other case the form closes without asking.
        If Command = "" And b_soglash Then
            ' Style 1+2+32 is 3 (Yes/No/Cancel) plus 32 (question icon). Cancel returns 2 and
            ' keeps the form open. Yes returns 6 and saves through the Save As handler. No returns
            ' 7, matches neither branch and closes without saving.
            zn = MsgBox("Cохранить данные ?", 1 + 2 + 32, "Выход из программы")
            If zn = 2 Then
                e.Cancel = True
                Exit Sub
            ElseIf zn = 6 Then
                mnuSAVEAS_Click(mnuSAVEAS, New System.EventArgs())
            End If
        End If

        sys9 = sys8
        Form2.Close()
        Form3.Close()
        F4.Close()
        Fm4.Close()
        keyhttp.Close()
        bdan.Close()
        Form4.Close()
        ' "end" is written before Close on f_otv, prodav, formt, formq, ndm and pole.
        ' Text27_TextChanged in this form uses the same word as its shutdown command.
        f_otv.Text5.Text = "end"
        f_otv.Close()
        'exit from prodav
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
        ' File number 11 is closed only in the interactive case, with no command-line arguments.
        If Command = "" Then FileClose(11)
        ' The End statement after this line terminates the process at once. Any cleanup placed
        ' after it would never run.
        If kpod <> 0 Then kpod = -3

        End
    End Sub


    Private Sub SB1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles SB1.ItemClicked

    End Sub

    ''' <summary>
    ''' Panels 1 to 9 all share one hover pattern: MouseMove paints the panel Aquamarine and
    ''' MouseLeave restores the form's own BackColor. Only the Handles clause ties each handler to
    ''' its panel, as the Panel3 leave handler's name shows.
    ''' </summary>
    Private Sub _SB1_Panel1_MouseLeave(sender As Object, e As System.EventArgs) Handles _SB1_Panel1.MouseLeave
        _SB1_Panel1.BackColor = Me.BackColor
    End Sub

    Private Sub _SB1_Panel1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel1.MouseMove
        _SB1_Panel1.BackColor = System.Drawing.Color.Aquamarine
    End Sub

    Private Sub _SB1_Panel2_MouseLeave(sender As Object, e As System.EventArgs) Handles _SB1_Panel2.MouseLeave
        _SB1_Panel2.BackColor = Me.BackColor
    End Sub

    Private Sub _SB1_Panel2_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel2.MouseMove
        _SB1_Panel2.BackColor = System.Drawing.Color.Aquamarine
    End Sub

    Private Sub _SB3_Panel3_MouseLeave(sender As Object, e As System.EventArgs) Handles _SB1_Panel3.MouseLeave
        _SB1_Panel3.BackColor = Me.BackColor
    End Sub

    Private Sub _SB1_Panel3_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel3.MouseMove
        _SB1_Panel3.BackColor = System.Drawing.Color.Aquamarine
    End Sub

    Private Sub _SB1_Panel4_MouseLeave(sender As Object, e As System.EventArgs) Handles _SB1_Panel4.MouseLeave
        _SB1_Panel4.BackColor = Me.BackColor
    End Sub

    Private Sub _SB1_Panel4_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel4.MouseMove
        _SB1_Panel4.BackColor = System.Drawing.Color.Aquamarine
    End Sub

    Private Sub _SB1_Panel5_MouseLeave(sender As Object, e As System.EventArgs) Handles _SB1_Panel5.MouseLeave
        _SB1_Panel5.BackColor = Me.BackColor
    End Sub

    Private Sub _SB1_Panel5_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel5.MouseMove
        _SB1_Panel5.BackColor = System.Drawing.Color.Aquamarine
    End Sub

    Private Sub _SB1_Panel6_MouseLeave(sender As Object, e As System.EventArgs) Handles _SB1_Panel6.MouseLeave
        _SB1_Panel6.BackColor = Me.BackColor
    End Sub

    Private Sub _SB1_Panel6_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel6.MouseMove
        _SB1_Panel6.BackColor = System.Drawing.Color.Aquamarine
    End Sub

    Private Sub _SB1_Panel7_MouseLeave(sender As Object, e As System.EventArgs) Handles _SB1_Panel7.MouseLeave
        _SB1_Panel7.BackColor = Me.BackColor
    End Sub

    Private Sub _SB1_Panel7_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel7.MouseMove
        _SB1_Panel7.BackColor = System.Drawing.Color.Aquamarine
    End Sub

    Private Sub _SB1_Panel8_MouseLeave(sender As Object, e As System.EventArgs) Handles _SB1_Panel8.MouseLeave
        _SB1_Panel8.BackColor = Me.BackColor
    End Sub

    Private Sub _SB1_Panel8_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel8.MouseMove
        _SB1_Panel8.BackColor = System.Drawing.Color.Aquamarine
    End Sub

    Private Sub _SB1_Panel9_MouseLeave(sender As Object, e As System.EventArgs) Handles _SB1_Panel9.MouseLeave
        _SB1_Panel9.BackColor = Me.BackColor
    End Sub

    Private Sub _SB1_Panel9_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _SB1_Panel9.MouseMove
        _SB1_Panel9.BackColor = System.Drawing.Color.Aquamarine
    End Sub

    Private Sub _Text1_11_TextChanged(sender As Object, e As System.EventArgs) Handles _Text1_11.TextChanged

    End Sub

    Private Sub Tb4_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles Tb4.ItemClicked

    End Sub

    Private Sub _Text1_3_TextChanged(sender As Object, e As System.EventArgs) Handles _Text1_3.TextChanged

    End Sub

    Private Sub MS6_Enter(sender As Object, e As EventArgs) Handles MS6.Enter

    End Sub

    ''' <summary>
    ''' The box is hidden while it is resized to F4.P1's size and redrawn by ris1, so the copy
    ''' handed to F4 is drawn at full resolution. It is then shrunk back and redrawn.
    ''' </summary>
    Private Sub p2_Click(sender As Object, e As System.EventArgs) Handles p2.Click
        Dim y As Integer
        Dim x As Integer
        p2.Visible = False
        x = p2.Width
        y = p2.Height
        p2.Width = F4.P1.Width
        p2.Height = F4.P1.Height
        ris1()
        ' Clone gives F4 its own bitmap, independent of p2 after the second redraw.
        F4.P1.Image = CType(p2.Image.Clone, Image)
        F4.Text = "Схемы"
        F4.ewe.Text = shf55 & " - Шаг сетки, мм"
        F4.Show()
        p2.Width = x
        p2.Height = y
        ris1()
        p2.Visible = True
        ' f4setka runs after F4 is shown and p2 is restored.
        f4setka()
        Exit Sub
    End Sub

    Private Sub p4_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles p4.MouseClick
    End Sub


    Private Sub p3_Click(sender As Object, e As System.EventArgs) Handles p3.Click
        Dim y As Integer
        Dim x As Integer
        p3.Visible = False
        x = p3.Width
        y = p3.Height
        p3.Width = F4.P1.Width
        p3.Height = F4.P1.Height
        risq()
        F4.P1.Image = CType(p3.Image.Clone, Image)
        F4.Text = "Эпюра Q (т)"
        F4.Show()
        ' An empty grid step is replaced by "0" so the caption always begins with a number.
        If shf55 = "" Then shf55 = "0"
        F4.ewe.Text = shf55 & " - Шаг сетки, мм"
        p3.Width = x
        p3.Height = y
        risq()
        p3.Visible = True
        f4setka()
    End Sub

    ''' <summary>
    ''' This follows the same enlarge-redraw-copy-restore sequence as p2_Click, but the drawing
    ''' height is 30 pixels less than F4.P1. For example, an 800x600 F4.P1 gives an 800x570 drawing.
    ''' </summary>
    Private Sub p4_Click(sender As Object, e As System.EventArgs) Handles p4.Click
        Dim y As Integer
        Dim x As Integer
        p4.Visible = False
        x = p4.Width
        y = p4.Height
        p4.Width = F4.P1.Width
        p4.Height = F4.P1.Height - 30
        ' ch3jk runs before drawing in both passes. When ikons is 0, qmpre is reset and rism
        ' draws. Otherwise risq is called and p4's current image is copied as it is.
        ch3jk()
        If ikons = 0 Then
            qmpre = 0
            rism()
        Else
            risq()
        End If
        F4.P1.Image = CType(p4.Image.Clone, Image)
        F4.Text = "Эпюра M (тм)"
        F4.Show()
        If shf55 = "" Then shf55 = "0"
        F4.ewe.Text = shf55 & " - Шаг сетки, мм"
        p4.Width = x
        p4.Height = y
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

    Private Sub Command8_Click_1(sender As Object, e As System.EventArgs) Handles Command8.Click
        ' Val reads the leading number of the caption, so "7 баллов - сейсмика" gives 7. The
        ' caption cycles 6→7→8→9→6, and text not starting with 6 to 9 changes nothing. The OLE
        ' colours are in BGR order: &HFFFF is yellow, &H80FF orange and &HFF red.
        If Val(Command8.Text) = 6 Then
            Command8.Text = "7 баллов - сейсмика"
            Command8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
            ' Focus moves back to the scheme picture after each click.
            p2.Focus()
        ElseIf Val(Command8.Text) = 7 Then
            Command8.Text = "8 баллов - сейсмика"
            Command8.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
            p2.Focus()
        ElseIf Val(Command8.Text) = 8 Then
            Command8.Text = "9 баллов - сейсмика"
            Command8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
            p2.Focus()
        ElseIf Val(Command8.Text) = 9 Then
            Command8.Text = "6 баллов - сейсмика"
            Command8.BackColor = System.Drawing.Color.Lime
            p2.Focus()
        End If


    End Sub

    Private Sub _Option7_6_CheckedChanged(sender As Object, e As System.EventArgs) Handles _Option7_6.CheckedChanged

    End Sub

    Private Sub _Option7_7_CheckedChanged(sender As Object, e As System.EventArgs) Handles _Option7_7.CheckedChanged

    End Sub

    Private Sub _mnuspravka3_4_Click(sender As Object, e As System.EventArgs) Handles _mnuspravka3_4.Click
    End Sub


    Private Sub _Command9_13_Click(sender As Object, e As System.EventArgs) Handles _Command9_13.Click
    End Sub

    Private Sub _Op6_0_CheckedChanged(sender As Object, e As System.EventArgs) Handles _Op6_0.CheckedChanged

    End Sub

    Private Sub _Command9_5_Click(sender As Object, e As System.EventArgs) Handles _Command9_5.Click
        ' Frame12 switches to the M diagram by showing p4 over p5. OLE &HC00000 is a dark blue.
        Frame12.Text = "Эпюра M (тм)"
        p4.Visible = True
        p5.Visible = False
        Frame12.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC00000)
    End Sub

    Private Sub balka_Leave(sender As Object, e As EventArgs) Handles Me.Leave


    End Sub


    Private Sub _Command9_3_Click(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub _cmdrasch_0_Click(sender As Object, e As System.EventArgs) Handles _cmdrasch_0.Click
    End Sub

    Private Sub _Text1_10_TextChanged(sender As Object, e As System.EventArgs) Handles _Text1_10.TextChanged

    End Sub

    Private Sub _cmdrasch_1_Click(sender As Object, e As System.EventArgs) Handles _cmdrasch_1.Click
    End Sub


    Private Sub Toolbar3_Click(sender As Object, e As System.EventArgs) Handles Toolbar3.Click
    End Sub


    ''' <summary>
    ''' Reveals both cmdrasch buttons, enables Combo1(1), Command7 and ere, and hides cmd2 itself.
    ''' </summary>
    Private Sub cmd2_Click1(sender As Object, e As System.EventArgs) Handles cmd2.Click
        cmdrasch(1).Visible = True
        cmdrasch(0).Visible = True
        cmd2.Visible = False

        Combo1(1).Enabled = True
        Command7.Enabled = True
        ere.Enabled = True


    End Sub
    Private Sub _Command9_4_Click(sender As Object, e As System.EventArgs) Handles _Command9_4.Click
        Dim i As Short
        ' Torsion output is refused unless _Toolbar4_Button1 (rectangular section) is checked.
        If Not _Toolbar4_Button1.Checked Then
            MsgBox("Недоступно для непрямоугольных сечений.", MsgBoxStyle.Exclamation, "Исходные данные")
            Exit Sub
        End If
        ' Elements 6 to 12 are scanned until one has st13(8, i) > 0 or more than two rows in
        ' formq.MS4(i). If none does, the user is told no torques are set.
        i = 6
lie5:
        If Val(st13(8, i)) > 0 Or formq.MS4(i).Rows > 2 Then
        Else
            i = i + 1
            If i <= 12 Then GoTo lie5
            MsgBox("Не заданы крутящие моменты на схеме.", MsgBoxStyle.Exclamation, "Исходные данные")
            Exit Sub
        End If
        ris1()
        risq()
        rist()
        ch3jk()
        If ikons = 0 Then rism()

        ' New Bitmap copies the current p3, p4 and p5 images, so img33_, img44_ and img55_ stay
        ' unchanged by later redraws.
        img33_ = New System.Drawing.Bitmap(p3.Image)
        img44_ = New System.Drawing.Bitmap(p4.Image)
        img55_ = New System.Drawing.Bitmap(p5.Image)
        i = 6
lie1:
        ' And binds tighter than Or here. For example, st13(8, 7) = 5 enables formt.Option7(7)
        ' even when this form's Option7(7) is disabled.
        If Val(st13(8, i)) > 0 Or formq.MS4(i).Rows > 2 And Option7(i).Enabled = True Then
            formt.Option7(i).Enabled = True
        Else

            formt.Option7(i).Enabled = False
        End If
        i = i + 1
        If i <= 12 Then GoTo lie1
        ' Elements 6 and 12 may be disabled again: through toolbar 3 buttons 2 and 5 when Combo6
        ' is 1, otherwise through _Check2_2 and _Check2_3.
        If Val(Combo6.Text) = 1 Then
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button2.Enabled = True Then
                formt.Option7(6).Enabled = False
            End If
            If _Toolbar3_Button5.Checked = True And _Toolbar3_Button5.Enabled = True Then
                formt.Option7(12).Enabled = False
            End If
        Else
            If _Check2_2.Checked = True Then
                formt.Option7(6).Enabled = False
            End If
            If _Check2_3.Checked = True Then
                formt.Option7(12).Enabled = False
            End If
        End If

        i = 6
lie2:
        ' Both section sizes st12(0, i) and st12(1, i) must be nonzero for every element from 6 to
        ' 12. One zero aborts the call, but formt's options and the img snapshots have already
        ' been changed by then.
        If Val(st12(0, i)) = 0 Or Val(st12(1, i)) = 0 Then
            MsgBox("Не заданы размеры сечения.", MsgBoxStyle.Exclamation, "Исходные данные")
            Exit Sub
        Else
            i = i + 1
            If i <= 12 Then GoTo lie2
        End If
        ' This form is hidden only after every check has passed.
        Me.Visible = False

        If Ch3.Checked = False Then
            Ch3.Checked = True
        End If
        If Ch4.Checked = False Then
            Ch4.Checked = True
        End If
        ' When formt.Check6 is checked, the four formt boxes are painted white through
        ' CreateGraphics. Their Image properties are left as they were. Otherwise they receive
        ' clones of this form's images.
        If formt.Check6.Checked Then
            Dim c2 As System.Drawing.Graphics
            c2 = formt.p2.CreateGraphics
            c2.Clear(System.Drawing.Color.White)
            c2.Dispose()

            Dim c3 As System.Drawing.Graphics
            c3 = formt.p3.CreateGraphics
            c3.Clear(System.Drawing.Color.White)
            c3.Dispose()
            Dim c4 As System.Drawing.Graphics
            c4 = formt.p4.CreateGraphics
            c4.Clear(System.Drawing.Color.White)
            c4.Dispose()
            Dim c5 As System.Drawing.Graphics
            c5 = formt.p5.CreateGraphics
            c5.Clear(System.Drawing.Color.White)
            c5.Dispose()
        Else
            formt.p2.Image = CType(p2.Image.Clone, Image)
            formt.p3.Image = CType(p3.Image.Clone, Image)
            formt.p4.Image = CType(p4.Image.Clone, Image)
            formt.p5.Image = CType(p5.Image.Clone, Image)
        End If
        formt.Show()
        Exit Sub
    End Sub


    Private Sub balka_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged

    End Sub


    Private Sub Text27_TextChanged(sender As System.Object, e As System.EventArgs) Handles Text27.TextChanged

        ' The rest of the handler runs only while IsInitializing is True.
        If Not IsInitializing Then Return

        ' "!" is the idle marker this handler writes itself. Assigning it fires TextChanged again
        ' and stops here, so processing never repeats.
        If Text27.Text = "!" Then Exit Sub

        ' A positive number is ignored. Only non-numeric or non-positive text acts as a command.
        If Val(Text27.Text) > 0 Then
        Else
            If Text27.Text = "end" Then
                Form4.Close()
                If b_astra Then
                    ' A Kill that fails, for example on a missing marker file, jumps to moo7.
                    ' Resume Next there continues with the following statement.
                    On Error GoTo moo7
                    Kill(stempdir_ & "astra_bl_end")
                    On Error GoTo 0
                End If
                End

            Else
                ' Any other command runs svaya, resets the box to "!", fills Form5's caption and
                ' TextBox1, and writes "123" to the bl_tr_xxx file in stempdir_.
                svaya()
                Text27.Text = "!"
                Form5.TextBox1.Text = "123"

                Form5.Text = "Gipro_sv_xxx1"

                FileOpen(1, stempdir_ & "bl_tr_xxx", OpenMode.Output)
                WriteLine(1, "123")
                FileClose(1)

                If b_astra Then
                    On Error GoTo moo7

                    Kill(stempdir_ & "astra_bl")

                    ' In b_astra mode the astra_bl marker is deleted, Timer166 is started and
                    ' b_astra_work is cleared.
                    Timer166.Enabled = True
                    On Error GoTo 0
                    b_astra_work = False
                End If


            End If
        End If
        Exit Sub
' Shared error target for both Kill calls.
moo7:
        Resume Next
    End Sub

End Class
End Namespace
