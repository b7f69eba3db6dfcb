' Switches the form to its picture view by hiding both grids and rtb1 and disabling three toolbar
' buttons, then zeroes i_ris and calls ris.
Namespace TALDELIX
Partial Public Class pole
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form-level state kept across clicks; the ToolStripButton2 handler sets it to 0 just before
    ''' calling ris.
    ''' </summary>
    Dim i_ris As Int16

    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripButton18 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton19 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton20 As System.Windows.Forms.ToolStripButton


    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        dg1.Visible = False
        pic1.Visible = True
        dg2.Visible = False
        rtb1.Visible = False
        ' These three buttons stay disabled while the picture box is the only visible view.
        ToolStripButton18.Enabled = False
        ToolStripButton19.Enabled = False
        ToolStripButton20.Enabled = False

        i_ris = 0
        ris()
    End Sub


End Class
End Namespace
