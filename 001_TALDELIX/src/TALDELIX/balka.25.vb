' Checks a machine fingerprint against a stored code through a chain of one-shot timers, and also
' handles a checkbox and a toolbar. Timer5, Timer6 and Timer7 pass a value along sys6, sys7, sys8
' and sys9 and transform it, then Timer8 builds a checksum from processor, board, folder and drive
' data and compares it with that value. Timer2 does a similar check using values read through the
' form's own cboHKey, txtKey, txtSubkey and lblValue controls. Module-level fields (sys*, dsys*,
' kl) carry results between handlers, and dsys1 = -1 marks a mismatch. Option Strict Off is needed
' for the late-bound GetValue call on resp and the implicit Boolean conversions below.
Option Strict Off
Option Explicit On
Imports Scripting
Imports MSFlexGridLib
Imports System
Imports WMPLib
Imports FileIO = Microsoft.VisualBasic.FileIO


Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        Dim sch As String
        Dim chet1 As String
        Dim ss As String
        Dim b As String
        Dim c As String
        Dim d As String
        Dim sngs As String
        Dim x, asc_1, asc_7 As Short
        ' Each timer disables itself first, so every handler runs once per enabling.
        Timer2.Enabled = False
        dsys1 = 0
        ss = ""
        sys9 = sys8
        Me.cboHKey.SelectedIndex = 0
        sch = Me.cboHKey.Text
        ' Each hidden string is rebuilt by adding a fixed offset to every character code, and the
        ' offset differs per string (3, 1, 2, 4, 5).
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 3)
        Next x
        Me.cboHKey.Text = ss
        ss = ""
        sch = "plcqt^obYjf`olplcqYtfkaltp" & Chr(29) & "kqY`roobkqsbopflk"
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 3)
        Next x
        Me.txtKey.Text = ss
        ss = ""
        sch = "rxrsdlqnns"
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 1)
        Next x
        Me.txtSubkey.Text = ss
        ' After each cmdGetValue_Click call, the result is taken from lblValue.Text before
        ' txtSubkey is overwritten for the next lookup.
        cmdGetValue_Click()
        d = Me.lblValue.Text
        ss = ""
        sch = "asppclrrwnc"
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 2)
        Next x
        Me.txtSubkey.Text = ss
        cmdGetValue_Click()
        c = Me.lblValue.Text
        ss = ""
        sch = "lnk`q_pj]ia"
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 4)
        Next x
        Me.txtSubkey.Text = ss
        cmdGetValue_Click()
        b = Me.lblValue.Text
        ss = ""
        sch = "c\m_r\m`W_`n^mdkodjiWntno`hW^`iom\gkmj^`nnjmW+"
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 5)
        Next x
        Me.txtKey.Text = ss
        ss = ""
        sch = "oqnbdrrnqm`ldrsqhmf"
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 1)
        Next x
        Me.txtSubkey.Text = ss
        cmdGetValue_Click()
        chet1 = Me.lblValue.Text
        ' From here, any failure jumps to label 1, which sets dsys1 = -1 and resumes at the next
        ' line. A missing file at FileOpen therefore marks a mismatch without stopping the
        ' handler.
        On Error GoTo 1
        ss = d & "\"
        sch = "fjm+aii"
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 3)
        Next x
        FileOpen(1, ss, OpenMode.Input)
        FileClose(1)
        b = b & c & b
        chet1 = chet1 & d
        dsys = 0
        sys = d & c & b & chet1 & sdir_
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then fdrv = fso.GetDrive(fso.GetDriveName(Microsoft.VisualBasic.Left(My.Application.Info.DirectoryPath, 2)))
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then sys = sys & Str(fdrv.SerialNumber)
        sys1 = d
        sys2 = c
        sys3 = b
        sys4 = chet1
        ' The checksum is the sum of every character code times 573602. For "AB" that is (65 + 66)
        ' * 573602 = 75141862.
        For x = 1 To Len(sys)
            sngs = Str(Asc(Mid(sys, x, 1)))
            dsys = dsys + Val(sngs) * 573602
        Next x
        sys11 = d
        sys22 = c
        sys33 = b
        sys44 = chet1
        ' The last digit is replaced with 0. Str(1234567) gives " 1234567", which becomes "
        ' 1234560" and then 1234560 after Val.
        sngs = Str(dsys) : sngs = Microsoft.VisualBasic.Left(sngs, Len(sngs) - 1) : sngs = sngs & "0" : dsys = Val(sngs)
        FileOpen(1, stempdir_ & "pro", OpenMode.Input)
        Input(1, Module1.ss)
        FileClose(1)
        If Val(Module1.ss) = dsys Then
        Else
            dsys1 = -1
        End If
