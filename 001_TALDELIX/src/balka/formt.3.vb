' Builds a report on Form3 by pasting images into its rich text box R1 under heading text found in
' that box, and keeps a preview of balka's diagram pictures in step with a checkbox. ere1 moves
' each image through the system clipboard: clear, set, retry while no image is present, then place
' the caret after a heading and send WM_PASTE to R1. Check6 drives both paths: when checked, ere1
' skips every diagram and grid picture and pastes only P1, and the preview boxes are emptied.
' Closing this form while Text4 is empty hides it and returns to balka instead.
Option Strict Off
Option Explicit On

Namespace balka
Partial Friend Class formt
    Inherits System.Windows.Forms.Form

    Public WithEvents Check6 As System.Windows.Forms.CheckBox
    Public WithEvents Frame14 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Preview copies of balka's p2 to p5 pictures, filled by Check6_CheckedChanged only while
    ''' Check6 is unchecked.
    ''' </summary>
    Public WithEvents p5 As System.Windows.Forms.PictureBox
    Public WithEvents p4 As System.Windows.Forms.PictureBox
    Public WithEvents p3 As System.Windows.Forms.PictureBox
    Public WithEvents p2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' This grid belongs to this form; ere1 reads balka.MS4, not this one.
    ''' </summary>
    Public WithEvents MS4 As AxMSFlexGridArray.AxMSFlexGridArray

    Private Sub ere1()
        redss()
        Dim l As Short
        Dim lb As Integer
        ' Set after redss has run, so only failures from here on, such as clipboard access, reach
        ' the message box at err_handler.
        On Error GoTo err_handler
        If Check6.CheckState = System.Windows.Forms.CheckState.Checked Then
        Else
            ' Each image goes through the same steps below: clear, set, then up to three more sets
            ' while the clipboard reports no image, with bufer called right after the third retry.
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(balka.p2.Image)

            k_bufer = 0
            While k_bufer < 3 And (Not My.Computer.Clipboard.ContainsImage())

                My.Computer.Clipboard.SetImage(balka.p2.Image)

                k_bufer = k_bufer + 1
                If k_bufer = 3 Then bufer()
            End While

            ' InStr is 1-based, so for this 20-character heading found at position lb the caret at
            ' lb + 21 sits two characters past its end; if the heading is absent InStr gives 0 and
            ' the caret goes to 21.
            lb = InStr(1, Form3.R1.Text, "Схема (все нагрузки)")
            Form3.R1.SelectionStart = lb + 21
            Form3.R1.SelectionLength = 0
            ' &H302 is WM_PASTE, so R1 inserts the clipboard image at the caret.
            SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)

            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(img33_)

            k_bufer = 0
            While k_bufer < 3 And (Not My.Computer.Clipboard.ContainsImage())

                My.Computer.Clipboard.SetImage(img33_)

                k_bufer = k_bufer + 1
                If k_bufer = 3 Then bufer()
            End While

            lb = InStr(1, Form3.R1.Text, "Эпюра Q (все нагрузки)")
            ' This heading is 22 characters long, so lb + 23 again lands two characters past it.
            Form3.R1.SelectionStart = lb + 23
            Form3.R1.SelectionLength = 0
            SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)

            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(img44_)

            k_bufer = 0
            While k_bufer < 3 And (Not My.Computer.Clipboard.ContainsImage())

                My.Computer.Clipboard.SetImage(img44_)

                k_bufer = k_bufer + 1
                If k_bufer = 3 Then bufer()
            End While

            lb = InStr(1, Form3.R1.Text, "Эпюра M (все нагрузки)")
            Form3.R1.SelectionStart = lb + 23
            Form3.R1.SelectionLength = 0
            SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)

            ' The T diagram is pasted when the value of Text1 item 11 is nonzero or balka.MS4 has
            ' more than two rows; the grid picture below needs only the row test.
            If Val(balka.Text1.Item(11).Text) <> 0 Or balka.MS4.Rows > 2 Then

                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(img55_)

                k_bufer = 0
                While k_bufer < 3 And (Not My.Computer.Clipboard.ContainsImage())

                    My.Computer.Clipboard.SetImage(img55_)

                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                End While

                lb = InStr(1, Form3.R1.Text, "Эпюра T")
                Form3.R1.SelectionStart = lb + 8
                Form3.R1.SelectionLength = 0
                SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)

            End If
            If balka.MS4.Rows > 2 Then

                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(balka.MS4.Picture)

                k_bufer = 0
                While k_bufer < 3 And (Not My.Computer.Clipboard.ContainsImage())

                    My.Computer.Clipboard.SetImage(balka.MS4.Picture)

                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                End While

                ' Headings are matched by their endings; lb + 11 is two past this 10-character
                ' text, as lb + 8 is for the 7-character ones.
                lb = InStr(1, Form3.R1.Text, "ие моменты")
                Form3.R1.SelectionStart = lb + 11
                Form3.R1.SelectionLength = 0
                SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)

            End If

            If balka.MS1.Rows > 2 Then

                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(balka.MS1.Picture)

                k_bufer = 0
                While k_bufer < 3 And (Not My.Computer.Clipboard.ContainsImage())

                    My.Computer.Clipboard.SetImage(balka.MS1.Picture)

                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                End While

                lb = InStr(1, Form3.R1.Text, "ые силы")
                Form3.R1.SelectionStart = lb + 8
                Form3.R1.SelectionLength = 0
                SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)

            End If
        End If

234:
        ' Reached in both checkbox states, so P1 is pasted either way; its heading ends with a
        ' colon and the caret goes just one character past it.
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(P1.Image)

        k_bufer = 0
        While k_bufer < 3 And (Not My.Computer.Clipboard.ContainsImage())

            My.Computer.Clipboard.SetImage(P1.Image)

            k_bufer = k_bufer + 1
            If k_bufer = 3 Then bufer()
        End While

        lb = InStr(1, Form3.R1.Text, "чение:")
        Form3.R1.SelectionStart = lb + 6
        Form3.R1.SelectionLength = 0
        SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)

        My.Computer.Clipboard.Clear()

656:
        l = 0

        ' Shown only when every paste above has finished; any error jumps to err_handler and skips
        ' this.
        Form3.Show()

        On Error GoTo 0
        Exit Sub
err_handler:
23:
        MsgBox("Ошибка при доступе к буферу обмена !", MsgBoxStyle.Critical, "Отчет ")

        On Error GoTo 0
    End Sub


    Private Sub formt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Set before the test, so the form hides even when the close is cancelled.
        Visible = False
        ' With Text4 empty the close is cancelled and control goes back to balka with Timer14
        ' enabled.
        If Text4.Text = "" Then
            e.Cancel = True
            balka.Timer14.Enabled = True
            balka.Visible = True
            balka.Activate()
        End If
    End Sub


    Private Sub Check6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If Check6.CheckState = System.Windows.Forms.CheckState.Checked Then

            p2.Image = Nothing
            p3.Image = Nothing
            p4.Image = Nothing
            p5.Image = Nothing
            Frame14.Enabled = True
        Else
            Frame14.Enabled = False
            ' Clone gives this form its own copies of balka's images; each of balka's p2 to p5
            ' must hold an image here, since Clone is called on it directly.
            p2.Image = balka.p2.Image.Clone
            p3.Image = balka.p3.Image.Clone
            p4.Image = balka.p4.Image.Clone
            p5.Image = balka.p5.Image.Clone

        End If

    End Sub
    Private Sub _Option7_7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub formt_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)

    End Sub
End Class
End Namespace
