' Runs ristt once for each option from Option7(6) to Option7(12), or for a filtered subset, after
' selecting that option and presetting Toolbar3's buttons for it. Before the run it saves the
' toolbar button states and which option is checked, and it restores both afterwards. During each
' call, ipodp and itrpro tell ristt which option and which pass is current. The checks on the
' toolbar are wrapped in ijjdd = 1, and those on the options in iop7 = 1.
Option Explicit On

Imports System.Management
Imports Scripting
Imports AxWMPLib
Imports Microsoft.VisualBasic.Compatibility
Imports AxMSFlexGridLib

Namespace TALDELIX
Partial Class balka
        Inherits System.Windows.Forms.Form

        Private Sub rist()
            ' FreeFile returns 2 only while file number 1 is open.
            If FreeFile() = 2 Then Exit Sub
            If ist28 = 1 Then Exit Sub
            qsc1z = 0
            ch3jk()
            ' When ikons is 0, ristt runs once for the current state, with no loop over the
            ' options.
            If ikons = 0 Then ristt() : Exit Sub
            Toolbar3.Visible = False

            Dim ysds As Short
            Dim bm As String
            Dim vk As String
            Dim zx As String
            Dim cd As String
            Dim ghj As String
            ' CStr turns each Checked flag into "True" or "False", and the later assignments
            ' convert it back to Boolean.
            bm = CStr(_Toolbar3_Button1.Checked)
            vk = CStr(_Toolbar3_Button2.Checked)
            zx = CStr(_Toolbar3_Button4.Checked)
            cd = CStr(_Toolbar3_Button5.Checked)
            ghj = CStr(_Toolbar3_Button6.Checked)
            Dim zarg As Short
            For i = 6 To 12
                Option7(i).Visible = False
                ' zarg records the option checked by the user, so it can be checked again at the
                ' end.
                If Option7(i).Checked Then zarg = i
            Next i
            ' Pass 1 sets ipodp to the option and itrpro to 0, and pass 2 does the reverse. When
            ' iqtrans is 1, j is set to 2, so only pass 2 runs. For example, with iqtrans 0, iop9
            ' 0 and no option skipped, ristt runs 2 × 7 = 14 times.
            For j = 1 To 2
                If iqtrans = 1 Then j = 2
                For i = 6 To 12
                    If j = 1 Then ipodp = i Else ipodp = 0
                    ysds = 0
                    If iqtrans = 1 And i <> zarg Then GoTo l300
                    ' A nonzero iop9 limits each pass to that one option.
                    If iop9 <> 0 And iop9 <> i Then GoTo l300
                    ' ysds keeps the prior iop7, so iop7 is 1 only while Checked changes and then
                    ' returns to its old value.
                    If iop7 = 1 Then ysds = 1
                    iop7 = 1
                    If Option7(i).Enabled = True Then Option7(i).Checked = True
                    If ysds = 0 Then iop7 = 0
                    If j = 2 Then itrpro = i Else itrpro = 0

                    ' The option is checked before these skips, so a skipped option stays selected
                    ' until a later option or the end takes over.
                    If i = 6 And (Val(st12(2, i)) = 0 Or Check2(2).Checked) Then GoTo l300  'P
                    If i = 12 And (Val(st12(2, i)) = 0 Or Check2(3).Checked) Then GoTo l300  'P
                    If Option7(i).Enabled = False Then GoTo l300
                    ijjdd = 1
                    CType(Toolbar3.Items.Item(1), ToolStripButton).Checked = False
                    CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = False
                    CType(Toolbar3.Items.Item(4), ToolStripButton).Checked = False
                    CType(Toolbar3.Items.Item(5), ToolStripButton).Checked = False
                    CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = False
                    ijjdd = 0
                    ' Options 6 and 12 always get buttons 2 and 6 alone. The others get the saved
                    ' states when Combo6 index 0 is selected, and otherwise get buttons 1 and 4.
                    If i = 6 Or i = 12 Then
                        ijjdd = 1
                        CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = True
                        CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = True
                        ijjdd = 0
                    Else
                        ijjdd = 1
                        If Combo6.SelectedIndex = 0 Then
                            CType(Toolbar3.Items.Item(1), ToolStripButton).Checked = bm
                            CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = vk
                            CType(Toolbar3.Items.Item(4), ToolStripButton).Checked = zx
                            CType(Toolbar3.Items.Item(5), ToolStripButton).Checked = cd
                            CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = ghj
                        Else
                            CType(Toolbar3.Items.Item(1), ToolStripButton).Checked = True
                            CType(Toolbar3.Items.Item(4), ToolStripButton).Checked = True
                        End If
                        ijjdd = 0
                    End If
                    ristt()
l300:
                Next i
            Next j
            Option7(zarg).Checked = True
            itrpro = 0
            ijjdd = 1
            CType(Toolbar3.Items.Item(1), ToolStripButton).Checked = bm
            CType(Toolbar3.Items.Item(2), ToolStripButton).Checked = vk
            CType(Toolbar3.Items.Item(4), ToolStripButton).Checked = zx
            CType(Toolbar3.Items.Item(5), ToolStripButton).Checked = cd
            CType(Toolbar3.Items.Item(6), ToolStripButton).Checked = ghj
            ijjdd = 0
            ' Toolbar3 becomes visible again only when Combo6 index 0 is selected.
            If Combo6.SelectedIndex = 0 Then Toolbar3.Visible = True
            For i = 6 To 12
                Option7(i).Visible = True
                If iop7 = 1 Then ysds = 1 Else ysds = 0
                iop7 = 1
                If zarg = i Then Option7(i).Checked = True
                If ysds = 0 Then iop7 = 0
            Next i
        End Sub
End Class
End Namespace
