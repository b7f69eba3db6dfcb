' Menu handlers of the balka form. One handler builds a description of the machine from board,
' processor and drive identifiers, the processor name, OS, admin status and a domain-based tag. It
' shows that description and can write it to a .pkl file in an additive encoding. The other
' handlers prompt for numeric settings and keep each value at the start of a menu item caption,
' which is later read back with Val; Val stops at the first character it cannot parse. The input
' handlers share one pattern: turn a comma into a dot, parse, format, turn the locale separator
' back into a dot, then range-check. The bar-count handlers derive a spacing from a width, then
' call stat and, depending on iredd, zapoma.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Management

Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form


    Public Sub m_kl_ish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_kl_ish.Click

        Dim i11 As Short
        Dim ii, ii1, ii11 As Short
        Dim regkey1 As String = ("HARDWARE\DESCRIPTION\System\CentralProcessor")
        Dim iSubKeyCount As Integer = My.Computer.Registry.LocalMachine.OpenSubKey(regkey1, False).SubKeyCount
        Dim m1key As Object = My.Computer.Registry.LocalMachine.OpenSubKey("HARDWARE\\DESCRIPTION\\SYSTEM\\CentralProcessor\\0", False)
        Dim co11 As String
        Dim s11, FPROT As String
        Dim i4l, fff As Short
        Dim s2, s3, s4, s5 As String
        Dim s6 As String
        Dim letpz As String = "E"
        Dim dn As NetworkInformation = NetworkInformation.LocalComputer
        Dim net11 As String

        ' kl stays disabled from here until the wait loop below ends.
        kl.Enabled = False
        Randomize()
        ' Rnd is in [0,1), so for Len(sys3)=5 this gives a position from 1 to 5; the clamp on the
        ' next lines only guards the edge, and an empty sys3 forces both ii and i11 to 0.
        ii = Int(Len(sys3) * Rnd() + 1)
        If Len(sys3) = 0 Then ii = 0 : i11 = 0
        If ii > Len(sys3) Then ii = Len(sys3)
        If ii <> 0 Then
            i11 = ii
            ' i11 keeps the chosen position while ii is replaced by the character code at it; both
            ' end up in the key line.
            ii = Asc(Mid(sys3, ii, 1))
        End If

        sys9 = sys8

        ' If IsAdministrator raises an error, label 2 resumes at label 3, skipping the assignment
        ' below, so letpz keeps its initial "E".
        On Error GoTo 2
        b_admin = IsAdministrator()
        If Not b_admin Then
            letpz = "U"
        Else : letpz = "A"
        End If

        On Error GoTo 0
