' Handles the Fm4 window's toolbars, timer and text-box calculations. Each of four Tb1 toolbars
' holds three buttons that act as a radio group, and any click there reruns pro, ris and ras in
' that order. Buttons 4 and 5 of Tbr1 and buttons 1 and 2 of Tbr2 form one exclusive choice that
' reruns only pro and ras. momtre saves six Text3 numbers into the qkt fields, and momtre1 later
' blends new readings with those saved values and displays the results.
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Friend Class Fm4
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Saves six Text3 entries as the old values that momtre1 reads; Val takes the leading numeric
	''' part of each text and gives 0 when there is none.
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
	''' Each qkt field becomes (new - old) * Text3(12) + old * Text3(11), where old is the field's
	''' value before the call and new is the matching Text3 entry. For example, old 100, entry 140,
	''' Text3(12) 0.5 and Text3(11) 1 give 40*0.5+100 = 120. When both factors are 1, the result
	''' equals the new entry.
	''' </summary>
	Private Sub momtre1()
		qktxp = (Val(Text3(4).Text) - qktxp) * Val(Text3(12).Text) + qktxp * Val(Text3(11).Text)
		qktyp = (Val(Text3(5).Text) - qktyp) * Val(Text3(12).Text) + qktyp * Val(Text3(11).Text)
		qktx1 = (Val(Text3(0).Text) - qktx1) * Val(Text3(12).Text) + qktx1 * Val(Text3(11).Text)
		qktx2 = (Val(Text3(1).Text) - qktx2) * Val(Text3(12).Text) + qktx2 * Val(Text3(11).Text)
		qkty1 = (Val(Text3(2).Text) - qkty1) * Val(Text3(12).Text) + qkty1 * Val(Text3(11).Text)
		qkty2 = (Val(Text3(3).Text) - qkty2) * Val(Text3(12).Text) + qkty2 * Val(Text3(11).Text)

		' Format 0 rounds the six results to whole numbers for display, while the fields keep full
		' precision for the next momtre1 call.
		text3_13.Text = VB6.Format(qktxp, "0")
		text3_14.Text = VB6.Format(qktyp, "0")
		text3_15.Text = VB6.Format(qktx1, "0")
		text3_16.Text = VB6.Format(qktx2, "0")

		text3_17.Text = VB6.Format(qkty1, "0")
		text3_18.Text = VB6.Format(qkty2, "0")
	End Sub
	
	Private Sub Fm4_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
		
	End Sub
	
	''' <summary>
	''' Checking this button and clearing its two siblings leaves one choice selected in this
	''' toolbar group; every Tb1 handler below repeats the pattern.
	''' </summary>
	Private Sub __Tb1_0_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles __Tb1_0_Button1.Click
		__Tb1_0_Button1.Checked = True
		__Tb1_0_Button2.Checked = False
		__Tb1_0_Button3.Checked = False
		
		
		' The checked states are already set when pro runs, and the three recalculation steps
		' always run in this order.
		pro()
		ris()
		ras()
	End Sub
	
	
	Private Sub __Tb1_0_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles __Tb1_0_Button2.Click
		__Tb1_0_Button1.Checked = False
		__Tb1_0_Button2.Checked = True
		__Tb1_0_Button3.Checked = False
		
		
		pro()
		ris()
		ras()
	End Sub
	
	
	Private Sub __Tb1_0_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles __Tb1_0_Button3.Click
		__Tb1_0_Button1.Checked = False
		__Tb1_0_Button2.Checked = False
		__Tb1_0_Button3.Checked = True
		
		
		pro()
		ris()
		ras()
	End Sub
	
	
	Private Sub __Tb1_1_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles __Tb1_1_Button1.Click
		__Tb1_1_Button1.Checked = True
		__Tb1_1_Button2.Checked = False
		__Tb1_1_Button3.Checked = False
		
		
		pro()
		ris()
		ras()
	End Sub
	
	
	Private Sub __Tb1_1_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles __Tb1_1_Button2.Click
		__Tb1_1_Button1.Checked = False
		__Tb1_1_Button2.Checked = True
		__Tb1_1_Button3.Checked = False
		
		
		
		pro()
		ris()
		ras()
	End Sub
	
	
	Private Sub __Tb1_1_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles __Tb1_1_Button3.Click
		__Tb1_1_Button1.Checked = False
		__Tb1_1_Button2.Checked = False
		__Tb1_1_Button3.Checked = True
		
		
		pro()
		ris()
		ras()
	End Sub
	
	
	Private Sub __Tb1_2_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles __Tb1_2_Button1.Click
		__Tb1_2_Button1.Checked = True
		__Tb1_2_Button2.Checked = False
		__Tb1_2_Button3.Checked = False
		
		
		pro()
		ris()
		ras()
	End Sub
	
	
	Private Sub __Tb1_2_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles __Tb1_2_Button2.Click
		__Tb1_2_Button1.Checked = False
		__Tb1_2_Button2.Checked = True
		__Tb1_2_Button3.Checked = False
		
		
		pro()
		ris()
		ras()
	End Sub
	
	
	Private Sub __Tb1_2_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles __Tb1_2_Button3.Click
		__Tb1_2_Button1.Checked = False
		__Tb1_2_Button2.Checked = False
		__Tb1_2_Button3.Checked = True
		
		
		pro()
		ris()
		ras()
	End Sub
	
	
	Private Sub __Tb1_3_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles __Tb1_3_Button1.Click
		__Tb1_3_Button1.Checked = True
		__Tb1_3_Button2.Checked = False
		__Tb1_3_Button3.Checked = False
		
		
		pro()
		ris()
		ras()
	End Sub
	
	
	Private Sub __Tb1_3_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles __Tb1_3_Button2.Click
		__Tb1_3_Button1.Checked = False
		__Tb1_3_Button2.Checked = True
		__Tb1_3_Button3.Checked = False
		
		
		pro()
		ris()
		ras()
	End Sub
	
	
	Private Sub __Tb1_3_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles __Tb1_3_Button3.Click
		__Tb1_3_Button1.Checked = False
		__Tb1_3_Button2.Checked = False
		__Tb1_3_Button3.Checked = True
		
		
		pro()
		ris()
		ras()
	End Sub
	
	
	
	''' <summary>
	''' Clicking only sets the check; nothing in this file clears _Tbr1_Button1, and the four
	''' exclusive handlers also set it.
	''' </summary>
	Private Sub _Tbr1_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Tbr1_Button1.Click
		
		_Tbr1_Button1.Checked = True
	End Sub
	
	
	''' <summary>
	''' Each of the four exclusive handlers checks its own button, clears the other three and forces
	''' _Tbr1_Button1 checked.
	''' </summary>
	Private Sub _Tbr1_Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Tbr1_Button4.Click
		
		_Tbr1_Button4.Checked = True
		_Tbr1_Button5.Checked = False
		_Tbr1_Button1.Checked = True
		_Tbr2_Button1.Checked = False
		_Tbr2_Button2.Checked = False
		
		' Unlike the Tb1 groups, this path skips ris and calls only pro and ras.
		pro()
		ras()
	End Sub
	
	
	Private Sub _Tbr1_Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Tbr1_Button5.Click
		
		_Tbr1_Button5.Checked = True
		_Tbr1_Button4.Checked = False
		
		_Tbr1_Button1.Checked = True
		_Tbr2_Button1.Checked = False
		_Tbr2_Button2.Checked = False
		
		pro()
		ras()
	End Sub
	
	
	Private Sub _Tbr2_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Tbr2_Button1.Click
		
		_Tbr2_Button1.Checked = True
		_Tbr2_Button2.Checked = False
		_Tbr1_Button4.Checked = False
		_Tbr1_Button5.Checked = False
		_Tbr1_Button1.Checked = True
		pro()
		ras()
	End Sub
	
	
	Private Sub _Tbr2_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Tbr2_Button2.Click
		
		_Tbr2_Button2.Checked = True
		_Tbr2_Button1.Checked = False
		_Tbr1_Button4.Checked = False
		_Tbr1_Button5.Checked = False
		_Tbr1_Button1.Checked = True
		pro()
		ras()
	End Sub
	
	
	Private Sub _Tbr1_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Tbr1_Button2.Click
		
	End Sub
	
	Private Sub Tbr1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles Tbr1.ItemClicked
		
	End Sub
	
	Private Sub _Text3_6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Text3_6.TextChanged
		
	End Sub
	
	Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
		' Disabling the timer first makes it fire once each time something enables it.
		Timer3.Enabled = False
		pro()
		ris()
		' P1 is redrawn between ris and ras, so ras runs after the repaint has finished.
		P1.Refresh()
		ras()
	End Sub
	
	Private Sub Fm4_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
	End Sub
End Class
End Namespace
