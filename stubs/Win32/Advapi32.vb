' Stand-in for the advapi32 RegOpenKeyEx, RegQueryValueEx and RegCloseKey that TALDELIX's balka
' declared (Windows only): the same reads through Microsoft.Win32.Registry (under Mono its file
' store, seeded by stubs/seed-registry), with the open keys in a handle table.
Imports System.Collections.Generic
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Public Module Advapi32
    Private ReadOnly keys As New Dictionary(Of Integer, RegistryKey)
    Private lastKey As Integer

    ''' <summary>
    ''' hKey is a predefined root such as HKEY_LOCAL_MACHINE. Returns 0, or 2 (ERROR_FILE_NOT_FOUND).
    ''' </summary>
    Public Function RegOpenKeyEx(ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
        Dim k As RegistryKey = RegistryKey.OpenBaseKey(CType(hKey, RegistryHive), RegistryView.Default).OpenSubKey(lpSubKey)
        If k Is Nothing Then Return 2
        lastKey += 1
        keys(lastKey) = k
        phkResult = lastKey
        Return 0
    End Function

    ''' <summary>
    ''' lpType, lpData and lpcbData are addresses, written only when not 0. The value comes back as an
    ''' ANSI string with its null (REG_SZ). Returns 0, 2 (ERROR_FILE_NOT_FOUND), 6 (ERROR_INVALID_HANDLE)
    ''' or 234 (ERROR_MORE_DATA, the size needed then in lpcbData).
    ''' </summary>
    Public Function RegQueryValueEx(ByVal hKey As Int64, ByVal lpValueName As String, ByVal lpReserved As Int64, ByVal lpType As Int64, ByVal lpData As Int64, ByVal lpcbData As Int64) As Int64
        If Not keys.ContainsKey(CInt(hKey)) Then Return 6
        Dim v As Object = keys(CInt(hKey)).GetValue(lpValueName)
        If v Is Nothing Then Return 2
        Dim b() As Byte = System.Text.Encoding.Default.GetBytes(CStr(v) & ChrW(0))
        If lpType <> 0 Then Marshal.WriteInt32(New IntPtr(lpType), 1)
        If lpData <> 0 AndAlso Marshal.ReadInt32(New IntPtr(lpcbData)) < b.Length Then
            Marshal.WriteInt32(New IntPtr(lpcbData), b.Length)
            Return 234
        End If
        If lpData <> 0 Then Marshal.Copy(b, 0, New IntPtr(lpData), b.Length)
        If lpcbData <> 0 Then Marshal.WriteInt32(New IntPtr(lpcbData), b.Length)
        Return 0
    End Function

    ''' <summary>
    ''' Returns 0, or 6 (ERROR_INVALID_HANDLE).
    ''' </summary>
    Public Function RegCloseKey(ByVal hKey As Integer) As Integer
        If Not keys.ContainsKey(hKey) Then Return 6
        keys(hKey).Close()
        keys.Remove(hKey)
        Return 0
    End Function
End Module
