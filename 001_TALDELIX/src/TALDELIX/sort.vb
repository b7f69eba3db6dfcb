' Lets the user choose which of fourteen diameters are offered, by keeping fourteen check boxes in
' step with the shared Boolean array sortd. On load, each box copies its sortd entry. Two buttons
' preset the boxes: one checks all of them, the other checks all but boxes 4, 6 and 8. Only
' closing the form writes the boxes back to sortd. Closing also shows or hides the matching option
' buttons on the balka form, then either refuses to close when nothing is checked or hands focus
' back to balka.
Option Strict Off
Option Explicit On

Namespace TALDELIX
Partial Public Class sort
	Inherits System.Windows.Forms.Form
	
	
	
	''' <summary>
	''' Checks every box. Nothing reaches sortd until the form closes, so it is the later close that
	''' commits this choice.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		
        _Check3_0.CheckState = System.Windows.Forms.CheckState.Checked
        _Check3_1.CheckState = System.Windows.Forms.CheckState.Checked
        _Check3_2.CheckState = System.Windows.Forms.CheckState.Checked
        _Check3_3.CheckState = System.Windows.Forms.CheckState.Checked
        _Check3_4.CheckState = System.Windows.Forms.CheckState.Checked
        _Check3_5.CheckState = System.Windows.Forms.CheckState.Checked
        _Check3_6.CheckState = System.Windows.Forms.CheckState.Checked
        _Check3_7.CheckState = System.Windows.Forms.CheckState.Checked
        _Check3_8.CheckState = System.Windows.Forms.CheckState.Checked
        _Check3_9.CheckState = System.Windows.Forms.CheckState.Checked
        _Check3_10.CheckState = System.Windows.Forms.CheckState.Checked
        _Check3_11.CheckState = System.Windows.Forms.CheckState.Checked
        _Check3_12.CheckState = System.Windows.Forms.CheckState.Checked
        _Check3_13.CheckState = System.Windows.Forms.CheckState.Checked
		
	End Sub
	
	''' <summary>
	''' Runs on every close attempt, including attempts it then cancels. The write-back below
	''' happens first, so sortd and balka's option visibility are updated even when the close is
	''' refused.
	''' </summary>
	Private Sub sort_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		
		Dim i As Short
		
        ' Box k always maps to sortd(k), but not straight to Option3(k). Box 0 drives Option3(0),
        ' box 1 drives Option3(2), and boxes 2 to 13 drive Option3(k + 2), so box 5 drives
        ' Option3(7). Option3(1) and Option3(3) are never touched here, so they keep whatever
        ' visibility they already had.
        If _Check3_0.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(0) = True
            balka.Option3(0).Visible = True
        Else
            sortd(0) = False
            balka.Option3(0).Visible = False
        End If
        If _Check3_1.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(1) = True
            balka.Option3(2).Visible = True
        Else
            sortd(1) = False
            balka.Option3(2).Visible = False
        End If
        If _Check3_2.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(2) = True
            balka.Option3(4).Visible = True
        Else
            sortd(2) = False
            balka.Option3(4).Visible = False
        End If
        If _Check3_3.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(3) = True
            balka.Option3(5).Visible = True
        Else
            sortd(3) = False
            balka.Option3(5).Visible = False
        End If
        If _Check3_4.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(4) = True
            balka.Option3(6).Visible = True
        Else
            sortd(4) = False
            balka.Option3(6).Visible = False
        End If
        If _Check3_5.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(5) = True
            balka.Option3(7).Visible = True
        Else
            sortd(5) = False
            balka.Option3(7).Visible = False
        End If
        If _Check3_6.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(6) = True
            balka.Option3(8).Visible = True
        Else
            sortd(6) = False
            balka.Option3(8).Visible = False
        End If
        If _Check3_7.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(7) = True
            balka.Option3(9).Visible = True
        Else
            sortd(7) = False
            balka.Option3(9).Visible = False
        End If
        If _Check3_8.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(8) = True
            balka.Option3(10).Visible = True
        Else
            sortd(8) = False
            balka.Option3(10).Visible = False
        End If
        If _Check3_9.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(9) = True
            balka.Option3(11).Visible = True
        Else
            sortd(9) = False
            balka.Option3(11).Visible = False
        End If
        If _Check3_10.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(10) = True
            balka.Option3(12).Visible = True
        Else
            sortd(10) = False
            balka.Option3(12).Visible = False
        End If
        If _Check3_11.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(11) = True
            balka.Option3(13).Visible = True
        Else
            sortd(11) = False
            balka.Option3(13).Visible = False
        End If
        If _Check3_12.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(12) = True
            balka.Option3(14).Visible = True
        Else
            sortd(12) = False
            balka.Option3(14).Visible = False
        End If
        If _Check3_13.CheckState = System.Windows.Forms.CheckState.Checked Then
            sortd(13) = True
            balka.Option3(15).Visible = True
        Else
            sortd(13) = False
            balka.Option3(15).Visible = False
        End If

        ' Searches for the first true entry. Exit For leaves i at that index. A full run with none
        ' found leaves i at 14, one past the upper bound, and the test below relies on that value.
        For i = 0 To 13
            If sortd(i) = True Then Exit For
        Next i
        ' i = 14 means no diameter is selected. The message asks the user to check at least one
        ' diameter, and setting Cancel keeps this form open so the choice can be corrected.
        If i = 14 Then
            MsgBox("Поставьте флажок хотя бы на одном диаметре!", MsgBoxStyle.Information, "Ошибка")
            eventArgs.Cancel = True
        Else
            ' Only when at least one diameter is checked is balka re-enabled and brought to the
            ' front.
            balka.Enabled = True
            balka.Activate()
        End If
		
	End Sub
	
	''' <summary>
	''' Sets each box from its sortd entry, so the form opens showing the last committed choice
	''' rather than the designer's initial states.
	''' </summary>
	Private Sub sort_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		If sortd(0) = True Then
            _Check3_0.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_0.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If sortd(1) = True Then
            _Check3_1.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_1.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If sortd(2) = True Then
            _Check3_2.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_2.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If sortd(3) = True Then
            _Check3_3.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_3.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If sortd(4) = True Then
            _Check3_4.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_4.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If sortd(5) = True Then
            _Check3_5.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_5.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If sortd(6) = True Then
            _Check3_6.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_6.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If sortd(7) = True Then
            _Check3_7.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_7.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If sortd(8) = True Then
            _Check3_8.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_8.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If sortd(9) = True Then
            _Check3_9.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_9.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If sortd(10) = True Then
            _Check3_10.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_10.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If sortd(11) = True Then
            _Check3_11.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_11.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If sortd(12) = True Then
            _Check3_12.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_12.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If sortd(13) = True Then
            _Check3_13.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            _Check3_13.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
	End Sub
	
	''' <summary>
	''' Reuses Command2's handler to check all fourteen boxes, then clears boxes 4, 6 and 8. On
	''' close, those cleared boxes hide Option3(6), Option3(8) and Option3(10). Like Command2, this
	''' changes only the boxes and not sortd.
	''' </summary>
	Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
		
		Command2_Click(Command2, New System.EventArgs())
		' Setting Checked to False leaves a standard check box in the Unchecked state, the same
		' state the load handler writes through CheckState.
		_Check3_4.Checked = False
        _Check3_6.Checked = False
        _Check3_8.Checked = False
		
	End Sub
End Class
End Namespace
