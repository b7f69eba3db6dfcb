' Runs ristt once for each option in the Option7 group (indices 6 to 12) and then puts the form
' back as the user left it. The checked option and the states of Toolbar3 buttons 1, 2, 4, 5 and 6
' are saved first. Each option is then selected in turn, with toolbar buttons set to suit it, and
' ristt is called. Hidden toolbar and option controls keep these changes out of view until
' everything is restored.
Namespace balka
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    Private Sub rist()
        ' Nothing runs when FreeFile returns 2 or when ist28 is 1.
        If FreeFile = 2 Then Exit Sub
        If ist28 = 1 Then Exit Sub
        qsc1z = 0
        Call ch3jk()
        ' With ikons at 0, ristt runs once for the current selection and none of the looping below
        ' happens.
        If ikons = 0 Then
            Call ristt()
            Exit Sub
        End If

        Toolbar3.Visible = False
        Dim i1m2 As Short
        Dim i1m3 As Short
        Dim ihh As Short
        Dim i1m4 As String
        Dim i1m5 As String
        Dim i1m6 As String
        Dim i1m7 As String
        Dim i1m8 As String
        Dim inom As Short
        ' Each Checked flag is saved as the text "True" or "False" and is converted back to
        ' Boolean when it is assigned again later.
        i1m4 = _Toolbar3_Button1.Checked
        i1m5 = _Toolbar3_Button2.Checked
        i1m6 = _Toolbar3_Button4.Checked
        i1m7 = _Toolbar3_Button5.Checked
        i1m8 = _Toolbar3_Button6.Checked
        ' inom records the option the user had checked so it can be reselected at the end.
        For i1m3 = 6 To 12
            Option7(i1m3).Visible = False
            If Option7(i1m3).Checked = True Then inom = i1m3
        Next i1m3
        ' Pass 1 sets ipodp to the option index and pass 2 sets itrpro. With iqtrans at 0 and iop9
        ' at 0, each eligible option is handled in both passes. With iqtrans at 1, only pass 2
        ' runs, and only for inom.
        For i1m2 = 1 To 2
            If iqtrans = 1 Then i1m2 = 2
            For i1m3 = 6 To 12
                If i1m2 = 1 Then ipodp = i1m3 Else ipodp = 0
                ihh = 0
                If iqtrans = 1 And i1m3 <> inom Then GoTo jjk
                If iop9 <> 0 And iop9 <> i1m3 Then GoTo jjk
                ' While the option is checked, iop7 is held at 1. ihh remembers whether iop7 was
                ' already 1, so that it returns to 0 afterwards only if it was 0 before.
                If iop7 = 1 Then ihh = 1
                iop7 = 1
                If Option7(i1m3).Enabled = True Then Option7(i1m3).Checked = True
                If ihh = 0 Then iop7 = 0
                If i1m2 = 2 Then itrpro = i1m3 Else itrpro = 0
                ' Options 6 and 12 are skipped when their st12 value is zero or their Check2 box
                ' is ticked.
                If i1m3 = 6 And (Val(st12(2, i1m3)) = 0 Or Check2(2).Checked = True) Then GoTo jjk
                If i1m3 = 12 And (Val(st12(2, i1m3)) = 0 Or Check2(3).Checked = True) Then GoTo jjk

                If Option7(i1m3).Enabled = False Then GoTo jjk
                ' ijjdd is 1 while the toolbar buttons are being changed in code.
                ijjdd = 1
                CType(Toolbar3.Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = False
                CType(Toolbar3.Items.Item(2), System.Windows.Forms.ToolStripButton).Checked = False
                CType(Toolbar3.Items.Item(4), System.Windows.Forms.ToolStripButton).Checked = False
                CType(Toolbar3.Items.Item(5), System.Windows.Forms.ToolStripButton).Checked = False
                CType(Toolbar3.Items.Item(6), System.Windows.Forms.ToolStripButton).Checked = False
                ijjdd = 0

                ' Options 6 and 12 always get buttons 2 and 6. The other options get the saved
                ' states when Combo6 index is 0, and otherwise get buttons 1 and 4.
                If i1m3 = 6 Or i1m3 = 12 Then
                    ijjdd = 1
                    CType(Toolbar3.Items.Item(2), System.Windows.Forms.ToolStripButton).Checked = True
                    CType(Toolbar3.Items.Item(6), System.Windows.Forms.ToolStripButton).Checked = True
                    ijjdd = 0
                Else
                    ijjdd = 1
                    If Combo6.SelectedIndex = 0 Then
                        CType(Toolbar3.Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = i1m4
                        CType(Toolbar3.Items.Item(2), System.Windows.Forms.ToolStripButton).Checked = i1m5
                        CType(Toolbar3.Items.Item(4), System.Windows.Forms.ToolStripButton).Checked = i1m6
                        CType(Toolbar3.Items.Item(5), System.Windows.Forms.ToolStripButton).Checked = i1m7
                        CType(Toolbar3.Items.Item(6), System.Windows.Forms.ToolStripButton).Checked = i1m8
                    Else
                        CType(Toolbar3.Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = True
                        CType(Toolbar3.Items.Item(4), System.Windows.Forms.ToolStripButton).Checked = True
                    End If
                    ijjdd = 0
                End If
                Call ristt()
jjk:
            Next i1m3
        Next i1m2
        Option7(inom).Checked = True
        itrpro = 0
        ijjdd = 1
        CType(Toolbar3.Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = i1m4
        CType(Toolbar3.Items.Item(2), System.Windows.Forms.ToolStripButton).Checked = i1m5
        CType(Toolbar3.Items.Item(4), System.Windows.Forms.ToolStripButton).Checked = i1m6
        CType(Toolbar3.Items.Item(5), System.Windows.Forms.ToolStripButton).Checked = i1m7
        CType(Toolbar3.Items.Item(6), System.Windows.Forms.ToolStripButton).Checked = i1m8
        ijjdd = 0
        If Combo6.SelectedIndex = 0 Then Toolbar3.Visible = True
        ' The checked option is restored under the same iop7 guard used in the loop.
        For i1m3 = 6 To 12
            Option7(i1m3).Visible = True
            If iop7 = 1 Then ihh = 1 Else ihh = 0
            iop7 = 1
            If inom = i1m3 Then Option7(i1m3).Checked = True
            If ihh = 0 Then iop7 = 0
        Next i1m3
    End Sub


End Class
End Namespace
