' Collects input for a beam check, partly copied from the main window `balka`: h0 and width b,
' longitudinal bars and stirrups. It also formats the report shown in `Form3.R1`. The `Option7`
' span buttons choose which support checkbox (`Check1` or `Check2`) may be used and keep
' `balka.Option7` in step. Checking either box hides the hand-entered loads of `Frame2` and copies
' h0 again through `Command2_Click`. Span changes take effect only while the form is visible, so
' `formq_Activated` replays the checked span each time the form becomes active. The code shares
' the module-level `ss`, `kchr`, `kchp`, `k_bufer` and `ikons`, and reads several `balka`
' controls.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Friend Class formq
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' `Check1` is the support box for span button 7 and `Check2` is the one for every other span.
    ''' `Option7_CheckedChanged` enables only one of them at a time.
    ''' </summary>
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' `Text2` and `Text10` to `Text13` each run the same TextChanged handler, which turns the
    ''' first decimal comma into a period.
    ''' </summary>
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text13 As System.Windows.Forms.TextBox
    Public WithEvents Text12 As System.Windows.Forms.TextBox
    Public WithEvents Text11 As System.Windows.Forms.TextBox
    Public WithEvents Text10 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' `Frame2` holds the loads typed by hand. It is shown only while neither support box is
    ''' checked.
    ''' </summary>
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    ''' <summary>
    ''' `formq_FormClosing` cancels the close while this box is empty.
    ''' </summary>
    Public WithEvents Text14 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' `ere1` puts this panel's `BackgroundImage` on the clipboard to insert the scheme into the
    ''' report.
    ''' </summary>
    Public WithEvents p2 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Shows a help note: the load must include the structure's own weight.
    ''' </summary>
    Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
        MsgBox("Значение нагрузки необходимо задавать с учетом собственного веса конструкции.", MsgBoxStyle.Information, "Справка")
    End Sub

    ''' <summary>
    ''' Shows a help note: only forces whose position satisfies X&lt;C=2*h0 are counted.
    ''' </summary>
    Private Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click
        MsgBox("В расчете учитываются силы с привязкой Х<C=2*h0.", MsgBoxStyle.Information, "Справка")
    End Sub

    ''' <summary>
    ''' Both support boxes are enabled first, so the span handler called in the loop can decide
    ''' which one stays enabled.
    ''' </summary>
    Private Sub formq_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        Dim k As Short
        If balka.Combo6.SelectedIndex <> 0 Then
            Me.Check1.Enabled = True : Me.Check2.Enabled = True
        End If
        ' Only an enabled and checked span button among items 7 to 11 is replayed, and the first
        ' one found ends the method. When none qualifies and `balka.Combo6` is not on item 0, both
        ' boxes are disabled and the manual loads are shown.
        For k = 7 To 11
            If Option7(k).Enabled And Option7(k).Checked Then Option7_CheckedChanged(Option7.Item(k), New System.EventArgs()) : Exit Sub
        Next
        If balka.Combo6.SelectedIndex <> 0 Then
            Me.Check1.Enabled = False : Me.Check2.Enabled = False : Frame2.Visible = True
        End If
    End Sub

    Private Sub formq_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' As formt.ch3jk: ikons = 1 for a scheme of several spans or with a console, otherwise 0 and
    ''' span 1 (Option7 item 7) is selected.
    ''' </summary>
    Private Sub ch3jk()
        ikons = 0
        If balka.Combo6.SelectedIndex > 0 Then
            ikons = 1
        ElseIf Not balka.Check2.Item(2).Checked And Val(st12(2, 6)) > 0 Then
            ikons = 1
        ElseIf Not balka.Check2.Item(3).Checked And Val(st12(2, 12)) > 0 Then
            ikons = 1
        Else
            Option7.Item(7).Checked = True
        End If
    End Sub

    ' "Принять As по результатам основного расчета": the bottom bars of the main window.
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' The checks run in order and the first failing one shows its message: check mode off,
        ' then no diameter (`kchr` = -1), then a zero bar count.
        If Not balka.errtg.Checked Then
            MsgBox("Для выполнения команды в основном окне необходимо включить режим проверки, задать диаметр и количество стержней.", 48, "Продольное армирование")
        ElseIf kchr = -1 Then
            MsgBox("Для выполнения команды в основном окне необходимо задать диаметр стержней.", 48, "Продольное армирование")
        ElseIf Val(balka.krst.Text) = 0 Then
            MsgBox("Для выполнения команды в основном окне необходимо задать количество стержней.", 48, "Продольное армирование")
        Else
            Text1.Text = Val(balka.krst.Text)
            Combo1.SelectedIndex = kchr
        End If
    End Sub

    ' "Принять h0 с основной схемы": h0 = h - a of the main window, in mm, and the section width
    ' b (the hidden Text6) with it.
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' `balka.Text1(0)` is taken as h in metres and `Text1(20)` as a in centimetres. For
        ' example, h = 0.5 and a = 3 give (50 - 3) * 10 = 470 mm.
        Text4.Text = Format((Val(balka.Text1(0).Text) * 100 - Val(balka.Text1(20).Text)) * 10, "0")
        ' For example, `Text1(1)` = 0.2 gives "200".
        Text6.Text = Format(Val(balka.Text1(1).Text) * 1000, "0")
    End Sub

    ' "Принять Asw по результатам основного расчета": the stirrups of the main window.
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        ' Like `Command1_Click`, the first failing check wins: check mode, then diameter (`kchp` =
        ' -1), then count, then spacing. Only when all pass are count, spacing and diameter
        ' copied.
        If Not balka.efrf1.Checked Then
            MsgBox("Для выполнения команды в основном окне необходимо включить режим проверки, задать диаметр и количество стержней.", 48, "Поперечное армирование")
        ElseIf kchp = -1 Then
            MsgBox("Для выполнения команды в основном окне необходимо задать диаметр стержней.", 48, "Поперечное армирование")
        ElseIf Val(balka.kst3.Text) = 0 Then
            MsgBox("Для выполнения команды в основном окне необходимо задать количество стержней.", 48, "Поперечное армирование")
        ElseIf Val(balka.shh.Text) = 0 Then
            MsgBox("Для выполнения команды в основном окне необходимо задать шаг стержней.", 48, "Поперечное армирование")
        Else
            Text5.Text = Val(balka.kst3.Text)
            Text3.Text = Val(balka.shh.Text)
            Combo3.SelectedIndex = kchp
        End If
    End Sub

    ' Loads from the main scheme at the left (Check1) or right (Check2) support replace the loads
    ' of Frame2 and take h0 from the main scheme too.
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged, Check2.CheckStateChanged
        ' One handler serves both boxes, so `Frame2` is shown only when both are unchecked.
        ' `eventSender` is late bound (Option Strict Off), so its `CheckState` is read from
        ' whichever box raised the event.
        Frame2.Visible = Not (Check1.CheckState = System.Windows.Forms.CheckState.Checked Or Check2.CheckState = System.Windows.Forms.CheckState.Checked)
        If eventSender.CheckState = System.Windows.Forms.CheckState.Checked Then Command2_Click(Command2, New System.EventArgs())
    End Sub

    ' X1 = L/3 (Check3) and C = 2h0 (Check5), or the values typed in Text15 and Text16.
    Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged
        ' The typed value and its label are shown only while the automatic value (X1 = L/3 or C =
        ' 2h0) is not chosen.
        Text15.Visible = (Check3.CheckState = System.Windows.Forms.CheckState.Unchecked)
        Label16.Visible = Text15.Visible
    End Sub

    Private Sub Check5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check5.CheckStateChanged
        Text16.Visible = (Check5.CheckState = System.Windows.Forms.CheckState.Unchecked)
        Label17.Visible = Text16.Visible
    End Sub
    Private Sub Option7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option7.CheckedChanged
        ' The event also fires for the button being unchecked; only the newly checked one is
        ' handled.
        If eventSender.Checked Then
            Dim Index As Short = Option7.GetIndex(eventSender)
            ' While the form is hidden nothing changes, not even `balka.Option7`.
            ' `formq_Activated` calls this handler again once the form is shown.
            If Visible = False Then Exit Sub
            If Index = 7 Then
                Me.Check1.Enabled = True : Me.Check2.Enabled = False
                ' `CheckState` 1 is Checked. The loads of `Frame2` stay visible unless the support
                ' box for this span is checked.
                If Me.Check1.CheckState = 1 Then Frame2.Visible = False Else Frame2.Visible = True
            Else
                Me.Check2.Enabled = True
                Me.Check1.Enabled = False
                If Me.Check2.CheckState = 1 Then Frame2.Visible = False Else Frame2.Visible = True
            End If

            ' The main window's span button with the same index is checked too, so both windows
            ' refer to the same span.
            balka.Option7(Index).Checked = True
            ' With more than two rows in `balka.MS6`, both support boxes are cleared of use and
            ' disabled. Unchecking `Check1` raises `Check1_CheckStateChanged`, which recomputes
            ' `Frame2`'s visibility.
            If balka.MS6.Rows > 2 Then
                Me.Check1.CheckState = 0 : Me.Check1.Enabled = False : Me.Check1.CheckState = 0 : Me.Check2.Enabled = False 'если загружений больше двух то расчет вести будем без учета силы P
            End If
            ' h0 and b are copied again only when the active box is both checked and enabled after
            ' the steps above.
            If Me.Check1.CheckState = 1 And Me.Check1.Enabled = True Then Call Command2_Click(Command2, New System.EventArgs()) 'Вызов Расчета
            If Me.Check2.CheckState = 1 And Me.Check2.Enabled = True Then Call Command2_Click(Command2, New System.EventArgs())

        End If
    End Sub

    Private Sub Text11_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text11.TextChanged
        Dim j As Short
        ' `ss` is a shared module-level string. Setting `Text11.Text` below raises this handler
        ' again; each pass replaces one comma, so "1,5,2" becomes "1.5.2" after two passes.
        ss = Text11.Text
        j = InStr(1, ss, ",", CompareMethod.Text)
        If j > 0 Then
            ' For "1,5" InStr gives j = 2. Left gives "1" and Right gives "5", so the result is
            ' "1.5".
            ss = Strings.Left(ss, j - 1) & "." & Strings.Right(ss, Len(ss) - j)
            Text11.Text = ss
            ' j is 1-based, while `SelectionStart` is 0-based, so the caret lands just after the
            ' new period.
            Text11.SelectionStart = j
        End If
    End Sub

    ''' <summary>
    ''' Same comma-to-period handling as `Text11`.
    ''' </summary>
    Private Sub Text12_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text12.TextChanged
        Dim j As Short
        ss = Text12.Text
        j = InStr(1, ss, ",", CompareMethod.Text)
        If j > 0 Then
            ss = Strings.Left(ss, j - 1) & "." & Strings.Right(ss, Len(ss) - j)
            Text12.Text = ss
            Text12.SelectionStart = j
        End If
    End Sub

    ''' <summary>
    ''' Same comma-to-period handling as `Text11`.
    ''' </summary>
    Private Sub Text10_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text10.TextChanged
        Dim j As Short
        ss = Text10.Text
        j = InStr(1, ss, ",", CompareMethod.Text)
        If j > 0 Then
            ss = Strings.Left(ss, j - 1) & "." & Strings.Right(ss, Len(ss) - j)
            Text10.Text = ss
            Text10.SelectionStart = j
        End If
    End Sub

    ''' <summary>
    ''' Same comma-to-period handling as `Text11`.
    ''' </summary>
    Private Sub Text13_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text13.TextChanged
        Dim j As Short
        ss = Text13.Text
        j = InStr(1, ss, ",", CompareMethod.Text)
        If j > 0 Then
            ss = Strings.Left(ss, j - 1) & "." & Strings.Right(ss, Len(ss) - j)
            Text13.Text = ss
            Text13.SelectionStart = j
        End If
    End Sub

    ''' <summary>
    ''' Same comma-to-period handling as `Text11`.
    ''' </summary>
    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        Dim j As Short
        ss = Text2.Text
        j = InStr(1, ss, ",", CompareMethod.Text)
        If j > 0 Then
            ss = Strings.Left(ss, j - 1) & "." & Strings.Right(ss, Len(ss) - j)
            Text2.Text = ss
            Text2.SelectionStart = j
        End If
    End Sub
    ''' <summary>
    ''' Marks text in the report box `Form3.R1`. Each of 28 failure phrases is made red and bold,
    ''' and the success phrase black and bold. Text in brackets turns blue, text between "***"
    ''' markers lime, and text between "&lt;&lt;" and "&gt;&gt;" the OLE colour &amp;HC000C0. Every
    ''' marked fragment is also set bold.
    ''' </summary>
    Private Sub redss()

        Dim S1, s, i As Integer
        Dim ob As String
        Dim j As Short
        ' Matching is case-insensitive (CompareMethod.Text). After each hit the search restarts
        ' one character later, so every occurrence of the phrase is marked.
        For j = 1 To 28
            i = 1
            If j = 1 Then ob = "Предельная работа сечения - Aм >= Ar"
            If j = 2 Then ob = "Значение 1-2*Аm < 0"
            If j = 3 Then ob = "Превышено предельно допустимое значение acrc,ult (прод)"
            If j = 4 Then ob = "(не удалось подобрать арматуру)"
            If j = 5 Then ob = "Не обеспечена прочность сечения M > M0 !"
            If j = 6 Then ob = "Прочность сечения не обеспечена"
            If j = 7 Then ob = "Прочность сечения при X<0 не обеспечена"
            If j = 8 Then ob = "Прочность сечения при X1<2*a' не обеспечена"
            If j = 9 Then ob = "Проверка не выполняется : Qh0>0.3*Rb*b*h0"
            If j = 10 Then ob = "Значение шага хомутов меньше заданного минимально допустимого"
            If j = 11 Then ob = "Заданное значение шага хомутов Sw > Swmax"
            If j = 12 Then ob = "Не удалось подобрать поперечную арматуру"
            If j = 13 Then ob = "Проверка не выполняется. Прочность сечения не обеспечена"
            If j = 14 Then ob = "Заданный шаг хомутов превышает максимально допустимый"
            If j = 15 Then ob = "Заданный шаг хомутов превышает значение 0.5*h0"
            If j = 16 Then ob = "Заданный шаг хомутов превышает значение 30см"
            If j = 17 Then ob = "Превышено предельно допустимое значение acrc,ult (непрод)"
            If j = 18 Then ob = "Условие не выполняется !"
            If j = 19 Then ob = "Заданный диаметр не проходит по расчету !"
            If j = 20 Then ob = "Заданный диаметр не проходит по проценту армирования !"
            If j = 21 Then ob = "N > Ncr - необходимо увеличить размеры сечения !"
            If j = 22 Then ob = "Условие не выполняется - прочность нормального сечения не обеспечена!"
            If j = 23 Then ob = "Проверка не выполняется : Qh0>0.3*Rb*b*h0*фn1"
            If j = 24 Then ob = "Заданный диаметр не проходит по расчету на трещинообразование !"
            If j = 25 Then ob = "Не удалось подобрать арматуру !"
            If j = 26 Then ob = "Превышено значение допустимого прогиба !"
            If j = 27 Then ob = "Расстояние в свету между стержнями меньше 30мм"
            If j = 28 Then ob = "Проверка не выполняется : Qh0>0.3*Rb*b*h0*фn"

            ' InStr is 1-based and `SelectionStart` is 0-based, hence s - 1 below.
            Do
                s = InStr(i, Form3.R1.Text, ob, CompareMethod.Text)
                If s > 0 Then
                    Form3.R1.SelectionStart = s - 1
                    Form3.R1.SelectionLength = Len(ob)
                    Form3.R1.SelectionColor = System.Drawing.Color.Red
                    Form3.R1.SelectionFont = Compatibility.VB6.FontChangeBold(If(Form3.R1.SelectionFont, Form3.R1.Font), True)
                    i = s + 1
                End If
            Loop While s > 0
        Next
        For j = 1 To 1
            i = 1
            ' "Прочность сечения не обеспечена" (item 6) differs in its words, so this success
            ' phrase does not match inside it.
            If j = 1 Then ob = "Прочность сечения обеспечена"
            Do
                s = InStr(i, Form3.R1.Text, ob, CompareMethod.Text)
                If s > 0 Then
                    Form3.R1.SelectionStart = s - 1
                    Form3.R1.SelectionLength = Len(ob)
                    Form3.R1.SelectionColor = System.Drawing.Color.Black
                    Form3.R1.SelectionFont = Compatibility.VB6.FontChangeBold(If(Form3.R1.SelectionFont, Form3.R1.Font), True)
                    i = s + 1
                End If
            Loop While s > 0
        Next
        ' Assigning `i = s` moves the For counter, so the next search starts just after the
        ' closing "]".
        For i = 1 To Len(Form3.R1.Text)
            S1 = InStr(i, Form3.R1.Text, "[", CompareMethod.Text)
            s = InStr(S1 + 1, Form3.R1.Text, "]", CompareMethod.Text)
            If S1 = 0 Or s = 0 Then Exit For
            Form3.R1.SelectionStart = S1 - 1
            ' The selection covers both brackets. For example, "[" at 5 and "]" at 8 gives a
            ' length of 4. When no "[", or no "]" after it, is left, the loop ends.
            Form3.R1.SelectionLength = s - S1 + 1
            Form3.R1.SelectionColor = System.Drawing.Color.Blue
            Form3.R1.SelectionFont = Compatibility.VB6.FontChangeBold(If(Form3.R1.SelectionFont, Form3.R1.Font), True)
            i = s
        Next
        For i = 1 To Len(Form3.R1.Text)
            ' The length s - S1 + 3 covers both three-character markers. For example, "***" at 10
            ' and again at 20 gives 13, ending on the last "*".
            S1 = InStr(i, Form3.R1.Text, "***", CompareMethod.Text)
            s = InStr(S1 + 1, Form3.R1.Text, "***", CompareMethod.Text)
            If S1 = 0 Then Exit For
            Form3.R1.SelectionStart = S1 - 1
            Form3.R1.SelectionLength = s - S1 + 3
            Form3.R1.SelectionColor = System.Drawing.Color.Lime
            Form3.R1.SelectionFont = Compatibility.VB6.FontChangeBold(If(Form3.R1.SelectionFont, Form3.R1.Font), True)
            i = s
        Next
        For i = 1 To Len(Form3.R1.Text)
            ' The length s - S1 + 2 ends on the second ">" of the closing marker.
            S1 = InStr(i, Form3.R1.Text, "<<", CompareMethod.Text)
            s = InStr(S1 + 1, Form3.R1.Text, ">>", CompareMethod.Text)
            If S1 = 0 Then Exit For
            Form3.R1.SelectionStart = S1 - 1
            Form3.R1.SelectionLength = s - S1 + 2
            Form3.R1.SelectionColor = System.Drawing.ColorTranslator.FromOle(&HC000C0)
            Form3.R1.SelectionFont = Compatibility.VB6.FontChangeBold(If(Form3.R1.SelectionFont, Form3.R1.Font), True)
            i = s
        Next

    End Sub
    ''' <summary>
    ''' Marks the report, puts the scheme image of `p2` on the clipboard, and sends it into
    ''' `Form3.R1` near the "Схема:" label. `Form3` is then shown.
    ''' </summary>
    Private Sub ere1()
        redss()
234:
        My.Computer.Clipboard.Clear()

        My.Computer.Clipboard.SetImage(p2.BackgroundImage)
        k_bufer = 0
        ' `SetImage` is retried up to three times while the clipboard holds no image. On the third
        ' retry `bufer` is called.
        Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
            My.Computer.Clipboard.SetImage(p2.BackgroundImage)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then
                bufer()

            End If
        Loop
        Dim j1 As Integer
        ' For example, j1 = 1 puts the 0-based caret at 8, two characters past the end of the
        ' six-letter label. If the label is absent, j1 = 0 and the caret goes to 7.
        j1 = InStr(1, Form3.R1.Text, "Схема:", CompareMethod.Binary)
        Form3.R1.SelectionStart = j1 + 7
        Form3.R1.SelectionLength = 0
        ' Sends message 770 to the report box's window while the image is on the clipboard. The
        ' clipboard is cleared afterwards.
        SendMessage(Form3.R1.Handle.ToInt32, 770, 0, 0)
        My.Computer.Clipboard.Clear()
656:
        Dim j2 As Short
        j2 = 0
        Form3.Show()
        On Error GoTo 0
    End Sub
    Private Sub formq_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The main window is re-enabled and this form hidden whether or not the close goes ahead.
        balka.Enabled = True
        Visible = False
        ' With `Text14` empty the close is cancelled, so the form stays alive, hidden, and can be
        ' shown again.
        If Text14.Text = "" Then e.Cancel = True

    End Sub
End Class
End Namespace
