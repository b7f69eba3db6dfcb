' On closing, copies the four text boxes into the shared proxy settings. If the checkbox is set,
' it rewrites proxy.prx in the common temp folder; otherwise it deletes that file. It then sets
' b_proxy and the main form's menu check to match, and re-enables and activates the main form. On
' load, the boxes and checkbox are filled from the same shared values.
Namespace TALDELIX
Public Class proxy


    Private Sub proxy_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If CheckBox1.Checked Then 'проксисервер используется для доступа в интернет
            ' Kill raises an error when the file is absent; L1 resumes at the next line, so a
            ' missing file is skipped.
            On Error GoTo L1
            Kill(stempdir_common & "proxy.prx")
            ' From here a write error jumps to L2, which shows the message, closes file 1, clears
            ' b_proxy and continues at L0.
            On Error GoTo L2
            s_proxy_adress = TextBox1.Text
            s_proxy_port = TextBox2.Text
            s_proxy_logo = TextBox3.Text
            s_proxy_pass = TextBox4.Text
            Call FileOpen(1, stempdir_common & "proxy.prx", OpenMode.Output)
            Dim aaa As String
            WriteLine(1, s_proxy_adress)
            WriteLine(1, s_proxy_port)
            WriteLine(1, s_proxy_logo)
            ' Only the password goes through proxy_to_code before being written; the other three
            ' lines are stored as typed.
            aaa = proxy_to_code(s_proxy_pass)
            WriteLine(1, aaa)
            FileClose(1)
            b_proxy = True
            balka.m_proxy.Checked = True
        Else
            s_proxy_adress = TextBox1.Text
            s_proxy_port = TextBox2.Text
            s_proxy_logo = TextBox3.Text
            s_proxy_pass = TextBox4.Text
            On Error GoTo L1
            Kill(stempdir_common & "proxy.prx")
            b_proxy = False
            balka.m_proxy.Checked = False
        End If
' Both branches and the L2 handler finish here, so the main form is re-enabled on every exit path.
L0:     '3
        On Error GoTo 0
        balka.Enabled = True
        balka.Activate()
        Exit Sub

L1:     '1
        Resume Next

L2:     '2
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Сохранение настроек прокси")
        FileClose(1)
        b_proxy = False
        GoTo L0
    End Sub

    Private Sub proxy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = s_proxy_adress
        TextBox2.Text = s_proxy_port
        TextBox3.Text = s_proxy_logo
        TextBox4.Text = s_proxy_pass
        If b_proxy Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox("Для доступа в интернет укажите настройки для прокси-сервера и установите флажок использования настроек. Задайте адрес сервера, например 203.0.113.132. Задайте номер порта, например 6736. Задайте имя пользователя и пароль.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Настройки прокси")
    End Sub
End Class
End Namespace
