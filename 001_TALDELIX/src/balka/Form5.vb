' Forwards whatever is typed into TextBox1 to controls on other forms, choosing the target by the
' running assembly's name and by prefixes in the text.
Namespace balka
Public Class Form5

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub


    Private Sub Form5_TextChanged(sender As Object, e As EventArgs) Handles MyBase.TextChanged

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text = "123" Then
            Exit Sub
        End If
        ' "start" also retitles this form, then routing continues.
        If TextBox1.Text = "start" Then
            Me.Text = "wait"
        End If
        If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
            ' Under ndm_sys, "prod42" loses its four-letter prefix and sends "42" to prodav; other
            ' text goes whole to ndm.Text9.
            If Microsoft.VisualBasic.Left(TextBox1.Text, 4) = "prod" Then
                prodav.TextBox1.Text = Microsoft.VisualBasic.Right(TextBox1.Text, Len(TextBox1.Text) - 4)
            Else
                ndm.Text9.Text = TextBox1.Text
            End If
            Exit Sub
        End If
        If LCase(My.Application.Info.AssemblyName) = "zenmetro-taldelix" Then
            ' Only starts the timer; the text is not copied.
            balka.Timer13.Enabled = True
            Exit Sub
        End If
        Dim s As String
        s = TextBox1.Text
        ' "2_abc" puts "abc" in Text28 only while Text28 is "ok"; otherwise "2_" text is dropped.
        If Microsoft.VisualBasic.Left(s, 2) = "2_" And balka.Text28.Text = "ok" Then
            balka.Text28.Text = Microsoft.VisualBasic.Right(s, Len(s) - 2)
        ElseIf Microsoft.VisualBasic.Left(s, 2) = "2_" And Not balka.Text28.Text = "ok" Then
        Else
            balka.Text27.Text = s
        End If
    End Sub
End Class
End Namespace
