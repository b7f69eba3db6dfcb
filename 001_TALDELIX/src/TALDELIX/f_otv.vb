Option Strict Off
Option Explicit On
Namespace TALDELIX
''' <summary>
''' The opening in the slab for the punching calculation (prodav): Check1 takes it into account,
''' Text1/Text2 are the offsets of its centre from the column axis and Text3/Text4 its sizes, in
''' mm. prodav's Command7 shows it and disables prodav; closing only hides it and re-enables prodav,
''' unless the program is ending (Text5 = "end").
''' </summary>
Friend Class f_otv
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub

	Private Sub f_otv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If Text5.Text = "end" Then Exit Sub
		e.Cancel = True
		Me.Visible = False
		prodav.Enabled = True
		prodav.Activate()
	End Sub
End Class
End Namespace
