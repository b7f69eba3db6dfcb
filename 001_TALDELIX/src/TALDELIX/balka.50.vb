' Runs the form's timer-driven start-up, a key-file check, key registration and folder menu
' commands, a clipboard import and a marker-file poll, and declares native disk-query structure
' layouts. Timer15 reads a mode code from TextBox38 and starts a calculation by calling the form's
' own click and enter handlers. For codes 4 and 5 it first copies settings from the pole form into
' Text1 elements and the shp/shp1 selections. Values reach those handlers through the shared
' fields iredd, siredd and siredd1, which each caller sets just before the call and clears just
' after. Timer33 checks a checksum file in stempdir_ and opens the sogl form when the file is
' missing or does not match.
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Management

Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region
    Private Sub Timer15_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer15.Tick
        ' Disabled first, so each enable of Timer15 handles one request.
        Timer15.Enabled = False
        ' Command() is the command-line argument string, so Command7 runs only on a start without
        ' arguments, and ifz keeps it from running again.
        If ifz = 0 And Command() = "" Then
            Command7_Click(Command7, New System.EventArgs())
            ifz = 1
        End If
        If TextBox38.Text <> "" Then
            _Toolbar4_Button2.Checked = False
            _Toolbar4_Button3.Checked = False
            _Toolbar4_Button4.Checked = False
        End If
        ' Codes 1, 2 and 3 clear TextBox38 inside their own branch, so the later If tests fail and
        ' only one branch runs per tick.
        If TextBox38.Text = "1" Then
            Toolbar4_ButtonClick(_Toolbar4_Button1, New System.EventArgs())
            TextBox38.Text = ""
            Text1(8).Text = ""
            iogne = 4
            ' Fm4.Ch3 picks between the direct routine and ere2. lrpodsdp is set to the branch's
            ' own number (1, 2, or 3 below) before ere2.
            If Fm4.Ch3.Checked = False Then
                mxras()
            End If
            If Fm4.Ch3.Checked = True Then
                lrpodsdp = 1
                ere2()
            End If
        End If
        If TextBox38.Text = "2" Then
            Toolbar4_ButtonClick(_Toolbar4_Button1, New System.EventArgs())
            TextBox38.Text = ""
            Text1(8).Text = ""
            iogne = 4
            If Fm4.Ch3.Checked = False Then
                myras()
            End If
            If Fm4.Ch3.Checked = True Then
                lrpodsdp = 2
                ere2()
            End If
        End If
        If TextBox38.Text = "3" Then
            Toolbar4_ButtonClick(_Toolbar4_Button1, New System.EventArgs())
            iogne = 4
            TextBox38.Text = ""
            mrastt()
        End If
        If TextBox38.Text = "4" Or TextBox38.Text = "5" Then
            '    или свайн поле есть или его нет но тогда может выскочить Пр 63
            i_podst_bez_verhn_setki = 0
            b_podst_bez_verhn_setki = False

            Toolbar4_ButtonClick(_Toolbar4_Button1, New System.EventArgs())
            Text1(8).Text = ""
            iogne = 4
            ' Each handler is called only when the item's Checked differs from what this mode
            ' needs: mnvrprt and errtg checked, mn_progib(0) and efr unchecked.
            If mnvrprt.Checked = False Then
                mnvrprt_Click(mnvrprt, New System.EventArgs())
            End If
            If mn_progib(0).Checked = True Then
                mn_progib_Click(mn_progib(0), New System.EventArgs())
            End If
            If efr.Checked = True Then
                efr_Click(efr, New System.EventArgs())
            End If
            If errtg.Checked = False Then
                errtg_Click(errtg, New System.EventArgs())
            End If
            ' Searches il from 1000 to 10000 in steps of 10 for the first value whose quotients by
            ' TextBox2 and TextBox3 share the same three decimals. With 300 and 200, 1200 gives
            ' 4.000 and 6.000, so ist becomes "1.2".
            il = 1000
            Dim ist As String
Meet:
            Dim chw As String, chh As String
            If Val(pole.TextBox2.Text) > 0 Then
                chh = Format(il / Val(pole.TextBox2.Text), "0.000")
            Else
                chh = "000"
            End If
            If Val(pole.TextBox3.Text) > 0 Then
                chw = Format(il / Val(pole.TextBox3.Text), "0.000")
            Else
                chw = "000"
            End If
            ' Only the last three characters are compared, which are the three decimal digits of
            ' each formatted quotient.
            If VB.Right(chh, 3) = VB.Right(chw, 3) Then
                GoTo MetKK
            End If
            il = il + 10
            If il <= 10000 Then GoTo Meet
