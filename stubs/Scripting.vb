' Stand-in for the Scripting runtime's FileSystemObject and Drive (scrrun.dll, COM), which can't be had
' here: the drive of a path, its volume serial number and total size, read from this machine.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting

	Public Class FileSystemObject

		' "C:" for "C:\dir"; the root ("/") on Unix.
		Public Function GetDriveName(Path As String) As String
			Dim r As String = System.IO.Path.GetPathRoot(Path)
			If r.Length > 1 Then r = r.TrimEnd("\"c, "/"c)
			Return r
		End Function

		Public Function GetDrive(DriveSpec As String) As Drive
			Return New Drive(DriveSpec)
		End Function

	End Class

	Public Class Drive

		Private ReadOnly root As String

		Friend Sub New(DriveSpec As String)
			root = If(DriveSpec.EndsWith(":"), DriveSpec & "\", DriveSpec)
			If Not Directory.Exists(root) Then Throw New IOException("Drive not found: " & DriveSpec)
		End Sub

		Public ReadOnly Property TotalSize As Object
			Get
				Return CDbl(New DriveInfo(root).TotalSize)
			End Get
		End Property

		' The volume serial number: GetVolumeInformation on Windows, the file system id (statvfs f_fsid) elsewhere.
		Public ReadOnly Property SerialNumber As Integer
			Get
				If Path.DirectorySeparatorChar = "\"c Then
					Dim sn As Integer
					If Not GetVolumeInformation(root, Nothing, 0, sn, 0, 0, Nothing, 0) Then Throw New IOException("GetVolumeInformation " & root)
					Return sn
				End If
				Dim buf(15) As Long ' struct statvfs on 64-bit Linux: f_fsid is the 9th field
				If statvfs(root, buf) <> 0 Then Throw New IOException("statvfs " & root)
				Return BitConverter.ToInt32(BitConverter.GetBytes(buf(8)), 0)
			End Get
		End Property

		<DllImport("kernel32", CharSet:=CharSet.Unicode)>
		Private Shared Function GetVolumeInformation(root As String, name As Text.StringBuilder, nameSize As Integer, ByRef serial As Integer, ByRef maxLen As Integer, ByRef flags As Integer, fs As Text.StringBuilder, fsSize As Integer) As Boolean
		End Function

		<DllImport("libc")>
		Private Shared Function statvfs(path As String, buf As Long()) As Integer
		End Function

	End Class

End Namespace
