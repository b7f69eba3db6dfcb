' On each Timer2 tick, Label9's text color toggles between OLE value 192 and Frame6's background,
' so the label blinks by vanishing into the frame.
Namespace TALDELIX
Partial Friend Class Fm4
	Inherits System.Windows.Forms.Form

	'Blinking label
	Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
		
		' Any other color matches neither branch, so the label stays unchanged.
		If System.Drawing.ColorTranslator.ToOle(Label9.ForeColor) = 192 Then
			Label9.ForeColor = Frame6.BackColor
		ElseIf System.Drawing.ColorTranslator.ToOle(Label9.ForeColor) = System.Drawing.ColorTranslator.ToOle(Frame6.BackColor) Then 
			Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
		End If
		
	End Sub
End Class
End Namespace
