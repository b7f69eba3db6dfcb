' Numeric entry and timer-driven flow for the balka form. An Enter handler asks for a value in an
' InputBox, turns its first decimal comma into a point and writes it into the box. Writing the
' text raises TextChanged, which cleans the text again and, unless iris1uu is 1, runs zapomq,
' ris1, risq, ch3jk and then rism. Timers drive the rest: one-shot refreshes, a countdown that
' unlocks the controls and shows licence notices, and a shutdown path that closes the other forms
' and ends the program. Work passes through shared fields such as ss, ikons, tmrtmr and dott
' rather than parameters.
Option Compare Text
Option Strict Off
Option Explicit On
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first comma is replaced, so "3,5" gives ks = 2, Left = "3", Right = "5" and "3.5".
    ''' An empty reply, as when the dialog is cancelled, leaves the box as it was. LeaveBox is
    ''' queued with BeginInvoke so that it runs only after this Enter handler has returned.
    ''' </summary>
    Private Sub Text10_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text10.Enter
        Dim ks As Short
        ' ss is a shared field, not a local, so every handler that uses it overwrites it.
        ss = InputBox("Задайте значение", "Исходные данные")
        ks = InStr(1, ss, ",")
        If ks > 0 Then ss = Microsoft.VisualBasic.Left(ss, ks - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - ks)
        If ss <> "" Then Text10.Text = ss
        BeginInvoke(New MethodInvoker(AddressOf LeaveBox))
    End Sub

    ' Posted by the _Enter handlers, to run after Enter: under Mono a focus change made inside
    ' Enter does not take, and the click that entered the box holds the mouse after it, so every
    ' later click in the window went back to the box.
    Private Sub LeaveBox()
        ActiveControl.Capture = False
        Command9(7).Focus()
    End Sub

    ''' <summary>
    ''' Same prompt-and-normalise steps as Text10_Enter. Setting Text100.Text here goes on to raise
    ''' Text100_TextChanged.
    ''' </summary>
    Private Sub Text100_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text100.Enter
        Dim ks As Short
        ss = InputBox("Задайте значение", "Исходные данные")
        ks = InStr(1, ss, ",")
        If ks > 0 Then ss = Microsoft.VisualBasic.Left(ss, ks - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - ks)
        If ss <> "" Then Text100.Text = ss
        BeginInvoke(New MethodInvoker(AddressOf LeaveBox))
    End Sub

    Private Sub Text14_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text14.Enter
        Dim ks As Short
        ss = InputBox("Задайте значение", "Исходные данные")
        ks = InStr(1, ss, ",")
        If ks > 0 Then ss = Microsoft.VisualBasic.Left(ss, ks - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - ks)
        If ss <> "" Then Text14.Text = ss
        BeginInvoke(New MethodInvoker(AddressOf LeaveBox))
    End Sub

    Private Sub Text140_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text140.Enter
        Dim ks As Short
        ss = InputBox("Задайте значение", "Исходные данные")
        ks = InStr(1, ss, ",")
        If ks > 0 Then ss = Microsoft.VisualBasic.Left(ss, ks - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - ks)
        If ss <> "" Then Text140.Text = ss
        BeginInvoke(New MethodInvoker(AddressOf LeaveBox))
    End Sub

    Private Sub Text16_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text16.Enter
        Dim ks As Short
        ss = InputBox("Задайте значение", "Исходные данные")
        ks = InStr(1, ss, ",")
        If ks > 0 Then ss = Microsoft.VisualBasic.Left(ss, ks - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - ks)
        If ss <> "" Then Text16.Text = ss
        BeginInvoke(New MethodInvoker(AddressOf LeaveBox))
    End Sub

    Private Sub Text160_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text160.Enter
        Dim ks As Short
        ss = InputBox("Задайте значение", "Исходные данные")
        ks = InStr(1, ss, ",")
        If ks > 0 Then ss = Microsoft.VisualBasic.Left(ss, ks - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - ks)
        If ss <> "" Then Text160.Text = ss
        BeginInvoke(New MethodInvoker(AddressOf LeaveBox))
    End Sub

    ''' <summary>
    ''' The body runs only while IsInitializing is True. Setting Text14.Text inside this handler
    ''' raises TextChanged again, and that nested call sees text that has already been cleaned.
    ''' </summary>
    Private Sub Text14_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text14.TextChanged
        If IsInitializing Then
            Dim kz As Short
            Dim stroka As String
            stroka = Text14.Text


            kz = InStr(1, stroka, ",")
            If kz > 0 Then
                stroka = Microsoft.VisualBasic.Left(stroka, kz - 1) & "." & Microsoft.VisualBasic.Right(stroka, Len(stroka) - kz)
                Text14.Text = stroka
            End If

            ' If a minus sign is found anywhere, the first character is dropped, so "-2.5" becomes
            ' "2.5".
            kz = InStr(1, stroka, "-")
            If kz > 0 Then
                stroka = Microsoft.VisualBasic.Right(stroka, Len(stroka) - 1)
                Text14.Text = stroka
            End If

            ' When iris1uu is 1, the text is still cleaned but the calculation chain is skipped.
            If iris1uu = 1 Then Exit Sub
            ' The order of calls is fixed: zapomq, ris1, risq, ch3jk, and rism only when ikons is
            ' 0.
            Call zapomq()
            Call ris1()
            Call risq()
            Call ch3jk()
            If ikons = 0 Then Call rism()
        End If
    End Sub

    ''' <summary>
    ''' Same cleaning and call chain as Text14_TextChanged, applied to Text16.
    ''' </summary>
    Private Sub Text16_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text16.TextChanged
        If IsInitializing Then
            Dim kz As Short
            Dim stroka As String
            stroka = Text16.Text


            kz = InStr(1, stroka, ",")
            If kz > 0 Then
                stroka = Microsoft.VisualBasic.Left(stroka, kz - 1) & "." & Microsoft.VisualBasic.Right(stroka, Len(stroka) - kz)
                Text16.Text = stroka
            End If

            kz = InStr(1, stroka, "-")
            If kz > 0 Then
                stroka = Microsoft.VisualBasic.Right(stroka, Len(stroka) - 1)
                Text16.Text = stroka
            End If

            If iris1uu = 1 Then Exit Sub
            Call zapomq()
            Call ris1()
            Call risq()
            Call ch3jk()
            If ikons = 0 Then Call rism()
        End If
    End Sub

    ''' <summary>
    ''' Same cleaning and call chain as Text14_TextChanged, applied to Text100.
    ''' </summary>
    Private Sub Text100_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text100.TextChanged
        If IsInitializing Then
            Dim kz As Short
            Dim stroka As String
            stroka = Text100.Text


            kz = InStr(1, stroka, ",")
            If kz > 0 Then
                stroka = Microsoft.VisualBasic.Left(stroka, kz - 1) & "." & Microsoft.VisualBasic.Right(stroka, Len(stroka) - kz)
                Text100.Text = stroka
            End If

            kz = InStr(1, stroka, "-")
            If kz > 0 Then
                stroka = Microsoft.VisualBasic.Right(stroka, Len(stroka) - 1)
                Text100.Text = stroka
            End If

            If iris1uu = 1 Then Exit Sub
            Call zapomq()
            Call ris1()
            Call risq()
            Call ch3jk()
            If ikons = 0 Then Call rism()
        End If
    End Sub

    ''' <summary>
    ''' Same cleaning and call chain as Text14_TextChanged, applied to Text140.
    ''' </summary>
    Private Sub Text140_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text140.TextChanged
        If IsInitializing Then
            Dim kz As Short
            Dim stroka As String
            stroka = Text140.Text


            kz = InStr(1, stroka, ",")
            If kz > 0 Then
                stroka = Microsoft.VisualBasic.Left(stroka, kz - 1) & "." & Microsoft.VisualBasic.Right(stroka, Len(stroka) - kz)
                Text140.Text = stroka
            End If

            kz = InStr(1, stroka, "-")
            If kz > 0 Then
                stroka = Microsoft.VisualBasic.Right(stroka, Len(stroka) - 1)
                Text140.Text = stroka
            End If

            If iris1uu = 1 Then Exit Sub
            Call zapomq()
            Call ris1()
            Call risq()
            Call ch3jk()
            If ikons = 0 Then Call rism()
        End If
    End Sub

    ''' <summary>
    ''' Same cleaning and call chain as Text14_TextChanged, applied to Text160.
    ''' </summary>
    Private Sub Text160_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text160.TextChanged
        If IsInitializing Then
            Dim kz As Short
            Dim stroka As String
            stroka = Text160.Text


            kz = InStr(1, stroka, ",")
            If kz > 0 Then
                stroka = Microsoft.VisualBasic.Left(stroka, kz - 1) & "." & Microsoft.VisualBasic.Right(stroka, Len(stroka) - kz)
                Text160.Text = stroka
            End If

            kz = InStr(1, stroka, "-")
            If kz > 0 Then
                stroka = Microsoft.VisualBasic.Right(stroka, Len(stroka) - 1)
                Text160.Text = stroka
            End If

            If iris1uu = 1 Then Exit Sub
            Call zapomq()
            Call ris1()
            Call risq()
            Call ch3jk()
            If ikons = 0 Then Call rism()
        End If
    End Sub

    ''' <summary>
    ''' Rounding happens only when the text holds a comma. Val always reads "." as the decimal
    ''' point. Format may write the culture's separator, so the comma is replaced a second time. For
    ''' example, "2,35" becomes "2.35", which formats with "0.#" to "2.4". The rewritten text has no
    ''' comma, so the TextChanged this causes does nothing further.
    ''' </summary>
    Private Sub Text20_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text20.TextChanged
        If IsInitializing Then
            Dim kz As Short
            ss = Text20.Text
            kz = InStr(1, ss, ",")
            If kz > 0 Then
                ss = Microsoft.VisualBasic.Left(ss, kz - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - kz)
                ss = Format(Val(ss), "0.#")
                kz = InStr(1, ss, ",")
                If kz > 0 Then ss = Microsoft.VisualBasic.Left(ss, kz - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - kz)
                Text20.Text = ss
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Text20, but "0.0" always keeps one decimal, so "7," becomes "7." and then
    ''' "7.0".
    ''' </summary>
    Private Sub Text21_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text21.TextChanged
        If IsInitializing Then
            Dim kz As Short
            ss = Text21.Text
            kz = InStr(1, ss, ",")
            If kz > 0 Then
                ss = Microsoft.VisualBasic.Left(ss, kz - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - kz)
                ss = Format(Val(ss), "0.0")
                kz = InStr(1, ss, ",")
                If kz > 0 Then ss = Microsoft.VisualBasic.Left(ss, kz - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - kz)
                Text21.Text = ss
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Text21: one fixed decimal, written back only when a comma was typed.
    ''' </summary>
    Private Sub Text22_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text22.TextChanged
        If IsInitializing Then
            Dim kz As Short
            ss = Text22.Text
            kz = InStr(1, ss, ",")
            If kz > 0 Then
                ss = Microsoft.VisualBasic.Left(ss, kz - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - kz)
                ss = Format(Val(ss), "0.0")
                kz = InStr(1, ss, ",")
                If kz > 0 Then ss = Microsoft.VisualBasic.Left(ss, kz - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - kz)
                Text22.Text = ss
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only element 0 of the Text26 array acts on a click, and it forwards the click to
    ''' hrthdcd_Click.
    ''' </summary>
    Private Sub Text26_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text26.Click
        Dim Index As Short = Text26.GetIndex(eventSender)
        If Index = 0 Then hrthdcd_Click(hrthdcd, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' One-shot timer. tmrtmr 1 or 2 picks the source copied into qmtrans_tt. Any other value
    ''' leaves qmtrans_tt as it is but still takes the Else path.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If tmrtmr = 1 Then qmtrans_tt = qmtrans_tm
        If tmrtmr = 2 Then qmtrans_tt = qmtrans_tq


        If tmrtmr = 1 Then
            Call ch3jk()
            ' The form is enabled again before drawing. In this branch, ikons chooses rism or
            ' risq.
            If Me.Enabled = False Then Me.Enabled = True
            If ikons = 0 Then
                Call rism()
            Else
                Call risq()
            End If
            Call rist()
        Else
            If Me.Enabled = False Then Me.Enabled = True
            Call risq()
            Call rist()
        End If
    End Sub

    Private Sub Timer10_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer10.Tick
        ' Countdown: each tick with dott not 0 updates the label and decrements dott. With dott =
        ' 3 the label shows three dashes and Str(3), which is " 3", and the next ticks show 2, 1,
        ' and then the unlock branch runs.
        If dott = 0 Then
            Timer10.Enabled = False
            kl.Text = "Ключ"
            Frame1.Enabled = True

            Frame2.Enabled = True
            Frame3.Enabled = True
            Frame8(1).Enabled = True

            Frame5.Enabled = True
            Frame7.Enabled = True

            ' Reveals the menus and buttons that stay unavailable while the countdown runs.
            mnuplt.Visible = True
            mnufile.Visible = True
            mnbe.Visible = True
            mntre.Visible = True
            mn_progib1.Visible = True
            frgr.Visible = True
            dop.Visible = True
            poper.Visible = True
            dsf.Visible = True
            mnuspravka1.Visible = True

            cmdrasch(0).Visible = True

            SB1.Enabled = True

            Command9(1).Enabled = True
            Command9(4).Enabled = True
            Command9(9).Enabled = True
            Command9(0).Enabled = True


            Toolbar4.Enabled = True
            Command7.Enabled = True

            Frame1.Enabled = True

            ' kl.Visible picks which of two mutex names is created and which text goes into
            ' Text28. The mutex is created only when the command line is empty.
            If kl.Visible = True Then
                Text28.Text = "ok!"
                If Command() = "" Then mutexvalue = CreateMutex(0, 1, "ZENMETRO-TALDELIX_ok!")
            Else
                Text28.Text = "ok"
                If Command() = "" Then mutexvalue = CreateMutex(0, 1, "ZENMETRO-TALDELIX_ok")
            End If

            If b_licenz_napomin1 = True Then
                ' DateDiff counts days from now to d_licenz_napomin. A result of 0 or more means
                ' the date is today or later and gives a reminder, but only when b_licenz_napomin
                ' is set. A past date shows the expiry message, shows kl and starts Timer3.
                If DateDiff(DateInterval.Day, Now, d_licenz_napomin) >= 0 Then
                    If b_licenz_napomin = True Then MsgBox("Внимание! Действие лицензии заканчивается " & d_licenz_napomin.ToString("d"), MsgBoxStyle.Information, "Лицензия")
                Else
                    MsgBox("Внимание! Действие лицензии закончилось.", MsgBoxStyle.Information, "Лицензия")
                    kl.Visible = True

                    Timer3.Enabled = True ' разрешение таймера проверки
                End If
            End If

            ' The status message is cleared after showing so that a later unlock does not show it
            ' again.
            If s_status <> "" Then
                MsgBox(s_status, MsgBoxStyle.Information, "Обновление")
                s_status = ""
            End If

            ' Show followed at once by Hide leaves Form5 created but not on screen.
            Form5.Show()
            Form5.Hide()

            Me.Focus()
        Else
            kl.Text = "Ключ...(ожидайте" & New String("-"c, CInt(dott)) & ">" & Str(dott) & ")"
            dott = dott - 1
        End If


    End Sub

    ''' <summary>
    ''' One-shot timer that only starts Timer12(0). The error handler ends the sub silently if that
    ''' fails.
    ''' </summary>
    Private Sub Timer11_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer11.Tick
        Timer11.Enabled = False
5:  On Error GoTo L0

        Timer12(0).Enabled = True
        Exit Sub
L0:
    End Sub

    Private Sub Timer12_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer12.Tick
        Dim Index As Short = Timer12.GetIndex(eventSender)



        ' Element 1 runs tmr8 only if it is still enabled, and it disables itself first so tmr8
        ' runs once per start.
        If Index = 1 And Timer12(1).Enabled = True Then
            Timer12(1).Enabled = False
            Call tmr8()
        ElseIf Index = 0 Then
            Timer12(0).Enabled = False

            ' Shutdown path: sys9 takes sys8's value before the forms close.
            sys9 = sys8

            Form2.Close()
            Form3.Close()
            Fm4.Close()
            F4.Close()
            bdan.Close()
            Form4.Close()

            ' f_otv, prodav, formt and formq each get "end" written into a text box before Close
            ' is called.
            f_otv.Text5.Text = "end"
            f_otv.Close()

            prodav.Text4.Text = "end"
            prodav.Close()
            poppod.Close()

            formt.Text4.Text = "end"
            formt.Close()


            formq.Text14.Text = "end"
            formq.Close()

            kifa.Close()
            Form5.Close()
            keyhttp.Close()

            End
        ElseIf Index = 2 Then

            Timer12(2).Enabled = False
            ' Element 2 is a one-shot that runs Text1_TextChanged again for element 2 of the Text1
            ' array.
            Call Text1_TextChanged(Text1.Item(2), New System.EventArgs())
        End If
    End Sub

    Private Sub tmr8() ' обновление сереного ключа
        Dim ff As Short
        Dim strtmp As String

        ' s11sys keeps its first two and last two digits, and the digits between them are
        ' reversed. With dsys = 0 the value is "345963". The loop runs ff = 4, 3 and appends "9"
        ' then "5" to "34", giving "3495". Adding "63" gives "349563".
        s11sys = Format(dsys * 2 + 345763# + 200, "0")
        strtmp = Microsoft.VisualBasic.Left(s11sys, 2)
        For ff = Len(s11sys) - 2 To 3 Step -1
            strtmp = strtmp & Mid(s11sys, ff, 1)
        Next ff
        s11sys = strtmp & Microsoft.VisualBasic.Right(s11sys, 2)

        ' s11sys1 is set to "1" only after s11sys has been rebuilt.
        s11sys1 = "1"
    End Sub
	
End Class
End Namespace
