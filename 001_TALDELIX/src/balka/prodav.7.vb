' Drives the input side of a punching-shear check form. Radio buttons switch the scheme picture
' and which support and moment fields are shown, and the text handlers turn decimal commas into
' periods and mark changed input through icontr. P1's click toggles an enlarged scheme view, which
' is refused while icontr is 1. chkr1 compares an opening defined on f_otv with the punching
' contour and sets kerri when they overlap. TextBox1 is a text channel: a pipe-delimited string is
' parsed into the fields, the calculation runs through cmdrasch_Click, and the reply goes back
' into TextBox1 and a temp file.
Namespace balka
Partial Friend Class prodav
    Inherits System.Windows.Forms.Form
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Option1_2 As System.Windows.Forms.RadioButton
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents _Text1_24 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_23 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_22 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_0 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_1 As System.Windows.Forms.TextBox
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    Public WithEvents Frame9 As System.Windows.Forms.GroupBox
    Public WithEvents Frame10 As System.Windows.Forms.GroupBox
    Public WithEvents _Text1_2 As System.Windows.Forms.TextBox
    Public WithEvents Frame11 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Cleared just before TextBox1_TextChanged runs the calculation; if it is True afterwards, the
    ''' reply is "0|0|!" instead of the Text2 values.
    ''' </summary>
    Dim b_ng As Boolean
    ''' <summary>
    ''' Re-entrancy flag for TextBox1_TextChanged. It stays 1 while the handler runs, so writing the
    ''' reply into TextBox1 does not start parsing again, and it is reset on the normal,
    ''' save-failure and error exits.
    ''' </summary>
    Dim i_bizi As Short
    ''' <summary>
    ''' Chooses which form is activated when this one closes; it is reset to False after pole is
    ''' activated.
    ''' </summary>
    Private b_timer As Boolean


    ''' <summary>
    ''' Acts only for the button becoming checked, not the one being unchecked.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = Option1.GetIndex(eventSender)
        If eventSender.Checked Then

            On Error GoTo L2
            ' Set before any picture is loaded, so a scheme switch counts as changed input even if
            ' the image load then fails.
            icontr = 1
            If Index = 0 Then
                ' For scheme 0, Check5 picks between two pictures. When it is checked, the second
                ' support size Text1(24) and its label are hidden and Label3(19) is relabelled D,
                ' matching the circular contour that chkr1 uses for Check5.
                If Check5.CheckState = CheckState.Unchecked Then
                    Image1.Image = System.Drawing.Image.FromFile(sdir_ & "prod1.jpg")
                    Label3(19).Text = "Опора А,м :"
                    Label3(20).Visible = True
                    Text1(24).Visible = True
                Else
                    Text1(24).Visible = False
                    Label3(20).Visible = False
                    Label3(19).Text = "Опора D,м :"
                    Image1.Image = System.Drawing.Image.FromFile(sdir_ & "prod1_1.jpg")
                End If
                Label3(0).Visible = False
                Label3(1).Visible = False
                Text1(0).Visible = False
                Command1.Visible = False
                Text1(1).Visible = False
                Command2.Visible = False
                ' The hidden moment fields are zeroed so that old values do not reach the
                ' calculation.
                Text1(0).Text = "0"
                Text1(1).Text = "0"


                Check5.Visible = True

            End If
            If Index = 1 Then
                ' Schemes 1 and 2 force Check5 and Check6 off and hide Check5, so the Check5
                ' option exists only for scheme 0.
                Check6.CheckState = CheckState.Unchecked
                Check5.CheckState = CheckState.Unchecked

                Label3(19).Text = "Опора А,м :"
                Label3(20).Visible = True
                Text1(24).Visible = True

                Check5.Visible = False

                Image1.Image = System.Drawing.Image.FromFile(sdir_ & "prod2.jpg")
                Label3(0).Visible = True
                Label3(1).Visible = False
                Text1(0).Visible = True
                Command1.Visible = True
                Text1(1).Visible = False
                Command2.Visible = False
                ' Only the second moment field is zeroed here, because Text1(0) stays visible for
                ' scheme 1.
                Text1(1).Text = "0"
                ' Each branch swaps Command1's caption for another of three: "< Ma >" becomes "
                ' Ma >", "  Ma >" becomes "< Ma  ", and "< Ma  " becomes "< Ma >". It then calls
                ' Command1_Click. A caption matching none of the three is left alone and no call
                ' is made.
                If Command1.Text = "< Направление Ma >" Then
                    Command1.Text = "  Направление Ma >" : Command1_Click(Command1, New System.EventArgs())
                ElseIf Command1.Text = "  Направление Ma >" Then
                    Command1.Text = "< Направление Ma  " : Command1_Click(Command1, New System.EventArgs())
                ElseIf Command1.Text = "< Направление Ma  " Then
                    Command1.Text = "< Направление Ma >" : Command1_Click(Command1, New System.EventArgs())
                End If

            End If
            If Index = 2 Then
                Check6.CheckState = CheckState.Unchecked
                Check5.CheckState = CheckState.Unchecked

                Label3(19).Text = "Опора А,м :"
                Label3(20).Visible = True
                Text1(24).Visible = True

                Check5.Visible = False
                Image1.Image = System.Drawing.Image.FromFile(sdir_ & "prod3.jpg")
                ' Scheme 2 shows both moment fields and both direction buttons, and it keeps the
                ' current value of Text1(1).
                Label3(0).Visible = True
                Label3(1).Visible = True
                Text1(0).Visible = True
                Command1.Visible = True
                Text1(1).Visible = True
                Command2.Visible = True
                If Command1.Text = "< Направление Ma >" Then
                    Command1.Text = "  Направление Ma >" : Command1_Click(Command1, New System.EventArgs())
                ElseIf Command1.Text = "  Направление Ma >" Then
                    Command1.Text = "< Направление Ma  " : Command1_Click(Command1, New System.EventArgs())
                ElseIf Command1.Text = "< Направление Ma  " Then
                    Command1.Text = "< Направление Ma >" : Command1_Click(Command1, New System.EventArgs())
                End If

            End If

            On Error GoTo 0
            Exit Sub
' Reached on any error in the branch, typically a missing jpg under sdir_. Controls changed before
' the failing line keep their new state.
L2:
            MsgBox("Ошибка загрузки изображения схемы - в папке программы отсутствуют рабочие файлы.", MsgBoxStyle.Critical, "Ошибка")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Toggles between the normal layout, where Frame3 is visible, and an enlarged scheme in which
    ''' Frame8 fills Frame2 and the input frames are hidden. ris_s redraws after each resize.
    ''' </summary>
    Private Sub P1_Click_(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P1.Click
        If Frame3.Visible Then

            ' Check2 is cleared before the icontr test, so it ends up unchecked even when
            ' enlargement is refused.
            Check2.CheckState = CheckState.Unchecked
            ' icontr = 1 means the inputs changed since the last calculation, so enlargement waits
            ' for a recalculation.
            If icontr = 1 Then
                MsgBox("Внесены изменения в исходные данные. Для просмотра схемы с увеличением сделайте расчет.", MsgBoxStyle.Exclamation, "Схема")
                Exit Sub
            End If
            Check2.Visible = False
            Frame3.Visible = False


            Frame9.Visible = False
            Frame10.Visible = False
            Frame11.Visible = False

            Command3.Visible = True

            Frame12.Visible = False

            Frame6.Visible = False
            Frame5.Visible = False
            Frame4.Visible = False
            Frame1.Visible = False


            cmdrasch(1).Visible = False
            ' Frame8 is inset inside Frame2, and P1 inside Frame8. For example, a Frame2 width of
            ' 600 gives Frame8 575 and P1 545.
            Frame8.Top = Frame2.Top + 18
            Frame8.Left = Frame2.Left + 5
            Frame8.Width = Frame2.Width - 25
            Frame8.Height = Frame2.Height - 36
            P1.Width = Frame8.Width - 30
            P1.Height = Frame8.Height - 45
            Command3.Left = 10
            Command3.Top = 50
            ' These are reset to 0 before each enlarged redraw.
            il = 0
            il1 = 0
            il2 = 0
            ' With ipv = 1, scheme 2 and Check3 checked, the enlarged picture is drawn with Check3
            ' briefly off and then restored. If iprodt1 was 1, it is cleared and the user is told
            ' that the original scheme is shown.
            If ipv = 1 And Option1(2).Checked And Check3.CheckState = CheckState.Checked Then
                Check3.CheckState = CheckState.Unchecked
                ris_s()
                Check3.CheckState = CheckState.Checked
                If iprodt1 = 1 Then iprodt1 = 0 : MsgBox("Отображена исходная схема.", MsgBoxStyle.Information, "Схема")
            Else
                ris_s()
            End If
        Else



            Check2.Visible = True
            Frame3.Visible = True


            Frame9.Visible = True
            Frame10.Visible = True
            Frame11.Visible = True

            Command3.Visible = False

            Frame12.Visible = True

            Frame6.Visible = True
            Frame5.Visible = True
            Frame4.Visible = True
            Frame1.Visible = True


            cmdrasch(1).Visible = True
            ' Restoring uses fixed sizes (a Frame8 height of 232 and P1 at 259 by 200), not the
            ' sizes from before enlargement.
            Frame8.Top = Frame9.Top
            Frame8.Left = Frame10.Left
            Frame8.Width = Frame10.Width
            Frame8.Height = 232
            P1.Width = 259
            P1.Height = 200
            ris_s()
        End If

    End Sub

    ''' <summary>
    ''' Replaces the first comma with a period: for "2,5", i = 2, Left gives "2" and Right(s, 1)
    ''' gives "5", so the result is "2.5". Assigning Text raises TextChanged again, so any further
    ''' commas are handled by the nested call.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim Index As Short = Text1.GetIndex(eventSender)
        Dim s As String
        Dim i As Integer
        s = Text1(Index).Text
        i = InStr(1, s, ",", CompareMethod.Text)
        If i > 0 Then
            s = Strings.Left(s, i - 1) & "." & Strings.Right(s, Len(s) - i)
            Text1(Index).Text = s
            ' The caret is moved to the end because replacing Text resets it.
            Text1(Index).SelectionStart = Len(Text1(Index).Text)
            Text1(Index).SelectionLength = 0 '>>>>>>Блокировка выделения
        End If
        ' Edits made while icalu_ is 2 do not count as changed input.
        If icalu_ <> 2 Then icontr = 1

    End Sub

    ''' <summary>
    ''' Same comma replacement as Text1, without the caret handling and without touching icontr.
    ''' </summary>
    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim s As String
        Dim i As Integer
        s = Text2.Text
        i = InStr(1, s, ",", CompareMethod.Text)
        If i > 0 Then
            s = Strings.Left(s, i - 1) & "." & Strings.Right(s, Len(s) - i)
            Text2.Text = s
        End If
    End Sub

    Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim s As String
        Dim i As Integer
        s = Text3.Text
        i = InStr(1, s, ",", CompareMethod.Text)
        If i > 0 Then
            s = Strings.Left(s, i - 1) & "." & Strings.Right(s, Len(s) - i)
            Text3.Text = s
        End If
    End Sub

    Private Sub Text8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim s As String
        Dim i As Integer
        s = Text8.Text
        i = InStr(1, s, ",", CompareMethod.Text)
        If i > 0 Then
            s = Strings.Left(s, i - 1) & "." & Strings.Right(s, Len(s) - i)
            Text8.Text = s
        End If

    End Sub

    Private Sub Text27_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim s As String
        Dim i As Integer
        s = Text27.Text
        i = InStr(1, s, ",", CompareMethod.Text)
        If i > 0 Then
            s = Strings.Left(s, i - 1) & "." & Strings.Right(s, Len(s) - i)
            Text27.Text = s
        End If
        s = Text27.Text
        ' Removes a minus sign, so "-1.5" becomes "1.5". The nested TextChanged removes any more,
        ' so the field keeps only a non-negative value.
        i = InStr(1, s, "-", CompareMethod.Text)
        If i > 0 Then s = Strings.Left(s, i - 1) & "" & Strings.Right(s, Len(s) - i) : Text27.Text = s
    End Sub

    Private Sub Text28_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim s As String
        Dim i As Integer
        s = Text28.Text
        i = InStr(1, s, ",", CompareMethod.Text)
        If i > 0 Then
            s = Strings.Left(s, i - 1) & "." & Strings.Right(s, Len(s) - i)
            Text28.Text = s
        End If
        ' Val is read after the comma replacement. A positive moment while Check6 (cross
        ' reinforcement) is checked gets a message and Check6 cleared.
        If Val(Text28.Text) > 0 And Check6.CheckState = CheckState.Checked Then MsgBox("Расчет при крестообразном армировании при наличии моментов не реализован.", MsgBoxStyle.Exclamation, "Расчет") : Check6.CheckState = CheckState.Unchecked
        s = Text28.Text
        i = InStr(1, s, "-", CompareMethod.Text)
        If i > 0 Then s = Strings.Left(s, i - 1) & "" & Strings.Right(s, Len(s) - i) : Text28.Text = s
    End Sub

    Private Sub Text29_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim s As String
        Dim i As Integer
        s = Text29.Text
        i = InStr(1, s, ",", CompareMethod.Text)
        If i > 0 Then
            s = Strings.Left(s, i - 1) & "." & Strings.Right(s, Len(s) - i)
            Text29.Text = s
        End If
        If Val(Text29.Text) > 0 And Check6.CheckState = CheckState.Checked Then MsgBox("Расчет при крестообразном армировании при наличии моментов не реализован.", MsgBoxStyle.Exclamation, "Расчет") : Check6.CheckState = CheckState.Unchecked
        s = Text29.Text
        i = InStr(1, s, "-", CompareMethod.Text)
        If i > 0 Then s = Strings.Left(s, i - 1) & "" & Strings.Right(s, Len(s) - i) : Text29.Text = s
    End Sub
    ''' <summary>
    ''' Runs only when f_otv.Check1 is checked. Sizes from this form are multiplied by 1000 to match
    ''' f_otv's values. This routine only ever sets kerri to 1 and never clears it.
    ''' </summary>
    Private Sub chkr1()
        If f_otv.Check1.CheckState = CheckState.Checked Then
            Dim rx1 As Integer
            Dim ry1 As Integer
            If Check5.CheckState = CheckState.Unchecked Then
                ' Gap along one axis between the opening's edge and the contour: |centre| minus
                ' half of Text1(23) and Text1(22) (×1000) minus half the opening width. For
                ' example, 500 − 200 − 100 − 150 = 50 with Text1(23) = 0.4, Text1(22) = 0.2 and
                ' width 300. Assigning to Integer rounds.
                rx1 = Math.Abs(Val(f_otv.Text1.Text)) - Val(Text1(23).Text) * 1000 / 2 - Val(Text1(22).Text) * 1000 / 2 - Val(f_otv.Text3.Text) / 2
                ry1 = Math.Abs(Val(f_otv.Text2.Text)) - Val(Text1(24).Text) * 1000 / 2 - Val(Text1(22).Text) * 1000 / 2 - Val(f_otv.Text4.Text) / 2
                ' When icalu_ is 2, the message concerns the contour beyond the reinforced area,
                ' and Text8 is emptied and recoloured.
                If icalu_ = 2 Then
                    ' An overlap is reported only when the gaps on both axes are negative.
                    If rx1 < 0 And ry1 < 0 Then
                        MsgBox("Заданное отверстие совпадает или находится внутри контура продавливания за областью армирования. Проверка на продавливание за контуром армирования не будет произведена.", MsgBoxStyle.Exclamation, "Расчет")
                        Text8.Text = "" : Text8.BackColor = System.Drawing.ColorTranslator.FromOle(14737632) : kerri = 1
                    End If
                Else
                    If rx1 < 0 And ry1 < 0 Then MsgBox("Заданное отверстие совпадает или находится внутри контура продавливания.", MsgBoxStyle.Exclamation, "Расчет") : kerri = 1
                End If
            Else
                ' With Check5 checked, the contour is a circle of radius Text1(23)/2 +
                ' Text1(22)/2. It is compared with the distance from the axis to the nearest
                ' point of the opening.
                rx1 = Math.Abs(Val(f_otv.Text1.Text)) - Val(f_otv.Text3.Text) / 2
                ry1 = Math.Abs(Val(f_otv.Text2.Text)) - Val(f_otv.Text4.Text) / 2
                ' Clamping gives a distance of 0 on an axis the opening straddles. Example: x 300
                ' and width 200 give 200; y 0 and height 100 give −50, clamped to 0. The distance
                ' 200 is less than 200 + 100 = 300 for Text1(23) = 0.4 and Text1(22) = 0.2, so an
                ' overlap is reported.
                If rx1 < 0 Then rx1 = 0
                If ry1 < 0 Then ry1 = 0
                If icalu_ = 2 Then
                    If Math.Sqrt(Math.Abs(rx1) ^ 2 + Math.Abs(ry1) ^ 2) < Val(Text1(23).Text) / 2 * 1000 + Val(Text1(22).Text) * 1000 / 2 Then
                        MsgBox("Заданное отверстие совпадает или находится внутри контура продавливания за областью армирования. Проверка на продавливание за контуром армирования не будет произведена.", MsgBoxStyle.Exclamation, "Расчет")
                        Text8.Text = "" : Text8.BackColor = System.Drawing.ColorTranslator.FromOle(14737632) : kerri = 1
                    End If
                Else
                    If Math.Sqrt(Math.Abs(rx1) ^ 2 + Math.Abs(ry1) ^ 2) < Val(Text1(23).Text) / 2 * 1000 + Val(Text1(22).Text) * 1000 / 2 Then
                        MsgBox("Заданное отверстие совпадает или находится внутри контура продавливания.", MsgBoxStyle.Exclamation, "Расчет")
                        kerri = 1
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub prodav_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' Under the ndm_sys assembly, none of the steps below run and closing proceeds.
        If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then Exit Sub

        Dim s1 As String
        If Command1.Visible = True Then
            s1 = "1"
        Else
            s1 = "0"
        End If
        Dim s2 As String
        If Command2.Visible = True Then
            s2 = "1"
        Else
            s2 = "0"
        End If
        ' Stores the visibility of Command1 and Command2 as two digits, for example "10" when only
        ' Command1 is visible.
        Text5.Text = s1 & s2
        If Not b_timer Then
            balka.Enabled = True
            balka.Activate()
        Else
            pole.Activate()
            b_timer = False
        End If
        Me.Visible = False
        ' Closing is cancelled when Text4 is empty, which leaves the form loaded but hidden.
        If Text4.Text = "" Then e.Cancel = True
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If i_bizi = 1 Then Exit Sub
        i_bizi = 1
        On Error GoTo L3
        i_ndm = 1
        Dim c As Short
        Dim i As Short
        Dim n As Short
        Dim la As String
        Dim nmx As Single
        Dim nmy As Single
        Dim lal As String
        Dim inach As Short
        lal = TextBox1.Text
        ' A string ending in "!" is this handler's own reply and is not parsed.
        If LCase(Microsoft.VisualBasic.Right(lal, 1)) = "!" Then i_bizi = 0 : Exit Sub
        la = ""
        inach = 1
