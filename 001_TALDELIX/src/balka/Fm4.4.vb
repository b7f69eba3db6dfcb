' On each tick, switches Label9's text color between OLE color 192 and Frame6's background, so the
' text alternately shows and blends in.
Option Strict Off
Option Explicit On
Namespace balka
Partial Friend Class Fm4
	Inherits System.Windows.Forms.Form

	'вкюблваек число 
	Private Sub Timer2_Tick(sender As Object, e As EventArgs)
		' If the color matches neither value, neither branch runs and the label keeps its color.
		If System.Drawing.ColorTranslator.ToOle(Label9.ForeColor) = 192 Then  '192
			'их число 
			Label9.ForeColor = Frame6.BackColor
		ElseIf System.Drawing.ColorTranslator.ToOle(Label9.ForeColor) = System.Drawing.ColorTranslator.ToOle(Frame6.BackColor) Then
			Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(192) '192
		End If
	End Sub
End Class
End Namespace
