' Shows a calculation report in the rich text box R1 and lets the user save it, open a copy in
' another program, or change its font size. The form title carries the report's file name. Load
' and Activated build the title from balka's title, and both save handlers read the path back out
' of it by fixed character positions, so all three must keep the same title format. A bare "Отчет"
' title means no file name is known, and both handlers then refuse to write.
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Friend Class Form3
    Inherits System.Windows.Forms.Form
    Sub dsf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dsf.Click
        ' Any failure while writing the file, such as an invalid path, jumps to kjh1 and shows an
        ' error instead of the success message.
        On Error GoTo kjh1
        Dim i As Short
        If Me.Text = "Отчет" Then
            i = MsgBox("Сохраните предварительно расчет !", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Сохранение отчета")
            Exit Sub
        End If
        If LCase(Microsoft.VisualBasic.Right(Me.Text, 5)) = "rtf )" Then
            ' The path is title characters 9 to Len-2: the first eight characters and the closing
            ' " )" are dropped.
            R1.SaveFile(Microsoft.VisualBasic.Mid(Me.Text, 9, Microsoft.VisualBasic.Len(Me.Text) - 10))
        End If
        i = MsgBox("Отчет сохранен !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Сохранение отчета")
        Exit Sub
kjh1:
        MsgBox("Не могу сохранить отчет!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Отчет")
    End Sub
    Sub ert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ert.Click
        ' A failure in either SaveFile or Process.Start lands at kjh1.
        On Error GoTo kjh1
        Dim i As Short
        If Me.Text = "Отчет" Then
            i = MsgBox("Сохраните предварительно расчет !", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Сохранение отчета")
            Exit Sub
        End If
        ' The copy is written under a name derived from the title, so the displayed file name
        ' itself is not written here.
        If LCase(Microsoft.VisualBasic.Right(Me.Text, 5)) = "rtf )" Then
            Dim s As String
            ' Keeps title characters 9 to Len-6, dropping the closing "rtf )" and the character
            ' before it, then appends "xxx.rtf". For a 30-character title, that keeps characters 9
            ' to 24 and adds the suffix.
            s = Microsoft.VisualBasic.Mid(Me.Text, 9, Microsoft.VisualBasic.Len(Me.Text) - 14) + "xxx.rtf"
            R1.SaveFile(s)
            ' Process.Start on a document path opens it with the program registered for its
            ' extension.
            System.Diagnostics.Process.Start(s)
        End If
        Exit Sub
kjh1:
        MsgBox("Не могу открыть отчет!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Отчет")
    End Sub

    Private Sub Form3_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Rebuilt on every activation, so the report title follows balka's current title. Balka's
        ' characters 11 to Len-5 are kept, dropping its first ten characters and the trailing "b63
        ' )", and "rtf )" is appended. A 25-character balka title keeps characters 11 to 20.
        If LCase(Microsoft.VisualBasic.Right(balka.Text, 5)) = "b63 )" Then
            Me.Text = "Отчет" + Microsoft.VisualBasic.Mid(balka.Text, 11, Microsoft.VisualBasic.Len(balka.Text) - 15) + "rtf )"
        Else
            Me.Text = "Отчет"
        End If
    End Sub

    Private Sub Form3_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' Same title rule as Form3_Activated, applied when the form first loads.
        If LCase(Microsoft.VisualBasic.Right(balka.Text, 5)) = "b63 )" Then
            Me.Text = "Отчет" + Microsoft.VisualBasic.Mid(balka.Text, 11, Microsoft.VisualBasic.Len(balka.Text) - 15) + "rtf )"
        Else
            Me.Text = "Отчет"
        End If
    End Sub

    Private Sub Form3_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub Form3_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Discards the report text when the form closes.
        R1.Text = ""
    End Sub
    ''' <summary>
    ''' The six size items act as one exclusive group. Each handler checks only its own item, clears
    ''' the other five and sets R1 to that point size: 8, 9, 10, 11, 12 or 14.
    ''' </summary>
    Sub shr8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles shr8.Click
        shr8.Checked = True
        shr9.Checked = False
        shr10.Checked = False
        shr11.Checked = False
        shr12.Checked = False
        shr14.Checked = False
        ' FontChangeSize keeps R1's current font family and style and changes only the size.
        R1.Font = VB6.FontChangeSize(R1.Font, 8)
    End Sub
    Sub shr9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles shr9.Click
        shr8.Checked = False
        shr9.Checked = True
        shr10.Checked = False
        shr11.Checked = False
        shr12.Checked = False
        shr14.Checked = False
        R1.Font = VB6.FontChangeSize(R1.Font, 9)
    End Sub
    Sub shr10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles shr10.Click
        shr8.Checked = False
        shr9.Checked = False
        shr10.Checked = True
        shr11.Checked = False
        shr12.Checked = False
        shr14.Checked = False
        R1.Font = VB6.FontChangeSize(R1.Font, 10)
    End Sub
    Sub shr11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles shr11.Click
        shr8.Checked = False
        shr9.Checked = False
        shr10.Checked = False
        shr11.Checked = True
        shr12.Checked = False
        shr14.Checked = False
        R1.Font = VB6.FontChangeSize(R1.Font, 11)
    End Sub
    Sub shr12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles shr12.Click
        shr8.Checked = False
        shr9.Checked = False
        shr10.Checked = False
        shr11.Checked = False
        shr12.Checked = True
        shr14.Checked = False
        R1.Font = VB6.FontChangeSize(R1.Font, 12)
    End Sub
    ''' <summary>
    ''' Largest size offered; there is no 13-point item.
    ''' </summary>
    Sub shr14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles shr14.Click
        shr8.Checked = False
        shr9.Checked = False
        shr10.Checked = False
        shr11.Checked = False
        shr12.Checked = False
        shr14.Checked = True
        R1.Font = VB6.FontChangeSize(R1.Font, 14)
    End Sub

End Class
End Namespace
