Option Strict Off
Option Explicit On
Namespace TALDELIX
''' <summary>
''' "Лицензионное соглашение": shown, with balka disabled, from the Помощь menu and by
''' balka.Timer33_Tick when the acceptance record is missing or wrong. Accepting writes that
''' record, stempdir_ &amp; GetProcessorID() &amp; ".txt": a key line and its check sum, computed
''' as Timer33_Tick checks it. Declining ends the program without asking to save (b_soglash).
''' </summary>
Friend Class sogl
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim sss, strbuf, sskk As String
		Dim j, ms, cl, fn As Integer
		sss = balka.GetProcessorID()
		strbuf = sss + "BL_4.4.10" + stempdir_
		' The key line is the date of acceptance.
		sskk = Format(Now, "dd.MM.yyyy")
		ms = 1
		For j = 1 To Len(sskk)
			If ms > Len(strbuf) Then ms = 1
			cl = cl + Asc(Mid(sskk, 1, 1)) + Asc(Mid(strbuf, ms, 1))
			ms = ms + 1
		Next j
		On Error GoTo err_
		fn = FreeFile()
		FileOpen(fn, stempdir_ + sss + ".txt", OpenMode.Output)
		WriteLine(fn, sskk)
		WriteLine(fn, cl)
err_:
		If fn <> 0 Then FileClose(fn)
		On Error GoTo 0
		balka.Enabled = True
		Me.Close()
	End Sub

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		b_soglash = False
		balka.Enabled = True
		Me.Close()
		balka.Close()
	End Sub
End Class
End Namespace
