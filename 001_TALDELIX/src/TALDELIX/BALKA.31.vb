' Builds a numeric machine code for the form's key check, and keeps the form's status bar in step
' with its option controls. Two routines turn shifted character literals into registry paths and
' read hardware and system values. They join those values with the program folder and a drive
' number, and fold the text into a code kept in shared fields. The second routine compares that
' code with the number stored in the temp folder's pro file and shows kl on a mismatch. The Text15
' handlers track the typed answer key, and the panel click handler forwards clicks to the matching
' option handlers.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Computes dsys from the processor name, the motherboard ID and the OS name, plus whatever
	''' lblValue already holds, and then loads the stored answer into ss.
	''' </summary>
	Private Sub xxx()
		Dim pp As Object
		Dim x, sts, mns As String
		Dim zxc, vala1, vala2, vala3, vala4 As String
		Dim I As Short
		Dim asd As String
		Dim regval

		pp = My.Computer.Registry.LocalMachine.OpenSubKey("HARDWARE\DESCRIPTION\System\CentralProcessor", False).SubKeyCount
		regval = My.Computer.Registry.LocalMachine.OpenSubKey("HARDWARE\\DESCRIPTION\\SYSTEM\\CentralProcessor\\0", False)
		dsys1 = 0

		asd = ""

		cboHKey.SelectedIndex = 0

		zxc = cboHKey.Text

		' When kcom is below 7 and the program was started with command-line arguments, nothing is
		' computed and the shared fields keep their earlier values.
		If kcom < 7 And Command() <> "" Then
			Exit Sub
		End If

		' Each character code is raised by 3 here; the other blocks use shifts of 1, 2, 4 or 5, so
		' each literal has to be edited with its own shift.
		For I = 1 To Len(zxc)
			asd = asd & Chr(Asc(Mid(zxc, I, 1)) + 3)
		Next

		cboHKey.Text = asd
		sys9 = sys8

		asd = ""
		zxc = "plcqt^obYjf`olplcqYtfkaltp" & Chr(29) & "kqY`roobkqsbopflk"
		For I = 1 To Len(zxc)
			asd = asd & Chr(Asc(Mid(zxc, I, 1)) + 3)
		Next
		txtKey.Text = asd

		asd = ""
		zxc = "rxrsdlqnns"
		For I = 1 To Len(zxc)
			asd = asd & Chr(Asc(Mid(zxc, I, 1)) + 1)
		Next
		txtSubkey.Text = asd

		vala1 = lblValue.Text

		asd = ""
		zxc = "asppclrrwnc"
		For I = 1 To Len(zxc)
			asd = asd & Chr(Asc(Mid(zxc, I, 1)) + 2)
		Next
		txtSubkey.Text = asd

		vala2 = GetMotherBoardID

		asd = ""
		zxc = "lnk`q_pj]ia"
		For I = 1 To Len(zxc)
			asd = asd & Chr(Asc(Mid(zxc, I, 1)) + 4)
		Next
		txtSubkey.Text = asd

		vala3 = My.Computer.Info.OSFullName
		asd = ""
		zxc = "c\m_r\m`W_`n^mdkodjiWntno`hW^`iom\gkmj^`nnjmW+"
		For I = 1 To Len(zxc)
			asd = asd & Chr(Asc(Mid(zxc, I, 1)) + 5)
		Next
		txtKey.Text = asd

		asd = ""
		zxc = "oqnbdrrnqm`ldrsqhmf"
		For I = 1 To Len(zxc)
			asd = asd & Chr(Asc(Mid(zxc, I, 1)) + 1)
		Next
		txtSubkey.Text = asd

		pp = regval
		vala4 = pp.GetValue("ProcessorNameString")
		pp = Nothing

		' From here any runtime error jumps to l3, which sets dsys1 to -1 and resumes at the next
		' statement, so one failed read does not stop the rest.
		On Error GoTo l3

		dsys = 0
		sys = vala4 & LCase(sdir_) & vala2 & vala2 & vala4
		mns = ""
		' A second character of ':' marks a drive-letter path such as C:\..., and only then is
		' fdrv taken from that drive.
		If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then fdrv = fso.GetDrive(fso.GetDriveName(VB.Left(My.Application.Info.DirectoryPath, 2)))
		If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then
			mns = GetMotherBoardID & GetProcessorID
		End If
		If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then
			If Len(mns) > 0 Then
				sts = mns
				mns = ""
				For I = 1 To Len(sts)
					' Keeps only printable ASCII 33 to 126, so spaces and control characters are
					' dropped; if nothing remains, the drive serial is appended instead through
					' label 234.
					If Asc(Mid(sts, I, 1)) >= 33 And Asc(Mid(sts, I, 1)) <= 126 Then
						mns = mns & Mid(sts, I, 1)
					End If
				Next I
				If mns = "" Then GoTo 234
				sys = sys & mns
			Else
