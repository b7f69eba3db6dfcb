' Event handlers for the form's option menus: exclusive check groups, simple toggles, input-box
' prompts for numeric settings, and a concrete-grade table that fills strength fields. Many
' handlers copy sys8 into sys9 before they change a setting. Several end by calling stat() and,
' when iredd is 0, zapoma(), so those two run after the control states are set. Numeric text is
' normalized by replacing a comma decimal separator with a dot, both before and after Format, so
' captions carry dot-decimal text. When ifz is 0 and there are no command-line arguments,
' activation also checks for a key file and downloads a version file, then sets menu captions from
' the status m_spravk15_Click leaves in i_status.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form

	
	
	''' <summary>
	''' Keeps erfref and fdwef as an exclusive pair: clicking an already checked erfref does
	''' nothing, otherwise erfref takes the check from fdwef.
	''' </summary>
	Sub erfref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles erfref.Click
		If erfref.Checked Then Exit Sub
        erfref.Checked = True
        fdwef.Checked = False
	End Sub

    ''' <summary>
    ''' Switches the reinforcement layout to ergr and away from errtg. Both kchr and kchs are reset
    ''' to -1, which keeps errtg_Click from reopening Text1(30) and Text1(35) until they become
    ''' non-negative again.
    ''' </summary>
    Public Sub ergr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ergr.Click
        'распределение арматуры по сечению балки
        ergr.Checked = True
        sys9 = sys8
        errtg.Checked = False
        arz.Enabled = True
        kchr = -1
        kchs = -1
        ' The branch depends on the exact frame caption text, so changing that caption's wording
        ' changes which path runs.
        If Frame2.Text = "Армирование (поперечка)" Then
            stat()
            If iredd = 0 Then zapoma()
        Else
            Dim i As Int16
            ' All sixteen Option3 buttons are cleared before stat() runs, so stat() sees no
            ' selection from them.
            For i = 0 To 15
                Option3(i).Checked = False
            Next
            stat()
            If iredd = 0 Then zapoma()

            ' Fields 30 and 35 get a fixed OLE system color, become read-only and show "-" in this
            ' mode; errtg_Click restores them by copying the look of fields 20 and 25.
            Text1(30).BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            Text1(35).BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            Text1(30).ReadOnly = True
            Text1(35).ReadOnly = True
            Text1(35).Text = "-"
            Text1(30).Text = "-"

            ' When fields 20 and 25 hold different numbers, the listed switches are in this
            ' combination and kpod is 0, www is forced on, qqq off, and the user is told why. VB
            ' And evaluates every operand here, and none of them has side effects.
            If Val(Text1(20).Text) <> Val(Text1(25).Text) And Not www.Checked And ergr.Checked And dfr.Checked And kpod = 0 And arz.Checked Then        'зеркальное арм., разные защит. слои
                www.Checked = True
                qqq.Checked = False
                MsgBox("При зеркальном армировании и разных защитных слоях включена настройка 'Количество стержней неизменно при корректировке размеров сечения и значений защитных слоев'", MsgBoxStyle.Information, "Зеркальное армирование")
            End If
        End If
    End Sub

	''' <summary>
	''' Switches to the errtg layout; arz is disabled here and is enabled again by ergr_Click.
	''' </summary>
	Sub errtg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles errtg.Click
        'распределение арматуры по сечению плиты
        errtg.Checked = True
        sys9 = sys8

        ergr.Checked = False
        arz.Enabled = False
        stat()
        If iredd = 0 Then zapoma()

        ' Calling the handler while hkdj is unchecked makes it toggle to checked, so this layout
        ' always leaves hkdj checked.
        If hkdj.Checked = False Then hkdj_Click(hkdj, New System.EventArgs())

        ' Each field is reopened only when its counter is 0 or more, and it takes the back color
        ' of field 20 or 25 so it looks editable like them.
        If kchr >= 0 Then Text1(30).BackColor = Text1(20).BackColor
        If kchr >= 0 Then Text1(30).ReadOnly = False
        If kchs >= 0 Then Text1(35).BackColor = Text1(25).BackColor
        If kchs >= 0 Then Text1(35).ReadOnly = False
    End Sub

	''' <summary>
	''' f120 through f500 and fzad form one exclusive group. Each handler returns early if its item
	''' is already checked; otherwise it checks itself and clears the other seven. Adding an item
	''' means adding a line to every handler in the group.
	''' </summary>
	Sub f120_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f120.Click
		If f120.Checked Then Exit Sub
        f120.Checked = True
        f150.Checked = False
        f200.Checked = False
        f250.Checked = False
        f300.Checked = False
        f400.Checked = False
        f500.Checked = False
        fzad.Checked = False
	End Sub

    Sub f150_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f150.Click
        If f150.Checked Then Exit Sub
        f120.Checked = False
        f150.Checked = True
        f200.Checked = False
        f250.Checked = False
        f300.Checked = False
        f400.Checked = False
        f500.Checked = False
        fzad.Checked = False
    End Sub

    Public Sub f200_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f200.Click
        If f200.Checked Then Exit Sub
        f120.Checked = False
        f150.Checked = False
        f200.Checked = True
        f250.Checked = False
        f300.Checked = False
        f400.Checked = False
        f500.Checked = False
        fzad.Checked = False
    End Sub

    Public Sub f250_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f250.Click
        If f250.Checked Then Exit Sub
        f120.Checked = False
        f150.Checked = False
        f200.Checked = False
        f250.Checked = True
        f300.Checked = False
        f400.Checked = False
        f500.Checked = False
        fzad.Checked = False
    End Sub

	Sub f300_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f300.Click
        If f300.Checked Then Exit Sub
        f120.Checked = False
        f150.Checked = False
        f200.Checked = False
        f250.Checked = False
        f300.Checked = True
        f400.Checked = False
        f500.Checked = False
        fzad.Checked = False
	End Sub
	
	Sub f400_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f400.Click
        If f400.Checked Then Exit Sub
        f120.Checked = False
        f150.Checked = False
        f200.Checked = False
        f250.Checked = False
        f300.Checked = False
        f400.Checked = True
        f500.Checked = False
        fzad.Checked = False
	End Sub
	
	Sub f500_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f500.Click
        If f500.Checked Then Exit Sub
        f120.Checked = False
        f150.Checked = False
        f200.Checked = False
        f250.Checked = False
        f300.Checked = False
        f400.Checked = False
        f500.Checked = True
        fzad.Checked = False
	End Sub
	
	''' <summary>
	''' fot75, fot50 and fot40 form an exclusive group. Unlike the f-group, these handlers always
	''' rerun meny(), because the chosen item picks the qkpb row used for the creep coefficient.
	''' </summary>
	Sub fot75_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fot75.Click
        fot75.Checked = True
        fot50.Checked = False
        fot40.Checked = False
        meny()
	End Sub
	
	Sub fot50_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fot50.Click
		fot50.Checked = True
        fot75.Checked = False
        fot40.Checked = False
        meny()
	End Sub
	
	Sub fot40_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fot40.Click
		fot40.Checked = True
        fot50.Checked = False
        fot75.Checked = False
		meny()
	End Sub
	
	Sub fzad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fzad.Click
        If fzad.Checked Then Exit Sub
        f120.Checked = False
        f150.Checked = False
        f200.Checked = False
        f250.Checked = False
        f300.Checked = False
        f400.Checked = False
        f500.Checked = False
        fzad.Checked = True
	End Sub

    ''' <summary>
    ''' Runs cmd start with /d set to the program folder. The quoted path is passed twice because
    ''' start treats the first quoted argument as a window title, so the second copy is the file
    ''' that actually opens.
    ''' </summary>
    Private Sub fdf_Click()
        Dim sdir, fprt As String
        sdir = sdir_ + "help_bl.pdf"
        fprt = "cmd /q /c start /b /d" & Chr(34) & sdir_ & Chr(34) & " " & Chr(34) & sdir & Chr(34) & " " & Chr(34) & sdir & Chr(34)
        Call Shell(fprt, AppWinStyle.MinimizedFocus)
    End Sub
    ''' <summary>
    ''' Uses the same cmd start pattern as fdf_Click, with stempdir as the working folder and the
    ''' address passed twice for the same window-title reason.
    ''' </summary>
    Private Sub fdgdt_Click()
        Dim fprt As String
        Dim sdir As String = stempdir
        fprt = "cmd /q /c start /b /d" & Chr(34) & sdir & Chr(34) & " " & Chr(34) & "http:\\www.vendor.example" & Chr(34) & " " & Chr(34) & "http:\\www.vendor.example" & Chr(34)
        Call Shell(fprt, AppWinStyle.MinimizedFocus)
    End Sub

    ''' <summary>
    ''' Counterpart of erfref_Click; it acts only when erfref is checked, so clicking fdwef while it
    ''' is already checked changes nothing.
    ''' </summary>
    Public Sub fdwef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fdwef.Click
        If erfref.Checked Then
            erfref.Checked = False
            fdwef.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' IsInitializing is set on every activation, which lets balka_Resize apply its sizing. The
    ''' update block runs only while ifz is 0 and there are no command-line arguments; ifz becomes 1
    ''' right after Command7_Click, so the block does not repeat while ifz stays 1.
    ''' </summary>
    Private Sub balka_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        IsInitializing = True
        If i_ndm = 1 Then Exit Sub
        If ifz = 0 And Command() = "" Then
            Call Command7_Click(Command7, New System.EventArgs())
            ifz = 1
            ' Any error from here on jumps to label 1, whose Resume 2 continues at label 2 and
            ' turns error handling off. A missing key file or a failed download therefore silently
            ' skips the status update.
            On Error GoTo 1
            ' Opening and immediately closing key.key only checks that the file exists; if it is
            ' missing, the open fails and the rest of the block is skipped.
            FileOpen(1, stempdir_ & "key.key", OpenMode.Input)
            FileClose(1)
            'going over the proxy
            Using web__1 As New System.Net.WebClient()
                ' With b_proxy set, the download goes through the configured proxy with explicit
                ' credentials; otherwise no proxy is set and only a User-Agent header is added.
                If b_proxy = True Then
                    ' Val returns a Double, which is converted here to an Integer port number.
                    Dim portProxy As Integer = Val(s_proxy_port)
                    Dim proxy As New System.Net.WebProxy(s_proxy_adress, portProxy)
                    proxy.BypassProxyOnLocal = False
                    proxy.UseDefaultCredentials = False
                    proxy.Credentials = New System.Net.NetworkCredential(s_proxy_logo, s_proxy_pass)
                    web__1.Proxy = proxy
                Else
                    web__1.Headers.Add("User-Agent", "MyApp")
                End If
                web__1.DownloadFile("http://updates.example/program/version_new.txt", stempdir_ & "zenmetro_new.txt")
            End Using
            ' i_status is set to 1 before m_spravk15_Click runs. The captions below depend on the
            ' value that handler leaves: 2 and 1 pick different images and texts. i_status is
            ' reset to 0 afterwards.
            i_status = 1
            Call m_spravk15_Click(m_spravk15, New System.EventArgs())
            If i_status = 2 Then
                mnuspravka1.Image = ToolStripMenuItem1.Image
                m_spravk15.Text = "Доступны бесплатные обновления !"
                m_spravk15.Image = ToolStripMenuItem1.Image
            End If
            If i_status = 1 Then
                mnuspravka1.Image = ToolStripMenuItem2.Image
                m_spravk15.Text = "Доступна новая версия программы !"
                m_spravk15.Image = ToolStripMenuItem2.Image
            End If
            i_status = 0
2:
            On Error GoTo 0

        End If

        Me.Focus()
        Me.Activate()
        Exit Sub
1:
        ' Error target: Resume 2 continues at label 2 inside the update block, and execution then
        ' falls through to the focus calls.
        Resume 2
    End Sub
    ''' <summary>
    ''' Sizing applies only after balka_Activated has set IsInitializing. Str puts a space in front
    ''' of a positive number, hence the " 800" and " 600" literals. Because the test uses And, a
    ''' 1920 by 1080 screen gets height 710 and a width converted from kfw twips, while a screen
    ''' that is 800 wide or 600 high keeps its size. Any error jumps to label 4 and ends the
    ''' handler.
    ''' </summary>
    Private Sub balka_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        If Not IsInitializing Then Exit Sub
        On Error GoTo 4
        Dim pr_sx As String = Str(Screen.PrimaryScreen.Bounds.Width)
        Dim pr_sy As String = Str(Screen.PrimaryScreen.Bounds.Height)
        If pr_sx <> " 800" And pr_sy <> " 600" Then
            Me.Height = 710
            Me.Width = VB6.TwipsToPixelsX(kfw)
        End If
