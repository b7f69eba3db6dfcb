' Stand-in for the user32 SendMessage that balka/Module2 declared (Windows only). The program sends
' only WM_PASTE, to its report RichTextBox: the clipboard is pasted into the control with that
' handle. Mono's RichTextBox.Paste leaves images out, so an image goes in as an RTF picture.
Imports System.Drawing.Imaging

Public Module User32
    Private Const WM_PASTE As Integer = &H302

    Public Function SendMessage(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Long) As Integer
        Dim c As Control = Control.FromHandle(New IntPtr(hwnd))
        If wMsg <> WM_PASTE OrElse Not TypeOf c Is TextBoxBase Then Return 0
        If TypeOf c Is RichTextBox AndAlso Clipboard.ContainsImage() Then
            Dim ms As New System.IO.MemoryStream
            Clipboard.GetImage().Save(ms, ImageFormat.Png)
            CType(c, RichTextBox).SelectedRtf = "{\rtf1{\pict\pngblip " & BitConverter.ToString(ms.ToArray()).Replace("-", "") & "}}"
        Else
            CType(c, TextBoxBase).Paste()
        End If
        Return 0
    End Function
End Module
