' Handles three clicks on this form. The first asks for a grid step in millimetres, where 0 means
' no grid, and stores it as a whole number in both the button caption and Module1.shf55. The
' second copies picture P1 to the clipboard. The third hides the form when P1 is clicked.
Option Compare Text
Imports Microsoft.VisualBasic.Compatibility

Namespace TALDELIX
Partial Friend Class F4

    Private Sub Command1_Click()

    End Sub

    Public Sub ewe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ewe.Click
        Dim gridStep As String
        Dim commaPos As Short

        gridStep = InputBox("Введите значение шага сетки (0-сетку не рисовать), мм", "Сетка")
        ' Val reads the leading number and the "0" format rounds it, so "12.7" becomes "13", and
        ' empty or non-numeric input becomes "0".
        gridStep = VB6.Format(Val(gridStep), "0")
        commaPos = InStr(1, gridStep, ",")
        ' The first comma is turned into a dot, so the stored step keeps a dot as its separator.
        If commaPos > 0 Then gridStep = Strings.Left(gridStep, commaPos - 1) & "." & Strings.Right(gridStep, Len(gridStep) - commaPos)
        ewe.Text = gridStep & " - Шаг сетки, мм"
        Module1.shf55 = gridStep

    End Sub

    Private Sub Image4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image4.Click


        ' Any failure in Clear or SetImage jumps to L0, which shows an error box instead of
        ' raising.
        On Error GoTo L0

        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(P1.Image)
        On Error GoTo 0
        Exit Sub

L0:
1:
        MsgBox("Ошибка копирования в буфер обмена.", MsgBoxStyle.Critical, "Сообщение")
        On Error GoTo 0
    End Sub


    Private Sub P1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles P1.Click
        ' The form is only hidden, not closed, so its controls keep their contents when it is
        ' shown again.
        Me.Visible = False
    End Sub
End Class
End Namespace