L9:
        ' n numbers the fields from -4. Each "|" ends a field, and any text after the last "|" is
        ' ignored.
        n = -4
        For c = inach To Len(lal)
            la = la + Mid(lal, c, 1)
            If Strings.Right(la, 1) = "|" Then
                la = Strings.Left(la, Len(la) - 1)
                i = InStr(1, la, ",", CompareMethod.Text)
                If i > 0 Then la = Strings.Left(la, i - 1) & "." & Strings.Right(la, Len(la) - i)
                Select Case n
                    Case -4
                        ' Lengths arrive 1000 times larger than shown, so "400" becomes "0.4" and
                        ' "1250" becomes "1.25".
                        Me._Text1_23.Text = Format(Val(la) / 1000, "0.0##")
                    Case -3
                        Me._Text1_24.Text = Format(Val(la) / 1000, "0.0##")
                    Case -2
                        ' A value of 2 selects Option1_1 and 3 selects Option1_2; any other value
                        ' leaves the options unchanged.
                        If Val(la) = 2 Then Me._Option1_1.Checked = True
                        If Val(la) = 3 Then Me._Option1_2.Checked = True
                    Case -1
                        Me._Text1_0.Text = Format(Val(la) / 1000, "0.0##")
                    Case 0
                        Me._Text1_1.Text = Format(Val(la) / 1000, "0.0##")
                    Case 1
                        Me._Text1_22.Text = Format(Val(la) / 1000, "0.0##")
                    Case 2
                        Me._Text1_2.Text = Format(Val(la), "0.0##")
                    Case 3
                        Me.Text27.Text = Format(Val(la) / 1000, "0.0##")
                    Case 4
                        Me.Text28.Text = Format(Val(la) / 100000, "0.0##")
                    Case 5
                        Me.Text29.Text = Format(Val(la) / 100000, "0.0##")
                    Case 6
                        balka.Text1(5).Text = la
                    Case 7
                        balka.Text1(6).Text = la

                    Case 8
                        ' Leaves exactly item Val(la) checked when it is between 1 and 16, and
                        ' unchecks all items for 0 or any value outside that range. For "3", i = 3
                        ' is first unchecked and then checked. This reuses i.
                        For i = 1 To 16
                            If i < 5 Or Val(la) <> i Then balka.m(i).Checked = False
                            If Val(la) = 0 Then balka.m(i).Checked = False
                            If Val(la) = i Then balka.m(i).Checked = True
                        Next
                    Case 9
                        If la = "1" Then
                            Me.Check2.Checked = True
                        Else
                            Me.Check2.Checked = False
                        End If
                End Select
                la = ""
                n = n + 1
            End If
        Next
        inach = c
