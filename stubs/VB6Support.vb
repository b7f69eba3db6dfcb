' Stand-in for the Support functions of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6),
' which Mono lacks: Format, the font helpers, GetItemString and the twips conversions the program calls.
' A module, so that both VB6.Format(...) and an unqualified Format(...) under Imports of the namespace bind.
Option Strict On
Option Explicit On

Namespace Microsoft.VisualBasic.Compatibility.VB6

	Public Module Support

		' A numeric string is formatted as the number it holds, as VB6 did.
		Public Function Format(Expression As Object, Optional Style As String = "") As String
			If TypeOf Expression Is String AndAlso Information.IsNumeric(Expression) Then Expression = CDbl(Expression)
			Return Strings.Format(Expression, Style)
		End Function

		Public Function FontChangeBold(CurrentFont As Font, Bold As Boolean) As Font
			Return New Font(CurrentFont, If(Bold, CurrentFont.Style Or FontStyle.Bold, CurrentFont.Style And Not FontStyle.Bold))
		End Function

		Public Function FontChangeSize(CurrentFont As Font, Size As Single) As Font
			Return New Font(CurrentFont.FontFamily, Size, CurrentFont.Style, CurrentFont.Unit)
		End Function

		Public Function GetItemString(Control As ComboBox, Index As Integer) As String
			Return Control.GetItemText(Control.Items(Index))
		End Function

		Public Function TwipsPerPixelX() As Single
			Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
				Return 1440.0F / g.DpiX
			End Using
		End Function

		Public Function TwipsPerPixelY() As Single
			Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
				Return 1440.0F / g.DpiY
			End Using
		End Function

		Public Function TwipsToPixelsX(X As Double) As Double
			Return X / TwipsPerPixelX()
		End Function

		Public Function TwipsToPixelsY(Y As Double) As Double
			Return Y / TwipsPerPixelY()
		End Function

		Public Function PixelsToTwipsX(X As Double) As Double
			Return X * TwipsPerPixelX()
		End Function

		Public Function PixelsToTwipsY(Y As Double) As Double
			Return Y * TwipsPerPixelY()
		End Function

	End Module

End Namespace
