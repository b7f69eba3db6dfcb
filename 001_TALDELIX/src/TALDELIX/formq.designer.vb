Namespace TALDELIX
Partial Class formq
    Inherits System.Windows.Forms.Form

    Public WithEvents _MS1_9 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS1_10 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS1_11 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS1_12 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS5_6 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS5_7 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS5_8 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS5_9 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS5_10 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS5_11 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS5_12 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS2_6 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS2_7 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS2_8 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS2_9 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS2_10 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS2_11 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS2_12 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS3_6 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS3_7 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS3_8 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS3_9 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS3_10 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS3_11 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS3_12 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS6_6 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS6_7 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS6_8 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS6_9 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS6_10 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS6_11 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _MS6_12 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents MS1 As AxMSFlexGridArray.AxMSFlexGridArray
    Public WithEvents MS2 As AxMSFlexGridArray.AxMSFlexGridArray
    Public WithEvents MS3 As AxMSFlexGridArray.AxMSFlexGridArray
    Public WithEvents MS4 As AxMSFlexGridArray.AxMSFlexGridArray
    Public WithEvents MS5 As AxMSFlexGridArray.AxMSFlexGridArray
    Public WithEvents MS6 As AxMSFlexGridArray.AxMSFlexGridArray
    Public WithEvents Option7 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents Text8 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
End Namespace