578:    If dsys2 <> 0 Then
            If dsys3 = 0 Then asc_1 = 0
            If dsys3 <> 0 Then asc_1 = Asc(Mid(sys3, dsys3, 1))
        End If
        ' This holds when dsys2 = 6 * (dsys + 172881.5). For dsys = 1000, dsys2 = 1043289, and
        ' 1043289 / 6 - 172881.5 = 1000.
        If dsys2 <> 0 And (dsys2) / 6 - 172881.5 = dsys Then
            dsys2 = 0
            On Error GoTo 2
            ' Label 2 only resumes, so a missing file at Kill is ignored. Label 3 reports a
            ' failure to write the key file, and label 5 reports a failure to copy the DLL.
            Kill(stempdir_ & "pro")
            On Error GoTo 3
            FileOpen(1, stempdir_ & "pro", OpenMode.Output)
            WriteLine(1, Str(dsys))
            FileClose(1)
            On Error GoTo 2
            Kill(d & "\impimp.dll")
            On Error GoTo 5
            ' The separator is added only when sdir_ lacks a trailing backslash, so the copy
            ' source path never gets a double backslash.
            If Microsoft.VisualBasic.Right(sdir_, 1) <> "\" Then
                FileCopy(sdir_ & "\impimp1.dll", d & "\impimp.dll")
            Else
                FileCopy(sdir_ & "impimp1.dll", d & "\impimp.dll")
            End If
            ' Timer4 later copies sys8 into sys9 and hides kl.
            Timer4.Enabled = True
            kl.Visible = True
            Exit Sub
        ElseIf dsys2 <> 0 Then
            dsys2 = 0
            kl.Visible = True
        End If
        dsys4 = 4
        dsys44 = 4
        If dsys1 = -1 Then GoTo 567
        kl.Visible = True
        Exit Sub
        '------------------------
567:    kl.Visible = True
        kl.Visible = True
        Exit Sub
1:
        dsys1 = -1
        Resume Next
2:
        Resume Next