3:      s3 = ""
        s4 = "*"
        s5 = "*"
        s2 = "*"
        ' Drive serial and size, board and processor IDs are read only when the program runs from a
        ' drive-letter path, as in "C:\...". Otherwise s4, s5 and s2 stay "*".
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then fdrv = fso.GetDrive(fso.GetDriveName(VB.Left(My.Application.Info.DirectoryPath, 2)))
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then s3 = GetMotherBoardID() & GetProcessorID()
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then
            s4 = s3 : s3 = ""
            ' Keeps only printable ASCII 33 to 126, so spaces and control characters in the board
            ' and processor IDs are dropped before the result is wrapped in "|" marks.
            For i4l = 1 To Len(s4)
                If Asc(Mid(s4, i4l, 1)) >= 33 And Asc(Mid(s4, i4l, 1)) <= 126 Then s3 = s3 & Mid(s4, i4l, 1)
            Next i4l
            s4 = "|" & s3 & "|"
            ' Str puts a leading space before a non-negative number, so s5 and the default file
            ' name below start with a space.
            s5 = Str(fdrv.SerialNumber)
        End If
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then s2 = Str(fdrv.TotalSize)

        s11sys1 = ""
        ' Waits, pumping messages, until s11sys1 becomes non-empty; this method never sets it, so
        ' the loop ends only when something run from DoEvents does, and co11 then takes s11sys.
        Timer12.Item(1).Enabled = True
        Do While s11sys1 = ""
            System.Windows.Forms.Application.DoEvents()
        Loop

        kl.Enabled = True
        co11 = s11sys
        s3 = ""
        ' Each character is shifted up by its 1-based position, e.g. "B" (66)+1 gives "C" and "L"
        ' (76)+2 gives "N"; the result goes into the saved text only, not the message box.
        For i4l = 1 To Len("BL_4.4.10")
            s3 = s3 & Chr(Asc(Mid("BL_4.4.10", i4l, 1)) + i4l)
        Next i4l
        ' Reads the name of processor 0 from the registry; this text also serves as the cycling
        ' key for the file encoding below.
        lblValue.Text = m1key.GetValue("ProcessorNameString")
        net11 = dn.DomainName

        s6 = "Other"
        ' The listed variants mix look-alike Latin and Cyrillic letters; comparison is
        ' case-insensitive through LCase, and any other domain leaves s6 as "Other".
        If LCase(net11) = LCase("CO1Б") Or LCase(net11) = LCase("CO1B") Or LCase(net11) = LCase("CO1Б") Or LCase(net11) = LCase("СО1Б") Or LCase(net11) = LCase("СО1B") Or LCase(net11) = LCase("CO1B") Then s6 = "S"

        If LCase(net11) = LCase("СО1а") Or LCase(net11) = LCase("CO1a") Then s6 = "Z"

        ' s11 is the text written to file; it matches the message box text except for the extra
        ' "*code:" part. With a character code of 65, the shifted value shows as " 4631".
        s11 = "Key: BL_4.4.10" & "* " & co11 & "*" & Str(i11) & "*" & Str(ii + 4566) & "*code:" & s3 & vbCrLf & "MB+P: " & s4 & vbCrLf & _
              "HD(#): " & s5 & vbCrLf & "HD(s): " & s2 & vbCrLf & "HP: " & My.Application.Info.DirectoryPath & vbCrLf & _
              "pr: _" & lblValue.Text & "_" & vbCrLf & "OS: " & s_os & vbCrLf & "STATUS: " & letpz & vbCrLf & "NET: " & s6

        ii11 = MsgBox("Key: BL_4.4.10" & "* " & co11 & "*" & Str(i11) & "*" & Str(ii + 4566) & vbCrLf & _
                    "MB+P: " & s4 & vbCrLf & "HD(#): " & s5 & _
                      vbCrLf & "HD(s): " & s2 & vbCrLf & "HP: " & My.Application.Info.DirectoryPath & vbCrLf & _
                       "pr: _" & lblValue.Text & "_" & vbCrLf & "OS: " & s_os & _
                      vbCrLf & "STATUS: " & letpz & vbCrLf & "NET: " & s6, MsgBoxStyle.Information, "Ключ")

        ii11 = MsgBox("Сохранить параметры ключа в файл на диск ?", vbQuestion + vbYesNo, "Параметры ключа")

        On Error GoTo 1

        ' 6 is the Yes result of the Yes/No box; any other answer leaves without writing.
        If Not ii11 = 6 Then
            On Error GoTo 0
            Exit Sub
        End If

        getfileOpen.Title = "Cохранение файла"
        getfileSave.Title = "Cохранение файла"
        getfileOpen.Filter = "Фаилы (*.pkl)|*.pkl"
        getfileSave.Filter = "Фаилы (*.pkl)|*.pkl"
        getfileOpen.FileName = s5 & "_BL_4.4.10"
        getfileSave.FileName = s5 & "_BL_4.4.10"
        If getfileSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        getfileOpen.FileName = getfileSave.FileName
        FPROT = getfileOpen.FileName

        ' The comparison is case-sensitive, so "key.PKL" becomes "key.PKL.pkl".
        If VB.Right(FPROT, 4) <> ".pkl" Then FPROT = FPROT & ".pkl"

        ' File layout: s11 as a quoted line, the processor name, the sum of both lengths, then one
        ' number per character of s11.
        FileOpen(1, FPROT, OpenMode.Output)
        WriteLine(1, s11)
        WriteLine(1, lblValue.Text)
        WriteLine(1, Len(s11) + Len(lblValue.Text))

        ii1 = 1
        For fff = 1 To Len(s11)
            ' Each number is the character code of s11 plus the code of the processor-name
            ' character at ii1, e.g. 75+73 = 148; ii1 wraps to 1 past the name's end. An empty
            ' name makes Asc fail and sends control to label 1.
            WriteLine(1, Format(Asc(Mid(s11, fff, 1)) + Asc(Mid(lblValue.Text, ii1, 1)), "0"))
            ii1 = ii1 + 1
            If ii1 > Len(lblValue.Text) Then ii1 = 1
        Next fff

        FileClose(1)


        On Error GoTo 0
        Exit Sub
