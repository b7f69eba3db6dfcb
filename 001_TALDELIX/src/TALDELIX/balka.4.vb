' Adds general-purpose helpers and a batch routine to the balka form: reading the processor ID
' through WMI, reading a registry string value through the Win32 registry API, and running the
' form's reinforcement calculation without user input. The batch routine ton reads a fixed
' sequence of fields from 1.rms in the temp directory through file number 5 and writes results to
' 1.rmo through file number 6. Between the two files it loads six blocks into the form's controls,
' one per mesh S1 to S6. For each block it may call cmdrasch_Click, then dumps three text boxes,
' so the fields must stay in the exact order the reads expect.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32.Registry

Namespace TALDELIX
Partial Class balka
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Queries WMI for Win32_processor objects and returns the processorId of the last one
    ''' enumerated, trimmed; with no results it returns an empty string.
    ''' </summary>
    Function GetProcessorID() As String
        GetProcessorID = String.Empty
        Dim query As New System.Management.SelectQuery("Win32_processor")
        Dim search As New System.Management.ManagementObjectSearcher(query)
        Dim info As System.Management.ManagementObject
        ' On a machine reporting several processors each iteration overwrites the result, so only
        ' the last ID survives.
        For Each info In search.Get()
            GetProcessorID = info("processorId").ToString()
        Next
        GetProcessorID = Trim(GetProcessorID)
    End Function

    ''' <summary>
    ''' Reads a string value from an open registry root and key with a size query followed by a read
    ''' into a buffer of that size. Failures are reported by message box rather than raised, and the
    ''' caller gets Nothing when no value was assigned.
    ''' </summary>
    Private Function GetRegKeyValue _
     (ByVal root As Integer,
      ByVal key_name As String, ByVal subkey_name As String) As String
        ' Any runtime error skips to the end of the function, so the return value is whatever had
        ' been assigned by then, normally Nothing.
        On Error GoTo MyError
        Dim hkey As Integer
        Dim result As Integer
        Dim value As String
        Dim cch As Integer

        ' Open the key.
        If RegOpenKeyEx(root, key_name, 0, 1, hkey) <> 0 Then
            MsgBox("Error opening key.")
            ' Leaving here returns Nothing and nothing needs closing, since the key was never
            ' opened.
            Exit Function
        End If

        ' Find the value's length.
        result = RegQueryValueEx(hkey, subkey_name, 0,
                                 0, 0, cch)
        ' The first query passes a zero buffer, so the API only reports the value's size into cch;
        ' on failure execution still continues with that cch.
        If result <> 0 Then
            MsgBox("Error getting subkey length.")
        End If

        ' Make a buffer to hold the value.
        value = Space(cch)

        ' Read the value.
        If RegQueryValueEx(hkey, subkey_name, 0,
                           0, value, cch) <> 0 Then
            MsgBox("Error getting subkey value.")
        Else
            ' The reported size counts the terminating character, so one is dropped: a stored
            ' "abc" gives cch 4, a buffer of four spaces, and Left(value, 3) returns "abc".
            GetRegKeyValue = VB.Left(value, cch - 1)
        End If

        ' Close the key.
        If RegCloseKey(hkey) <> 0 Then
            MsgBox("Error closing key.")
        End If
MyError:

    End Function

    ''' <summary>
    ''' Maps the root name chosen in cboHKey to the matching root constant and shows the value read
    ''' from the key and value names in the two text boxes.
    ''' </summary>
    Private Sub cmdGetValue_Click()
        On Error GoTo MyError
        ' Matching is exact text; any other combo text leaves lblValue unchanged, and errors are
        ' swallowed by jumping to the end.
        Select Case cboHKey.Text

            Case "HKEY_CLASSES_ROOT"
                lblValue.Text =
                    GetRegKeyValue(HKEY_CLASSES_ROOT,
                                   txtKey.Text, txtSubkey.Text)
            Case "HKEY_CURRENT_CONFIG"
                lblValue.Text =
                    GetRegKeyValue(HKEY_CURRENT_CONFIG,
                                   txtKey.Text, txtSubkey.Text)
            Case "HKEY_CURRENT_USER"
                lblValue.Text =
                    GetRegKeyValue(HKEY_CURRENT_USER,
                                   txtKey.Text, txtSubkey.Text)
            Case "HKEY_LOCAL_MACHINE"
                lblValue.Text =
                    GetRegKeyValue(HKEY_LOCAL_MACHINE,
                                   txtKey.Text, txtSubkey.Text)
            Case "HKEY_USERS"
                lblValue.Text =
                    GetRegKeyValue(HKEY_USERS, txtKey.Text,
                                   txtSubkey.Text)
        End Select
MyError:
    End Sub


    ''' <summary>
    ''' Appends one line break to each of Text3, Text4 and Text6.
    ''' </summary>
    Private Sub qwe()
        Text3.Text = Text3.Text & VB.vbNewLine
        Text4.Text = Text4.Text & VB.vbNewLine
        Text6.Text = Text6.Text & VB.vbNewLine
    End Sub
    ''' <summary>
    ''' Runs six mesh calculations from 1.rms, writes their results to 1.rmo, closes the progress
    ''' and auxiliary forms and terminates the application with End, so control never returns to the
    ''' caller.
    ''' </summary>
    Private Sub ton()

        mn_progib(0).Checked = False
        efr.Checked = False
        hdurr.Checked = True
        Timer8.Enabled = False


        ' These handlers run before any field is read, so values loaded from the file afterwards
        ' replace whatever they put into the same controls.
        Command1_Click(Command1, New System.EventArgs())
        Command4_Click(Command4, New System.EventArgs())

        Dim m_temp As String
        ' Input reads comma-delimited fields in sequence, so 1.rms must hold 8 header fields
        ' followed by 10 fields per mesh, 68 in all.
        FileOpen(5, stempdir_ & "1.rms", OpenMode.Input)
        s_protokol = "Старт чтения " & stempdir_ & "1.rms"
        protokol()

        Dim txtTemp As Object
        ' The first eight fields fill header controls only and are read once for the whole run.
        Input(5, txtTemp)
        mksewji1.Text = txtTemp
        Input(5, txtTemp)
        mksewji.Text = txtTemp
        Input(5, txtTemp)
        kprklkf1.Text = txtTemp
        Input(5, txtTemp)
        ' This field is assigned to a Boolean property, so it must convert to True or False or the
        ' routine fails here.
        mnvrprt.Checked = txtTemp
        Input(5, txtTemp)
        Text20.Text = txtTemp
        Input(5, txtTemp)
        Combo5.Text = txtTemp
        Input(5, txtTemp)
        Text22.Text = txtTemp
        Input(5, txtTemp)
        Text21.Text = txtTemp






        Form1.Label2.Text = ""
        ' Refresh calls repaint the progress window immediately, because the whole run executes
        ' synchronously and the window would otherwise not update until the end.
        Form1.Label2.Refresh()
        Form1.Label1.Text = "ZENMETRO - Тоннель"
        ' Maximum 6 matches the six mesh blocks, and each block sets both kton and the bar value
        ' to its index 1 to 6.
        Form1.PB1.Maximum = 6
        Form1.Show()
        Form1.Refresh()

        Dim str1 As String
        Dim str2 As String
        Dim str3 As String
        Dim CodeErr As Short

        kton = 1
        Form1.PB1.Value = 1
        Form1.Label2.Text = "Расчет сетки S1"
        Form1.Label2.Refresh()

        Input(5, txtTemp)
        Text1(28).Text = txtTemp
        ' m_temp is the block's calculation switch: a value whose Val is 0 skips cmdrasch_Click
        ' and writes "none" in place of Text3.
        Input(5, m_temp)
        Text1(17).Text = m_temp
        Text1(16).Text = "1"
        Text1(26).Text = txtTemp
        ' str1 keeps the first field of the block, the one shown in Text1(28), and becomes the
        ' part after the slash in Text1(27).
        str1 = txtTemp
        Input(5, txtTemp)
        Combo2.Text = txtTemp
        Combo3.Text = txtTemp

        ' Only the S1 block copies sys8 to sys9 and also fills Combo3, Text1(26), Text1(25) and
        ' shp1; later blocks leave those controls as S1 set them.
        sys9 = sys8
        Input(5, txtTemp)
        Text1(20).Text = txtTemp

        Text1(25).Text = txtTemp
        str2 = txtTemp
        Input(5, txtTemp)
        Text1(5).Text = txtTemp

        Input(5, txtTemp)
        Text1(6).Text = txtTemp
        Input(5, txtTemp)
        Text1(0).Text = txtTemp
        ' Text1(27) is (Text1(0) times 100 minus Text1(20)) times 3, rounded, then "/" and str1:
        ' fields 1.2, 30 and 500 give (120 - 30) * 3 = 270, shown as "270/500".
        Text1(27).Text = VB.Format(((Val(txtTemp) * 100 - Val(str2)) * 3), "0") & "/" & str1

        Input(5, txtTemp)
        Text1(1).Text = txtTemp
        ssoob = "Сетка S1"
        Input(5, txtTemp)
        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = txtTemp & " Процент армирования (0-не учитывать)"
        Input(5, txtTemp)
        shp.Text = txtTemp & " Шаг продольной арматуры,мм (0-произвольно)"
        shp1.Text = txtTemp & " Шаг продольной арматуры,мм (0-произвольно)"
LLL1:
        ' With the switch at zero the calculation is skipped but the three output lines are still
        ' written, so every mesh always contributes three records.
        If Val(m_temp) = 0 Then GoTo LLL2


        cmdrasch_Click(cmdrasch(1), New System.EventArgs())

LLL2:

        ' The handler covers only opening the output file; On Error GoTo 0 right after means later
        ' errors propagate instead of reaching ERR_the_ton.
        On Error GoTo ERR_the_ton
        FileOpen(6, stempdir_ & "1.rmo", OpenMode.Output)
        On Error GoTo 0
        s_protokol = "Старт записи " & stempdir_ & "1.rmo"
        protokol()

        If Val(m_temp) <> 0 Then
            ' Each mesh writes Text3, or "none" when skipped, then Text4 and Text5, giving 18
            ' records for the six meshes.
            WriteLine(6, Text3.Text)
        Else
            WriteLine(6, "none")
        End If
        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)

        ' Clearing after writing ensures a skipped later mesh writes empty Text4 and Text5 rather
        ' than repeating the previous mesh's results.
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""

        s_protokol = "Расчет сетки С1 выполнен"
        protokol()



        kton = 2
        Form1.PB1.Value = 2
        Form1.Label2.Text = "Расчет сетки S2"

        Form1.Label2.Refresh()

        ' Blocks S2 to S6 read the same ten fields in the same order as S1 but only set the
        ' controls shared by every block.
        Input(5, txtTemp)
        Text1(28).Text = txtTemp
        Input(5, m_temp)
        Text1(17).Text = m_temp
        Text1(16).Text = "1"
        str1 = txtTemp
        Input(5, txtTemp)
        Combo2.Text = txtTemp

        Input(5, txtTemp)
        Text1(20).Text = txtTemp

        str2 = txtTemp
        Input(5, txtTemp)
        Text1(5).Text = txtTemp

        Input(5, txtTemp)
        Text1(6).Text = txtTemp
        Input(5, txtTemp)
        Text1(0).Text = txtTemp
        Text1(27).Text = VB.Format(((Val(txtTemp) * 100 - Val(str2)) * 3), "0") & "/" & str1

        Input(5, txtTemp)
        Text1(1).Text = txtTemp
        ssoob = "Сетка S2"
        Input(5, txtTemp)
        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = txtTemp & " Процент армирования (0-не учитывать)"
        Input(5, txtTemp)
        shp.Text = txtTemp & " Шаг продольной арматуры,мм (0-произвольно)"
LLL11:
        If Val(m_temp) = 0 Then GoTo LLL12

        cmdrasch_Click(cmdrasch(1), New System.EventArgs())

LLL12:

        If Val(m_temp) <> 0 Then
            WriteLine(6, Text3.Text)
        Else
            WriteLine(6, "none")
        End If
        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)

        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""

        s_protokol = "Расчет сетки С2 выполнен"
        protokol()

        kton = 3
        Form1.PB1.Value = 3
        Form1.Label2.Text = "Расчет сетки S3"
        Form1.Label2.Refresh()

        Input(5, txtTemp)
        Text1(28).Text = txtTemp
        Input(5, m_temp)
        Text1(17).Text = m_temp
        Text1(16).Text = "1"
        str1 = txtTemp
        Input(5, txtTemp)
        Combo2.Text = txtTemp

        Input(5, txtTemp)
        Text1(20).Text = txtTemp

        str2 = txtTemp
        Input(5, txtTemp)
        Text1(5).Text = txtTemp

        Input(5, txtTemp)
        Text1(6).Text = txtTemp
        Input(5, txtTemp)
        Text1(0).Text = txtTemp
        Text1(27).Text = VB.Format(((Val(txtTemp) * 100 - Val(str2)) * 3), "0") & "/" & str1

        Input(5, txtTemp)
        Text1(1).Text = txtTemp
        ssoob = "Сетка S3"
        Input(5, txtTemp)
        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = txtTemp & " Процент армирования (0-не учитывать)"
        Input(5, txtTemp)
        shp.Text = txtTemp & " Шаг продольной арматуры,мм (0-произвольно)"
LLL21:
        If Val(m_temp) = 0 Then GoTo LLL22

        cmdrasch_Click(cmdrasch(1), New System.EventArgs())

LLL22:

        If Val(m_temp) <> 0 Then
            WriteLine(6, Text3.Text)
        Else
            WriteLine(6, "none")
        End If
        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)

        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""

        s_protokol = "Расчет сетки С3 выполнен"
        protokol()


        kton = 4
        Form1.PB1.Value = 4
        Form1.Label2.Text = "Расчет сетки S4"
        Form1.Label2.Refresh()

        Input(5, txtTemp)
        Text1(28).Text = txtTemp
        Input(5, m_temp)
        Text1(17).Text = m_temp
        Text1(16).Text = "1"
        str1 = txtTemp
        Input(5, txtTemp)
        Combo2.Text = txtTemp

        Input(5, txtTemp)
        Text1(20).Text = txtTemp

        str2 = txtTemp
        Input(5, txtTemp)
        Text1(5).Text = txtTemp

        Input(5, txtTemp)
        Text1(6).Text = txtTemp
        Input(5, txtTemp)
        Text1(0).Text = txtTemp
        Text1(27).Text = VB.Format(((Val(txtTemp) * 100 - Val(str2)) * 3), "0") & "/" & str1

        Input(5, txtTemp)
        Text1(1).Text = txtTemp
        ssoob = "Сетка S4"
        Input(5, txtTemp)
        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = txtTemp & " Процент армирования (0-не учитывать)"
        Input(5, txtTemp)
        shp.Text = txtTemp & " Шаг продольной арматуры,мм (0-произвольно)"
LLL31:
        If Val(m_temp) = 0 Then GoTo LLL32

        cmdrasch_Click(cmdrasch(1), New System.EventArgs())

LLL32:

        If Val(m_temp) <> 0 Then
            WriteLine(6, Text3.Text)
        Else
            WriteLine(6, "none")
        End If
        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)

        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""

        s_protokol = "Расчет сетки С4 выполнен"
        protokol()


        kton = 5
        Form1.PB1.Value = 5
        Form1.Label2.Text = "Расчет сетки S5"
        Form1.Label2.Refresh()

        Input(5, txtTemp)
        Text1(28).Text = txtTemp
        Input(5, m_temp)
        Text1(17).Text = m_temp
        Text1(16).Text = "1"
        str1 = txtTemp
        Input(5, txtTemp)
        Combo2.Text = txtTemp

        Input(5, txtTemp)
        Text1(20).Text = txtTemp

        str2 = txtTemp
        Input(5, txtTemp)
        Text1(5).Text = txtTemp

        Input(5, txtTemp)
        Text1(6).Text = txtTemp
        ' From S5 on the Text1(0) field is kept in str3 because it also acts as a second switch
        ' for running the calculation.
        Input(5, str3)
        Text1(0).Text = str3

        Text1(27).Text = VB.Format(((Val(str3) * 100 - Val(str2)) * 3), "0") & "/" & str1

        Input(5, txtTemp)
        Text1(1).Text = txtTemp
        ssoob = "Сетка S5"
        Input(5, txtTemp)
        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = txtTemp & " Процент армирования (0-не учитывать)"
        Input(5, txtTemp)
        shp.Text = txtTemp & " Шаг продольной арматуры,мм (0-произвольно)"
LLL41:
        If Val(m_temp) = 0 Then GoTo LLL44

        ' A zero Text1(0) value skips the calculation for S5 and S6 even when m_temp is nonzero.
        If Not Val(str3) = 0 Then
            cmdrasch_Click(cmdrasch(1), New System.EventArgs())


        End If
LLL44:

        ' The Text3 condition mirrors the call above, so "none" is written whenever cmdrasch_Click
        ' was not run for this block.
        If Not Val(m_temp) = 0 And Not Val(str3) = 0 Then
            WriteLine(6, Text3.Text)
        Else
            WriteLine(6, "none")
        End If
        WriteLine(6, Text4.Text)

        WriteLine(6, Text5.Text)

        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""

        s_protokol = "Расчет сетки С5 выполнен"
        protokol()


        kton = 6
        Form1.PB1.Value = 6
        Form1.Label2.Text = "Расчет сетки S6"
        Form1.Label2.Refresh()

        Input(5, txtTemp)
        Text1(28).Text = txtTemp
        Input(5, m_temp)
        Text1(17).Text = m_temp
        Text1(16).Text = "1"
        str1 = txtTemp
        Input(5, txtTemp)
        Combo2.Text = txtTemp

        Input(5, txtTemp)
        Text1(20).Text = txtTemp

        str2 = txtTemp
        Input(5, txtTemp)
        Text1(5).Text = txtTemp

        Input(5, txtTemp)
        Text1(6).Text = txtTemp
        Input(5, str3)
        Text1(0).Text = str3
        Text1(27).Text = VB.Format(((Val(str3) * 100 - Val(str2)) * 3), "0") & "/" & str1

        Input(5, txtTemp)
        Text1(1).Text = txtTemp
        ssoob = "Сетка S6"
        Input(5, txtTemp)
        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = txtTemp & " Процент армирования (0-не учитывать)"
        Input(5, txtTemp)
        shp.Text = txtTemp & " Шаг продольной арматуры,мм (0-произвольно)"
LLL51:
        If Val(m_temp) = 0 Then GoTo LLL52

        If Not Val(str3) = 0 Then
            cmdrasch_Click(cmdrasch(1), New System.EventArgs())


        End If
LLL52:

        If Not Val(m_temp) = 0 And Not Val(str3) = 0 Then
            WriteLine(6, Text3.Text)
        Else
            WriteLine(6, "none")
        End If
        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)

        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""

        s_protokol = "Расчет сетки С6 выполнен"
        protokol()


        ' Both files stay open across all six blocks and close only here, after the last block's
        ' three records.
        FileClose(6)
        FileClose(5)
        s_protokol = "Завершение записи " & stempdir_ & "1.rmo"
        protokol()

        ' End terminates the process at once, so the forms are closed explicitly first.
        Form4.Close()
        Form1.Close()
        End

ERR_the_ton:

        ' Reached only when 1.rmo cannot be opened for output; it shows a critical message and
        ' ends the application without writing results.
        CodeErr = MsgBox("Не могу удалить предыдущий отчет", vbCritical, "Расчет армирования ростверка")
        End

    End Sub

End Class
End Namespace