3:      asc_7 = MsgBox("Не могу зарегистрировать ключ !", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Ключ")
        kl.Visible = True
        dsys2 = 0
        Exit Sub
        '--------------------------------
5:      asc_7 = MsgBox("Ошибка при регистрации DLL !", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Ключ")
        kl.Visible = True
        dsys2 = 0
    End Sub

    Private Sub Timer3_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer3.Tick
        Dim asc1 As Short
        Timer3.Enabled = False
        ' The message tells the user that the program runs in demonstration mode. It is raised
        ' from Timer8 when the check fails.
        asc1 = MsgBox("Программа работает в демонстрационном режиме !", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Сообщение программы")
    End Sub

    Private Sub Timer4_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer4.Tick
        Timer4.Enabled = False
        sys9 = sys8
        kl.Visible = False
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' The handler is wired to CheckBox1 but reads qqq.Checked. iredd = 2 and siredd are set
        ' before each click handler is invoked and reset to 0 afterwards.
        If qqq.Checked Then
            iredd = 2
            siredd = shp1.Text
            shp1_Click(shp1, New System.EventArgs())
            iredd = 2
            siredd = shp.Text
            shp_Click(shp, New System.EventArgs())
            iredd = 0
        Else
            iredd = 2
            siredd = ksst.Text
            ksst_Click(ksst, New System.EventArgs())
            siredd = krst.Text
            krst_Click(krst, New System.EventArgs())
            iredd = 0
        End If

    End Sub

    Private Sub m_info_lic_Click(sender As Object, e As EventArgs) Handles m_info_lic.Click
        licenz.Show()

    End Sub

    Private Sub Timer5_Tick(eventSender As Object, eventArgs As EventArgs) Handles Timer5.Tick
        Timer5.Enabled = False
        ' Both branches copy sys6 into sys7. The handler then starts Timer9 and Timer6.
        If sys6 = sys6 Then
            sys7 = sys6
        Else
            sys7 = sys6
        End If
        Timer9.Enabled = True
        Timer6.Enabled = True

    End Sub

    Private Sub Timer6_Tick(eventSender As Object, eventArgs As EventArgs) Handles Timer6.Tick
        If sys7 = sys7 Then
            sys8 = sys7
        Else
            sys8 = sys7
        End If
        Timer6.Enabled = False
        Timer7.Enabled = True

    End Sub

    Private Sub Timer7_Tick(eventSender As Object, eventArgs As EventArgs) Handles Timer7.Tick
        ' Both branches of Timer6 copy sys7 into sys8. Here sys9 takes sys8 only when sys8 is
        ' non-empty.
        If sys8 = sys8 And sys8 <> "" Then sys9 = sys8
        Timer7.Enabled = False
        If sys8 <> "" Then
            Dim s As Short, e As Short, ss As String, d As Double, c As Double
            e = 0 : ss = ""

            ' Each digit has a rolling key 0..9 subtracted, modulo 10. For "5231" the result is 5,
            ' 2-1 = 1, 3-2 = 1, 1-3+10 = 8, giving "5118". Non-digits count as 0.
            For s = 1 To Len(sys9)
                If e > 9 Then e = 0
                d = Val(Mid(sys9, s, 1))
                c = d - e
                If c < 0 Then c = c + 10
                ss = ss & Format(c, "0")
                e = e + 1
            Next s
            sys9 = ss
            ' The first three transformed digits minus 15 give an index into sys3, which Timer8
            ' uses. For "5118", dsys9 = 511 - 15 = 496. sys9 is then replaced by sys4.
            dsys9 = Val(Microsoft.VisualBasic.Left(sys9, 3)) - 15
            sys9 = sys4
        End If
        ' Asc of the three-character tail returns the code of its first character. This is the
        ' inverse of the adjustment written to the key file in Timer8.
        If sys8 = "" And sys9 <> "" Then sys9 = Str(Val(sys9) + Len(sys4) - 2 * Asc(Microsoft.VisualBasic.Right(sys4, 3)))
        If sys8 = "" And sys9 = "" Then sys9 = "9832498937"
        Timer8.Enabled = True
    End Sub

    Private Sub Timer8_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer8.Tick
        Dim RegKey As String
        Dim KeyCount As Integer
        Dim resp As Object
        Dim sch As String
        Dim chet1, eozn, drv_ As String
        Dim ss, name_key As String
        Dim sngs, nam_ As String
        Dim x, asc_1, asc_7 As Short
        RegKey = "HARDWARE\DESCRIPTION\System\CentralProcessor"
        ' KeyCount and resp come from HKEY_LOCAL_MACHINE. resp is the key of processor 0 and is
        ' read late-bound further down.
        KeyCount = My.Computer.Registry.LocalMachine.OpenSubKey(RegKey, False).SubKeyCount
        resp = My.Computer.Registry.LocalMachine.OpenSubKey("HARDWARE\\DESCRIPTION\\SYSTEM\\CentralProcessor\\0", False)
        Timer8.Enabled = False
        ' When kcom is below 7 and a command line is present, the check is skipped entirely.
        If kcom < 7 And Command() <> "" Then Exit Sub
        dsys1 = 0
        ss = ""
        Me.cboHKey.SelectedIndex = 0
        sch = Me.cboHKey.Text
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 3)
        Next x
        Me.cboHKey.Text = ss
        ss = ""
        sch = "plcqt^obYjf`olplcqYtfkaltp" & Chr(29) & "kqY`roobkqsbopflk"
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 3)
        Next x
        Me.txtKey.Text = ss
        ss = ""
        sch = "rxrsdlqnns"
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 1)
        Next x
        Me.txtSubkey.Text = ss
        ' No lookup is made for this subkey, so chet1 takes whatever lblValue currently shows.
        chet1 = Me.lblValue.Text
        ss = ""
        sch = "asppclrrwnc"
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 2)
        Next x
        Me.txtSubkey.Text = ss
        drv_ = GetMotherBoardID()
        ss = ""
        sch = "lnk`q_pj]ia"
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 4)
        Next x
        Me.txtSubkey.Text = ss
        eozn = My.Computer.Info.OSFullName
        s_os = eozn
        ss = ""
        sch = "c\m_r\m`W_`n^mdkodjiWntno`hW^`iom\gkmj^`nnjmW+"
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 5)
        Next x
        Me.txtKey.Text = ss
        ss = ""
        sch = "oqnbdrrnqm`ldrsqhmf"
        For x = 1 To Len(sch)
            ss = ss & Chr(Asc(Mid(sch, x, 1)) + 1)
        Next x
        Me.txtSubkey.Text = ss
        With resp
            name_key = .GetValue("ProcessorNameString")
        End With

        If sys9 = "" Then Timer5.Enabled = True
        On Error GoTo 1
        dsys = 0
        ' The processor name and board ID each appear twice, and the folder is lower-cased, so the
        ' checksum does not depend on the letter case of the path.
        sys = name_key & LCase(sdir_) & drv_ & drv_ & name_key
        sngs = ""
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then fdrv = fso.GetDrive(fso.GetDriveName(Microsoft.VisualBasic.Left(My.Application.Info.DirectoryPath, 2)))
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then sngs = GetMotherBoardID() & GetProcessorID()
        ' On a drive-letter path, the board and processor IDs are kept only for printable ASCII 33
        ' to 126. If nothing survives the filter, the drive serial number is used instead. Other
        ' paths fall back to the total size of fdrv.
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then
            If Len(sngs) > 0 Then
                nam_ = sngs : sngs = ""
                For x = 1 To Len(nam_)
                    If Asc(Mid(nam_, x, 1)) >= 33 And Asc(Mid(nam_, x, 1)) <= 126 Then
                        sngs = sngs & Mid(nam_, x, 1)
                    End If
                Next x
                If sngs = "" Then GoTo 234
                sys = sys & sngs
            Else
