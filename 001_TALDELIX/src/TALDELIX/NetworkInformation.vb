Option Strict Off
Option Explicit On
Namespace TALDELIX
''' <summary>
''' The computer's network information that the key request (balka.m_kl_ish_Click) reads its
''' domain name from, answered from this machine. Neither copy of the program holds the class.
''' </summary>
Friend Class NetworkInformation

	Public Shared ReadOnly Property LocalComputer() As NetworkInformation
		Get
			Return New NetworkInformation
		End Get
	End Property

	Public ReadOnly Property DomainName() As String
		Get
			Return Global.System.Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().DomainName
		End Get
	End Property
End Class
End Namespace
