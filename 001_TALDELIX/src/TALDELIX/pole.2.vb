' A partial form class that declares more controls and handles activation and closing. When the
' form is activated while b_load is False, it reads a fixed series of numeric tables from .bts
' files under sdir_ into the shared arrays nj2_1 to nj2_6 and nj1_1 to nj1_11. Each file is opened
' on file number 1, read and closed before the next one. If any read fails, the form shows the
' error, gives focus back to balka and closes itself. On closing, the combo selections are saved
' to shared variables, and an empty Text7 cancels the close.
Namespace TALDELIX
Partial Public Class pole
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so that handlers with Handles clauses can bind to
    ''' them. The Public ones can be reached from anywhere; the Friend ones only from within the
    ''' assembly.
    ''' </summary>
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents TextBox3 As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Combo22 As System.Windows.Forms.ComboBox
    Public WithEvents Combo33 As System.Windows.Forms.ComboBox
    Public WithEvents _Text1_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_2 As System.Windows.Forms.TextBox
    Public WithEvents _Label3_15 As System.Windows.Forms.Label
    Public WithEvents _Label3_22 As System.Windows.Forms.Label
    Public WithEvents Image5 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton21 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripButton22 As System.Windows.Forms.ToolStripButton
    Public WithEvents TextBox4 As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton23 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents rtb1 As System.Windows.Forms.RichTextBox
    Public WithEvents TextBox5 As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Цвет As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Activated fires every time the form gains focus, so the tables are read again on each
    ''' activation for as long as b_load stays False.
    ''' </summary>
    Private Sub pole_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If b_load = False Then
            ' Any failure while loading jumps to L0. This covers a missing file, a file with too
            ' few fields and a value too large for its array.
            On Error GoTo L0

            Dim str As String

            ' Input reads delimited fields in loop order, j outer and i inner, so J2_1 must hold
            ' at least 40 rows of 7 values, 280 fields in all. Each row fills nj2_1(0..6, j).
            FileOpen(1, sdir_ & "J2_1.bts", OpenMode.Input)
            For j As Short = 0 To 39
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    ' Val returns 0 both for "0" and for text that does not start with a number.
                    ' Either way the slot holds -1, so "abc" gives -1 and "12" gives 12.
                    If Val(str) = 0 Then
                        nj2_1(i, j) = -1
                    Else
                        nj2_1(i, j) = Val(str)
                    End If
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J2_2.bts", OpenMode.Input)
            For j As Short = 0 To 33
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    If Val(str) = 0 Then
                        nj2_2(i, j) = -1
                    Else
                        nj2_2(i, j) = Val(str)
                    End If
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J2_3.bts", OpenMode.Input)
            For j As Short = 0 To 27
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    If Val(str) = 0 Then
                        nj2_3(i, j) = -1
                    Else
                        nj2_3(i, j) = Val(str)
                    End If
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J2_4.bts", OpenMode.Input)
            For j As Short = 0 To 21
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    If Val(str) = 0 Then
                        nj2_4(i, j) = -1
                    Else
                        nj2_4(i, j) = Val(str)
                    End If
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J2_5.bts", OpenMode.Input)
            For j As Short = 0 To 15
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    If Val(str) = 0 Then
                        nj2_5(i, j) = -1
                    Else
                        nj2_5(i, j) = Val(str)
                    End If
                Next
            Next
            FileClose(1)

            ' This table has a different shape from the other J2 files: 9 rows of 10 values, so it
            ' needs 90 fields.
            FileOpen(1, sdir_ & "J2_6.bts", OpenMode.Input)
            For j As Short = 0 To 8
                For i As Short = 0 To 9
                    Input(1, str)
                    If Val(str) = 0 Then
                        nj2_6(i, j) = -1
                    Else
                        nj2_6(i, j) = Val(str)
                    End If
                Next
            Next
            FileClose(1)

            ' The J1 tables store Val's result directly, so a zero or unparsable field stays 0
            ' rather than becoming -1.
            FileOpen(1, sdir_ & "J1_1.bts", OpenMode.Input)
            For j As Short = 0 To 24
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    nj1_1(i, j) = Val(str)
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J1_2.bts", OpenMode.Input)
            For j As Short = 0 To 24
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    nj1_2(i, j) = Val(str)
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J1_3.bts", OpenMode.Input)
            For j As Short = 0 To 25
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    nj1_3(i, j) = Val(str)
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J1_4.bts", OpenMode.Input)
            For j As Short = 0 To 23
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    nj1_4(i, j) = Val(str)
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J1_5.bts", OpenMode.Input)
            For j As Short = 0 To 23
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    nj1_5(i, j) = Val(str)
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J1_6.bts", OpenMode.Input)
            For j As Short = 0 To 23
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    nj1_6(i, j) = Val(str)
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J1_7.bts", OpenMode.Input)
            For j As Short = 0 To 21
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    nj1_7(i, j) = Val(str)
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J1_8.bts", OpenMode.Input)
            For j As Short = 0 To 25
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    nj1_8(i, j) = Val(str)
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J1_9.bts", OpenMode.Input)
            For j As Short = 0 To 24
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    nj1_9(i, j) = Val(str)
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J1_10.bts", OpenMode.Input)
            For j As Short = 0 To 24
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    nj1_10(i, j) = Val(str)
                Next
            Next
            FileClose(1)

            FileOpen(1, sdir_ & "J1_11.bts", OpenMode.Input)
            For j As Short = 0 To 14
                For i As Short = 0 To 7 - 1
                    Input(1, str)
                    nj1_11(i, j) = Val(str)
                Next
            Next
            FileClose(1)

            ' Clears the error handler before the normal exit, so later errors elsewhere in this
            ' handler are not routed to L0.
            On Error GoTo 0
            Exit Sub
' Every load error ends here. The message shows the runtime's description, and nothing after the
' failing read is loaded.
L0:         MsgBox(Err().Description, MsgBoxStyle.Critical, "Ошибка")
            ' FreeFile returns the lowest unused file number. A result above 1 means file 1 is
            ' still open from the failed read, so it is closed. If the failure was in FileOpen
            ' itself, number 1 is free and nothing is closed.
            If FreeFile() > 1 Then FileClose(1)
            On Error GoTo 0
            ' Gives control back to balka. Me.Close then raises FormClosing below, where an empty
            ' Text7 still cancels the close.
            balka.Enabled = True
            balka.Activate()
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Runs for both user closes and code closes, including the close in the error path above.
    ''' </summary>
    Private Sub pole_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The form is hidden before the Text7 check, so it disappears even when the close is
        ' cancelled.
        Me.Visible = False
        ' SelectedIndex is -1 when nothing is selected, so -1 can be what gets stored for the next
        ' use of these combos.
        i_pole_combo2_select = Combo2.SelectedIndex
        i_pole_combo22_select = Combo22.SelectedIndex
        i_pole_combo3_select = Combo3.SelectedIndex
        i_pole_combo33_select = Combo33.SelectedIndex
        ' With Text7 empty, the close is cancelled and the form stays loaded but hidden. balka is
        ' activated but not re-enabled on this path.
        If Text7.Text = "" Then
            e.Cancel = True
            balka.Activate()
            Exit Sub
        End If
        ' Only a completed close re-enables balka before giving it focus.
        balka.Enabled = True
        balka.Activate()

    End Sub

End Class
End Namespace
