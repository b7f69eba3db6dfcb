Option Strict Off
Option Explicit On
Namespace TALDELIX
''' <summary>
''' "О программе" (Помощь menu, balka.drg_Click): the version tag and the working folder, which
''' drg_Click puts into balka.TextBox39 before showing this form.
''' </summary>
Friend Class Form2
	Inherits System.Windows.Forms.Form

	Private Sub Form2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Label1.Text = svershion
		TextBox1.Text = balka.TextBox39.Text
	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub
End Class
End Namespace
