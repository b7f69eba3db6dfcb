Option Strict Off
Option Explicit On
Namespace TALDELIX
Module Module2
    Public ierr As Short
    ''' <summary>
    ''' WM_PASTE asks the receiving control to paste the current clipboard contents.
    ''' </summary>
    Public Const WM_PASTE As Short = &H302s
    Public Function SendMessage(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Long) As Integer
        Return User32.SendMessage(hwnd, wMsg, wParam, lParam)
    End Function

End Module

End Namespace