234:
				sys = sys & Str(fdrv.SerialNumber)

			End If
		Else
			sys = sys & Str(fdrv.TotalSize)
		End If

		sys1 = vala1
		sys2 = vala2
		sys3 = vala3
		sys4 = vala4

		' Sums each character code times 573602, so the order of the parts does not matter, only
		' which characters appear; for example "AB" gives (65+66)*573602 = 75141862.
		For I = 1 To Len(sys)

			x = Str(Asc(Mid(sys, I, 1)))

			dsys = dsys + Val(x) * 573602

		Next

		sys11 = vala1
		sys22 = vala2
		sys33 = vala3
		sys44 = vala4

		' Replaces the last digit with 0; for example 75141862 becomes 75141860.
		x = Str(dsys)
		x = VB.Left(x, Len(x) - 1)
		x = x + "0"
		dsys = Val(x)
		' dsyss and dsysss change only when the new code differs from dsyss by more than one.
		If dsys <> dsyss And dsys - 1 <> dsyss And dsys + 1 <> dsyss Then dsyss = dsys : dsysss = dsys

		' With both skey1 and skey set, ss starts from skey1 and the code of each skey character
		' is subtracted; for example "1000" and "AB" give 1000-65-66 = 869.
		If skey1 <> "" And skey <> "" Then
			ss = skey1
			For I = 1 To Len(skey)
				ss = Str(Val(ss) - Asc(Mid(skey, I, 1)))
			Next
			syscheck = "ss"
		Else
			' Otherwise the first field of the pro file becomes ss; a missing file is caught at
			' l3.
			FileOpen(1, stempdir_ & "pro", OpenMode.Input)
			syscheck = "ss"
			Input(1, ss)
			FileClose(1)
		End If

5677:	dsys6 = 1
		dsys66 = 1

		Exit Sub
578:	dsys5 = 5
		dsys55 = 5
		If dsys1 = -1 Then
567:		Exit Sub
		End If

		Exit Sub

l3:
1:		dsys1 = -1
		Resume Next