4:
    End Sub
    Private Sub balka_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub
    Private Sub m25_Click()
    End Sub
    ''' <summary>
    ''' Applies the concrete grade in kbet. It checks the matching one of the 17 m items, then
    ''' either unlocks the fields for user data (kbet 17) or fills table values, converts them and
    ''' locks the fields.
    ''' </summary>
    Private Sub meny()
        Dim kol As Int16
        kur.Enabled = True
        For kol = 1 To 17
            If kbet = kol Then
                m(kol).Checked = True
            Else
                m(kol).Checked = False
            End If
        Next kol

        ' Grade 17 keeps the current field values, makes them editable, disables kur and reminds
        ' the user which related values to adjust by hand. It returns before the table and
        ' conversion steps.
        If kbet = 17 Then
            Text1(5).ReadOnly = False
            Text1(6).ReadOnly = False
            Text20.ReadOnly = False
            Text21.ReadOnly = False
            Text22.ReadOnly = False
            kur.Enabled = False
            MsgBox("Не забудьте скорректировать коэффициент ползучести бетона (фb,cr) (используется только при расчете по прогибу), значение относительных деформаций сжатого бетона (eb2) и характеристику сжатой зоны бетона (w).", MsgBoxStyle.Information, "Данные по бетону")
            stat()
			Exit Sub
		End If
		
		' Grades 1 to 4 set only fields 5 and 6; grades 5 to 16 also set Text20, Text21 and
		' Text22. A kbet outside 1 to 16 fills nothing here but still passes through the
		' conversion below.
		Select Case kbet
            Case 1
                sys9 = sys8
                Text1(5).Text = "13.3"
                Text1(6).Text = "1.84"
            Case 2
                Text1(5).Text = "19.4"
                Text1(6).Text = "2.34"
            Case 3
                Text1(5).Text = "25.5"
                Text1(6).Text = "3.33"
            Case 4
                Text1(5).Text = "40.8"
                Text1(6).Text = "4.39"
            Case 5
                Text1(5).Text = "6"
                Text1(6).Text = "0.56"
                Text22.Text = "7.5"
                Text21.Text = "0.85"
                Text20.Text = "19"
            Case 6
                Text1(5).Text = "7.5"
                Text1(6).Text = "0.66"
                Text22.Text = "9.5"
                Text21.Text = "1"
                Text20.Text = "21.5"
            Case 7
                Text1(5).Text = "8.5"
                Text1(6).Text = "0.75"
                Text22.Text = "11"
                Text21.Text = "1.1"
                Text20.Text = "24"
            Case 8
                Text1(5).Text = "11.5"
                Text1(6).Text = "0.9"
                Text22.Text = "15"
                Text21.Text = "1.35"
                Text20.Text = "27.5"
            Case 9
                Text1(5).Text = "14.5"
                Text1(6).Text = "1.05"
                Text22.Text = "18.5"
                Text21.Text = "1.55"
                Text20.Text = "30"
            Case 10
                Text1(5).Text = "17"
                Text1(6).Text = "1.15"
                Text22.Text = "22"
                Text21.Text = "1.75"
                Text20.Text = "32.5"
            Case 11
                Text1(5).Text = "19.5"
                Text1(6).Text = "1.3"
                Text22.Text = "25.5"
                Text21.Text = "1.95"
                Text20.Text = "34.5"
            Case 12
                Text1(5).Text = "22"
                Text1(6).Text = "1.4"
                Text22.Text = "29"
                Text21.Text = "2.1"
                Text20.Text = "36"
            Case 13
                Text1(5).Text = "25"
                Text1(6).Text = "1.5"
                Text22.Text = "32"
                Text21.Text = "2.25"
                Text20.Text = "37"
            Case 14
                sys9 = sys8
                Text1(5).Text = "27.5"
                Text1(6).Text = "1.6"
                Text22.Text = "36"
                Text21.Text = "2.45"
                Text20.Text = "38"
        Case 15
            Text1(5).Text = "30"
            Text1(6).Text = "1.7"
            Text22.Text = "39.5"
            Text21.Text = "2.6"
            Text20.Text = "39"
        Case 16
            Text1(5).Text = "33"
            Text1(6).Text = "1.8"
            Text22.Text = "43"
            Text21.Text = "2.75"
            Text20.Text = "39.5"
    End Select
        Dim kol2 As Int16
        Dim ss1 As String
        Dim ss2 As Int16
        ' kol2 picks the qkpb column: kbet minus 5 for grades from 6 up, and column 1 for grade 5
        ' as well. The row is 1, 2 or 3 for fot75, fot50 or fot40.
        kol2 = kbet - 5
        If kbet = 5 Then kol2 = 1
        If fot75.Checked = True Then ss1 = Format(qkpb(1, kol2), "0.0#")
        If fot50.Checked = True Then ss1 = Format(qkpb(2, kol2), "0.0#")
        If fot40.Checked = True Then ss1 = Format(qkpb(3, kol2), "0.0#")
        ' Format follows the current culture, so a value of 2.5 may come out as "2,5"; the comma
        ' is swapped for a dot to give "2.5".
        ss2 = InStr(1, ss1, ",", CompareMethod.Text)
        If ss2 > 0 Then ss1 = Microsoft.VisualBasic.Left(ss1, ss2 - 1) + "." + Microsoft.VisualBasic.Right(ss1, Len(ss1) - ss2)
        hthy(0).Text = ss1 + " - Коэффициент ползучести бетона (фb,cr - табл.6.12 СП63.13330.2018)"
        hthy(2).Text = "0.0035 - Относительные деформации сжатого бетона (Eb2 - п.6.1.20 СП63.13330.2018)"

        Text1(5).ReadOnly = True
        Text1(6).ReadOnly = True
        Text20.ReadOnly = True
        Text21.ReadOnly = True
        Text22.ReadOnly = True

        ' Table values are multiplied by kur and by 10.197162. For grade 1 with kur 1, 13.3
        ' becomes 135.6222546 and is shown as "135.62".
        Text1(5).Text = Format(Val(Text1(5).Text) * Val(kur.Text) * 10.197162, "0.00")
        Text1(6).Text = Format(Val(Text1(6).Text) * Val(kur.Text) * 10.197162, "0.00")

        Text22.Text = Format(Val(Text22.Text) * 10.197162, "0.00")
        Text21.Text = Format(Val(Text21.Text) * 10.197162, "0.00")
        ' Text20 gets the same factor times an extra 1000, with no decimals: grade 5's 19 gives
        ' 193746.078, shown as "193746".
        Text20.Text = Format(Val(Text20.Text) * 10.197162 * 1000, "0")
        ' The formatted results may contain a comma under the current culture, so all five are
        ' converted to dot decimals and later Val calls read them in full.
        Text1(5).Text = Replace(Text1(5).Text, ",", ".")
        Text1(6).Text = Replace(Text1(6).Text, ",", ".")
        Text22.Text = Replace(Text22.Text, ",", ".")
        Text21.Text = Replace(Text21.Text, ",", ".")
        Text20.Text = Replace(Text20.Text, ",", ".")

        stat()

    End Sub
	Private Sub frgh_Click()
	End Sub
	
    ''' <summary>
    ''' Asks for a deflection limit, normalizes it to one decimal with a dot and writes it into the
    ''' caption; "12,34" becomes "12.3". sys9 is copied before the empty or zero check, so a
    ''' cancelled entry still performs that copy even though the caption stays unchanged.
    ''' </summary>
    Sub fzad1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fzad1.Click
        Dim ss As String
        Dim ss2 As Int16
        ss = InputBox("Введите значение МАХ допустимого прогиба, мм", "Прогиб")
        ss2 = InStr(1, ss, ",", CompareMethod.Text)

        sys9 = sys8

        If ss2 > 0 Then ss = Microsoft.VisualBasic.Left(ss, ss2 - 1) + "." + Microsoft.VisualBasic.Right(ss, Len(ss) - ss2)
        ss = Format(Val(ss), "0.0")
        ' Format can put the culture's comma back, so the dot replacement is done a second time.
        ss2 = InStr(1, ss, ",", CompareMethod.Text)
        If ss2 > 0 Then ss = Microsoft.VisualBasic.Left(ss, ss2 - 1) + "." + Microsoft.VisualBasic.Right(ss, Len(ss) - ss2)
        If ss = "" Or Val(ss) = 0 Then Exit Sub
        fzad1.Text = ss + " (мм) - Заданный прогиб"
    End Sub
    ''' <summary>
    ''' Cancelled input exits before sys9 is touched. A zero or non-numeric entry is rejected with a
    ''' message, and the caption keeps its previous value.
    ''' </summary>
    Public Sub gs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gs.Click
        Dim ss As String
        Dim ss1 As Int16
        ss = InputBox("Введите значение Gsc,u см. п.3.14 стр.22 пособия к СНиП 2.03.01-84", "Значение Gsc,u")
        If ss = "" Then Exit Sub

        sys9 = sys8

        ss1 = InStr(1, ss, ",", CompareMethod.Text)
        If ss1 > 0 Then ss = Microsoft.VisualBasic.Left(ss, ss1 - 1) + "." + Microsoft.VisualBasic.Right(ss, Len(ss) - ss1)
        If Val(ss) = 0 Then
            MsgBox("Значение Gsc,u не может быть равно нулю !", MsgBoxStyle.Critical, "Ошибочный ввод данных")
            Exit Sub
        End If
        gs.Text = ss + " кг/см2 (Gsc,u)"
    End Sub

    ''' <summary>
    ''' Toggles hdurr: unchecking it enables the five rt1 controls, and checking it disables them.
    ''' sys9 is copied only on the unchecking path.
    ''' </summary>
    Public Sub hdurr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hdurr.Click
        Dim i As Int16
        If hdurr.Checked = True Then
            hdurr.Checked = False
            For i = 0 To 4
                sys9 = sys8
                rt1(i).Enabled = True
            Next i
        Else
            hdurr.Checked = True
            For i = 0 To 4
                rt1(i).Enabled = False
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Plain toggle with no side effects on other controls.
    ''' </summary>
    Sub hdurr1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hdurr1.Click
        If hdurr1.Checked = True Then
            hdurr1.Checked = False
        Else
            hdurr1.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The four controls are enabled on entry whatever the state, so neither branch leaves them
    ''' disabled. hkdj and hkdjs change as a pair: one is checked and the other cleared.
    ''' </summary>
    Public Sub hkdj_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hkdj.Click
        shp1.Enabled = True
        ksst.Enabled = True
        shp.Enabled = True
        krst.Enabled = True
        If hkdj.Checked = True Then
            hkdj.Checked = False
            hkdjs.Checked = True
            ' sys9 is updated only when hkdj is being unchecked, and only if ktr is 1 or krs is 0.
            If ktr = 1 Or krs = 0 Then sys9 = sys8
        Else
            hkdj.Checked = True
            hkdjs.Checked = False
            shp1.Enabled = True
            ksst.Enabled = True
            shp.Enabled = True
            krst.Enabled = True
        End If
        If (krs = 1 Or krs = 2) And ktr = 0 Then
            shp1.Enabled = True
            ksst.Enabled = True
            shp.Enabled = True
            krst.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike hkdj_Click, this always checks hkdjs, disables Command5, runs Command3_Click and then
    ''' disables shp1 and ksst. A later hkdj_Click enables both again.
    ''' </summary>
    Sub hkdjs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hkdjs.Click
        sys9 = sys8
        hkdjs.Checked = True
        hkdj.Checked = False
        Command5.Enabled = False
        Call Command3_Click(Command3, New System.EventArgs())
        shp1.Enabled = False
        ksst.Enabled = False
    End Sub

    ''' <summary>
    ''' Toggles hrthdcd and shows _Text26_0 exactly while it is checked.
    ''' </summary>
    Sub hrthdcd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hrthdcd.Click
        If hrthdcd.Checked = True Then
            hrthdcd.Checked = False
            _Text26_0.Visible = False
        Else
            hrthdcd.Checked = True
            _Text26_0.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Handles the hthy control array: only indices 0, 2 and 4 prompt for input, and any other
    ''' index does nothing. Each accepts comma or dot input, formats it and rewrites the caption;
    ''' cancelling keeps the caption.
    ''' </summary>
    Sub hthy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hthy.Click
        Dim ss As String
        Dim ss1 As Int16
        Dim Index As Short = hthy.GetIndex(eventSender)

        If Index = 0 Then
            ss = InputBox("Введите значение коэффициента ползучести бетона (используется при вычислении прогиба), табл.6.12 СП63.13330.2018", "Бетон")
            If ss = "" Then Exit Sub
            ss1 = InStr(1, ss, ",", CompareMethod.Text)
            If ss1 > 0 Then ss = Microsoft.VisualBasic.Left(ss, ss1 - 1) + "." + Microsoft.VisualBasic.Right(ss, Len(ss) - ss1)
            ss = Format(Val(ss), "0.0#")

            ss1 = InStr(1, ss, ",", CompareMethod.Text)
            If ss1 > 0 Then ss = Microsoft.VisualBasic.Left(ss, ss1 - 1) + "." + Microsoft.VisualBasic.Right(ss, Len(ss) - ss1)
            hthy(Index).Text = ss + " - Коэффициент ползучести бетона (фb,cr - табл.6.12 СП63.13330.2018)"
        End If
        If Index = 2 Then
            ss = InputBox("Введите значение относительной деформации сжатого бетона, п.6.1.20 СП63.13330.2018", "Бетон")
            If ss = "" Then Exit Sub
            ss1 = InStr(1, ss, ",", CompareMethod.Text)
            If ss1 > 0 Then ss = Microsoft.VisualBasic.Left(ss, ss1 - 1) + "." + Microsoft.VisualBasic.Right(ss, Len(ss) - ss1)
            ' "0.0###" keeps up to four decimals, so a strain such as 0.0035 stays unchanged,
            ' where the two-place pattern used for the other entries would drop digits.
            ss = Format(Val(ss), "0.0###")
            ss1 = InStr(1, ss, ",", CompareMethod.Text)
            If ss1 > 0 Then ss = Microsoft.VisualBasic.Left(ss, ss1 - 1) + "." + Microsoft.VisualBasic.Right(ss, Len(ss) - ss1)
            hthy(Index).Text = ss + " - Относительные деформации сжатого бетона (Eb2 - п.6.1.20 СП63.13330.2018)"
        End If
        If Index = 4 Then
            ss = InputBox("Введите значение характеристики сжатой зоны бетона, п.8.1.6 СП63.13330.2018", "Бетон")
            If ss = "" Then Exit Sub
            ss1 = InStr(1, ss, ",", CompareMethod.Text)
            If ss1 > 0 Then ss = Microsoft.VisualBasic.Left(ss, ss1 - 1) + "." + Microsoft.VisualBasic.Right(ss, Len(ss) - ss1)
            ss = Format(Val(ss), "0.0#")
            ss1 = InStr(1, ss, ",", CompareMethod.Text)
            If ss1 > 0 Then ss = Microsoft.VisualBasic.Left(ss, ss1 - 1) + "." + Microsoft.VisualBasic.Right(ss, Len(ss) - ss1)
            hthy(Index).Text = ss + " - Характеристика сжатой зоны бетона (w - п.8.1.6 СП63.13330.2018)"
        End If
    End Sub

    ''' <summary>
    ''' Toggles jdhue; sys9 is copied only when it becomes checked, the same pattern as kdm_Click.
    ''' </summary>
    Sub jdhue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles jdhue.Click
        If jdhue.Checked = True Then
            jdhue.Checked = False
        Else
            jdhue.Checked = True
            sys9 = sys8
        End If
    End Sub

    ''' <summary>
    ''' Takes the absolute value and rounds it down to a multiple of 10: "155" gives 150 and "-47"
    ''' gives 40. Non-numeric text gives 0, and sys9 is copied only after a non-empty entry.
    ''' </summary>
    Sub jhy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles jhy.Click
        Dim ss As String
        Dim ss1 As Int16

        ss = InputBox("Введите значение минимально допустимого шага, мм", "Шаг хомутов")
        If ss = "" Then Exit Sub
        ss1 = InStr(1, ss, ",", CompareMethod.Text)
        sys9 = sys8

        If ss1 > 0 Then ss = Microsoft.VisualBasic.Left(ss, ss1 - 1) + "." + Microsoft.VisualBasic.Right(ss, Len(ss) - ss1)

        jhy.Text = Format(Fix(Math.Abs(Val(ss)) / 10) * 10, "0") + " - Минимально допустимый шаг Sw, мм (при подборе)"

    End Sub

    ''' <summary>
    ''' Toggle that copies sys9 only when it becomes checked, the same as jdhue_Click.
    ''' </summary>
    Sub kdm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kdm.Click
        If kdm.Checked = True Then
            kdm.Checked = False
        Else
            kdm.Checked = True
            sys9 = sys8
        End If
    End Sub

End Class
End Namespace
