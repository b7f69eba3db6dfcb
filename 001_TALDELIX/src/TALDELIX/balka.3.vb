' Declares the controls of a Windows Forms form (text boxes, buttons, a flex grid, a VB6-style
' file list and text box array, a timer) and adds two machine queries. One tells whether the
' current Windows user is in the built-in Administrators role, and the other reads the baseboard
' serial number through WMI. Neither helper reads or changes the form's controls or other shared
' state, so they can be called in any order.
Imports Microsoft.Win32
Imports AxMSFlexGridLib
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System
Imports System.Threading
Imports System.Math
Imports System.Management
Imports Microsoft.VisualBasic.MsgBoxStyle
Imports System.Security.Cryptography
Imports Microsoft.Win32.Registry
Imports System.Runtime.InteropServices
Imports System.Security.Principal

Namespace TALDELIX
Partial Class balka
    Inherits System.Windows.Forms.Form

    Public WithEvents _Text26_0 As System.Windows.Forms.TextBox
    Public WithEvents Command8 As System.Windows.Forms.Button
    Public WithEvents cboHKey As System.Windows.Forms.ComboBox
    Public WithEvents lblValue As System.Windows.Forms.Label
    Public WithEvents txtSubkey As System.Windows.Forms.TextBox
    Public WithEvents p3 As System.Windows.Forms.PictureBox
    Public WithEvents MS3 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents txtKey As System.Windows.Forms.TextBox
    Public WithEvents TextBox37 As System.Windows.Forms.TextBox
    Public WithEvents TextBox38 As System.Windows.Forms.TextBox
    Public WithEvents TextBox39 As System.Windows.Forms.TextBox
    Public WithEvents _Text7_34 As System.Windows.Forms.TextBox
    Public WithEvents Text26 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents _Text7_35 As System.Windows.Forms.TextBox
    Public WithEvents cmd2 As System.Windows.Forms.Button
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Timer166 As System.Windows.Forms.Timer
    Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    Public Shared Function IsAdministrator() As Boolean
        Dim identity = WindowsIdentity.GetCurrent()
        ' A missing identity counts as not an administrator instead of raising an error.
        If identity Is Nothing Then Return False
        Dim principal = New WindowsPrincipal(identity)
        ' Under UAC, a non-elevated process run by an administrator account reports False here.
        Return principal.IsInRole(WindowsBuiltInRole.Administrator)
    End Function
    Public Function GetMotherBoardID() As String
        Dim strMotherBoardID As String = String.Empty
        Dim query As New SelectQuery("Win32_BaseBoard")
        Dim search As New ManagementObjectSearcher(query)
        Dim info As ManagementObject
        ' Each returned Win32_BaseBoard instance overwrites the result, so the last one's serial
        ' wins, and no instances leave an empty string.
        For Each info In search.Get()
            strMotherBoardID = info("SerialNumber").ToString()
        Next
        ' Leading and trailing spaces are removed so padding in the WMI value does not change the
        ' returned ID.
        strMotherBoardID = Trim(strMotherBoardID)
        Return strMotherBoardID
    End Function
End Class
End Namespace
