Option Strict Off
Option Explicit On
Namespace TALDELIX
''' <summary>
''' Settings of the automatic selection of punching reinforcement (prodav.pod333): the spacing
''' ranges a (Text9..Text7) and b (Text2..Text1) with their steps (Text3, Text4), Check1 (spacings
''' from the step up to 300 mm instead of the ranges), Check2 (equal spacings a = b) and the
''' diameters to try, Check3(k) for prodav.Combo1 item k. pod333 disables prodav and waits until
''' ipod_g is set: OK sets it to 1, Cancel to -1; both hide the form and re-enable prodav.
''' </summary>
Friend Class poppod
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		ipod_g = 1
		Me.Hide()
		prodav.Enabled = True
		prodav.Activate()
	End Sub

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		ipod_g = -1
		Me.Hide()
		prodav.Enabled = True
		prodav.Activate()
	End Sub

	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
		' With Check1 the ranges are not used.
		Dim b As Boolean = (Check1.CheckState = System.Windows.Forms.CheckState.Unchecked)
		Text9.Enabled = b
		Text7.Enabled = b
		Text2.Enabled = b
		Text1.Enabled = b
	End Sub
End Class
End Namespace
