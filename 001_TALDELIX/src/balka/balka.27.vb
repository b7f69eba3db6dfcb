' Finds the largest load value over columns 6 to 12 of the st12/st13 tables, stored in jmaxn, and
' sums st12 row 2 over the included columns into qlob. With Combo6 at index 0 the toolbar buttons
' decide whether columns 6 and 12 count; otherwise the Check2 items and whether Option7 is enabled
' decide.
Option Strict Off
Option Explicit On
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	
    Private Sub maxn()
        'emax/nmax
        Dim i, j As Short
        jmaxn = 0
        For i = 6 To 12
            ' In this mode the counter jumps straight to 7, and the check at the bottom of the
            ' loop ends it after that pass, so only column 7 is scanned.
            If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked And i = 6 Then
                i = 7
            Else
                If Option7(i).Enabled = False And i > 7 And i < 12 Then GoTo 60
                ' And binds tighter than Or, so column 6 is also skipped whenever its st12 row 2
                ' value is zero, whatever the controls are set to.
                If i = 6 And (Combo6.SelectedIndex = 0 And _Toolbar3_Button2.Checked Or Val(st12(2, i)) = 0) Then i = 7
                If i = 6 And (Combo6.SelectedIndex > 0 And Check2(2).Checked Or Val(st12(2, i)) = 0) Then i = 7
                ' Column 12 is the last one, so skipping it simply ends the loop.
                If i = 12 And (Combo6.SelectedIndex = 0 And _Toolbar3_Button5.Checked Or Val(st12(2, i)) = 0) Then Exit For
                If i = 12 And (Combo6.SelectedIndex > 0 And Check2(3).Checked Or Val(st12(2, i)) = 0) Then Exit For
            End If
            qrtqsv = 0 : Dim k As Double
            If Ch3.Checked And Ch4.Checked Then
                qrtqsv = Val(st13(0, i)) + Val(st13(4, i)) + Val(st13(1, i)) + Val(st13(5, i))
                k = Val(st13(0, i)) + Val(st13(2, i)) + Val(st13(1, i)) + Val(st13(3, i))
            End If
            If Ch3.Checked And Ch4.Checked = False Then
                qrtqsv = Val(st13(0, i)) + Val(st13(4, i))
                k = Val(st13(0, i)) + Val(st13(2, i))
            End If
            If Ch4.Checked And Ch3.Checked = False Then
                qrtqsv = Val(st13(1, i)) + Val(st13(5, i))
                k = Val(st13(1, i)) + Val(st13(3, i))
            End If
            ' ipsv is set to the current column before psv runs, and its npsv is added to both
            ' qrtqsv and k.
            If usv.Checked And Ch3.Checked Then
                ipsv = i
                psv()
                qrtqsv = qrtqsv + npsv
            End If
            If usv.Checked And Ch3.Checked Then k = k + npsv
            q = 0
            If Val(st13(6, i)) > 0 And Ch3.Checked Or Val(st13(7, i)) > 0 And Ch4.Checked Then
                If Val(st13(6, i)) > 0 And Ch3.Checked Then q = Val(st13(6, i))
                If Val(st13(7, i)) > 0 And Ch4.Checked Then q = q + Val(st13(7, i))
                ' For example, k = 4, qrtqsv = 6 and st13(6, i) = 1 with Ch3 checked give q = 5 +
                ' 1 = 6.
                q = (k + qrtqsv) / 2 + q
            End If
            If qrtqsv > jmaxn Then jmaxn = qrtqsv
            If k > jmaxn Then jmaxn = k
            If q > jmaxn Then jmaxn = q
            ' Rows 1 to Rows-2 of column 1 of this column's MS6 grid also compete for the maximum.
            For j = 1 To formq.MS6(i).Rows - 2
                formq.MS6(i).Row = j
                formq.MS6(i).Col = 1
                If jmaxn < Val(formq.MS6(i).Text) Then jmaxn = Val(formq.MS6(i).Text)
            Next
60:
            If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked And i = 7 Then Exit For
        Next
    End Sub

    Private Sub qlobb()
        Dim i As Short
        qlob = 0
        ' Column 7 always counts in this mode, and columns 6 and 12 are added when Button1 or
        ' Button4 is checked.
        If Combo6.SelectedIndex = 0 Then qlob = Val(st12(2, 7))
        If Combo6.SelectedIndex = 0 And _Toolbar3_Button1.Checked Then qlob = qlob + Val(st12(2, 6))
        If Combo6.SelectedIndex = 0 And _Toolbar3_Button4.Checked Then qlob = qlob + Val(st12(2, 12))
        ' A nonzero index discards that total and rebuilds it from the Check2 items and the
        ' enabled Option7 columns.
        If Combo6.SelectedIndex > 0 Then
            qlob = 0
            If Not Check2(2).Checked Then qlob = qlob + Val(st12(2, 6))
            If Not Check2(3).Checked Then qlob = qlob + Val(st12(2, 12))
            For i = 7 To 11
                If Option7(i).Enabled = True Then qlob = qlob + Val(st12(2, i))
            Next
        End If
    End Sub

End Class
End Namespace