MetKK:
            ' When no step matches, the loop leaves il at 10010, and the value falls back to 1000,
            ' giving "1.0".
            If il > 10000 Then il = 1000
            ist = Format(il / 1000, "0.0##")
            ' Format follows the current culture, so a comma decimal separator is turned into a
            ' point before the text goes into Text1.
            ist = Replace(ist, ",", ".")
            ' iredd and siredd act as arguments to Text1_Enter and are cleared straight after, so
            ' later handlers do not see stale values.
            iredd = 1
            siredd = ist
            Text1_Enter(Text1(1), New System.EventArgs())
            iredd = 0
            siredd = ""
            CheckBox1.Checked = True
            ist = pole._Text1_2.Text
            ' pole's value is divided by 10 with one decimal, so "250" becomes "25.0" for
            ' Text1(25).
            ist = Format(Val(ist) / 10, "0.0")
            ist = Replace(ist, ",", ".")
            iredd = 10
            siredd = ist

            Text1_Enter(Text1(25), New System.EventArgs())

            iredd = 0
            siredd = ""
            ist = pole._Text1_3.Text
            ist = Format(Val(ist) / 10, "0.0")
            ist = Replace(ist, ",", ".")
            iredd = 10
            siredd = ist
            Text1_Enter(Text1(20), New System.EventArgs())

            iredd = 0
            siredd = ""
            ' Command5 runs before the selections from Combo22 and Combo33 are applied.
            Command5_Click(Command5, New System.EventArgs())
            ' Index 0 means no selection. A higher index n selects Option3(n-1) and sets kchs to
            ' n-1, so index 2 gives Option3(1) and kchs 1.
            If pole.Combo22.SelectedIndex > 0 Then '  ДА
                If hkdj.Checked = False Then hkdj_Click(hkdj, New System.EventArgs())
                iredd = 2
                siredd = pole.TextBox2.Text
                shp1_Click(shp1, New System.EventArgs())
                iredd = 0
                siredd = ""
                siredd1 = ""
                Option3(pole.Combo22.SelectedIndex - 1).Checked = True
                kchs = pole.Combo22.SelectedIndex - 1
            Else
                ' вызываем засылку шпунта
                voss1()
                b_podst_bez_verhn_setki = True
            End If
            ' Command3 runs between the Combo22 step and the Combo33 step.
            Command3_Click(Command3, New System.EventArgs())
            If pole.Combo33.SelectedIndex > 0 Then
                voss()
            Else
                ' Without a Combo33 choice, shp gets the fixed "0" and "200" values, every Option3
                ' button is cleared, and kchr is set to -1.
                iredd = 2
                siredd1 = "0"
                siredd = "200"
                shp_Click(shp, New System.EventArgs())
                iredd = 0
                siredd = ""
                Dim i As Short
                For i = 0 To Option3.UBound Step 1
                    Option3(i).Checked = False
                Next i
                kchr = -1
            End If
            ' Button1 fills pole.Combo3 with the same items in the same order as Combo2, so the
            ' index carries straight across.
            Combo2.SelectedIndex = pole.Combo3.SelectedIndex
            ' With neither combo chosen, ergr is switched on and the flag raised by voss1 is
            ' dropped again.
            If pole.Combo22.SelectedIndex = 0 And pole.Combo33.SelectedIndex = 0 Then
                If ergr.Checked = False Then
                    ergr_Click(ergr, New System.EventArgs())
                End If
                b_podst_bez_verhn_setki = False
            End If
            ist = pole.TextBox1.Text
            ' pole.TextBox1 is divided by 1000, so "6000" becomes "6.0" for Text1(0).
            ist = Format(Val(ist) / 1000, "0.0##")
            ist = Replace(ist, ",", ".")
            iredd = 1
            siredd = ist
            Text1_Enter(Text1(0), New System.EventArgs())
            iredd = 0
            siredd = ""
            If pole.CheckBox3.Checked = False Then
                mxras_pod()
            End If
            If pole.CheckBox3.Checked = True Then
                lrpodsdp = 3
                ere2()
            End If

            ' Cleared last, so this branch does not run again on a later tick.
            TextBox38.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Resets the shp1 side: hkdj is switched off if checked, shp1 gets "0" and "200" with iredd 1,
    ''' all Option3 buttons are cleared, and kchs becomes -1.
    ''' </summary>
    Private Sub voss1()
        If hkdj.Checked = True Then hkdj_Click(hkdj, New System.EventArgs())
        iredd = 1
        siredd1 = "0"
        siredd = "200"
        shp1_Click(shp1, New System.EventArgs())
        iredd = 0
        siredd = ""
        siredd1 = ""
        Dim i As Short
        For i = 0 To Option3.UBound Step 1
            Option3(i).Checked = False
        Next i
        kchs = -1
    End Sub

    ''' <summary>
    ''' Applies pole's Combo33 choice: shp gets TextBox3 with iredd 2, and Option3 and kchr take
    ''' Combo33's index minus one. The caller has already checked that the index is above 0.
    ''' </summary>
    Private Sub voss()
        iredd = 2
        siredd = pole.TextBox3.Text
        shp_Click(shp, New System.EventArgs())
        iredd = 0
        siredd = ""
        Option3(pole.Combo33.SelectedIndex - 1).Checked = True
        kchr = pole.Combo33.SelectedIndex - 1
    End Sub

    ''' <summary>
    ''' Puts siredd into the Text1 element given as eventSender, while the caller holds iredd (1; or
    ''' 10, with which Text1_TextChanged skips its bar update for the covers, elements 20 and 25).
    ''' </summary>
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' GetIndex maps the sender control to its position in the Text1 array, so any element can
        ' be passed.
        Text1(Text1.GetIndex(eventSender)).Text = siredd
    End Sub

    Private Sub _mn_progib_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _mn_progib_0.Click

    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' The main form stays disabled after sogl opens. Nothing in this handler enables it again.
        Me.Enabled = False
        sogl.Show()
    End Sub
    ''' <summary>
    ''' Runs once per enable. It is skipped entirely while kl is visible.
    ''' </summary>
    Private Sub Timer33_Tick(sender As Object, e As EventArgs) Handles Timer33.Tick
        Timer33.Enabled = False
        If kl.Visible = True Then Exit Sub
        Dim strbuf As String
        Dim fl As Integer
        Dim j As Integer
        Dim cl As Integer

        Dim sss As String, sskk As String, sskk1 As String
        Dim ms As Integer
        sss = GetProcessorID()
        ' The buffer mixes the processor ID, a fixed tag and the temp path. The key file is named
        ' after the processor ID.
        strbuf = sss + "BL_4.4.10" + stempdir_
        ' A missing file makes FileLen fail and jumps straight to the registration form. Errors
        ' after the file is open go to lbl_err, which closes the file first.
        On Error GoTo lbl_err_sk
        fl = FileLen(stempdir_ + sss + ".txt")
        FileOpen(1, stempdir_ + sss + ".txt", OpenMode.Input)
        On Error GoTo lbl_err
        Input(1, sskk)
        Input(1, sskk1)
        ms = 1
        ' For each character of the first line, cl grows by the code of that line's first
        ' character plus the next character of strbuf, wrapping to its start. For "AB" and a
        ' strbuf starting "XY", cl is 2*Asc("A") + Asc("X") + Asc("Y").
        For j = 1 To Len(sskk)
            If ms > Len(strbuf) Then ms = 1
            cl = cl + Asc(Mid(sskk, 1, 1)) + Asc(Mid(strbuf, ms, 1))
            ms = ms + 1

        Next j
        FileClose(1)
        ' The second line must hold the same sum. A mismatch falls through into lbl_err_sk.
        If cl = Val(sskk1) Then
            GoTo Lin20
        End If
' Reached on a missing file, a read error or a checksum mismatch, and each case opens sogl.
lbl_err_sk:
        On Error GoTo 0
        ToolStripMenuItem3_Click(ToolStripMenuItem3, New System.EventArgs())
        Exit Sub

lbl_err:
        FileClose(1)
        GoTo lbl_err_sk
Lin20:
        On Error GoTo 0
    End Sub

    Private Sub _Command9_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Command9_0.Click

    End Sub

    ''' <summary>
    ''' Copies a user-chosen key file into stempdir_ under the fixed name key.key. The dialog opens
    ''' in the user's Downloads folder.
    ''' </summary>
    Private Sub m_kl_reg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_kl_reg.Click
        getfileOpen.Title = "Выберите ваш файл интернет-ключа KEY.KEY для текущего модуля"
        getfileSave.Title = "Открытие файла"
        getfileOpen.Filter = "Фаилы (*.key)|*.key"
        getfileSave.Filter = "Фаилы (*.key)|*.key"
        getfileOpen.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) + "\Downloads\"
        On Error GoTo 0
        If getfileOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        getfileSave.FileName = getfileOpen.FileName
        On Error GoTo 0
        Dim sf As String
        sf = getfileOpen.FileName

        If sf = "" Then Exit Sub

        ' The chosen name must end with the fixed 14-character suffix, or nothing is copied.
        If VB.Right(sf, 14) <> "_GIPRO_key.key" Then
            MsgBox("В названии файла должно быть _GIPRO_key.key.", MsgBoxStyle.Exclamation, "Интернет-ключ")
            On Error GoTo 0
            Exit Sub
        End If
        On Error GoTo lin_kl_11

        ' Only errors from this copy reach lin_kl_11. The new key takes effect on the next start.
        FileCopy(sf, stempdir_ + "key.key")
        MsgBox("Ключ скопирован успешно. Для завершения регистрации перезапустите программу.", MsgBoxStyle.Information, "Интернет-ключ")
        On Error GoTo 0
        Exit Sub

lin_kl_11:
        MsgBox("Ошибка копирования интернет-ключа !", MsgBoxStyle.Critical, "Интернет-ключ")

        On Error GoTo 0
    End Sub

    Private Sub m_kl_dir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_kl_dir.Click
        Call Shell("explorer.exe " & stempdir_, AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub m_kl_loc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_kl_loc.Click
        Dim il As Short

        ' MsgBox returns a MsgBoxResult, which is stored in a Short and compared with No.
        il = MsgBox("У вас есть ответный локальный ключ для регистрации ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Ключ")
        If il = MsgBoxResult.No Then Exit Sub

        ' Shows the local key entry frame and clears dvv and the sys fields before focus moves to
        ' Text15.
        Frame6(2).Visible = True
        Text5.Visible = False
        Image3.Visible = False
        dvv = 0
        sys5 = ""
        sys6 = ""
        sys66 = ""
        sys7 = ""
        sys8 = ""
        sys9 = ""
        Text15.Focus()
    End Sub

    Private Sub m_papka_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_papka.Click
        Call Shell("explorer.exe " & stempdir_, AppWinStyle.MaximizedFocus)
        Exit Sub
    End Sub

    Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.TextChanged

    End Sub

    Private Sub m_pr63_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_pr63.Click
        ' Toggles m_pr63, and pra.Enabled always ends up the opposite of its Checked state.
        If m_pr63.Checked = True Then
            pra.Enabled = True
            m_pr63.Checked = False
        Else
            pra.Enabled = False
            m_pr63.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Fills both pole lists from Combo2, restores any saved selection that is not negative, and
    ''' then shows pole. Timer15 later reads pole's choices.
    ''' </summary>
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click

        Dim i As Short
        pole.Combo2.Items.Clear()
        pole.Combo3.Items.Clear()
        For i = 0 To Combo2.Items.Count - 1
            pole.Combo2.Items.Add(Combo2.Items.Item(i))
            pole.Combo3.Items.Add(Combo2.Items.Item(i))
        Next i
        If Not (i_pole_combo2_select < 0) Then
            pole.Combo2.SelectedIndex = i_pole_combo2_select
        End If
        If Not (i_pole_combo3_select < 0) Then
            pole.Combo3.SelectedIndex = i_pole_combo3_select
        End If
        If Not (i_pole_combo22_select < 0) Then
            pole.Combo22.SelectedIndex = i_pole_combo22_select
        End If
        If Not (i_pole_combo33_select < 0) Then
            pole.Combo33.SelectedIndex = i_pole_combo33_select
        End If

        pole.Show()
    End Sub

    Private Sub _Text1_25_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _Text1_25.TextChanged

    End Sub

    Private Sub _Text1_0_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _Text1_0.TextChanged

    End Sub

    Private Sub _Text1_1_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _Text1_1.TextChanged

    End Sub
    Private Sub Timer166_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer166.Tick
        ' Returns without touching the timer once astra_bl has been seen. Because the timer can be
        ' re-enabled below, later ticks simply end here.
        If b_astra_work = True Then Exit Sub
        Timer166.Enabled = False
        ' Polls every 500 ms for the first 15 seconds after t_astra, then every 5000 ms.
        If DateDiff(DateInterval.Second, t_astra, Now()) < 15 Then
            Timer166.Interval = 500
        Else
            Timer166.Interval = 5000
        End If
        ' Both marker files are checked on the same tick. If both exist, "end" overwrites "start"
        ' in Form5 and polling stops.
        If File.Exists(stempdir_ + "astra_bl") = True Then
            b_astra_work = True
            Timer166.Enabled = False
            Form5.TextBox1.Text = "start"
        End If
        If File.Exists(stempdir_ + "astra_bl_end") = True Then
            Timer166.Enabled = False
            Form5.TextBox1.Text = "end"
            Exit Sub
        End If
        ' Polling resumes unless the end marker was found.
        Timer166.Enabled = True

    End Sub

    Private Sub m_astra_ros_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_astra_ros.Click
        Dim at_buf As String
        at_buf = My.Computer.Clipboard.GetText
        ' Clipboard text is accepted only when it starts with "2_", and it is handed to Form5
        ' unchanged.
        If VB.Left(at_buf, 2) <> "2_" Then
            MsgBox("В буфере нет данных из модуля GIPRO-Ростверк", MsgBoxStyle.Exclamation, "ОС Astra Linus - Импорт расчета из GIPRO - Ростверк")
            Exit Sub
        End If
        Form5.TextBox1.Text = at_buf
    End Sub

    Private Sub m_proxy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_proxy.Click
        Me.Enabled = False
        proxy.Show()
    End Sub

    ''' <summary>
    ''' Mirrors a Windows disk-extents layout. VBFixedArray(255) means 256 elements, which exist
    ''' only after Initialize has run.
    ''' </summary>
    Private Structure VOLUME_DISK_EXTENTS
        Dim NumberOfDiskExtents As Integer
        Dim Padding_Renamed As Integer
        <VBFixedArray(255)> Dim Extents() As DISK_EXTENT
        Public Sub Initialize()
            ReDim Extents(255)
        End Sub
    End Structure

    ''' <summary>
    ''' Windows storage property query layout. Initialize allocates the 4-byte Dat tail.
    ''' </summary>
    Private Structure STORAGE_PROPERTY_QUERY
        Dim PropertyId As Integer
        Dim QueryType As Integer
        <VBFixedArray(3)> Dim Dat() As Byte
        Public Sub Initialize()
            ReDim Dat(3)
        End Sub
    End Structure

    Private Structure DISK_EXTENT
        Dim DiskNumber As Integer
        Dim Padding_Renamed As Integer
        Dim StartingOffset As LARGE_INTEGER
        Dim ExtentLength As LARGE_INTEGER
    End Structure

    ''' <summary>
    ''' A 64-bit value held as two 32-bit halves, low part first.
    ''' </summary>
    Private Structure LARGE_INTEGER
        Dim lowpart As Integer
        Dim highpart As Integer
    End Structure

    Private Structure STORAGE_DESCRIPTOR_HEADER
        Dim Version As Integer
        Dim Size_Renamed As Integer
    End Structure

    ''' <summary>
    ''' Header fields of the Windows storage device descriptor. The Offset fields count bytes from
    ''' the start of the returned buffer.
    ''' </summary>
    Private Structure STORAGE_DEVICE_DESCRIPTOR
        Dim desc As STORAGE_DESCRIPTOR_HEADER
        Dim DeviceType As Byte
        Dim DeviceTypeModifier As Byte
        Dim RemovableMedia As Byte
        Dim CommandQueueing As Byte
        Dim VendorIdOffset As Integer
        Dim ProductIdOffset As Integer
        Dim ProductRevOffset As Integer
        Dim SerialNumberOffset As Integer
        Dim BusType As Integer
        Dim RawPropertiesLength As Integer
    End Structure
End Class
End Namespace
