' Stand-in for the two WMI queries the program makes through System.Management (Mono's throws
' NotImplementedException): Win32_BaseBoard.SerialNumber and Win32_Processor.ProcessorId, read from
' this machine (DMI board serial, else /etc/machine-id; the CPUID signature and feature flags in /proc/cpuinfo).
Option Strict On
Option Explicit On

Imports System.Collections.Generic
Imports System.IO

Namespace System.Management

	Public Class SelectQuery
		Friend ReadOnly ClassName As String
		Public Sub New(queryOrClassName As String)
			' The string is kept as given, so a WQL text such as SELECT * FROM Win32_Processor
			' makes Get throw here, unlike System.Management, which accepts either a query or a
			' class name.
			ClassName = queryOrClassName
		End Sub
	End Class

	Public Class ManagementObjectSearcher

		Private ReadOnly query As SelectQuery

		Public Sub New(query As SelectQuery)
			Me.query = query
		End Sub

		Public Function [Get]() As ManagementObject()
			Select Case query.ClassName.ToLowerInvariant()
				Case "win32_baseboard"
					Return {New ManagementObject("SerialNumber", BoardSerial())}
				Case "win32_processor"
					Return {New ManagementObject("ProcessorId", ProcessorId())}
			End Select
			Throw New NotSupportedException(query.ClassName)
		End Function

		Private Shared Function BoardSerial() As String
			Const dmi As String = "/sys/class/dmi/id/board_serial"
			Dim s As String = ""
			Try
				s = File.ReadAllText(dmi).Trim()
			Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
			End Try
			If s = "" Then s = File.ReadAllText("/etc/machine-id").Trim()
			Return s
		End Function

		' As WMI gives it: CPUID(1) EDX feature bits then EAX signature, in hex.
		Private Shared Function ProcessorId() As String
			Dim edxFlags As String() = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep", "mtrr", "pge", "mca", "cmov",
				"pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}
			Dim info As New Dictionary(Of String, String)
			For Each line As String In File.ReadAllLines("/proc/cpuinfo")
				Dim k As Integer = line.IndexOf(":"c)
				If line.Trim() = "" Then Exit For ' first processor only
				If k > 0 Then info(line.Substring(0, k).Trim()) = line.Substring(k + 1).Trim()
			Next
			Dim family As Integer = CInt(info("cpu family")), model As Integer = CInt(info("model"))
			Dim eax As Integer = CInt(info("stepping")) Or (model And &HF) << 4 Or (model >> 4) << 16
			eax = eax Or If(family >= 15, 15 << 8 Or (family - 15) << 20, family << 8)
			Dim edx As UInteger = 0, flags As New HashSet(Of String)(info("flags").Split(" "c))
			For b As Integer = 0 To 31
				If flags.Contains(edxFlags(b)) Then edx = edx Or (1UI << b)
			Next
			Return edx.ToString("X8") & eax.ToString("X8")
		End Function

	End Class

	Public Class ManagementObject

		Private ReadOnly props As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

		Friend Sub New(name As String, value As Object)
			props(name) = value
		End Sub

		Default Public ReadOnly Property Item(propertyName As String) As Object
			Get
				' An unknown property name throws KeyNotFoundException in this stub, where
				' System.Management throws ManagementException.
				Return props(propertyName)
			End Get
		End Property

	End Class

End Namespace