234:            sys = sys & Str(fdrv.SerialNumber)
            End If
        Else
            sys = sys & Str(fdrv.TotalSize) ' TotalSize
        End If
        sys1 = chet1
        sys2 = drv_
        sys3 = eozn
        sys4 = name_key
        For x = 1 To Len(sys)
            sngs = Str(Asc(Mid(sys, x, 1)))
            dsys = dsys + Val(sngs) * 573602
        Next x
        sys11 = chet1
        sys22 = drv_
        sys33 = eozn
        sys44 = name_key
        sngs = Str(dsys) : sngs = Microsoft.VisualBasic.Left(sngs, Len(sngs) - 1) : sngs = sngs & "0" : dsys = Val(sngs)
        ' With both key strings set, the stored code is derived instead of read from the file.
        ' Each character code of skey is subtracted from skey1, so "1000" and "AB" give 1000 - 65
        ' - 66 = 869.
        If skey1 <> "" And skey <> "" Then
            Module1.ss = skey1
            For x = 1 To Len(skey)
                Module1.ss = Str(Val(Module1.ss) - Asc(Mid(skey, x, 1)))
            Next x
            syscheck = "ss"
        Else
            FileOpen(1, stempdir_ & "pro", OpenMode.Input)
            Input(1, Module1.ss)
            syscheck = "ss"
            FileClose(1)
        End If
5677:
        ' With no value yet in sys9, the stored code becomes sys9 and the comparison waits for a
        ' later run.
        If sys9 = "" Then sys9 = Module1.ss : Exit Sub
        ' A difference of up to 1 from the checksum is accepted.
        If Val(sys9) = dsys Or Val(sys9) = dsys - 1 Or Val(sys9) = dsys + 1 Then
        Else
            dsys1 = -1
        End If
