' Handles menu clicks and form events for the balka form, keeping module-level state such as
' sys9/sys8, kchr, kchs, kbet and iredd in step with menu check marks and text fields; Option
' Strict Off allows the implicit Double-to-Integer and Short narrowing used below. Most menu
' handlers are toggles or one-of-many groups, and several of them copy sys8 into sys9 when a
' setting changes. Choosing a creep option goes through the fot handlers into meny, which fills
' the concrete fields from kbet and the qkpb table and then calls stat. Numeric prompts all read
' with InputBox, turn a decimal comma into a dot, format the value, and then undo any comma the
' format added. On the first activation the form may download a text file and then lets
' m_spravk15_Click set i_status, which chooses the update notice shown in the menu.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports System.Net
Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    Public Sub erfref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles erfref.Click
        ' Returning early when erfref is already checked makes a repeat click a no-op; together
        ' with fdwef_Click this keeps the two items mutually exclusive.
        If erfref.Checked = True Then Exit Sub
        erfref.Checked = True
        fdwef.Checked = False
    End Sub

    Public Sub ergr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ergr.Click
        Dim i As Short

        ' Sets the kchr/kchs markers to -1; errtg_Click unlocks Text1(30) and Text1(35) only when
        ' these markers are zero or more, so after this handler they stay locked until other code
        ' sets the markers again.
        ergr.Checked = True
        sys9 = sys8
        errtg.Checked = False
        arz.Enabled = True
        kchr = -1 : kchs = -1
        ' In the transverse-reinforcement frame, the handler stops after stat and zapoma, so the
        ' Option3 reset, the field locking and the cover check below are skipped.
        If Frame2.Text = "Армирование (поперечка)" Then
            stat()
            If iredd = 0 Then zapoma()
            Exit Sub
        End If

        For i = 0 To 15
            Option3(i).Checked = False
        Next i

        ' stat runs before zapoma, and zapoma is called only while iredd is 0.
        stat()
        If iredd = 0 Then zapoma()
        ' Text1(30) and Text1(35) get a fixed OLE colour, become read-only and show "-";
        ' errtg_Click later restores them by copying the colour of Text1(20) and Text1(25).
        Text1(30).BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        Text1(35).BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        Text1(30).ReadOnly = True
        Text1(35).ReadOnly = True
        Text1(35).Text = "-"
        Text1(30).Text = "-"
        ' Runs only when the two cover values in Text1(20) and Text1(25) differ and www is still
        ' off. It then switches www on and qqq off, and the message box tells the user that the
        ' bar count is now kept fixed. For example, 25 and 30 trigger it, while 25 and 25 do not.
        If Val(Text1(20).Text) <> Val(Text1(25).Text) And www.Checked = False And ergr.Checked = True And dfr.Checked = True And kpod = 0 And arz.Checked = True Then
            www.Checked = True
            qqq.Checked = False
            MsgBox("При зеркальном армировании и разных защитных слоях включена настройка 'Количество стержней неизменно при корректировке размеров сечения и значений защитных слоев'", MsgBoxStyle.Information, "Зеркальное армирование")
        End If
    End Sub

    Public Sub errtg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles errtg.Click
        errtg.Checked = True
        sys9 = sys8
        ergr.Checked = False
        ' Disables arz; ergr_Click re-enables it.
        arz.Enabled = False
        stat()
        If iredd = 0 Then zapoma()
        ' Calls hkdj_Click directly when hkdj is unchecked, so that toggle checks hkdj and clears
        ' hkdjs.
        If hkdj.Checked = False Then hkdj_Click(hkdj, New System.EventArgs())
        ' A marker of -1, which ergr_Click sets, leaves the field read-only; the field is unlocked
        ' and given the colour of its companion only when the marker is 0 or higher.
        If kchr >= 0 Then
            Text1(30).BackColor = Text1(20).BackColor
            Text1(30).ReadOnly = False
        End If
        If kchs >= 0 Then
            Text1(35).BackColor = Text1(25).BackColor
            Text1(35).ReadOnly = False
        End If
    End Sub

    Public Sub f120_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f120.Click
        ' The f120 to f500 and fzad handlers form a single-choice group. Clicking the item that is
        ' already checked changes nothing, so no click can leave the group with no item checked.
        If f120.Checked = False Then
            f120.Checked = True
            f150.Checked = False
            f200.Checked = False
            f250.Checked = False
            f300.Checked = False
            f400.Checked = False
            f500.Checked = False
            fzad.Checked = False
        End If
    End Sub

    Public Sub f150_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f150.Click
        If f150.Checked = False Then
            f120.Checked = False
            f150.Checked = True
            f200.Checked = False
            f250.Checked = False
            f300.Checked = False
            f400.Checked = False
            f500.Checked = False
            fzad.Checked = False
        End If
    End Sub

    Public Sub f200_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f200.Click
        If f200.Checked = False Then
            f120.Checked = False
            f150.Checked = False
            f200.Checked = True
            f250.Checked = False
            f300.Checked = False
            f400.Checked = False
            f500.Checked = False
            fzad.Checked = False
        End If
    End Sub

    Public Sub f250_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f250.Click
        If f250.Checked = False Then
            f120.Checked = False
            f150.Checked = False
            f200.Checked = False
            f250.Checked = True
            f300.Checked = False
            f400.Checked = False
            f500.Checked = False
            fzad.Checked = False
        End If
    End Sub

    Public Sub f300_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f300.Click
        If f300.Checked = False Then
            f120.Checked = False
            f150.Checked = False
            f200.Checked = False
            f250.Checked = False
            f300.Checked = True
            f400.Checked = False
            f500.Checked = False
            fzad.Checked = False
        End If
    End Sub

    Public Sub f400_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f400.Click
        If f400.Checked = False Then
            f120.Checked = False
            f150.Checked = False
            f200.Checked = False
            f250.Checked = False
            f300.Checked = False
            f400.Checked = True
            f500.Checked = False
            fzad.Checked = False
        End If
    End Sub

    Public Sub f500_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f500.Click
        If f500.Checked = False Then
            f120.Checked = False
            f150.Checked = False
            f200.Checked = False
            f250.Checked = False
            f300.Checked = False
            f400.Checked = False
            f500.Checked = True
            fzad.Checked = False
        End If
    End Sub

    Public Sub fot75_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fot75.Click
        ' Each fot handler checks its own item, clears the other two and calls meny, which uses
        ' the checked item to pick the qkpb row (fot75 row 1, fot50 row 2, fot40 row 3).
        fot75.Checked = True
        fot50.Checked = False
        fot40.Checked = False
        meny()
    End Sub

    Public Sub fot50_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fot50.Click
        fot50.Checked = True
        fot75.Checked = False
        fot40.Checked = False
        meny()
    End Sub

    Public Sub fot40_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fot40.Click
        fot40.Checked = True
        fot50.Checked = False
        fot75.Checked = False
        meny()
    End Sub


    Public Sub fzad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fzad.Click
        If fzad.Checked = False Then
            f120.Checked = False
            f150.Checked = False
            f200.Checked = False
            f250.Checked = False
            f300.Checked = False
            f400.Checked = False
            f500.Checked = False
            fzad.Checked = True
        End If
    End Sub

    Private Sub fdf_Click()
        Dim fname1, stl As String

        fname1 = sdir_ & "help_bl.pdf"
        ' cmd's start command treats the first quoted argument as the window title. That is why
        ' the PDF path appears twice: once as the title and once as the file to open. /d sets the
        ' working directory to sdir_.
        stl = "cmd /q /c start /b /d" & Chr(34) & sdir_ & Chr(34) & " " & Chr(34) & fname1 & Chr(34) & " " & Chr(34) & fname1 & Chr(34)
        Call Shell(stl, AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub fdgdt_Click()
        Dim fname1, stl As String

        fname1 = stempdir
        ' Uses the same start-command layout as fdf_Click, but the working directory is stempdir
        ' and the web address is passed both as the title and as the target.
        stl = "cmd /q /c start /b /d" & Chr(34) & fname1 & Chr(34) & " " & Chr(34) & "http:\\www.beamsoft.example" & Chr(34) & " " & Chr(34) & "http:\\www.beamsoft.example" & Chr(34)
        Call Shell(stl, AppWinStyle.MinimizedFocus)
    End Sub

    Public Sub fdwef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fdwef.Click
        ' Acts only while erfref is checked; if fdwef is already the active one, the click leaves
        ' both items unchanged.
        If erfref.Checked = True Then
            erfref.Checked = False
            fdwef.Checked = True
        Else
        End If
    End Sub

    Private Sub balka_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Set on every activation; balka_Resize returns at once unless this flag is True.
        IsInitializing = True
        If i_ndm = 1 Then
            Exit Sub
        End If

        ' ifz makes this block run only once per session, and only when the program was started
        ' with no command-line arguments.
        If ifz = 0 And Command() = "" Then
            Call Command7_Click(Command7, New System.EventArgs())
            ifz = 1

            ' If key.key cannot be opened for input, the error jumps to label 1, which resumes at
            ' label 2. This skips the download and the status update. Any error in the download
            ' takes the same route.
            On Error GoTo 1
            FileOpen(1, stempdir_ & "key.key", OpenMode.Input)
            FileClose(1)

            Using wcajp1 As New WebClient()
                If b_proxy = True Then
                    'Prepare proxy/port
                    Dim port1 As Integer = Val(s_proxy_port)
                    ' Val returns a Double, and it is narrowed into port1 implicitly; port text
                    ' that is not numeric gives port 0.
                    Dim proxy1 = New WebProxy(s_proxy_adress, port1)
                    'Don't bypass for local addresses
                    proxy1.BypassProxyOnLocal = False
                    'Set proxy user & password
                    proxy1.UseDefaultCredentials = False
                    proxy1.Credentials = New NetworkCredential(s_proxy_logo, s_proxy_pass)
                    wcajp1.Proxy = proxy1

                Else
                    ' The User-Agent header is added only on the path without a proxy; the proxy
                    ' path sends no explicit header.
                    wcajp1.Headers.Add("User-Agent", "MyApp")
                End If

                wcajp1.DownloadFile("http://www.beamsoft.example/program/zenmetro_new.txt", stempdir_ & "gipro_new.txt")
            End Using

            ' i_status is primed to 1 before m_spravk15_Click runs, and the If lines below read
            ' whatever value that call leaves: 2 and 1 pick different icons and texts, and any
            ' other value changes nothing. It is then reset to 0.
            i_status = 1
            Call m_spravk15_Click(m_spravk15, New System.EventArgs())

            If i_status = 2 Then mnuspravka1.Image = ToolStripMenuItem1.Image
            If i_status = 2 Then m_spravk15.Text = "Доступны бесплатные обновления !"
            If i_status = 2 Then m_spravk15.Image = ToolStripMenuItem1.Image
            If i_status = 2 Then s_status = "Доступны бесплатные обновления для вашей версии программы. Рекомендуем использовать в работе актуальную версию программы."
            If i_status = 1 Then s_status = "Доступно обновление для вашей версии программы. Рекомендуем использовать в работе последнюю версию программы."
            If i_status = 1 Then mnuspravka1.Image = ToolStripMenuItem2.Image
            If i_status = 1 Then m_spravk15.Text = "Доступна новая версия программы !"
            If i_status = 1 Then m_spravk15.Image = ToolStripMenuItem2.Image
            i_status = 0
2:
            On Error GoTo 0

        End If
        Me.Focus()
        Me.Activate()
        Exit Sub
1:
        ' Resume 2 clears the error state and continues at label 2, which turns error trapping off
        ' before the focus calls.
        Resume 2
    End Sub

    Private Sub balka_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Dim m, m_s As String
        If Me.IsInitializing = False Then
            Exit Sub
        End If

        On Error GoTo 4
        ' Str puts a leading space before a positive number, which is why the comparisons use "
        ' 800" and " 600".
        m_s = Str(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width)
        m = Str(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height)

        ' Because the conditions are joined with And, the size is forced only when both the width
        ' differs from 800 and the height differs from 600. For example, 1024x768 is resized,
        ' while 800x600 and 1280x600 are left as they are. Any error jumps to label 4 and ends the
        ' handler.
        If m_s <> " 800" And m <> " 600" Then
            Me.Height = 710
            Me.Width = VB6.TwipsToPixelsX(kfw)
        End If

4:
    End Sub

    Private Sub balka_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    Private Sub m25_Click()
    End Sub

    Private Sub meny()
        Dim wtl3 As String
        Dim p As Short
        Dim z As Short
        Dim i7 As Short

        kur.Enabled = True
        ' Checks only the m(z) item whose index equals kbet, for z from 1 to 17.
        For z = 1 To 17
            If kbet = z Then m(z).Checked = True Else m(z).Checked = False
        Next z

        ' Class 17 is the user-defined case. It unlocks the strength fields and Text20 to Text22,
        ' disables the kur factor, reminds the user to set the creep, strain and compression-zone
        ' values by hand, and skips the table fill and the scaling below.
        If kbet = 17 Then
            Text1(5).ReadOnly = False
            Text1(6).ReadOnly = False

            Text20.ReadOnly = False
            Text21.ReadOnly = False
            Text22.ReadOnly = False

            kur.Enabled = False
            MsgBox("Не забудьте скорректировать коэффициент ползучести бетона (фb,cr) (используется только при расчете по прогибу), значение относительных деформаций сжатого бетона (eb2) и характеристику сжатой зоны бетона (w).", MsgBoxStyle.Information, "Данные по бетону")
            stat()
        Else

            ' Cases 1 to 4 set only Text1(5) and Text1(6), so Text20 to Text22 keep their previous
            ' values, which are still scaled further down. Only cases 1 and 14 copy sys8 into
            ' sys9.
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
            ' Classes 6 to 16 map to qkpb columns 1 to 11. Classes 1 to 5 (B2.5 to B10; the table
            ' starts at B10) share column 1 with class 6.
            i7 = kbet - 5
            If kbet <= 5 Then i7 = 1

            ' wtl3 is assigned only when one of the three fot items is checked. Format can produce
            ' a decimal comma on some locales, for example "2,3" for 2.3, and the next two lines
            ' turn that into "2.3".
            If fot75.Checked = True Then wtl3 = Format(qkpb(1, i7), "0.0#")
            If fot50.Checked = True Then wtl3 = Format(qkpb(2, i7), "0.0#")
            If fot40.Checked = True Then wtl3 = Format(qkpb(3, i7), "0.0#")

            p = InStr(1, wtl3, ",", CompareMethod.Text)
            If p > 0 Then wtl3 = Microsoft.VisualBasic.Left(wtl3, p - 1) & "." & Microsoft.VisualBasic.Right(wtl3, Len(wtl3) - p)

            hthy(0).Text = wtl3 & " - Коэффициент ползучести бетона (фb,cr - табл.6.12 СП63.13330.2018)"
            ' Only hthy(0) and hthy(2) are reset here; hthy(4) keeps whatever text it has.
            hthy(2).Text = "0.0035 - Относительные деформации сжатого бетона (Eb2 - п.6.1.20 СП63.13330.2018)"

            Text1(5).ReadOnly = True
            Text1(6).ReadOnly = True

            Text20.ReadOnly = True
            Text21.ReadOnly = True
            Text22.ReadOnly = True

            ' Text1(5) and Text1(6) are multiplied by the kur factor and the constant, while
            ' Text20 to Text22 use the constant alone. For example, kbet 2 with kur "1" gives 19.4
            ' × 10.197162 = 197.8249…, shown as "197.82". For kbet 5, Text20 gives 19 × 10.197162
            ' × 1000, shown as "193746".
            Text1(5).Text = Format(Val(Text1(5).Text) * Val(kur.Text) * 10.197162, "0.00")
            Text1(6).Text = Format(Val(Text1(6).Text) * Val(kur.Text) * 10.197162, "0.00")
            Text22.Text = Format(Val(Text22.Text) * 10.197162, "0.00")
            Text21.Text = Format(Val(Text21.Text) * 10.197162, "0.00")
            Text20.Text = Format(Val(Text20.Text) * 10.197162 * 1000, "0")

            ' The comma-to-dot pass matters only for the two-decimal fields, because Text20 is
            ' formatted with no decimals.
            Text1(5).Text = Replace(Text1(5).Text, ",", ".")
            Text1(6).Text = Replace(Text1(6).Text, ",", ".")
            Text22.Text = Replace(Text22.Text, ",", ".")
            Text21.Text = Replace(Text21.Text, ",", ".")
            Text20.Text = Replace(Text20.Text, ",", ".")

            stat()
        End If
    End Sub

    Private Sub frgh_Click()
    End Sub

    Public Sub fzad1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fzad1.Click
        Dim ha As Short
        Dim tx As String

        ' Cancelling or typing text that is not numeric gives Val 0, which formats to "0.0" and
        ' exits below. sys9 is still set from sys8 on that path.
        tx = InputBox("Введите значение МАХ допустимого прогиба, мм", "Прогиб")
        ha = InStr(1, tx, ",", CompareMethod.Text)
        sys9 = sys8
        If ha > 0 Then tx = Microsoft.VisualBasic.Left(tx, ha - 1) & "." & Microsoft.VisualBasic.Right(tx, Len(tx) - ha)
        ' Formatting rounds to one decimal, so "12,34" becomes "12.34" and then "12.3". The second
        ' comma check undoes a comma that Format adds on comma locales.
        tx = Format(Val(tx), "0.0")
        ha = InStr(1, tx, ",", CompareMethod.Text)

        If ha > 0 Then tx = Microsoft.VisualBasic.Left(tx, ha - 1) & "." & Microsoft.VisualBasic.Right(tx, Len(tx) - ha)

        If tx = "" Or Val(tx) = 0 Then
            Exit Sub
        End If
        fzad1.Text = tx & " (мм) - Заданный прогиб"

    End Sub

    Public Sub gs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gs.Click
        Dim ha As Short
        Dim tx As String


        tx = InputBox("Введите значение Gsc,u см. п.3.14 стр.22 пособия к СНиП 2.03.01-84", "Значение Gsc,u")
        ' Unlike fzad1_Click, empty input returns before sys9 is touched. The value is stored as
        ' typed, with only the comma changed, and is not reformatted.
        If tx = "" Then
            Exit Sub
        End If
        sys9 = sys8
        ha = InStr(1, tx, ",", CompareMethod.Text)
        If ha > 0 Then tx = Microsoft.VisualBasic.Left(tx, ha - 1) & "." & Microsoft.VisualBasic.Right(tx, Len(tx) - ha)

        ' Val of text that is not numeric is also 0, so such input is rejected with the same
        ' message.
        If Val(tx) = 0 Then MsgBox("Значение Gsc,u не может быть равно нулю !", MsgBoxStyle.Critical, "Ошибочный ввод данных") : Exit Sub

        gs.Text = tx & " кг/см2 (Gsc,u)"
    End Sub
    Public Sub hdurr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hdurr.Click
        Dim p As Short

        ' Unchecking hdurr enables rt1(0) to rt1(4) and copies sys8 into sys9; checking it
        ' disables them and leaves sys9 alone.
        If hdurr.Checked = True Then
            hdurr.Checked = False
            For p = 0 To 4
                sys9 = sys8
                rt1(p).Enabled = True
            Next p
        Else
            hdurr.Checked = True
            For p = 0 To 4
                rt1(p).Enabled = False
            Next p
        End If
    End Sub

    Public Sub hdurr1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hdurr1.Click
        If hdurr1.Checked = True Then
            hdurr1.Checked = False
            Exit Sub
        Else
            hdurr1.Checked = True
        End If
    End Sub

    Public Sub hkdj_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hkdj.Click
        ' The four controls are enabled before anything else, so both branches and the final check
        ' end with them enabled. hkdj and hkdjs are flipped as a pair.
        shp1.Enabled = True
        ksst.Enabled = True
        shp.Enabled = True
        krst.Enabled = True
        If hkdj.Checked = True Then
            hkdj.Checked = False
            hkdjs.Checked = True
            ' sys9 is copied only when hkdj is switched off while ktr is 1 or krs is 0.
            If ktr = 1 Or krs = 0 Then
                sys9 = sys8
            End If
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

    Public Sub hkdjs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hkdjs.Click
        sys9 = sys8
        hkdjs.Checked = True
        hkdj.Checked = False

        ' Command5 is disabled and Command3_Click runs before shp1 and ksst are disabled.
        ' hkdj_Click, or errtg_Click through it, enables them again.
        Command5.Enabled = False
        Call Command3_Click(Command3, New System.EventArgs())

        shp1.Enabled = False
        ksst.Enabled = False

    End Sub

    Public Sub hrthdcd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hrthdcd.Click
        If hrthdcd.Checked = True Then
            hrthdcd.Checked = False
            _Text26_0.Visible = False
        Else
            hrthdcd.Checked = True
            _Text26_0.Visible = True
        End If


    End Sub

    Public Sub hthy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hthy.Click
        ' hthy is a control array; GetIndex returns the clicked element, and only indexes 0, 2 and
        ' 4 open a prompt.
        Dim index As Short = hthy.GetIndex(eventSender)
        Dim ha As Short
        Dim tx As String

        If index = 0 Then
            tx = InputBox("Введите значение коэффициента ползучести бетона (используется при вычислении прогиба), табл.6.12 СП63.13330.2018", "Бетон")
            If tx = "" Then
                Exit Sub
            End If
            ha = InStr(1, tx, ",", CompareMethod.Text)
            If ha > 0 Then tx = Microsoft.VisualBasic.Left(tx, ha - 1) & "." & Microsoft.VisualBasic.Right(tx, Len(tx) - ha)
            ' Each index uses its own precision: 0 and 4 keep at most two decimals with "0.0#",
            ' and index 2 keeps up to six decimals, so "0,0035" becomes "0.0035".
            tx = Format(Val(tx), "0.0#")
            ha = InStr(1, tx, ",", CompareMethod.Text)
            If ha > 0 Then tx = Microsoft.VisualBasic.Left(tx, ha - 1) & "." & Microsoft.VisualBasic.Right(tx, Len(tx) - ha)
            hthy(index).Text = tx & " - Коэффициент ползучести бетона (фb,cr - табл.6.12 СП63.13330.2018)"
        End If

        If index = 2 Then
            tx = InputBox("Введите значение относительной деформации сжатого бетона, п.6.1.20 СП63.13330.2018", "Бетон")
            If tx = "" Then
                Exit Sub
            End If
            ha = InStr(1, tx, ",", CompareMethod.Text)
            If ha > 0 Then tx = Microsoft.VisualBasic.Left(tx, ha - 1) & "." & Microsoft.VisualBasic.Right(tx, Len(tx) - ha)
            tx = Format(Val(tx), "0.0#####")
            ha = InStr(1, tx, ",", CompareMethod.Text)
            If ha > 0 Then tx = Microsoft.VisualBasic.Left(tx, ha - 1) & "." & Microsoft.VisualBasic.Right(tx, Len(tx) - ha)
            hthy(index).Text = tx & " - Относительные деформации сжатого бетона (Eb2 - п.6.1.20 СП63.13330.2018)"
        End If

        If index = 4 Then
            tx = InputBox("Введите значение характеристики сжатой зоны бетона, п.8.1.6 СП63.13330.2018", "Бетон")
            If tx = "" Then
                Exit Sub
            End If
            ha = InStr(1, tx, ",", CompareMethod.Text)
            If ha > 0 Then tx = Microsoft.VisualBasic.Left(tx, ha - 1) & "." & Microsoft.VisualBasic.Right(tx, Len(tx) - ha)
            tx = Format(Val(tx), "0.0#")
            ha = InStr(1, tx, ",", CompareMethod.Text)
            If ha > 0 Then tx = Microsoft.VisualBasic.Left(tx, ha - 1) & "." & Microsoft.VisualBasic.Right(tx, Len(tx) - ha)
            hthy(index).Text = tx & " - Характеристика сжатой зоны бетона (w - п.8.1.6 СП63.13330.2018)"
        End If
    End Sub

    Public Sub jdhue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles jdhue.Click
        ' jdhue and kdm are plain toggles that copy sys8 into sys9 only when they are switched on.
        If jdhue.Checked = True Then
            jdhue.Checked = False
        Else
            jdhue.Checked = True
            sys9 = sys8
        End If
    End Sub

    Public Sub jhy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles jhy.Click
        Dim ha As Short
        Dim tx As String


        tx = InputBox("Введите значение минимально допустимого шага, мм", "Шаг хомутов")
        If tx = "" Then
            Exit Sub
        End If

        ha = InStr(1, tx, ",", CompareMethod.Text)
        sys9 = sys8
        If ha > 0 Then tx = Microsoft.VisualBasic.Left(tx, ha - 1) & "." & Microsoft.VisualBasic.Right(tx, Len(tx) - ha)

        ' The step is made positive and rounded down to a multiple of 10. For example, "-57,5"
        ' becomes "-57.5", then 57.5 / 10 = 5.75, Fix gives 5, and the result is "50". Input that
        ' is not numeric gives "0".
        jhy.Text = Format(Fix(Math.Abs(Val(tx)) / 10) * 10, "0") & " - Минимально допустимый шаг Sw, мм (при подборе)"

    End Sub

    Public Sub kdm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kdm.Click
        If kdm.Checked = True Then
            kdm.Checked = False
        Else
            kdm.Checked = True
            sys9 = sys8
        End If
    End Sub
End Class
End Namespace