1:
        ' Any error after the Yes answer, from the dialog through the writes, ends here with a
        ' write-error message.
        MsgBox("Ошибка записи файла.", vbCritical, "Ошибка записи")
        On Error GoTo 0
2:
        Resume 3
    End Sub
    Public Sub kprklkf1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kprklkf1.Click
        Dim q4 As String
        Dim d1 As Short
        q4 = InputBox("Введите значение коэффициента приведения расчетных нагрузок к нормативным", "Трещины", , -1, -1)
        d1 = InStr(1, q4, ",", CompareMethod.Text)
        sys9 = sys8
        ' Val reads only "." as a decimal point, so "1,15" would parse as 1; the comma is swapped
        ' first.
        If d1 > 0 Then q4 = VB.Left(q4, d1 - 1) & "." & VB.Right(q4, Len(q4) - d1)
        q4 = Format(Val(q4), "0.0######")
        d1 = InStr(1, q4, ",", CompareMethod.Text)
        ' Format uses the locale separator, so a comma can return and is swapped again to keep the
        ' caption parseable by Val.
        If d1 > 0 Then q4 = VB.Left(q4, d1 - 1) & "." & VB.Right(q4, Len(q4) - d1)
        ' Val("") is 0, so an empty or cancelled input is also rejected by the < 1 test and the
        ' caption is left unchanged.
        If q4 = "" Or Val(q4) < 1 Then Exit Sub
        kprklkf1.Text = q4 & " - Коэффициент приведения расчетных нагрузок к нормативным"

        ' Values above 1.4 are kept but trigger a warning.
        If Val(kprklkf1.Text) > 1.4 Then MsgBox("Внимание! Вы задали очень большой коэффициент! Обычно он имеет значение от 1.1 до 1.4", vbExclamation, "Коэффициент")

    End Sub
    Public Sub kprklkf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kprklkf.Click
        Dim q4 As String
        Dim d1 As Short
        Dim index As Short = kprklkf.GetIndex(eventSender)

        If index = 2 Then

            ' Item 2 is a plain toggle; items 3 and 4 ask for a value instead.
            If kprklkf.Item(2).Checked = True Then
                kprklkf.Item(2).Checked = False
            ElseIf kprklkf.Item(2).Checked = False Then
                kprklkf.Item(2).Checked = True

            End If
        End If
        If index = 3 Then
            q4 = InputBox("Введите значение МАХ допустимой ширины непродолжительного раскрытия трещины, мм", "Трещины", , -1, -1)
            d1 = InStr(1, q4, ",", CompareMethod.Text)
            sys9 = sys8
            If d1 > 0 Then q4 = VB.Left(q4, d1 - 1) & "." & VB.Right(q4, Len(q4) - d1)
            ' "0.0#" rounds to two decimals, so 0.333 is stored as "0.33"; a zero or unparsable
            ' input leaves the caption unchanged.
            q4 = Format(Val(q4), "0.0#")
            d1 = InStr(1, q4, ",", CompareMethod.Text)
            If d1 > 0 Then q4 = VB.Left(q4, d1 - 1) & "." & VB.Right(q4, Len(q4) - d1)
            If q4 = "" Or Val(q4) = 0 Then Exit Sub
            kprklkf.Item(3).Text = q4 & " (мм) - Допустимая ширина непродолжительного раскрытия (неметал. арматура)"
        End If
        If index = 4 Then
            q4 = InputBox("Введите значение МАХ допустимой ширины продолжительного раскрытия трещины, мм", "Трещины", , -1, -1)
            d1 = InStr(1, q4, ",", CompareMethod.Text)
            sys9 = sys8
            If d1 > 0 Then q4 = VB.Left(q4, d1 - 1) & "." & VB.Right(q4, Len(q4) - d1)

            q4 = Format(Val(q4), "0.0#")
            d1 = InStr(1, q4, ",", CompareMethod.Text)
            If d1 > 0 Then q4 = VB.Left(q4, d1 - 1) & "." & VB.Right(q4, Len(q4) - d1)
            If q4 = "" Or Val(q4) = 0 Then Exit Sub
            kprklkf.Item(4).Text = q4 & " (мм) - Допустимая ширина продолжительного раскрытия (неметал. арматура)"
        End If

    End Sub
    Public Sub krst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles krst.Click

        Dim q1 As String
        Dim q4 As Double
        Dim q5 As Short
        Dim u1 As Single
        Dim d1 As Short
        Dim pds As Short
        ' When iredd is not 0 the count comes from siredd without a prompt.
        If iredd = 0 Then q1 = InputBox("Введите количество стержней, шт", "Количество нижних стержней", , -1, -1) Else q1 = siredd

        If q1 = "" Then Exit Sub
        d1 = InStr(1, q1, ",", CompareMethod.Text)
        If d1 > 0 Then q1 = VB.Left(q1, d1 - 1) & "." & VB.Right(q1, Len(q1) - d1)
        sys9 = sys8
        krst.Text = Format(Val(q1), "0") & " - Количество нижних стержней (0-произвольно)"
        ' A count of 0 sets the spacing to 0 and skips straight to stat.
        If Val(q1) = 0 Then shp.Text = "0 - Шаг нижней арматуры,мм (0-произвольно)" : GoTo 11
        ' The width u1 comes from Text1(1) times 1000 when the toolbar button is checked;
        ' otherwise from jb times 10 after dvut runs.
        If _Toolbar4_Button1.Checked = True Then u1 = Val(Text1.Item(1).Text) * 1000 Else dvut() : u1 = jb * 10
        If Val(q1) > 1 Then
            If _Toolbar4_Button1.Checked = True And (CheckBox1.Checked = True) Then
                ' With both options checked the width is simply divided by the bar count, with no
                ' edge allowance.
                q4 = (u1 / Val(q1))
                shp.Text = (Format(q4, "0") & " - Шаг нижней арматуры,мм (0-произвольно)")
                d1 = InStr(1, VB.Left(shp.Text, InStr(1, shp.Text, " ")), ",", CompareMethod.Text)
                If d1 > 0 Then shp.Text = VB.Left(shp.Text, d1 - 1) & "." & VB.Right(shp.Text, Len(shp.Text) - d1)

            Else
                ' Spacing spreads the width minus 20 times Text1(20) over n-1 gaps. Example:
                ' u1=1000, Text1(20)=3, n=5 gives 940/4+0.01 = 235.01, shown as "235".
                q4 = (u1 - 20 * Val(Text1.Item(20).Text)) / (Val(q1) - 1) + .01
                shp.Text = (Format(q4, "0") & " - Шаг нижней арматуры,мм (0-произвольно)")
                d1 = InStr(1, VB.Left(shp.Text, InStr(1, shp.Text, " ")), ",", CompareMethod.Text)
                If d1 > 0 Then shp.Text = VB.Left(shp.Text, d1 - 1) & "." & VB.Right(shp.Text, Len(shp.Text) - d1)
                ' pds recounts how many bars fit at the rounded spacing: (100-6)/235*10+1.01 =
                ' 5.01, Fix gives 5, which matches n, so the caption stays as is.
                pds = Val(Format(Fix((u1 / 10 - 2 * Val(Text1.Item(20).Text)) / Val(Format(q4, "0")) * 10 + 1.01), "0"))
                ' A single one-millimetre correction in either direction; the recount is not
                ' repeated.
                If pds < Val(q1) Then shp.Text = Format(q4 - 1, "0") & " - Шаг нижней арматуры,мм (0-произвольно)"
                If pds > Val(q1) Then shp.Text = Format(q4 + 1, "0") & " - Шаг нижней арматуры,мм (0-произвольно)"
            End If
        Else
            ' With one bar (or a negative count) the spacing is the whole width, converted to
            ' Short.
            q5 = u1
            shp.Text = Format(q5, "0") & " - Шаг нижней арматуры,мм (0-произвольно)"
        End If

        q1 = shp.Text
        d1 = InStr(1, q1, ",", CompareMethod.Text)
        If d1 > 0 Then q1 = VB.Left(q1, d1 - 1) & "." & VB.Right(q1, Len(q1) - d1)
