' Closes the kifa form as soon as it stops being the active window; its close handler does
' nothing.
Namespace TALDELIX
Partial Friend Class kifa


    Private Sub kifa_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate

        ' Clicking another window raises Deactivate, so the form is dismissed.
        Me.Close()
    End Sub

    Private Sub kifa_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub

End Class
End Namespace
