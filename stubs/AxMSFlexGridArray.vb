' Stand-in for the upgrade wizard's control array of MSFlexGrid controls (AxMSFlexGridArray.AxMSFlexGridArray),
' missing from the project: index <-> grid, as the other control arrays.
Option Strict On
Option Explicit On

Imports System.ComponentModel

Namespace AxMSFlexGridArray

	Public Class AxMSFlexGridArray
		Inherits Microsoft.VisualBasic.Compatibility.VB6.BaseControlArray(Of AxMSFlexGridLib.AxMSFlexGrid)
		Public Sub New(Container As IContainer)
			MyBase.New(Container)
		End Sub
	End Class

End Namespace
