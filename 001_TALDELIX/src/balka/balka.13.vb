' Menu-click handlers for the balka form. One handler builds a key-request report from machine
' data, shows it, and can save it to a .pkl file along with a character-mixed copy. The other
' handlers prompt for numeric design inputs: the load reduction coefficient, crack-width limits,
' bar counts and a safety factor. Each value is stored as the leading number of a menu item's
' caption, so Val on that caption gives it back. Commas are turned into dots both before and after
' Format, so stored values keep a dot whatever the locale's decimal separator. The bar-count
' handlers also derive a bar pitch from the section width, then call stat and, depending on iredd,
' zapoma; a non-zero iredd also makes them take the value from siredd instead of prompting.
Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
    '-----------------------------------------------------------
    '-----------------------------------------------------------
    '-----------------------------------------------------------
    '-----------------------------------------------------------
    '-----------------------------------------------------------
    '-----------------------------------------------------------
    '-----------------------------------------------------------
    Public WithEvents kst3 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Enabled by kst3_Click only while the bar count in kst3 is zero and efrf is checked.
    ''' </summary>
    Public WithEvents kst4 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Only its Checked state is read here, as one of the two conditions for enabling kst4.
    ''' </summary>
    Public WithEvents efrf As System.Windows.Forms.ToolStripMenuItem
    '-----------------------------------------------------------------------------------------------------------
	Sub m_kl_ish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_kl_ish.Click
		Dim keyIndex As Short
		Dim processorCount As Integer
		Dim keyCode As Short
		Dim charIndex As Short
		Dim pos As Short
		Dim localComputer As NetworkInformation
        Dim processorKey As Object
        Dim versionCode, domainName, netType, hardwareId, diskSerial, diskSize, keyText, sysKey, userStatus, boardProcessor As String
        Dim s_SubKey As String = "HARDWARE\DESCRIPTION\System\CentralProcessor"
        ' Number of CPU subkeys in the registry; the value is not used further in this method.
        processorCount = My.Computer.Registry.LocalMachine.OpenSubKey(s_SubKey).SubKeyCount()
        processorKey = My.Computer.Registry.LocalMachine.OpenSubKey("HARDWARE\\DESCRIPTION\\SYSTEM\\CentralProcessor\\0", False)
        userStatus = "E"
        localComputer = NetworkInformation.LocalComputer
        kl.Enabled = False
        Randomize()
        keyCode = Int(Len(sys3) * Rnd() + 1)
		If Len(sys3) = 0 Then
			keyCode = 0
			keyIndex = keyCode
		End If
		If keyCode > Len(sys3) Then keyCode = Len(sys3)
		If keyCode <> 0 Then
			keyIndex = keyCode
			' keyIndex keeps the chosen position and keyCode becomes the character code found
			' there; both are embedded in the key line.
			keyCode = Asc(Mid(sys3, keyCode, 1))
		End If
        sys9 = sys8
        ' If IsAdministrator fails, control goes to canotloadkey, which sets b_admin True and
        ' resumes at endload with userStatus left as "E".
        On Error GoTo canotloadkey
        b_admin = IsAdministrator()
        If b_admin = False Then userStatus = "U" Else userStatus = "A"
        On Error GoTo 0
        endload:
        ' These "*" placeholders remain in the report when the program runs from a path without a
        ' drive letter, such as a UNC share.
        hardwareId = "" : boardProcessor = "*" : diskSerial = "*" : diskSize = "*"
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then fdrv = fso.GetDrive(fso.GetDriveName(Strings.Left(My.Application.Info.DirectoryPath, 2)))
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then hardwareId = GetMotherBoardID() + GetProcessorID()
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then
            boardProcessor = hardwareId : hardwareId = "" : Dim lenHardware As Short = Len(boardProcessor)
            For pos = 1 To lenHardware
                ' Keeps only printable ASCII from 33 to 126, so spaces and control characters
                ' returned by the ID queries are dropped.
                If Asc(Mid(boardProcessor, pos, 1)) >= 33 And Asc(Mid(boardProcessor, pos, 1)) <= 126 Then hardwareId = hardwareId + Mid(boardProcessor, pos, 1)
            Next pos
            boardProcessor = "|" + hardwareId + "|" : diskSerial = Str(fdrv.SerialNumber)
        End If
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then diskSize = Str(fdrv.TotalSize)
        ' Busy-waits, pumping messages, until s11sys1 is non-empty. Nothing in this method sets
        ' it, so it has to be set by a handler that runs during DoEvents after Timer12(1) is
        ' enabled.
        s11sys1 = "" : Timer12(1).Enabled = True : While s11sys1 = "" : System.Windows.Forms.Application.DoEvents() : End While
        ' versionCode shifts each character of the version string up by its 1-based position; for
        ' example, "B" at position 1 becomes "C".
        kl.Enabled = True : sysKey = s11sys : versionCode = "" : Dim lenVersion As Short = Len("BL_4.4.1") : For charIndex = 1 To lenVersion : versionCode = versionCode + Chr(Asc(Mid("BL_4.4.1", charIndex, 1)) + charIndex)
        Next charIndex : With processorKey : lblValue.Text = .GetValue("ProcessorNameString") : End With : domainName = localComputer.DomainName : netType = "Other" : If LCase(domainName) = LCase("CO1Б") Or LCase(domainName) = LCase("CO1B") Or LCase(domainName) = LCase("CO1Б") Or LCase(domainName) = LCase("СО1Б") Or LCase(domainName) = LCase("СО1B") Or LCase(domainName) = LCase("CO1B") Then netType = "S" 'dll или строки не разцеплять!!!
        ' netType is "S" or "Z" only for the domain spellings listed here; any other domain leaves
        ' "Other".
        If LCase(domainName) = LCase("СО1а") Or LCase(domainName) = LCase("CO1a") Then netType = "Z" 'dll или строки не разцеплять!!!
        ' The saved text matches the message box below except for the extra "*code:" part carrying
        ' versionCode.
        keyText = "Key: BL_4.4.1* " + sysKey + "*" + Str(keyIndex) + "*" + Str(keyCode + 4566) + "*code:" + versionCode + vbCrLf + "MB+P: " + boardProcessor + vbCrLf + "HD(#): " + diskSerial + vbCrLf + "HD(s): " + diskSize + vbCrLf + "HP: " + My.Application.Info.DirectoryPath + vbCrLf + "pr: _" + lblValue.Text + "_" + vbCrLf + "OS: " + s_os + vbCrLf + "STATUS: " + userStatus + vbCrLf + "NET: " + netType 'dll или строки не разцеплять!!!
        keyCode = MsgBox("Key: BL_4.4.1* " + sysKey + "*" + Str(keyIndex) + "*" + Str(keyCode + 4566) + vbCrLf + "MB+P: " + boardProcessor + vbCrLf + "HD(#): " + diskSerial + vbCrLf + "HD(s): " + diskSize + vbCrLf + "HP: " + My.Application.Info.DirectoryPath + vbCrLf + "pr: _" + lblValue.Text + "_" + vbCrLf + "OS: " + s_os + vbCrLf + "STATUS: " + userStatus + vbCrLf + "NET: " + netType, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Ключ") 'dll или строки не разцеплять!!!
        keyCode = MsgBox("Сохранить параметры ключа в файл на диск ?", vbQuestion + MsgBoxStyle.YesNo, "Параметры ключа")
        'Write key info to file
        '--------------------------------------------------------------------------------------------------------------------------------------------
        On Error GoTo WriteError
        If keyCode = vbYes Then

            'save file
            getfileOpen.Title = "Cохранение файла"
            getfileSave.Title = "Cохранение файла"
            getfileOpen.Filter = "Фаилы (*.pkl)|*.pkl"
            getfileSave.Filter = "Фаилы (*.pkl)|*.pkl"
            getfileOpen.FileName = diskSerial & "_" & "BL_4.4.1"
            getfileSave.FileName = diskSerial & "_" & "BL_4.4.1"
            ' Cancelling the save dialog ends the handler without writing anything.
            If getfileSave.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            getfileOpen.FileName = getfileSave.FileName
            'file open
            sf = getfileOpen.FileName
            FileOpen(1, sf, OpenMode.Output)
            ' WriteLine writes in VB's delimited form, so the strings appear quoted in the file.
            WriteLine(1, keyText)
            WriteLine(1, lblValue.Text)
            WriteLine(1, Len(keyText) + Len(lblValue.Text))
            ' Each output line is the sum of a keyText character code and a processor-name
            ' character code, cycling through the name. With keyText "Key" and name "AB", the
            ' lines are 75+65=140, 101+66=167 and 121+65=186. An empty name makes Asc fail, which
            ' sends control to WriteError.
            keyIndex = 1 : Dim lenKey As Short = Len(keyText) : For keyCode = 1 To lenKey : WriteLine(1, Format(Asc(Mid(keyText, keyCode, 1)) + Asc(Mid(lblValue.Text, keyIndex, 1)), "0")) : keyIndex = keyIndex + 1
                If keyIndex > Len(lblValue.Text) Then keyIndex = 1
            Next keyCode
            ' WriteError also catches failures in FileOpen and WriteLine; the file is not closed
            ' on that path.
            FileClose(1)
        End If
        On Error GoTo 0
        Exit Sub
WriteError: MsgBox("Ошибка записи файла.", MsgBoxStyle.Critical, "Ошибка записи") : Exit Sub
        '=========================================================================================================================================================================
canotloadkey: : b_admin = True : GoTo endload
    End Sub
'-------------------------------------------------------------------------------------------------------------------------------------
    Sub kprklkf1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kprklkf1.Click
        Dim commaPos As Short
        Dim aa As String
        aa = InputBox("Введите значение коэффициента приведения расчетных нагрузок к нормативным", "Трещины")
        commaPos = InStr(1, aa, ",", CompareMethod.Text)
        sys9 = sys8
        If commaPos > 0 Then aa = Strings.Left(aa, commaPos - 1) + "." + Strings.Right(aa, Len(aa) - commaPos)
        aa = Format(Val(aa), "0.0######")
        commaPos = InStr(1, aa, ",", CompareMethod.Text)
        If commaPos > 0 Then aa = Strings.Left(aa, commaPos - 1) + "." + Strings.Right(aa, Len(aa) - commaPos)
        ' Any value below 1 leaves the previous caption unchanged.
        If aa = "" Or Val(aa) < 1 Then Exit Sub
        kprklkf1.Text = aa + " - Коэффициент приведения расчетных нагрузок к нормативным"
        ' Val reads only the leading number of the caption, so this checks the value just stored.
        If Val(kprklkf1.Text) > 1.4 Then MsgBox("Внимание! Вы задали очень большой коэффициент! Обычно он имеет значение от 1.1 до 1.4", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Коэффициент")
    End Sub
    Sub kprklkf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kprklkf.Click
        Dim Index As Short = kprklkf.GetIndex(eventSender)
        Dim commaPos As Short
        Dim s As String
        ' Item 2 only toggles its check mark and returns, without a prompt.
        If Index = 2 Then If kprklkf(2).Checked Then kprklkf(2).Checked = False : Exit Sub Else If Not kprklkf(2).Checked Then kprklkf(2).Checked = True : Exit Sub
        If Index = 3 Then
            s = InputBox("Введите значение МАХ допустимой ширины непродолжительного раскрытия трещины, мм", "Трещины")
            commaPos = InStr(1, s, ",", CompareMethod.Text)
            sys9 = sys8
            If commaPos > 0 Then s = Strings.Left(s, commaPos - 1) + "." + Strings.Right(s, Len(s) - commaPos)
            s = Format(Val(s), "0.0#")
            commaPos = InStr(1, s, ",", CompareMethod.Text)
            If commaPos > 0 Then s = Strings.Left(s, commaPos - 1) + "." + Strings.Right(s, Len(s) - commaPos)
            ' Zero, empty or non-numeric input keeps the old limit.
            If s = "" Or Val(s) = 0 Then Exit Sub
            kprklkf(3).Text = s + " (мм) - Допустимая ширина непродолжительного раскрытия (неметал. арматура)"
        End If
        If Index = 4 Then
            s = InputBox("Введите значение МАХ допустимой ширины продолжительного раскрытия трещины, мм", "Трещины")
            commaPos = InStr(1, s, ",", CompareMethod.Text)
            sys9 = sys8
            If commaPos > 0 Then s = Strings.Left(s, commaPos - 1) + "." + Strings.Right(s, Len(s) - commaPos)
            s = Format(Val(s), "0.0#")
            commaPos = InStr(1, s, ",", CompareMethod.Text)
            If commaPos > 0 Then s = Strings.Left(s, commaPos - 1) + "." + Strings.Right(s, Len(s) - commaPos)
            ' Same rule for the long-term limit: zero or empty input is ignored.
            If s = "" Or Val(s) = 0 Then Exit Sub
            kprklkf(4).Text = s + " (мм) - Допустимая ширина продолжительного раскрытия (неметал. арматура)"
        End If
    End Sub
	'------------------------------------------------------------------------------------------------------------------
    Sub krst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles krst.Click
        Dim aa, bb As Short
        Dim shp2 As Single
        Dim nfl As Double
        Dim s As String
        ' A non-zero iredd replays the stored value siredd instead of asking the user.
        If iredd = 0 Then s = InputBox("Введите количество стержней, шт", "Количество нижних стержней") Else s = siredd
        If s = "" Then Exit Sub
        aa = InStr(1, s, ",", CompareMethod.Text) : If aa > 0 Then s = Strings.Left(s, aa - 1) + "." + Strings.Right(s, Len(s) - aa)
        sys9 = sys8
        krst.Text = Format(Val(s), "0") + " - Количество нижних стержней (0-произвольно)"
        ' A count of 0 means the pitch is free, so the pitch caption is set to 0 and the
        ' calculation is skipped.
        If Val(s) = 0 Then shp.Text = "0 - Шаг нижней арматуры,мм (0-произвольно)" : GoTo norasc2
        ' The width in the same units as the pitch comes either from Text1(1) × 1000 or from jb ×
        ' 10 after dvut has run.
        If _Toolbar4_Button1.Checked Then shp2 = Val(Text1(1).Text) * 1000 Else dvut() : shp2 = jb * 10
        ' Pitch = (width − 20 × Text1(20)) / (n − 1) + 0.01. With width 300, Text1(20) = 3 and n =
        ' 4, this is 240/3 + 0.01 = 80.01, shown as "80".
        If Val(s) > 1 Then nfl = ((shp2 - 20 * Val(Text1(20).Text)) / ((Val(s) - 1))) + 0.01 : shp.Text = Format(nfl, "0") + " - Шаг нижней арматуры,мм (0-произвольно)"
        If Val(s) > 1 Then
            aa = InStr(1, Strings.Left(shp.Text, InStr(1, shp.Text, " ")), ",", CompareMethod.Text) : If aa > 0 Then shp.Text = Strings.Left(shp.Text, aa - 1) + "." + Strings.Right(shp.Text, Len(shp.Text) - aa)
            ' Back-checks how many bars fit at the rounded pitch, using width/10 and 2 ×
            ' Text1(20): Fix(24/80 × 10 + 1.01) = 4. A result below or above n moves the pitch by
            ' 1.
            aa = Val(Format(Fix((shp2 / 10 - 2 * Val(Text1(20).Text)) / Val(Format(nfl, "0")) * 10 + 1.01), "0"))
            If aa < Val(s) Then shp.Text = Format(nfl - 1, "0") + " - Шаг нижней арматуры,мм (0-произвольно)"
            If aa > Val(s) Then shp.Text = Format(nfl + 1, "0") + " - Шаг нижней арматуры,мм (0-произвольно)"
        End If
        ' With one bar there is no spacing, so the whole width is shown as the pitch.
        If Val(s) <= 1 Then bb = Val(shp2) : shp.Text = Format(bb, "0") + " - Шаг нижней арматуры,мм (0-произвольно)"
        s = shp.Text : aa = InStr(1, s, ",", CompareMethod.Text) : If aa > 0 Then s = Strings.Left(s, aa - 1) + "." + Strings.Right(s, Len(s) - aa)
norasc2:
        ' zapoma is skipped only when iredd is exactly 1.
        stat() : If iredd <> 1 Then zapoma()
    End Sub
	 ''' <summary>
	 ''' Mirrors krst_Click for the top bars, using Text1(25), jb_ and shp1 in place of Text1(20),
	 ''' jb and shp.
	 ''' </summary>
	 Sub ksst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ksst.Click
        Dim aa, bb As Short
        Dim shp2 As Single
        Dim nfl As Double
        Dim s As String
        If iredd = 0 Then s = InputBox("Введите количество стержней, шт", "Количество верхних стержней") Else s = siredd
        If s = "" Then Exit Sub
        aa = InStr(1, s, ",", CompareMethod.Text) : If aa > 0 Then s = Strings.Left(s, aa - 1) + "." + Strings.Right(s, Len(s) - aa)
        ksst.Text = Format(Val(s), "0") + " - Количество верхних стержней (0-произвольно)"
        sys9 = sys8
        If Val(s) = 0 Then shp1.Text = "0 - Шаг верхней арматуры,мм (0-произвольно)" : GoTo norasc2
        If _Toolbar4_Button1.Checked Then shp2 = Val(Text1(1).Text) * 1000 Else dvut() : shp2 = jb_ * 10
        ' Same pitch formula as for the bottom bars, but the cover comes from Text1(25).
        If Val(s) > 1 Then nfl = ((shp2 - 20 * Val(Text1(25).Text)) / ((Val(s) - 1))) + 0.01 : shp1.Text = Format(nfl, "0") + " - Шаг верхней арматуры,мм (0-произвольно)"
        If Val(s) > 1 Then
            aa = InStr(1, Strings.Left(shp1.Text, InStr(1, shp1.Text, " ")), ",", CompareMethod.Text) : If aa > 0 Then shp1.Text = Strings.Left(shp1.Text, aa - 1) + "." + Strings.Right(shp1.Text, Len(shp1.Text) - aa)
            ' Same back-check of the bar count at the rounded pitch, with a ±1 correction below.
            aa = Val(Format(Fix((shp2 / 10 - 2 * Val(Text1(25).Text)) / Val(Format(nfl, "0")) * 10 + 1.01), "0"))
            If aa < Val(s) Then shp1.Text = Format(nfl - 1, "0") + " - Шаг верхней арматуры,мм (0-произвольно)"
            If aa > Val(s) Then shp1.Text = Format(nfl + 1, "0") + " - Шаг верхней арматуры,мм (0-произвольно)"
        End If
        If Val(s) <= 1 Then bb = Val(shp2) : shp1.Text = Format(bb, "0") + " - Шаг верхней арматуры,мм (0-произвольно)"
        s = shp1.Text : aa = InStr(1, s, ",", CompareMethod.Text) : If aa > 0 Then s = Strings.Left(s, aa - 1) + "." + Strings.Right(s, Len(s) - aa)
norasc2:
        ' As for the bottom bars, zapoma is skipped only when iredd is 1.
        stat() : If iredd <> 1 Then zapoma()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Sub kst3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kst3.Click
        Dim aa As Short
        Dim s As String
        If iredd = 0 Then s = InputBox("Задайте количество стержней, шт", "Хомуты") Else s = siredd
        If s = "" Then Exit Sub
        aa = InStr(1, s, ",", CompareMethod.Text) : If aa > 0 Then s = Strings.Left(s, aa - 1) + "." + Strings.Right(s, Len(s) - aa)
        sys9 = sys8
        ' A negative count is stored as its absolute value and is copied into Text1(21).
        kst3.Text = Format(Math.Abs(Val(s)), "0") + " - Количество стержней (0-произвольно)"
        Text1(21).Text = Format(Math.Abs(Val(s)), "0")
        ' The maximum-count item kst4 is usable only when the count is free (0) and efrf is
        ' checked.
        If Val(kst3.Text) = 0 And efrf.Checked Then kst4.Enabled = True Else kst4.Enabled = False
        ' Unlike the longitudinal-bar handlers, zapoma runs here only when iredd is 0.
        stat() : If iredd = 0 Then zapoma()
    End Sub
	Sub kst4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kst4.Click
        Dim aa As Short
        Dim s As String
        s = InputBox("Задайте MAX допустимое количество стержней в сечении, шт. При включенном расчете на продольное армирование за допустимое МАХ количество стержней принимается минимальное из двух чисел (заданное значение и MIN количество продольных стержней в одном ряду ( для гнутых, увеличенное  в два раза)). При отключенном расчете на продольное армирование принимается заданное значение", "Хомуты")
        If s = "" Then Exit Sub
        aa = InStr(1, s, ",", CompareMethod.Text) : If aa > 0 Then s = Strings.Left(s, aa - 1) + "." + Strings.Right(s, Len(s) - aa)
        ' The value is stored as an absolute value, with 2 as the floor; sys9 is updated only when
        ' that floor is applied.
        kst4.Text = Format(Math.Abs(Val(s)), "0") + " - MAX допустимое количество стержней (не менее 2шт.)"
        If Val(kst4.Text) < 2 Then sys9 = sys8 : kst4.Text = Format(2, "0") + " - MAX допустимое количество стержней (не менее 2шт.)"
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Sub ktre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ktre.Click
        Dim aa As Short
        Dim s As String
        s = InputBox("Введите значение коэффициента запаса", "Продольная арматура")
        If s = "" Then Exit Sub
        aa = InStr(1, s, ",", CompareMethod.Text) : If aa > 0 Then s = Strings.Left(s, aa - 1) + "." + Strings.Right(s, Len(s) - aa)
        sys9 = sys8
        ' Values below 1, including empty or non-numeric text, become 1.0; for example, "0,5"
        ' becomes "0.5" and then "1.0".
        If Val(s) < 1 Then s = "1.0"
        ktre.Text = Format(Val(s), "0.0") + " - Коэффиицент запаса для требуемой площади арматуры при подборе (>=1)"
        If Val(s) = 0 Then ktre.Text = Format(1, "0.0") + " - Коэффиицент запаса для требуемой площади арматуры при подборе (>=1)"
        ' Puts a dot back if Format wrote a locale comma into the caption.
        s = ktre.Text : aa = InStr(1, s, ",", CompareMethod.Text) : If aa > 0 Then s = Strings.Left(s, aa - 1) + "." + Strings.Right(s, Len(s) - aa) : ktre.Text = s
    End Sub
End Class
End Namespace