578:    sys99 = sys9 : dsyss = dsys
        sys999 = sys9 : dsysss = dsys
        If dsys2 <> 0 Then
            If dsys9 = 0 Then asc_1 = 0
            ' asc_1 is the character code at position dsys9 of the OS name, as computed in Timer7.
            ' It is 0 when dsys9 is 0.
            If dsys9 <> 0 Then asc_1 = Asc(Mid(sys3, dsys9, 1))
        End If
        If dsys2 <> 0 And (dsys2 + 2012 - asc_1 - 4566) / 6 - 172881.5 = dsys Then
            dsys2 = 0
            On Error GoTo 2
            Kill(stempdir_ & "pro")
            On Error GoTo 0
            On Error GoTo 3
            FileOpen(1, stempdir_ & "pro", OpenMode.Output)
            ' The file gets dsys adjusted by the length of sys9 and twice the code of its
            ' third-from-last character.
            WriteLine(1, Str(dsys - Len(sys9) + 2 * Asc(Microsoft.VisualBasic.Right(sys9, 3))))
            FileClose(1)
            On Error GoTo 2
            Kill(chet1 & "\Dedgdll.dll")
            On Error GoTo 0
            On Error GoTo 5
            Timer4.Enabled = True
            kl.Visible = False
            Exit Sub
        ElseIf dsys2 <> 0 Then
            dsys2 = 0
            kl.Visible = True
        End If
        dsys7 = 4
        dsys77 = 4
        If dsys1 = -1 Then GoTo 567
        If LCase(My.Application.Info.AssemblyName) <> "balka" Then Timer33.Enabled = True
        ' Under Option Strict Off this toggles kl. For True, CInt gives -1, -1 + 1 = 0 and Abs
        ' gives 0, so False results. For False it gives 1, so True results.
        kl.Visible = Math.Abs(CInt(kl.Visible) + 1)
        Exit Sub
        '------------------------
567:    kl.Visible = True
        ' A failed check shows kl and starts Timer3, which displays the demonstration-mode
        ' message.
        Timer3.Enabled = True
        kl.Visible = True
        Exit Sub
1:
        dsys1 = -1
        Resume Next
2:
        Resume Next
3:      asc_7 = MsgBox("Не могу зарегистрировать ключ !", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Ключ")
        kl.Visible = True
        dsys2 = 0
        Exit Sub
        '--------------------------------
5:      asc_7 = MsgBox("Ошибка при регистрации DLL !", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Ключ")
        kl.Visible = True
        dsys2 = 0
    End Sub

    Private Sub Timer9_Tick(eventSender As Object, eventArgs As EventArgs) Handles Timer9.Tick
        ' The timer keeps firing and copying sys8 until sys9 is non-empty, and only then disables
        ' itself.
        If sys9 = "" Then sys9 = sys8 : Exit Sub
        If sys9 <> "" Then Timer9.Enabled = False
    End Sub

    Private Sub Toolbar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Toolbar1_Button1.Click, _Toolbar1_Button2.Click, _Toolbar1_Button3.Click
        Dim Button As System.Windows.Forms.ToolStripItem = eventSender

        ' In mode 2, buttons 1 and 2 only switch back to mode 1. In mode 1 they step ktid within
        ' 1..9, so pressing button 1 with ktid = 9 leaves it at 9.
        If (Button.Owner.Items.IndexOf(Button) = 1 Or Button.Owner.Items.IndexOf(Button) = 2) And ktip = 2 Then ktip = 1 : GoTo 1
        If Button.Owner.Items.IndexOf(Button) = 1 And ktip = 1 And ktid + 1 < 10 Then ktid = ktid + 1
        If Button.Owner.Items.IndexOf(Button) = 2 And ktip = 1 And ktid - 1 > 0 Then ktid = ktid - 1
        If Button.Owner.Items.IndexOf(Button) = 3 Then ktip = 2
1:      Call risq()
        Call rist()
        Call ch3jk()
        If ikons = 0 Then Call rism()
    End Sub
End Class
End Namespace
