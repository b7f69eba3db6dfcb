' Stand-in for the user32 SendMessage that balka/Module2 declared (Windows only). The program sends
' only WM_PASTE, to its report RichTextBox: the clipboard is pasted into the control with that handle.
Public Module User32
    Private Const WM_PASTE As Integer = &H302

    Public Function SendMessage(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Long) As Integer
        Dim c As Control = Control.FromHandle(New IntPtr(hwnd))
        If wMsg = WM_PASTE AndAlso TypeOf c Is TextBoxBase Then CType(c, TextBoxBase).Paste()
        Return 0
    End Function
End Module
