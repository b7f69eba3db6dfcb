' Passes the section's dimensions, forces and reinforcement bars to the ndm form and reads back
' its reply, caps the length qls against diameter-based and fixed limits while logging each check,
' sets the ikons flag from the current selections, and resets part of the st14 table. The exchange
' with ndm is a handshake: a code is written into ndm.Text10, and the loop yields with DoEvents
' until the other form replaces it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Fills ndm in one of two modes. When iarm_sva = 1 and i_kvbur = 2, only a value is sent with
	''' an "s1" handshake. Otherwise the section sides and a bar grid are filled. Both modes then
	''' finish with an "s" handshake that sets ssvaya and qsvon.
	''' </summary>
	Private Sub ndm_sv()
		Dim qrdnr, qrknr, irknr, d As Short
		Dim rdn As Double
		Dim arm1t As Double
		Dim ir As Short
		Dim ib As Short
		Dim iarm1 As Short
		Dim stext As String
		
		
		If iarm_sva = 1 And i_kvbur = 2 Then
			CType(ndm.Toolbar1.Items.Item(6), System.Windows.Forms.ToolStripButton).Checked = True
			ndm.Text5.Item(4).Text = Format(i_bur_d_ndm, "0")
		Else
			CType(ndm.Toolbar1.Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = True
			' Both section sides are multiplied by 1000 before display; the bar coordinates below
			' use the same scale.
			ndm.t1.Text = Format(Val(Text1.Item(0).Text) * 1000, "0")
			ndm.t2.Text = Format(Val(Text1.Item(1).Text) * 1000, "0")
		End If
		ndm.t3.Text = Format(jndm_p / 1000, "0.0##")
		If iarm_sva = 0 Then
			
			If is2 <= 2 Then
				ndm.Text1.Text = Format(jndm_mx0, "0.0##")
			End If
			
			If is2 > 2 Then
				ndm.Text1.Text = Format(jndm_mx1, "0.0##")
			End If
			
			ndm.Text2.Text = Format(jndm_my, "0.0##")
			
		Else
			ndm.Text1.Text = Format(nsvmx, "0.0####")
			ndm.Text2.Text = Format(nsvmy, "0.0####")
		End If
		
		' Blocks, while still pumping UI events, until ndm overwrites "s1"; ndm must change Text10
		' or this never returns.
		If iarm_sva = 1 And i_kvbur = 2 Then
			ndm.Text10.Text = "s1"
			Do While ndm.Text10.Text = "s1"
				System.Windows.Forms.Application.DoEvents()
			Loop 
		Else
			
			qrknr = CShort(qrkn)
			irknr = irkn_ndm

			' With fewer than two bars on either side the spacing divisors below would be zero, so
			' everything is skipped, including the final handshake.
			If qrknr <= 1 Then GoTo sv1
			If irknr <= 1 Then GoTo sv1
			If qrdn = 0 Then qrknr = 0
			If jrdn_ndm = 0 Then irknr = 0

			With ndm.MS1
				' Shrinking to one row and then growing to two discards the previous grid contents
				' before the new size is set.
				.Rows = 1
				.Rows = 2
				.Row = 1
				' When both sides have bars, the four corner bars are shared and counted once. For
				' example, qrknr = 4 and irknr = 3 give 2*4 + 2*3 - 4 + 2 = 12 rows.
				If qrknr <> 0 And irknr <> 0 Then
					.Rows = 2 * qrknr + 2 * irknr - 4 + 2
				Else
					.Rows = 2 * qrknr + 2 * irknr + 2
				End If

				' Spacing is the side minus twice the cover, split into (count - 1) gaps. For
				' example, a side of 0.4 and Text1(20) = 3 give 400 - 60 = 340; with 3 bars, ir =
				' 170.
				ir = CShort((Val(Text1.Item(0).Text) * 1000 - Val(Text1.Item(20).Text) * 10 * 2) / (irknr - 1))
				iarm1 = CShort((Val(Text1.Item(1).Text) * 1000 - Val(Text1.Item(20).Text) * 10 * 2) / (qrknr - 1))

				rdn = qrdn
				arm1t = jrdn_ndm

				' The first bar sits one cover inside the face. With the numbers above, d starts
				' at -170 and then steps through 0 and 170.
				d = CShort(-Val(Text1.Item(1).Text) * 1000 / 2 + Val(Text1.Item(20).Text) * 10)
				For qrdnr = 1 To qrknr
					' Corner bars are written by only one loop: here when rdn >= arm1t, otherwise
					' by the second loop. A tie goes to this loop.
					If rdn < arm1t And (qrdnr = 1 Or qrdnr = qrknr) Then GoTo sv2
					' Each position gets two rows, one on each opposite face at ±(half side -
					' cover).
					For ib = 1 To 2

						.Col = 0
						.Text = Str(.Row)
						.Col = 1
						.Text = Format(d, "0")
						.Col = 2
						If ib = 1 Then
							.Text = Format(-Val(Text1.Item(0).Text) * 1000 / 2 + Val(Text1.Item(20).Text) * 10, "0")
						End If
						If ib = 2 Then
							.Text = Format(Val(Text1.Item(0).Text) * 1000 / 2 - Val(Text1.Item(20).Text) * 10, "0")
						End If
						.Col = 3
						.Text = Format(rdn * 10, "0")
						.Col = 5
						.Text = Format(Val(Combo2.Text), "0")
						.Col = 6
						.Text = Format(Val(Combo3.Text), "0")
						.Col = 7
						.Text = "0.025"
						.Row = .Row + 1
					Next ib
' d is advanced even for skipped corners so the remaining bars keep their positions.
sv2: 
					d = d + iarm1
				Next qrdnr

				d = CShort(-Val(Text1.Item(0).Text) * 1000 / 2 + Val(Text1.Item(20).Text) * 10)
				For qrdnr = 1 To irknr
					' This test is the complement of the first loop's test, so each corner is
					' written exactly once.
					If arm1t <= rdn And (qrdnr = 1 Or qrdnr = irknr) Then GoTo sv3
					For ib = 1 To 2
						.Col = 0
						.Text = Str(.Row)
						.Col = 1
						If ib = 1 Then
							.Text = Format(-Val(Text1.Item(1).Text) * 1000 / 2 + Val(Text1.Item(20).Text) * 10, "0")
						End If
						If ib = 2 Then
							.Text = Format(Val(Text1.Item(1).Text) * 1000 / 2 - Val(Text1.Item(20).Text) * 10, "0")
						End If
						.Col = 2
						.Text = Format(d, "0")
						.Col = 3
						.Text = Format(arm1t * 10, "0")
						.Col = 5
						.Text = Format(Val(Combo2.Text), "0")
						.Col = 6
						.Text = Format(Val(Combo3.Text), "0")
						.Col = 7
						.Text = "0.025"
						.Row = .Row + 1
					Next ib
sv3: 
					d = d + ir
				Next qrdnr
			End With
		End If
		
		If ib_otchet = 1 Then
			ndm.Chk3.Checked = True
		Else
			ndm.Chk3.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		' Second handshake: waits for ndm to replace "s" with its result text.
		ndm.Text10.Text = "s"
		Do While ndm.Text10.Text = "s"
			System.Windows.Forms.Application.DoEvents()
		Loop 
		
		stext = New String(ndm.Text10.Text)
		
		' A "-" anywhere in the reply sets ssvaya to "!"; otherwise ssvaya is cleared only in the
		' "s1" mode.
		If InStr(1, ndm.Text10.Text, "-", CompareMethod.Binary) >= 1 Then
			ssvaya = "!"
		ElseIf iarm_sva = 1 And i_kvbur = 2 Then 
			ssvaya = ""
		End If


		If InStr(1, ndm.Text10.Text, "-", CompareMethod.Binary) >= 1 And iarm_sva = 1 And i_kvbur = 2 Then
			qsvon = -1
		End If

		' In the "s1" mode, when no "-" came back, qsvon is raised to the larger of nkfn and nkfm,
		' counting only positive values.
		If iarm_sva = 1 And i_kvbur = 2 And qsvon <> -1 Then

			If nkfn > 0 And nkfn > qsvon Then qsvon = nkfn
			If nkfm > 0 And nkfm > qsvon Then qsvon = nkfm

		End If

sv1: 
		
	End Sub
	''' <summary>
	''' Applies two successive caps, so qls ends at no more than min(40*qrdn, 40). Each result goes
	''' to Text5, and also to Form3.R1 when kot = 1.
	''' </summary>
	Private Sub ls_ls()
		
		If qh0 < 100 Or kprklkf.Item(2).Checked Then
			If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие ls <= 40*ds = " & Format(40 * qrdn, "0.0") & "см" & Chr(13) & Chr(10)
			If qls <= 40 * qrdn Then 
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & Chr(13) & Chr(10)
				Text5.Text = Text5.Text & "ls <= 40*ds - выполняется" & Chr(13) & Chr(10)
			Else 
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем ls = 40*ds" & Chr(13) & Chr(10)
				Text5.Text = Text5.Text & "ls <= 40*ds - не выполняется" & Chr(13) & Chr(10)
				Text5.Text = Text5.Text & "принимаем ls = 40*ds" & Chr(13) & Chr(10)
				qls = 40 * qrdn
			End If
		End If
		
		' Runs after the first cap. For example, qrdn = 1.2 and qls = 50 become 48 and then 40.
		If qh0 < 100 Or kprklkf.Item(2).Checked Then
			If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие ls <= 40см" & Chr(13) & Chr(10)
			If qls <= 40 Then 
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & Chr(13) & Chr(10)
				Text5.Text = Text5.Text & "ls <= 40см - выполняется" & Chr(13) & Chr(10)
			Else 
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем ls = 40см" & Chr(13) & Chr(10)
				Text5.Text = Text5.Text & "ls <= 40см - не выполняется" & Chr(13) & Chr(10)
				Text5.Text = Text5.Text & "принимаем ls = 40см" & Chr(13) & Chr(10)
				qls = 40
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Same two-step capping as ls_ls, with 20 as the factor and as the fixed limit.
	''' </summary>
	Private Sub ls_ls1()
		If qh0 < 100 Or kprklkf.Item(2).Checked Then
			If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие ls <= 20*ds = " & Format(20 * qrdn, "0.0") & "см" & Chr(13) & Chr(10)
			If qls <= 20 * qrdn Then 
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & Chr(13) & Chr(10)
				Text5.Text = Text5.Text & "ls <= 20*ds - выполняется" & Chr(13) & Chr(10)
			Else 
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем ls = 20*ds" & Chr(13) & Chr(10)
				Text5.Text = Text5.Text & "ls <= 20*ds - не выполняется" & Chr(13) & Chr(10)
				Text5.Text = Text5.Text & "принимаем ls = 20*ds" & Chr(13) & Chr(10)
				qls = 20 * qrdn
			End If
		End If
		
		If qh0 < 100 Or kprklkf.Item(2).Checked Then
			If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие ls <= 20см" & Chr(13) & Chr(10)
			If qls <= 20 Then 
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & Chr(13) & Chr(10)
				Text5.Text = Text5.Text & "ls <= 20см - выполняется" & Chr(13) & Chr(10)
			Else 
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем ls = 20см" & Chr(13) & Chr(10)
				Text5.Text = Text5.Text & "ls <= 20см - не выполняется" & Chr(13) & Chr(10)
				Text5.Text = Text5.Text & "принимаем ls = 20см" & Chr(13) & Chr(10)
				qls = 20
			End If
		End If
		
	End Sub
	''' <summary>
	''' ikons becomes 1 on the first condition that holds. If none holds, Option7(7) is selected and
	''' ikons stays 0.
	''' </summary>
	Private Sub ch3jk()
		
		ikons = 0
		
		
		If Combo6.SelectedIndex > 0 Then
			ikons = 1
		ElseIf Not Check2.Item(2).Checked And Val(st12(2, 6)) > 0 Then 
			ikons = 1
		ElseIf Not Check2.Item(3).Checked And Val(st12(2, 12)) > 0 Then 
			ikons = 1
		Else 
			Option7.Item(7).Checked = True
		End If
	End Sub
	''' <summary>
	''' Resets rows 12–31, 40 and 41 of st14 for columns 6 to 12. Rows 32–39 are left unchanged.
	''' </summary>
	Private Sub chist()
		Dim i As Single
		Dim ib As Single
		
		For ib = 6 To 12
			For i = 12 To 20
				st14(i, ib) = ""
			Next i
			For i = 21 To 28
				' Each of rows 21–28 gets "---^" followed by the OLE colour of Text7(0)'s
				' background.
				st14(i, ib) = "---^" & Str(System.Drawing.ColorTranslator.ToOle(Text7.Item(0).BackColor))
			Next i
			st14(29, ib) = "0"
			st14(30, ib) = "0"
			st14(31, ib) = "0"
			st14(40, ib) = ""
			st14(41, ib) = Str(14737632)
		Next ib
	End Sub
End Class
End Namespace