11:     stat()

        ' Any iredd other than 1 saves through zapoma here, while kst3 saves only when iredd is
        ' exactly 0.
        If Not iredd = 1 Then zapoma()
    End Sub
    Public Sub ksst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ksst.Click
        Dim q1 As String
        Dim q4, q2 As Double
        Dim u1 As Single
        Dim ppp As Short
        Dim d1, pds As Short

        If iredd = 0 Then q1 = InputBox("Введите количество стержней, шт", "Количество верхних стержней", , -1, -1) Else q1 = siredd
        If q1 = "" Then Exit Sub
        d1 = InStr(1, q1, ",", CompareMethod.Text)
        If d1 > 0 Then q1 = VB.Left(q1, d1 - 1) & "." & VB.Right(q1, Len(q1) - d1)
        ksst.Text = Format(Val(q1), "0") & " - Количество верхних стержней (0-произвольно)"
        sys9 = sys8

        If Val(q1) = 0 Then shp1.Text = "0 - Шаг верхней арматуры,мм (0-произвольно)" : GoTo 12
        ' The top layer uses jb_ where the bottom layer uses jb.
        If _Toolbar4_Button1.Checked = True Then u1 = Val(Text1.Item(1).Text) * 1000 Else dvut() : u1 = jb_ * 10
        If Val(q1) > 1 Then
            If _Toolbar4_Button1.Checked = True And (CheckBox1.Checked = True) Then
                q4 = (u1 / Val(q1))
                shp1.Text = (Format(q4, "0") & " - Шаг верхней арматуры,мм (0-произвольно)")
                d1 = InStr(1, VB.Left(shp1.Text, InStr(1, shp1.Text, " ")), ",", CompareMethod.Text)
                If d1 > 0 Then shp1.Text = VB.Left(shp1.Text, d1 - 1) & "." & VB.Right(shp1.Text, Len(shp1.Text) - d1)

            Else
                ' The top layer uses Text1(25) as its edge term where the bottom layer uses
                ' Text1(20); otherwise the spacing and recount match krst_Click.
                q4 = (u1 - 20 * Val(Text1.Item(27 - 2).Text)) / (Val(q1) - 1) + .01
                shp1.Text = (Format(q4, "0") & " - Шаг верхней арматуры,мм (0-произвольно)")
                d1 = InStr(1, VB.Left(shp1.Text, InStr(1, shp1.Text, " ")), ",", CompareMethod.Text)
                If d1 > 0 Then shp1.Text = VB.Left(shp1.Text, d1 - 1) & "." & VB.Right(shp1.Text, Len(shp1.Text) - d1)

                pds = Val(Format(Fix((u1 / 10 - 2 * Val(Text1.Item(27 - 2).Text)) / Val(Format(q4, "0")) * 10 + 1.01), "0"))

                If pds < Val(q1) Then shp1.Text = Format(q4 - 1, "0") & " - Шаг верхней арматуры,мм (0-произвольно)"
                If pds > Val(q1) Then shp1.Text = Format(q4 + 1, "0") & " - Шаг верхней арматуры,мм (0-произвольно)"
            End If
        Else
            q2 = u1
            ppp = q2
            shp1.Text = (Format(ppp, "0") & " - Шаг верхней арматуры,мм (0-произвольно)")
        End If

        q1 = shp1.Text
        d1 = InStr(1, q1, ",", CompareMethod.Text)
        If d1 > 0 Then q1 = VB.Left(q1, d1 - 1) & "." & VB.Right(q1, Len(q1) - d1)
