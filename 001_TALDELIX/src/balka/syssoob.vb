' Mirrors Check1 into the shared flag isyssoob and sets isyssoob1 to 1 when the form closes.
Namespace TALDELIX
Partial Friend Class syssoob
    Inherits System.Windows.Forms.Form
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
        ' A CheckState of 1 is Checked; Unchecked and Indeterminate both give 0.
        If Check1.CheckState = 1 Then
            isyssoob = 1
        Else
            isyssoob = 0
        End If
    End Sub

    Private Sub syssoob_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        isyssoob1 = 1
    End Sub
End Class
End Namespace
