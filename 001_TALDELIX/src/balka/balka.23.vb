' Compares qa0 with qar when ergr is checked, appends the compressed-reinforcement verdict to
' Text5 and, when kot is 1, to Form3.R1, and sets the kvz or ikkv flags for later use.
Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form


    Private Sub kkvvz() 'kvz=1-означает Aм>=Ar,требуется сжатая арматура

        ' The two branches are exclusive, and both need ergr checked; if it is unchecked, nothing
        ' is written or set.
        If qa0 >= qar And ergr.Checked = True Then
            kvz = 1
            Text5.Text = Text5.Text & "Aм >= Ar - требуется сжатая арматура" & s13
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Aм >= Ar - требуется сжатая арматура" & s13
            ' The dialog appears only with no command-line argument and kpod, kpaptr and ivn all
            ' off.
            If Not (kpod = 1) And kpaptr = 0 And Command() = "" And ivn = 0 Then
                MsgBox("Предельная работа сечения - Ам >= Ar, будет установлена по расчету сжатая арматура. Чтобы этого избежать необходимо увеличить размеры сечения или повысить класс бетона.", MsgBoxStyle.Information, "Продольное армирование")
            End If

        End If
        If qa0 < qar And ergr.Checked = True Then
            Text5.Text = Text5.Text & "Aм < Ar - сжатая арматура не требуется" & s13
            ' ikkv is set only in wall mode, or for a "svaya" command with kcom up to 2, and only
            ' when qdsvn is negative.
            If kwall1 = 1 Or ((Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And kcom <= 2)) Then
                If qdsvn < 0 Then
                    ikkv = 1
                End If
            End If
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Aм < Ar - сжатая арматура не требуется" & s13
        End If

    End Sub

End Class
End Namespace
