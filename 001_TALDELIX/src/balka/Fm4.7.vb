' Fm4 keeps six numbers read from the Text3 boxes, blends them with later readings, and runs
' radio-style toolbar groups. momtre stores the values of Text3(0) to Text3(5) in the class
' fields. momtre1 then combines each stored value with the box's current value, using the factors
' in Text3(12) and Text3(11), and shows rounded results in text3_13 to text3_18. Most toolbar
' handlers check one button, uncheck its siblings and then call pro and ras, with ris between them
' for the __Tb1 groups. Timer3 delays one pro, ris, ras pass and repaints P1 before ras.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Namespace balka
Partial Friend Class Fm4
	Inherits System.Windows.Forms.Form
	Public WithEvents _Tbr2_Button1 As System.Windows.Forms.ToolStripButton
	Public WithEvents _Tbr2_Button2 As System.Windows.Forms.ToolStripButton
	Public WithEvents _Tbr1_Button1 As System.Windows.Forms.ToolStripButton
	Public WithEvents _Tbr1_Button4 As System.Windows.Forms.ToolStripButton
	Public WithEvents _Tbr1_Button5 As System.Windows.Forms.ToolStripButton
	Friend WithEvents text3_13 As System.Windows.Forms.TextBox
	Friend WithEvents text3_18 As System.Windows.Forms.TextBox
	Friend WithEvents text3_17 As System.Windows.Forms.TextBox
	Friend WithEvents text3_16 As System.Windows.Forms.TextBox
	Friend WithEvents text3_15 As System.Windows.Forms.TextBox
	Friend WithEvents text3_14 As System.Windows.Forms.TextBox
	Friend WithEvents Timer3 As System.Windows.Forms.Timer
	''' <summary>
	''' momtre writes these six fields and momtre1 overwrites them with blended results; they stay
	''' at zero until momtre has run.
	''' </summary>
	Dim qkty1 As Double
	Dim qktx1 As Double
	Dim qktxp As Double
	Dim qktyp As Double
	Dim qktx2 As Double
	Dim qkty2 As Double
	''' <summary>
	''' Val yields 0 for text that does not start with a number, so an empty box is stored as 0.
	''' </summary>
	Private Sub momtre()
		qktxp = Val(Text3(4).Text)
		qktyp = Val(Text3(5).Text)
		qktx1 = Val(Text3(0).Text)
		qktx2 = Val(Text3(1).Text)
		qkty1 = Val(Text3(2).Text)
		qkty2 = Val(Text3(3).Text)
	End Sub
	''' <summary>
	''' Each field becomes (current - stored) * Text3(12) + stored * Text3(11). For example, stored
	''' 100, current 140 and factors 0.5 and 1 give 40 * 0.5 + 100 = 120. If momtre has not run, the
	''' stored value is 0 and the result is current * Text3(12). The result replaces the stored
	''' value, so a second call blends against the previous result.
	''' </summary>
	Private Sub momtre1()
		qktxp = (Val(Text3(4).Text) - qktxp) * Val(Text3(12).Text) + qktxp * Val(Text3(11).Text)
		qktyp = (Val(Text3(5).Text) - qktyp) * Val(Text3(12).Text) + qktyp * Val(Text3(11).Text)
		qktx1 = (Val(Text3(0).Text) - qktx1) * Val(Text3(12).Text) + qktx1 * Val(Text3(11).Text)
		qktx2 = (Val(Text3(1).Text) - qktx2) * Val(Text3(12).Text) + qktx2 * Val(Text3(11).Text)
		qkty1 = (Val(Text3(2).Text) - qkty1) * Val(Text3(12).Text) + qkty1 * Val(Text3(11).Text)
		qkty2 = (Val(Text3(3).Text) - qkty2) * Val(Text3(12).Text) + qkty2 * Val(Text3(11).Text)
		
		' Format "0" rounds to a whole number, so 120.6 shows as 121; the outputs follow input
		' boxes 4, 5, 0, 1, 2, 3 in that order.
		text3_13.Text = VB6.Format(qktxp, "0")
		text3_14.Text = VB6.Format(qktyp, "0")
		text3_15.Text = VB6.Format(qktx1, "0")
		text3_16.Text = VB6.Format(qktx2, "0")
		text3_17.Text = VB6.Format(qkty1, "0")
		text3_18.Text = VB6.Format(qkty2, "0")
	End Sub
	
	Private Sub Fm4_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs)
	End Sub
	
	''' <summary>
	''' Buttons 1 to 3 of each __Tb1 toolbar form one exclusive choice. The Checked states are set
	''' before pro, ris and ras run, so those calls see the new selection.
	''' </summary>
	Private Sub __Tb1_0_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		__Tb1_0_Button1.Checked = True
		__Tb1_0_Button2.Checked = False
		__Tb1_0_Button3.Checked = False
		pro()
		ris()
		ras()
	End Sub
	
	Private Sub __Tb1_0_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		__Tb1_0_Button1.Checked = False
		__Tb1_0_Button2.Checked = True
		__Tb1_0_Button3.Checked = False
		pro()
		ris()
		ras()
	End Sub
	
	Private Sub __Tb1_0_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		__Tb1_0_Button1.Checked = False
		__Tb1_0_Button2.Checked = False
		__Tb1_0_Button3.Checked = True
		pro()
		ris()
		ras()
	End Sub
	
	''' <summary>
	''' Same exclusive three-button pattern, applied to the second __Tb1 toolbar.
	''' </summary>
	Private Sub __Tb1_1_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		__Tb1_1_Button1.Checked = True
		__Tb1_1_Button2.Checked = False
		__Tb1_1_Button3.Checked = False
		pro()
		ris()
		ras()
	End Sub
	
	Private Sub __Tb1_1_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		__Tb1_1_Button1.Checked = False
		__Tb1_1_Button2.Checked = True
		__Tb1_1_Button3.Checked = False
		pro()
		ris()
		ras()
	End Sub
	
	Private Sub __Tb1_1_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		__Tb1_1_Button1.Checked = False
		__Tb1_1_Button2.Checked = False
		__Tb1_1_Button3.Checked = True
		pro()
		ris()
		ras()
	End Sub
	
	Private Sub __Tb1_2_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		__Tb1_2_Button1.Checked = True
		__Tb1_2_Button2.Checked = False
		__Tb1_2_Button3.Checked = False
		pro()
		ris()
		ras()
	End Sub
	
	Private Sub __Tb1_2_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		__Tb1_2_Button1.Checked = False
		__Tb1_2_Button2.Checked = True
		__Tb1_2_Button3.Checked = False
		pro()
		ris()
		ras()
	End Sub
	
	Private Sub __Tb1_2_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		__Tb1_2_Button1.Checked = False
		__Tb1_2_Button2.Checked = False
		__Tb1_2_Button3.Checked = True
		pro()
		ris()
		ras()
	End Sub
	
	''' <summary>
	''' Same pattern for the fourth __Tb1 toolbar; each group is independent, so a choice here
	''' leaves the other groups as they were.
	''' </summary>
	Private Sub __Tb1_3_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		__Tb1_3_Button1.Checked = True
		__Tb1_3_Button2.Checked = False
		__Tb1_3_Button3.Checked = False
		
		pro()
		ris()
		ras()
	End Sub
	
	Private Sub __Tb1_3_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		__Tb1_3_Button1.Checked = False
		__Tb1_3_Button2.Checked = True
		__Tb1_3_Button3.Checked = False
		pro()
		ris()
		ras()
	End Sub
	
	Private Sub __Tb1_3_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		__Tb1_3_Button1.Checked = False
		__Tb1_3_Button2.Checked = False
		__Tb1_3_Button3.Checked = True
		pro()
		ris()
		ras()
	End Sub
	
	''' <summary>
	''' Only sets the check. It clears no other button and runs no update.
	''' </summary>
	Private Sub _Tbr1_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		_Tbr1_Button1.Checked = True
	End Sub
	
	''' <summary>
	''' Tbr1 buttons 4 and 5 and Tbr2 buttons 1 and 2 form one four-way exclusive choice. Each of
	''' them also forces Tbr1 button 1 on, and the update skips ris.
	''' </summary>
	Private Sub _Tbr1_Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		_Tbr1_Button4.Checked = True
		_Tbr1_Button5.Checked = False
		_Tbr1_Button1.Checked = True
		_Tbr2_Button1.Checked = False
		_Tbr2_Button2.Checked = False
		
		pro()
		ras()
	End Sub
	
	Private Sub _Tbr1_Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		_Tbr1_Button5.Checked = True
		_Tbr1_Button4.Checked = False
		_Tbr1_Button1.Checked = True
		_Tbr2_Button1.Checked = False
		_Tbr2_Button2.Checked = False
		pro()
		ras()
	End Sub
	
	''' <summary>
	''' Choosing a Tbr2 button clears Tbr1 buttons 4 and 5, which keeps the four-way choice
	''' exclusive across both toolbars.
	''' </summary>
	Private Sub _Tbr2_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		_Tbr2_Button1.Checked = True
		_Tbr2_Button2.Checked = False
		_Tbr1_Button4.Checked = False
		_Tbr1_Button5.Checked = False
		_Tbr1_Button1.Checked = True
		pro()
		ras()
	End Sub
	
	Private Sub _Tbr2_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		_Tbr2_Button2.Checked = True
		_Tbr2_Button1.Checked = False
		_Tbr1_Button4.Checked = False
		_Tbr1_Button5.Checked = False
		_Tbr1_Button1.Checked = True
		
		pro()
		ras()
	End Sub
	
	Private Sub _Tbr1_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub
	
	Private Sub Tbr1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
	End Sub
	
	Private Sub _Text3_6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub
	
	''' <summary>
	''' The timer disables itself first, so each enabling gives one tick. P1 is refreshed after ris
	''' and before ras.
	''' </summary>
	Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Timer3.Enabled = False
		pro()
		ris()
		P1.Refresh()
		ras()
	End Sub
	
	Private Sub Fm4_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
	End Sub
End Class
End Namespace
