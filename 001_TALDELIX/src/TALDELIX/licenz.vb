Option Strict Off
Option Explicit On
Namespace TALDELIX
''' <summary>
''' "Информация о лицензии" (Помощь menu, balka.m_info_lic_Click): shows the licence state the
''' program holds: demo mode while the Ключ menu (balka.kl) is shown, the internet key (b_key)
''' or the local key otherwise, and the end date that came with the internet key. It sets nothing.
''' </summary>
Friend Class licenz
	Inherits System.Windows.Forms.Form

	Private Sub licenz_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim s As String
		s = svershion & vbCrLf
		If balka.kl.Visible Then
			s = s & "Программа работает в демонстрационном режиме !" & vbCrLf
		ElseIf b_key Then
			s = s & "Зарегистрирован интернет-ключ" & vbCrLf
		Else
			s = s & "Зарегистрирован локальный ключ" & vbCrLf
		End If
		If b_licenz_napomin1 Then
			If DateDiff(DateInterval.Day, Now, d_licenz_napomin) >= 0 Then
				s = s & "Действие лицензии заканчивается " & d_licenz_napomin.ToString("d") & vbCrLf
			Else
				s = s & "Действие лицензии закончилось." & vbCrLf
			End If
		End If
		Text1.Text = s
	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub
End Class
End Namespace
