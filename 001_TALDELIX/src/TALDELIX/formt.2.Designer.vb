Namespace TALDELIX
    Partial Class formt
        Inherits System.Windows.Forms.Form

        Public WithEvents Combo2 As System.Windows.Forms.ComboBox
        Public WithEvents Command2 As System.Windows.Forms.Button
        Public WithEvents Label4 As System.Windows.Forms.Label
        Public WithEvents _Label3_0 As System.Windows.Forms.Label
        Public WithEvents Frame5 As System.Windows.Forms.GroupBox
        Public WithEvents Command1 As System.Windows.Forms.Button
        Public WithEvents Combo1 As System.Windows.Forms.ComboBox
        Public WithEvents Text1 As System.Windows.Forms.TextBox
        Public WithEvents Label2 As System.Windows.Forms.Label
        Public WithEvents Label1 As System.Windows.Forms.Label
        Public WithEvents Frame4 As System.Windows.Forms.GroupBox
        Public WithEvents Frame3 As System.Windows.Forms.GroupBox
        Public WithEvents Text30 As System.Windows.Forms.TextBox
        Public WithEvents Frame2 As System.Windows.Forms.GroupBox
        Public WithEvents p2 As System.Windows.Forms.PictureBox
        Public WithEvents Frame10 As System.Windows.Forms.GroupBox
        Public WithEvents Frame1 As System.Windows.Forms.GroupBox
        Public WithEvents _MS4_6 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents _MS4_7 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents _MS4_8 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents _MS4_9 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents _MS4_10 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents _MS4_11 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents _MS4_12 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents _MS5_6 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents _MS5_7 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents _MS5_8 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents _MS5_9 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents _MS5_10 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents _MS5_11 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents _MS5_12 As AxMSFlexGridLib.AxMSFlexGrid
        Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
        Public WithEvents MS4 As AxMSFlexGridArray.AxMSFlexGridArray
        Public WithEvents MS5 As AxMSFlexGridArray.AxMSFlexGridArray
        Public WithEvents Option7 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
        Public WithEvents Text8 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    End Class
End Namespace