L10:
        inach = c + 1
        ' nkfn and nkfm are reset before the calculation.
        nkfn = 0 : nkfm = 0 : nmy = 0 : nmx = 0

        b_ng = False
        cmdrasch_Click(cmdrasch(1), New System.EventArgs())
        ' The reply repeats Text2 twice and ends in "!". Assigning it re-enters this handler,
        ' where i_bizi = 1 makes it exit at once.
        If b_ng = False Then TextBox1.Text = Text2.Text + "|" + Text2.Text + "|!"
        If b_ng Then TextBox1.Text = "0|0|!"

        ' The reply is also written to ndm_prod_xxx in stempdir_, replacing any earlier content.
        FileOpen(1, stempdir_ & "ndm_prod_xxx", OpenMode.Output)
        WriteLine(1, TextBox1.Text)
        FileClose(1)
        Form5.TextBox1.Text = "123"
        ' Errors while deleting the old report are skipped through Resume Next.
        On Error GoTo L1
        If Me.Check2.Checked Then Kill(stempdir_ & "prod_sys$$$.rtf")
        On Error GoTo L2
        If Me.Check2.Checked Then Me.R1.SaveFile(stempdir_ & "prod_sys$$$.rtf")
L8:
        i_bizi = 0
        On Error GoTo 0
        Exit Sub
L1:
        Resume Next
L2:
        MsgBox("Не могу сохранить файл отчета с расчетом prod_sys$$$.rtf.", MsgBoxStyle.Critical, "Расчет на продавливание")
        Resume L8
L3:
        ' The guard is cleared before the error is re-raised, so later messages in TextBox1 are
        ' still handled.
        i_bizi = 0
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub


    Private Sub _cmdrasch_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
End Namespace
