' Works out two values from the checked toolbar button: dvut_a sets qared1 from entry fields and
' the jb, jh0, jh1, jhf values, and kit_13 picks the coefficient jkit from width and height ratios
' and, when kot is 1, appends it to Form3's text.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	Private Sub dvut_a()

		' Button1 leaves qared1 unchanged. Each checked button from 2 to 4 overwrites qared1, so
		' the last checked one wins.
		If _Toolbar4_Button1.Checked = True Then
		Else
			If _Toolbar4_Button2.Checked = True Then
				qared1 = jb * jh1 + VB.Val(Text1(1).Text) * 100 * jh0 + jb_ * jhf
			End If

			If _Toolbar4_Button3.Checked = True Then
				qared1 = VB.Val(Text1(1).Text) * 100 * jh0 + jb_ * jhf
			End If

			If _Toolbar4_Button4.Checked = True Then
				qared1 = jb * (VB.Val(Text1(0).Text) * 100 - jh0) + VB.Val(Text1(1).Text) * 100 * jh0
			End If
		End If

	End Sub
	Private Sub kit_13()
		' Zero means no coefficient chosen yet. Later matching conditions overwrite earlier ones,
		' and each block ends with a fallback.
		jkit = 0
		If _Toolbar4_Button1.Checked = True Or _Toolbar4_Button3.Checked = True Then
			jkit = 1.3
		End If
		' Text1(0) is scaled by 100 and used as the divisor in every jhf ratio.
		qh = VB.Val(Text1(0).Text) * 100

		If _Toolbar4_Button2.Checked = True Then
			' When both pairs are equal, the GoTo skips the Button4 block. Example: jb=40 and qb=5
			' give a ratio of 8, and with jhf/qh=0.1 jkit becomes 1.2.
			If jb = jb_ And jh1 = jhf Then
				If jb / qb <= 2 Then
					jkit = 1.3
				End If
				If jb / qb > 2 And jb / qb <= 6 Then
					jkit = 1.25
				End If
				If jhf / qh >= 0.2 And jb / qb > 6 Then
					jkit = 1.25
				End If
				If jhf / qh < 0.2 And jb / qb > 6 And jb / qb <= 15 Then
					jkit = 1.2
				End If
				If jhf / qh < 0.2 And jb / qb > 15 Then
					jkit = 1.15
				End If
				If jkit = 0 Then
					jkit = 1.15
				End If
				GoTo ShowCoefficient
			Else
				If jb_ / qb <= 3 Then
					If jb / qb <= 2 Then
						jkit = 1.3
					End If
					If jb / qb > 2 And jb / qb <= 6 Then
						jkit = 1.25
					End If
					If jb / qb > 6 And jhf / qh > 0.1 Then
						jkit = 1.25
					End If
					If jkit = 0 Then
						jkit = 1.25
					End If
				End If
				If jb_ / qb > 3 And jb_ / qb < 8 Then
					If jb / qb <= 4 Then
						jkit = 1.25
					End If
					If jb / qb > 4 And jhf / qh >= 2 Then
						jkit = 1.25
					End If
					If jb / qb > 4 And jhf / qh < 2 Then
						jkit = 1.2
					End If
					If jkit = 0 Then
						jkit = 1.2
					End If
				End If
				If jb_ / qb >= 8 Then
					If jhf / qh > 0.3 Then
						jkit = 1.35
					End If
					If jhf / qh <= 0.3 Then
						jkit = 1.3
					End If
					If jkit = 0 Then
						jkit = 1.3
					End If
				End If
			End If
		End If

		If _Toolbar4_Button4.Checked = True Then
			If jb / qb <= 2 Then
				jkit = 1.25
			End If
			If jb / qb > 2 And jhf / qh >= 0.2 Then
				jkit = 1.25
			End If
			If jb / qb > 2 And jhf / qh < 0.2 Then
				jkit = 1.2
			End If
			If jkit = 0 Then
				jkit = 1.2
			End If
		End If

ShowCoefficient:
		' The "0.00" format shows 1.3 as "1.30".
		If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Коэффициент Y = " & VB.Format(jkit, "0.00") & VB.vbCrLf

	End Sub

End Class
End Namespace
