Namespace TALDELIX
Partial Class prodav
    Inherits System.Windows.Forms.Form

    Public WithEvents _Label3_4 As System.Windows.Forms.Label
    Public WithEvents Frame11 As System.Windows.Forms.GroupBox
    Public WithEvents Pb2 As System.Windows.Forms.ProgressBar
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Command46 As System.Windows.Forms.Button
    Public WithEvents Command14 As System.Windows.Forms.Button
    Public WithEvents MS1 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Frame13 As System.Windows.Forms.GroupBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Option1 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents Text1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents cmdrasch As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
End Class
End Namespace
