' Forwards whatever lands in TextBox1 to a field or timer on another form, choosing the target by
' the running assembly's name and by a prefix on the text.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Namespace TALDELIX
Public Class Form5
    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Form5_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text = "123" Then
            Exit Sub
        Else
            ' "start" retitles this form but still falls through to the routing below.
            If TextBox1.Text = "start" Then Text = "wait"
            If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
                ' Text starting with "prod" sends only its remainder to prodav; e.g. "prod42"
                ' sends "42".
                If Microsoft.VisualBasic.Mid(TextBox1.Text, 1, 4) = "prod" Then
                    prodav.TextBox1.Text = Microsoft.VisualBasic.Right(TextBox1.Text, Len(TextBox1.Text) - 4)
                Else
                    ndm.Text9.Text = TextBox1.Text
                End If
            Else
                If LCase(My.Application.Info.AssemblyName) = "gipro-taldelix" Then
                    ' Only the timer is started here; the text itself is not passed on.
                    balka.Timer13.Enabled = True
                Else
                    Dim s7 = TextBox1.Text
                    ' "2_" text replaces Text28 minus its prefix only while Text28 reads "ok"
                    ' (e.g. "2_ab" gives "ab"), is dropped otherwise, and any other text goes to
                    ' Text27.
                    If Microsoft.VisualBasic.Mid(s7, 1, 2) = "2_" And balka.Text28.Text = "ok" Then
                        balka.Text28.Text = Microsoft.VisualBasic.Right(s7, Len(s7) - 2)
                    Else
                        If Microsoft.VisualBasic.Mid(s7, 1, 2) = "2_" And balka.Text28.Text <> "ok" Then
                            Exit Sub
                        End If
                        balka.Text27.Text = s7
                    End If
                End If
            End If
        End If
    End Sub
End Class
End Namespace