2:		Resume Next
3:		MsgBox("Не могу зарегистрировать ключ !", vbCritical, "Ключ")

	End Sub

	''' <summary>
	''' Computes the same kind of code, but reads each value back through cmdGetValue_Click. It
	''' checks that a file exists under the first value's folder, then compares the code with the
	''' pro file and sets the visibility of kl.
	''' </summary>
	Private Sub yyy()
		Dim vala, vala1, vala2, vala3, vala4 As String
		Dim I As Short
		Dim asd As String

		dsys1 = 0

		asd = ""

		cboHKey.SelectedIndex = 0
		vala = cboHKey.Text
		For I = 1 To Len(vala)
			asd = asd & Chr(Asc(Mid(vala, I, 1)) + 3)
		Next
		cboHKey.Text = asd
		sys9 = sys8

		asd = ""
		vala = "plcqt^obYjf`olplcqYtfkaltp" & Chr(29) & "kqY`roobkqsbopflk"
		For I = 1 To Len(vala)
			asd = asd & Chr(Asc(Mid(vala, I, 1)) + 3)
		Next
		txtKey.Text = asd

		asd = ""
		vala = "rxrsdlqnns"
		For I = 1 To Len(vala)
			asd = asd & Chr(Asc(Mid(vala, I, 1)) + 1)
		Next
		txtSubkey.Text = asd
		' lblValue is read right after each cmdGetValue_Click call, so the key and subkey text set
		' just above decide what each vala holds.
		cmdGetValue_Click()
		vala1 = lblValue.Text


		asd = ""
		vala = "asppclrrwnc"
		For I = 1 To Len(vala)
			asd = asd & Chr(Asc(Mid(vala, I, 1)) + 2)
		Next
		txtSubkey.Text = asd
		cmdGetValue_Click()
		vala2 = lblValue.Text

		asd = ""
		vala = "lnk`q_pj]ia"
		For I = 1 To Len(vala)
			asd = asd & Chr(Asc(Mid(vala, I, 1)) + 4)
		Next
		txtSubkey.Text = asd
		cmdGetValue_Click()
		vala3 = lblValue.Text

		asd = ""
		vala = "c\m_r\m`W_`n^mdkodjiWntno`hW^`iom\gkmj^`nnjmW+"
		For I = 1 To Len(vala)
			asd = asd & Chr(Asc(Mid(vala, I, 1)) + 5)
		Next
		txtKey.Text = asd

		asd = ""
		vala = "oqnbdrrnqm`ldrsqhmf"
		For I = 1 To Len(vala)
			asd = asd & Chr(Asc(Mid(vala, I, 1)) + 1)
		Next
		txtSubkey.Text = asd
		cmdGetValue_Click()
		vala4 = lblValue.Text



		' Opening and closing the file only tests that it can be opened; a failure goes to l0,
		' which flags dsys1 and resumes.
		On Error GoTo l0
		asd = vala1 & "\"
		vala = "fjm+aii"
		For I = 1 To Len(vala)
			asd = asd & Chr(Asc(Mid(vala, I, 1)) + 3)
		Next
		FileOpen(1, asd, OpenMode.Input)
		FileClose(1)

		' After these reassignments, sys holds vala3 and vala4 twice each.
		vala1 = vala2 & vala1
		vala2 = vala3 & vala4
		dsys = 0
		sys = vala1 & vala2 & vala3 & vala4 & sdir_
		If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then fdrv = fso.GetDrive(fso.GetDriveName(VB.Left(My.Application.Info.DirectoryPath, 2)))
		If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then sys = sys & Str(fdrv.SerialNumber)

		sys1 = vala1
		sys2 = vala2
		sys3 = vala3
		sys4 = vala4

		For I = 1 To Len(sys)
			vala = Str(Asc(Mid(sys, I, 1)))
			dsys = dsys + Val(vala) * 573602
		Next

		sys11 = vala1
		sys22 = vala2
		sys33 = vala3
		sys44 = vala4

		vala = Str(dsys)
		vala = VB.Left(vala, Len(vala) - 1)
		vala = vala & "0"
		dsys = Val(vala)
		FileOpen(1, stempdir_ & "pro", OpenMode.Input)
		Input(1, ss)
		FileClose(1)
		' The stored number plus 87264 must equal the computed code exactly; for example, code
		' 75141860 needs 75054596 in pro.
		If Val(ss) + 87264 <> dsys Then
			dsys1 = -1
		End If

578:
		dsys5 = 5
		dsys55 = 5
		' dsys1 is -1 after any caught error or a mismatch, and that shows kl; otherwise kl is
		' hidden.
		If dsys1 = -1 Then
567:		kl.Visible = True
			kl.Visible = True
			Exit Sub
		Else
			kl.Visible = False
		End If
		Exit Sub
l0:
1:		dsys1 = -1
		Resume Next
2:		Resume Next
3:		MsgBox("Не могу зарегистрировать ключ !", MsgBoxStyle.Critical, "Ключ")
		kl.Visible = True
	End Sub

	''' <summary>
	''' Acts only while IsInitializing is set. The program ends unless the text grew by exactly one
	''' character on top of sys66 and dvv matches the new length; for example, sys66 "AB", text
	''' "ABC" and dvv 3 passes.
	''' </summary>
	Private Sub Text15_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text15.TextChanged
		If Not IsInitializing Then Exit Sub
		dvv = dvv + 1
		If Len(Text15.Text) = 0 Then
			MsgBox("Повторите ввод ключа после повторного запуска программы", MsgBoxStyle.Exclamation, "Ответный ключ")
			End
		End If
		If dvv <> Len(Text15.Text) Or VB.Left(Text15.Text, Len(Text15.Text) - 1) <> sys66 Then
			MsgBox("Повторите ввод ключа после повторного запуска программы", MsgBoxStyle.Exclamation, "Ответный ключ")
			End
		Else
			sys66 = Text15.Text
		End If
	End Sub

	''' <summary>
	''' Appends every key to sys5, copies it to sys6, and turns Timer5 off and on so that its
	''' interval restarts from the latest keystroke.
	''' </summary>
	Private Sub Text15_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text15.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		sys5 = sys5 & Chr(KeyAscii)
		If sys5 = sys5 Then
			sys6 = sys5
		Else
			sys6 = sys5
		End If
		Timer5.Enabled = False
		Timer5.Enabled = True
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' Fills status panels 1 to 9 from the option controls, then enables the panel groups according
	''' to dfr and efr.
	''' </summary>
	Private Sub stat()
		Dim x As String

		' If neither option is checked, panel 1 keeps its earlier text; if both are checked, ergr
		' wins because it is tested last.
		If errtg.Checked Then SB1.Items.Item(1).Text = "Прод: проверка"
		If ergr.Checked Then SB1.Items.Item(1).Text = "Прод: подбор"

		SB1.Items.Item(2).Text = "Шаг верхн: " & VB.Format(Val(shp1.Text), "0")
		SB1.Items.Item(3).Text = "Шаг нижн: " & VB.Format(Val(shp.Text), "0")

		SB1.Items.Item(4).Text = "Кол-во верхн: " & VB.Format(Val(ksst.Text), "0")
		SB1.Items.Item(5).Text = "Кол-во нижн: " & VB.Format(Val(krst.Text), "0")

		If efrf1.Checked Then SB1.Items.Item(6).Text = "Попер: проверка"
		If efrf.Checked Then SB1.Items.Item(6).Text = "Попер: подбор"

		SB1.Items.Item(7).Text = "Шаг: " & VB.Format(Val(shh.Text), "0")
		SB1.Items.Item(8).Text = "Кол-во: " & VB.Format(Val(kst3.Text), "0")

		Dim t As Short
		' Panel 9 takes the last four characters of the checked item among m(1) to m(17); if
		' several are checked, the highest index wins, and "дать" is widened to "Задано".
		For t = 1 To 17
			If m(t).Checked Then SB1.Items.Item(9).Text = VB.Right(m(t).Text, 4)
		Next
		If SB1.Items.Item(9).Text = "дать" Then SB1.Items.Item(9).Text = "Задано"

		If dfr.Checked Then
			SB1.Items.Item(5).Enabled = True
			SB1.Items.Item(1).Enabled = True
			SB1.Items.Item(2).Enabled = True
			SB1.Items.Item(3).Enabled = True
			SB1.Items.Item(4).Enabled = True
			' Within the enabled group, panels 2 and 4 follow shp1 and panels 3 and 5 follow shp.
			If Not shp1.Enabled Then SB1.Items.Item(2).Enabled = False : SB1.Items.Item(4).Enabled = False
			If Not shp.Enabled Then SB1.Items.Item(3).Enabled = False : SB1.Items.Item(5).Enabled = False
		Else
			SB1.Items.Item(5).Enabled = False
			SB1.Items.Item(1).Enabled = False
			SB1.Items.Item(2).Enabled = False
			SB1.Items.Item(3).Enabled = False
			SB1.Items.Item(4).Enabled = False
		End If

		If efr.Checked Then
			SB1.Items.Item(8).Enabled = True
			SB1.Items.Item(6).Enabled = True
			SB1.Items.Item(7).Enabled = True
		Else
			SB1.Items.Item(8).Enabled = False
			SB1.Items.Item(6).Enabled = False
			SB1.Items.Item(7).Enabled = False
		End If

	End Sub

	''' <summary>
	''' Identifies the clicked panel by its text prefix. For the two mode panels it calls the
	''' handler of the opposite option, so each click switches between проверка and подбор. The
	''' other panels forward the click only when their control is enabled.
	''' </summary>
	Private Sub SB1_PanelClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _SB1_Panel1.Click, _SB1_Panel2.Click, _SB1_Panel3.Click, _SB1_Panel4.Click, _SB1_Panel5.Click, _SB1_Panel6.Click, _SB1_Panel7.Click, _SB1_Panel8.Click, _SB1_Panel9.Click
		Dim Panel As System.Windows.Forms.ToolStripStatusLabel = CType(eventSender, System.Windows.Forms.ToolStripStatusLabel)
		With SB1
			If VB.Left(Panel.Text, 5) = "Прод:" Then
				If .Items(1).Text = "Прод: проверка" Then
					ergr_Click(ergr, New System.EventArgs())
					Return
				End If
				If .Items(1).Text = "Прод: подбор" Then
					errtg_Click(errtg, New System.EventArgs())
					Return
				End If
			End If
			If VB.Left(Panel.Text, 6) = "Попер:" Then
				If .Items(6).Text = "Попер: проверка" Then
					efrf_Click(efrf, New System.EventArgs())
					Return
				End If
				If .Items(6).Text = "Попер: подбор" Then
					efrf1_Click(efrf1, New System.EventArgs())
					Return
				End If
			End If

			If VB.Left(Panel.Text, 5) = "Шаг в" And shp1.Enabled Then shp1_Click(shp1, New System.EventArgs())
			If VB.Left(Panel.Text, 5) = "Шаг н" And shp.Enabled Then shp_Click(shp, New System.EventArgs())

			If VB.Left(Panel.Text, 8) = "Кол-во в" And ksst.Enabled Then ksst_Click(ksst, New System.EventArgs())
			If VB.Left(Panel.Text, 8) = "Кол-во н" And krst.Enabled Then krst_Click(krst, New System.EventArgs())

			If VB.Left(Panel.Text, 4) = "Шаг:" And shh.Enabled Then shh_Click(shh, New System.EventArgs())
			If VB.Left(Panel.Text, 7) = "Кол-во:" And kst3.Enabled Then kst3_Click(kst3, New System.EventArgs())
		End With
	End Sub
End Class
End Namespace
