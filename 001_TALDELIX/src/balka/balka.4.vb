' Gathers machine facts and reads registry values for display on a Windows Forms form.
' IsAdministrator checks the current Windows identity against the built-in Administrators role.
' GetMotherBoardID and GetProcessorID query WMI for the board serial number and the processor ID.
' cmdGetValue_Click maps the hive name chosen in cboHKey to a root constant and passes it, with
' txtKey and txtSubkey, to GetRegKeyValue. GetRegKeyValue reads the value in two passes, and the
' result is shown in lblValue.
Imports System.Runtime.InteropServices
Imports System.Management
Imports system
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Threading
Imports System.Security.Principal
Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    Public WithEvents _Text26_0 As System.Windows.Forms.TextBox
    Public WithEvents Command8 As System.Windows.Forms.Button
    Public WithEvents cboHKey As System.Windows.Forms.ComboBox
    Public WithEvents lblValue As System.Windows.Forms.Label
    Public WithEvents txtSubkey As System.Windows.Forms.TextBox
    Public WithEvents p3 As System.Windows.Forms.PictureBox
    Public WithEvents Text28 As System.Windows.Forms.TextBox
    Public WithEvents Text27 As System.Windows.Forms.TextBox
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

    ''' <summary>
    ''' Returns False when no identity is available. Otherwise it returns whether the current user's
    ''' token is in the Administrators role, so under UAC a non-elevated process gets False.
    ''' </summary>
    Public Shared Function IsAdministrator() As Boolean
        Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent()
        If identity Is Nothing Then
            Return False
        End If
        Dim principal As New WindowsPrincipal(identity)
        Return principal.IsInRole(WindowsBuiltInRole.Administrator)
    End Function

    Function GetMotherBoardID() As String
        Dim strMotherBoardID As String = String.Empty
        Dim query As New Management.SelectQuery("Win32_BaseBoard")
        Dim search As New Management.ManagementObjectSearcher(query)
        ' Each returned board overwrites the previous one, so the last serial wins. With no
        ' boards, the empty string set above is trimmed and returned.
        For Each info As Management.ManagementObject In search.Get()
            strMotherBoardID = info("SerialNumber").ToString()
        Next
        strMotherBoardID = Trim(strMotherBoardID)

        Return strMotherBoardID
    End Function


    Function GetProcessorID() As String
        Dim strProcessorID As String = String.Empty
        Dim query As New Management.SelectQuery("Win32_processor")
        Dim search As New Management.ManagementObjectSearcher(query)
        ' As with the board query, only the last processor's ID is kept.
        For Each info As Management.ManagementObject In search.Get()
            strProcessorID = info("processorId").ToString()
        Next
        strProcessorID = Trim(strProcessorID)

        Return strProcessorID
    End Function


    Private Function GetRegKeyValue(ByVal root As Integer, ByVal key_name As String, ByVal subkey_name As String) As String
        Dim hKey As Integer
        Dim buf_len As Integer
        Dim value As String
        Dim value_type As Integer

        ' Any runtime error jumps to L1 and leaves without assigning a result, so the caller gets
        ' the String default instead of an exception.
        On Error GoTo L1

        ' Открыть раздел.
        If RegOpenKeyEx(root, key_name, 0, 1, hKey) Then
            MsgBox("Error opening key.")
            Exit Function
        End If

        ' Подготовиться
        ' получить длину значения.
        If RegQueryValueEx(hKey, subkey_name, 0, value_type, 0, buf_len) Then
            MsgBox("Error getting subkey length.")
        End If

        ' Получить значение.
        value = Space$(buf_len)
        If RegQueryValueEx(hKey, subkey_name, 0, value_type, _
                value, buf_len) Then
            MsgBox("Error getting subkey value.")
        Else
            ' This drops the trailing terminator character. For example, if buf_len comes back as
            ' 4, Left keeps the first 3 characters.
            GetRegKeyValue = Strings.Left(value, buf_len - 1)
        End If

        ' Закрыть раздел.
        If RegCloseKey(hKey) Then MsgBox("Error closing key.")
L1:
    End Function

    Private Sub cmdGetValue_Click()
        On Error GoTo l1

        ' Решить, какой раздел проверяется,
        ' вызвать GetRegKeyValue.
        Select Case cboHKey.Text
            Case "HKEY_CLASSES_ROOT"
                lblValue.Text = GetRegKeyValue _
                    (HKEY_CLASSES_ROOT, txtKey.Text, _
                    txtSubkey.Text)
            Case "HKEY_CURRENT_CONFIG"
                lblValue.Text = GetRegKeyValue _
                    (HKEY_CURRENT_CONFIG, txtKey.Text, _
                    txtSubkey.Text)
            Case "HKEY_CURRENT_USER"
                lblValue.Text = GetRegKeyValue _
                    (HKEY_CURRENT_USER, txtKey.Text, _
                    txtSubkey.Text)
            Case "HKEY_LOCAL_MACHINE"
                lblValue.Text = GetRegKeyValue _
                    (HKEY_LOCAL_MACHINE, txtKey.Text, _
                    txtSubkey.Text)
            Case "HKEY_USERS"
                lblValue.Text = GetRegKeyValue _
                    (HKEY_USERS, txtKey.Text, _
                    txtSubkey.Text)
        End Select
l1:
    End Sub
    Private Sub qwe()
        ' Appending vbNewLine makes the next text added to each box start on a fresh line.
        Text3.Text = Text3.Text + vbNewLine
        Text4.Text = Text4.Text + vbNewLine
        Text6.Text = Text6.Text + vbNewLine

    End Sub

End Class
End Namespace
