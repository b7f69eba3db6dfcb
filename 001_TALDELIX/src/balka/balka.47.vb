' Runs this form's calculations from settings held on the pole form, and also handles the
' licence-key files, the proxy form and an import handshake with Form5. Timer15 reads a code from
' TextBox38. Codes 1 to 3 start one calculation routine. Codes 4 and 5 copy sizes, grid and layer
' choices from pole into this form's fields by setting iredd and siredd, then calling the same
' Enter and Click handlers a user would trigger. Timer33 checks a file under stempdir_ named after
' the processor ID. Timer166 polls stempdir_ for marker files and signals Form5 through its
' TextBox1.
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports System.Threading
Imports System.Math
Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    Public WithEvents _Text1_2 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Disabling the timer first makes each enabling produce one pass. ifz makes the Command7 click
    ''' happen only once, and only when the program was started with no command-line arguments.
    ''' </summary>
    Private Sub Timer15_Tick(sender As Object, e As EventArgs) Handles Timer15.Tick
        Dim i As Short
        Timer15.Enabled = False
        If ifz = 0 And Command = "" Then
            Command7_Click(Command7, New System.EventArgs())
            ifz = 1
        End If
        ' Any non-empty code clears toolbar buttons 2 to 4 before the Button1 handler is invoked.
        If TextBox38.Text <> "" Then
            _Toolbar4_Button2.Checked = False
            _Toolbar4_Button3.Checked = False
            _Toolbar4_Button4.Checked = False
        End If
        If TextBox38.Text = "1" Then
            Toolbar4_ButtonClick(_Toolbar4_Button1, New System.EventArgs())
            ' The code is cleared inside its own branch so that none of the later sequential If
            ' tests match. Because of this, each tick runs at most one branch.
            TextBox38.Text = ""
            Text1(8).Text = ""
            iogne = 4
            ' Fm4.Ch3 picks the route. Unchecked calls mxras directly. Checked tags lrpodsdp with
            ' 1 and calls ere2. Code 2 uses tag 2, and codes 4 and 5 use tag 3.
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
        ' Codes 4 and 5 follow the same path.
        If TextBox38.Text = "4" Or TextBox38.Text = "5" Then
            i_podst_bez_verhn_setki = 0
            b_podst_bez_verhn_setki = False
            Toolbar4_ButtonClick(_Toolbar4_Button1, New System.EventArgs())
            Text1(8).Text = ""
            iogne = 4
            ' Each option is clicked only when its Checked state differs from the one wanted. The
            ' result is mnvrprt and errtg checked, and mn_progib(0) and efr unchecked.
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
            ' Steps il from 1000 to 10000 in steps of 10 until il/TextBox2 and il/TextBox3, each
            ' formatted to three decimals, end in the same three characters. Example: with 300 and
            ' 200, il=1000 gives 3.333 against 5.000, and the first match is il=1200, giving 4.000
            ' and 6.000. A field of zero or below yields "000". If nothing matches, il falls back
            ' to 1000.
            il = 1000
            Do
                Dim st As String
                If Val(pole.TextBox2.Text) > 0 Then st = Format(il / Val(pole.TextBox2.Text), "0.000") Else st = "000"
                Dim sr As String
                If Val(pole.TextBox3.Text) > 0 Then sr = Format(il / Val(pole.TextBox3.Text), "0.000") Else sr = "000"
                If VB.Right(st, 3) = VB.Right(sr, 3) Then
                    Exit Do
                End If
                il = il + 10
            Loop While il <= 10000
            If il > 10000 Then il = 1000
            Dim s As String
            ' For example, 1200 gives "1.2". Replacing a comma with a dot gives the same text
            ' whatever the regional decimal separator.
            s = Format(il / 1000, "0.0##")
            s = Replace(s, ",", ".")
            ' iredd=1 with siredd passes a preset value into Text1_Enter. Both are reset right
            ' after, so the value applies to this one call only.
            iredd = 1
            siredd = s
            Text1_Enter(Text1(1), New System.EventArgs())
            iredd = 0
            siredd = ""
            Command5_Click(Command5, New System.EventArgs())
            ' A Combo22 index above 0 selects entry index-1 in Option3 and kchs. Index 0 means no
            ' underlying layer: voss1 clears it and sets b_podst_bez_verhn_setki.
            If pole.Combo22.SelectedIndex > 0 Then
                If hkdj.Checked = False Then
                    hkdj_Click(hkdj, New System.EventArgs())
                End If
                iredd = 1
                ' The value is rounded to a whole number, so 1200/300 gives "4".
                siredd1 = Format(il / Val(pole.TextBox2.Text), "0")
                siredd = pole.TextBox2.Text
                shp1_Click(shp1, New System.EventArgs())
                iredd = 0
                siredd = ""
                siredd1 = ""
                Option3(pole.Combo22.SelectedIndex - 1).Checked = True
                kchs = pole.Combo22.SelectedIndex - 1
            Else
                voss1() ''если нет подстилающей
                b_podst_bez_verhn_setki = True
            End If
            Command3_Click(Command3, New System.EventArgs())
            ' Combo33 works the same way through voss. Index 0 instead sends "0" and "200" to shp,
            ' unchecks every Option3 and sets kchr to -1.
            If pole.Combo33.SelectedIndex > 0 Then
                voss()
            Else
                iredd = 1
                siredd1 = "0"
                siredd = "200"
                shp_Click(shp, New System.EventArgs())
                iredd = 0
                siredd = ""
                For i = 0 To Option3.UBound
                    Option3(i).Checked = False
                Next
                kchr = -1
            End If
            ' The value is scaled down by ten to one decimal, so "125" becomes "12.5" for
            ' Text1(25). The next block does the same from _Text1_3 into Text1(20).
            s = pole._Text1_2.Text
            s = Format(Val(s) / 10, "0.0")
            s = Replace(s, ",", ".")
            iredd = 1
            siredd = s
            Text1_Enter(Text1(25), New System.EventArgs())
            iredd = 0
            siredd = ""
            s = pole._Text1_3.Text
            s = Format(Val(s) / 10, "0.0")
            s = Replace(s, ",", ".")
            iredd = 1
            siredd = s
            Text1_Enter(Text1(20), New System.EventArgs())
            iredd = 0
            siredd = ""
            Combo2.SelectedIndex = pole.Combo3.SelectedIndex
            ' When both combos are at index 0, ergr is forced on and the flag set by voss1 is
            ' cleared again.
            If pole.Combo22.SelectedIndex = 0 And pole.Combo33.SelectedIndex = 0 Then
                If ergr.Checked = False Then
                    ergr_Click(ergr, New System.EventArgs())
                End If
                b_podst_bez_verhn_setki = False
            End If
            ' The value is divided by 1000, so "2500" becomes "2.5" for Text1(0).
            s = pole.TextBox1.Text
            s = Format(Val(s) / 1000, "0.0##")
            s = Replace(s, ",", ".")
            iredd = 1
            siredd = s
            Text1_Enter(Text1(0), New System.EventArgs())
            iredd = 0
            siredd = ""
            ' pole.CheckBox3 chooses between mxras_pod and ere2 with lrpodsdp=3.
            If pole.CheckBox3.Checked = False Then
                mxras_pod()
            End If
            If pole.CheckBox3.Checked = True Then
                lrpodsdp = 3
                ere2()
            End If
            TextBox38.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Puts the shp1 side into its empty state: hkdj off, "0" and "200" sent through shp1_Click,
    ''' all Option3 unchecked, and kchs set to -1.
    ''' </summary>
    Private Sub voss1() ''если нет подстилающей
        Dim i As Short
        If hkdj.Checked = True Then
            hkdj_Click(hkdj, New System.EventArgs())
        End If
        iredd = 1
        siredd1 = "0"
        siredd = "200"
        shp1_Click(shp1, New System.EventArgs())
        iredd = 0
        siredd = ""
        siredd1 = ""
        For i = 0 To Option3.UBound
            Option3(i).Checked = False
        Next
        kchs = -1
    End Sub
    Private Sub voss() ''если h1 задана сверху
        iredd = 1
        ' Uses il from the last Timer15 search. For example, 1200/200 gives "6.0", with one
        ' decimal here against none on the shp1 side.
        siredd1 = Format(il / Val(pole.TextBox3.Text), "0.0")
        siredd = pole.TextBox3.Text
        shp_Click(shp, New System.EventArgs())
        iredd = 0
        siredd = ""
        Option3(pole.Combo33.SelectedIndex - 1).Checked = True
        kchr = pole.Combo33.SelectedIndex - 1
    End Sub

    Private Sub _mn_progib_0_Click(sender As Object, e As EventArgs) Handles _mn_progib_0.Click

    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ' The whole form is disabled while sogl is shown, so input goes only to sogl.
        Me.Enabled = False
        sogl.Show()
    End Sub


    ''' <summary>
    ''' A one-shot check that is skipped while kl is visible. The expected key joins the processor
    ''' ID, a fixed tag and stempdir_. A missing file makes FileLen fail and jump to label 1. A read
    ''' failure jumps to label 11, which closes channel 1 and continues at label 1.
    ''' </summary>
    Private Sub Timer33_Tick(sender As System.Object, e As System.EventArgs) Handles Timer33.Tick
        Timer33.Enabled = False
        If kl.Visible = True Then Exit Sub
        Dim ii, n As Integer
        Dim s1, ft As String
        Dim nnn As Integer
        Dim processorId As String
        Dim validationKey As String

        processorId = GetProcessorID()
        validationKey = processorId & "BL_4.4.1" & stempdir_
        On Error GoTo 1
        ii = FileLen(stempdir_ & processorId & ".txt")
        FileOpen(1, stempdir_ & processorId & ".txt", OpenMode.Input)
        On Error GoTo 11
        Input(1, s1)
        Input(1, ft)
        n = 1
        ' For each character of s1, adds a character code from s1 and the next character of
        ' validationKey. n wraps back to 1 after the key's last character.
        For ii = 1 To Len(s1)
            If n > Len(validationKey) Then n = 1
            nnn = nnn + Asc(Mid$(s1, 1, 1)) + Asc(Mid$(validationKey, n, 1))
            n = n + 1
        Next ii
        FileClose(1)
        ' When the sum equals the second stored value, the sub returns. When it differs, control
        ' falls through to label 1, which shows sogl.
        If nnn <> Val(ft) Then
        Else
5:          On Error GoTo 0
            Exit Sub
        End If
1:      On Error GoTo 0
        ToolStripMenuItem3_Click(ToolStripMenuItem3, New System.EventArgs())
        Exit Sub
11:     FileClose(1)
        GoTo 1
    End Sub

    Private Sub _Command9_0_Click(sender As Object, e As EventArgs) Handles _Command9_0.Click

    End Sub
    Private Sub m_kl_reg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_kl_reg.Click
        getfileOpen.Title = "Выберите ваш файл интернет-ключа KEY.KEY для текущего модуля"
        getfileSave.Title = "Открытие файла"
        getfileOpen.Filter = "Фаилы (*.key)|*.key"
        getfileSave.Filter = "Фаилы (*.key)|*.key"
        getfileOpen.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Downloads\"
        On Error GoTo 0
        ' Only the open dialog is shown. getfileSave just receives the same file name.
        If getfileOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        getfileSave.FileName = getfileOpen.FileName
        On Error GoTo 0
        Dim s As String
        s = getfileOpen.FileName
        If s = "" Then Exit Sub
        ' The test looks only at the last seven characters, so "mykey.key" also passes.
        If VB.Right(s, 7) <> "key.key" Then
            MsgBox("Имя файла должно быть key.key.", vbExclamation, "Интернет-ключ")
            On Error GoTo 0
            Exit Sub
        End If
        On Error GoTo 1
        ' The file is copied into stempdir_ as key.key. A copy error jumps to label 1 and shows
        ' the failure message.
        FileCopy(s, stempdir_ & "key.key")
        MsgBox("Ключ скопирован успешно. Для завершения регистрации перезапустите программу.", vbInformation, "Интернет-ключ")
        On Error GoTo 0
        Exit Sub
1:
        MsgBox("Ошибка копирования интернет-ключа !", vbCritical, "Интернет-ключ")
        On Error GoTo 0
    End Sub
    Private Sub m_kl_dir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_kl_dir.Click

        Dim i As Integer

        ' The folder path is wrapped in quotes so paths with spaces reach Explorer whole.
        i = Shell("explorer.exe """ & stempdir_ & """", AppWinStyle.MaximizedFocus)

    End Sub
    Private Sub m_kl_loc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_kl_loc.Click
        Dim otyt As Short

        otyt = MsgBox("У вас есть ответный локальный ключ для регистрации ?", vbQuestion + vbYesNo, "Ключ")
        ' MsgBox returns 7 for No, which leaves everything unchanged. Yes shows Frame6(2), hides
        ' Text5 and Image3, clears dvv and the sys fields, and focuses Text15.
        If otyt = 7 Then Exit Sub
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
        Dim i As Integer
        i = Shell("explorer.exe """ & stempdir_ & """", AppWinStyle.MaximizedFocus)

    End Sub


    Private Sub Text5_TextChanged(sender As Object, e As EventArgs) Handles Text5.TextChanged

    End Sub

    Private Sub m_pr63_Click(sender As Object, e As EventArgs) Handles m_pr63.Click

        ' Toggles m_pr63, which always ends up the opposite of pra.Enabled.
        If m_pr63.Checked = True Then
            pra.Enabled = True
            m_pr63.Checked = False
        Else
            pra.Enabled = False
            m_pr63.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Refills both pole combos with this form's Combo2 items. It then restores the selections
    ''' saved in the i_pole_*_select fields; a negative saved value leaves that combo unselected.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Short
        pole.Combo2.Items.Clear()
        pole.Combo3.Items.Clear()

        For i = 0 To Combo2.Items.Count - 1
            pole.Combo2.Items.Add(Combo2.Items(i))
            pole.Combo3.Items.Add(Combo2.Items(i))
        Next
        If i_pole_combo2_select >= 0 Then pole.Combo2.SelectedIndex = i_pole_combo2_select
        If i_pole_combo3_select >= 0 Then pole.Combo3.SelectedIndex = i_pole_combo3_select
        If i_pole_combo22_select >= 0 Then pole.Combo22.SelectedIndex = i_pole_combo22_select
        If i_pole_combo33_select >= 0 Then pole.Combo33.SelectedIndex = i_pole_combo33_select
        pole.Show()
    End Sub

    Private Sub _Text1_25_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub _Text1_0_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub _Text1_1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Timer166_Tick(sender As Object, e As EventArgs) Handles Timer166.Tick
        Dim i As Short
        ' Once b_astra_work is set, ticks return here before touching the timer.
        If b_astra_work = True Then Exit Sub
        Timer166.Enabled = False
        ' Polls every 500 ms within 15 seconds of t_astra, and every 5 s after that.
        If DateDiff(DateInterval.Second, t_astra, Now) < 15 Then
            Timer166.Interval = 500
        Else
            Timer166.Interval = 5000
        End If

        ' The astra_bl marker writes "start" to Form5 and sets the flag. The timer is re-enabled
        ' below, but later ticks stop at the first check.
        If File.Exists(stempdir_ & "astra_bl") = True Then
            b_astra_work = True
            Timer166.Enabled = False
            Form5.TextBox1.Text = "start"
        End If
        ' The astra_bl_end marker writes "end" and leaves the timer disabled.
        If File.Exists(stempdir_ & "astra_bl_end") = True Then
            Timer166.Enabled = False
            Form5.TextBox1.Text = "end"
            Exit Sub
        End If
        Timer166.Enabled = True
    End Sub

    Private Sub m_astra_ros_Click(sender As Object, e As EventArgs) Handles m_astra_ros.Click

        Dim st As String
        st = My.Computer.Clipboard.GetText()
        ' Only clipboard text starting with "2_" is passed to Form5.
        If VB.Left(st, 2) = "2_" Then
            Form5.TextBox1.Text = st
        Else
            MsgBox("В буфере нет данных из модуля ZENMETRO-Ростверк", vbExclamation, "ОС Astra Linus - Импорт расчета из ZENMETRO - Ростверк")
        End If

    End Sub

    Private Sub m_proxy_Click(sender As Object, e As EventArgs) Handles m_proxy.Click
        Me.Enabled = False
        proxy.Show()
    End Sub

    ''' <summary>
    ''' These structures mirror the native disk-extent and storage-property layouts.
    ''' VBFixedArray(255) declares 256 elements. Initialize must be called before use, because the
    ''' arrays stay unallocated until then.
    ''' </summary>
    Private Structure VOLUME_DISK_EXTENTS
        Public NumberOfDiskExtents As Integer
        Public Padding_Renamed As Integer
        <VBFixedArray(255)> Public Extents() As DISK_EXTENT

        Public Sub Initialize()
            ReDim Extents(255)
        End Sub
    End Structure

    Private Structure STORAGE_PROPERTY_QUERY
        Public PropertyId As Integer
        Public QueryType As Integer
        <VBFixedArray(3)> Public Dat() As Byte

        Public Sub Initialize()
            ReDim Dat(3)
        End Sub
    End Structure

    Private Structure DISK_EXTENT
        Public DiskNumber As Integer
        Public Padding_Renamed As Integer
        Public StartingOffset As LARGE_INTEGER
        Public ExtentLength As LARGE_INTEGER
    End Structure

    ''' <summary>
    ''' Holds a 64-bit value as two 32-bit halves.
    ''' </summary>
    Private Structure LARGE_INTEGER
        Public lowpart As Integer
        Public highpart As Integer
    End Structure

    Private Structure STORAGE_DESCRIPTOR_HEADER
        Public Version As Integer
        Public Size_Renamed As Integer
    End Structure

    Private Structure STORAGE_DEVICE_DESCRIPTOR
        Public desc As STORAGE_DESCRIPTOR_HEADER
        Public DeviceType As Byte
        Public DeviceTypeModifier As Byte
        Public RemovableMedia As Byte
        Public CommandQueueing As Byte
        ''' <summary>
        ''' These offsets locate strings inside the buffer that holds the returned descriptor.
        ''' </summary>
        Public VendorIdOffset As Integer
        Public ProductIdOffset As Integer
        Public ProductRevOffset As Integer
        Public SerialNumberOffset As Integer
        Public BusType As Integer
        Public RawPropertiesLength As Integer
    End Structure
End Class
End Namespace