12:     stat()
        If Not iredd = 1 Then zapoma()
    End Sub
    Public Sub kst3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kst3.Click
        Dim q1 As String
        Dim d1 As Short
        If iredd = 0 Then
            q1 = InputBox("Задайте количество стержней, шт", "Хомуты", , -1, -1)
        Else : q1 = siredd
        End If
        If q1 = "" Then Exit Sub
        d1 = InStr(1, q1, ",", CompareMethod.Text)
        If d1 > 0 Then q1 = VB.Left(q1, d1 - 1) & "." & VB.Right(q1, Len(q1) - d1)
        sys9 = sys8
        ' Negative counts become positive through Math.Abs, and the rounded value is mirrored into
        ' Text1(21).
        kst3.Text = Format(Math.Abs(Val(q1)), "0") & " - Количество стержней (0-произвольно)"
        Text1.Item(21).Text = Format(Math.Abs(Val(q1)), "0")
        ' kst4 is only usable when the count is 0 and efrf is checked.
        If Val(kst3.Text) = 0 And efrf.Checked = True Then
            kst4.Enabled = True
        Else : kst4.Enabled = False
        End If
        stat()
        If iredd = 0 Then zapoma()
    End Sub
    Public Sub kst4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kst4.Click
        Dim q4 As String
        Dim d1 As Short
        q4 = InputBox("Задайте MAX допустимое количество стержней в сечении, шт. При включенном расчете на продольное армирование за допустимое МАХ количество стержней принимается минимальное из двух чисел (заданное значение и MIN количество продольных стержней в одном ряду ( для гнутых, увеличенное  в два раза)). При отключенном расчете на продольное армирование принимается заданное значение", "Хомуты", , -1, -1)
        If q4 = "" Then Exit Sub
        d1 = InStr(1, q4, ",", CompareMethod.Text)
        If d1 > 0 Then q4 = VB.Left(q4, d1 - 1) & "." & VB.Right(q4, Len(q4) - d1)
        kst4.Text = Format(Math.Abs(Val(q4)), "0") & " - MAX допустимое количество стержней (не менее 2шт.)"
        ' Values below 2, including 0 from unparsable input, are raised to 2.
        If Val(kst4.Text) < 2 Then
            sys9 = sys8
            kst4.Text = Format(2, "0") & " - MAX допустимое количество стержней (не менее 2шт.)"
        End If

    End Sub
    Public Sub ktre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ktre.Click
        Dim q1 As String
        Dim d1 As Short
        q1 = InputBox("Введите значение коэффициента запаса", "Продольная арматура", , -1, -1)
        If q1 = "" Then Exit Sub
        d1 = InStr(1, q1, ",", CompareMethod.Text)
        If d1 > 0 Then q1 = VB.Left(q1, d1 - 1) & "." & VB.Right(q1, Len(q1) - d1)
        sys9 = sys8
        ' Anything below 1, including unparsable text, becomes "1.0", so the coefficient never
        ' drops below 1.
        If Val(q1) < 1 Then q1 = "1.0"
        ' "0.0" keeps one decimal, e.g. 1.234 is shown as "1.2"; the comma swap afterwards works
        ' on the whole caption.
        ktre.Text = Format(Val(q1), "0.0") & " - Коэффиицент запаса для требуемой площади арматуры при подборе (>=1)"
        If Val(q1) = 0 Then ktre.Text = Format(1, "0.0") & " - Коэффиицент запаса для требуемой площади арматуры при подборе (>=1)"
        q1 = ktre.Text
        d1 = InStr(1, q1, ",", CompareMethod.Text)
        If d1 > 0 Then q1 = VB.Left(q1, d1 - 1) & "." & VB.Right(q1, Len(q1) - d1)
        ktre.Text = q1

    End Sub

End Class
End Namespace
