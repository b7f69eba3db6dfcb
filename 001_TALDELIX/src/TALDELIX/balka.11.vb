' Computes fire-resistance limits for a reinforced slab section and shows them in Text29 as
' "R<qr>/<p2>". It can also append a step-by-step Russian report to Form3.R1. The single method
' ogne first checks the background colours of Text8(0) and Text8(1), then fills the shared inyst1
' tables and a local coefficient table V. From form inputs it derives reinforcement areas, a
' compressed-zone height and a critical coefficient, and interpolates a critical temperature into
' the shared field qtpr. It then calls sub_3939 with row numbers passed in and read back through
' the shared i1_trans, with isluch and qtpr set first, and interpolates the results over qh. The
' flags iogne, kot and ktra and the errtg check box decide what is computed, reported and
' displayed.
Option Strict Off
Option Explicit On
Imports System.Drawing.Color
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility
Imports MSFlexGridLib
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Reads controls and form-level fields (qrkn, qrdn, qrkv, qrdv, qb, qh0, qh, qa0, qar, i_tpr,
	''' iogne, kot, ktra) and writes the result to Text29. It also overwrites the shared inyst1,
	''' qtpr, isluch and i1_trans, so any code that reads them after this call sees this run's
	''' values.
	''' </summary>
	Private Sub ogne()
		' ktr1 and ktr2 hold the sub_3939 results at the lower and upper qh band edges, and kkls
		' and kls hold those edges. All are Short, so the looked-up values are whole numbers. Each
		' starts at 0, and if qh matches no band they stay 0, which makes the result ktr1 = 0.
		Dim ktr1, ktr2, kkls, kls As Short
		Dim qysn, qysv, qdas As Double
		Dim t_cr As Double
		' Colours are compared as OLE integers, and 14737632 is matched as a literal value.
		' Text8(0) with that colour and Text8(1) red, or Text8(0) red on its own, shows R0/0 with
		' no calculation at all.
		If (ColorTranslator.ToOle(Text8(0).BackColor) = 14737632 And ColorTranslator.ToOle(Text8(1).BackColor) = ColorTranslator.ToOle(Color.Red)) Or ColorTranslator.ToOle(Text8(0).BackColor) = ColorTranslator.ToOle(Color.Red) Then
			Text29.BackColor = ColorTranslator.FromOle(RGB(255, 128, 255))
			Text29.Text = "R0/0"
			Exit Sub
		End If
		
		' Past the first check, the calculation runs only when Text8(1) has that same literal
		' colour or is red. Any other colour returns silently and leaves Text29 as it was.
		If ColorTranslator.ToOle(Text8(1).BackColor) <> 14737632 And ColorTranslator.ToOle(Text8(1).BackColor) <> ColorTranslator.ToOle(Color.Red) Then Exit Sub
		' From here any runtime error jumps to err_, which only shows a message box. Text29 and
		' the report keep whatever was written before the failure.
		On Error GoTo err_
		
		Dim c_As As Short
		Dim A, S, QS As Short
		Dim qr, p2 As Double
		' Row 0 of V holds the temperatures for columns 1 to 8. Rows 1, 3 and 4 hold a coefficient
		' per column for the reinforcement group chosen later in c_As. Row 2 is never filled. Each
		' filled row never rises as the temperature rises, and the interpolation loop depends on
		' that ordering.
		Dim V(4, 8) As Single
		
		' Both results start at 0, so every early jump to label 234 displays zeros unless a later
		' step assigns them.
		qr = 0
		p2 = 0
		
		' Every cell of the 9 by 6 by 12 table is cleared first, so combinations not assigned
		' below read as zero, for example inyst1(1,4,*) or inyst1(6,6,*).
		For A = 1 To 9
			For S = 1 To 6
				For QS = 0 To 11
					inyst1(A, S, QS) = 0
				Next QS
			Next S
		Next A
		
		V(0, 1) = 20
		V(0, 2) = 200
		V(0, 3) = 300
		V(0, 4) = 400
		V(0, 5) = 500
		V(0, 6) = 600
		V(0, 7) = 700
		V(0, 8) = 800
		
		
		V(1, 1) = 1
		V(1, 2) = 1
		V(1, 3) = 1
		V(1, 4) = 0.85
		V(1, 5) = 0.6
		V(1, 6) = 0.37
		V(1, 7) = 0.22
		V(1, 8) = 0.1
		
		V(3, 1) = 1
		V(3, 2) = 1
		V(3, 3) = 0.96
		V(3, 4) = 0.8
		V(3, 5) = 0.55
		V(3, 6) = 0.3
		V(3, 7) = 0.12
		V(3, 8) = 0.08
		
		V(4, 1) = 1
		V(4, 2) = 1
		V(4, 3) = 0.9
		V(4, 4) = 0.65
		V(4, 5) = 0.35
		V(4, 6) = 0.15
		V(4, 7) = 0.05
		V(4, 8) = 0.02
		
		' In inyst1 the first index is the row number later placed in i1_trans (1 to 9) and the
		' second index runs 1 to 6. For each pair, slot 11 holds a step of 0, 10, 20 and so on.
		' Slots 0 to 10 hold a sequence that never falls and stops at a cap: 120 for first index 1
		' and 2, 150 for 3 to 5, and 180 for 6 to 9.
		inyst1(1, 1, 11) = 0
		inyst1(1, 1, 0) = 0
		inyst1(1, 1, 1) = 0
		inyst1(1, 1, 2) = 0
		inyst1(1, 1, 3) = 5
		inyst1(1, 1, 4) = 8
		inyst1(1, 1, 5) = 15
		inyst1(1, 1, 6) = 20
		inyst1(1, 1, 7) = 35
		inyst1(1, 1, 8) = 60
		inyst1(1, 1, 9) = 100
		inyst1(1, 1, 10) = 120
		
		inyst1(1, 2, 11) = 10
		inyst1(1, 2, 0) = 0
		inyst1(1, 2, 1) = 2
		inyst1(1, 2, 2) = 7
		inyst1(1, 2, 3) = 14
		inyst1(1, 2, 4) = 20
		inyst1(1, 2, 5) = 30
		inyst1(1, 2, 6) = 47
		inyst1(1, 2, 7) = 75
		inyst1(1, 2, 8) = 120
		inyst1(1, 2, 9) = 120
		inyst1(1, 2, 10) = 120
		
		
		inyst1(1, 3, 11) = 20
		inyst1(1, 3, 0) = 0
		inyst1(1, 3, 1) = 7
		inyst1(1, 3, 2) = 15
		inyst1(1, 3, 3) = 25
		inyst1(1, 3, 4) = 40
		inyst1(1, 3, 5) = 55
		inyst1(1, 3, 6) = 85
		inyst1(1, 3, 7) = 120
		inyst1(1, 3, 8) = 120
		inyst1(1, 3, 9) = 120
		inyst1(1, 3, 10) = 120
		
		
		inyst1(2, 1, 11) = 0
		inyst1(2, 1, 0) = 0
		inyst1(2, 1, 1) = 0
		inyst1(2, 1, 2) = 1
		inyst1(2, 1, 3) = 5
		inyst1(2, 1, 4) = 10
		inyst1(2, 1, 5) = 16
		inyst1(2, 1, 6) = 25
		inyst1(2, 1, 7) = 35
		inyst1(2, 1, 8) = 59
		inyst1(2, 1, 9) = 92
		inyst1(2, 1, 10) = 120
		
		
		inyst1(2, 2, 11) = 10
		inyst1(2, 2, 0) = 0
		inyst1(2, 2, 1) = 2
		inyst1(2, 2, 2) = 10
		inyst1(2, 2, 3) = 17
		inyst1(2, 2, 4) = 25
		inyst1(2, 2, 5) = 40
		inyst1(2, 2, 6) = 55
		inyst1(2, 2, 7) = 80
		inyst1(2, 2, 8) = 120
		inyst1(2, 2, 9) = 120
		inyst1(2, 2, 10) = 120
		
		
		inyst1(2, 3, 11) = 20
		inyst1(2, 3, 0) = 0
		inyst1(2, 3, 1) = 5
		inyst1(2, 3, 2) = 20
		inyst1(2, 3, 3) = 30
		inyst1(2, 3, 4) = 45
		inyst1(2, 3, 5) = 60
		inyst1(2, 3, 6) = 85
		inyst1(2, 3, 7) = 120
		inyst1(2, 3, 8) = 120
		inyst1(2, 3, 9) = 120
		inyst1(2, 3, 10) = 120
		
		
		inyst1(2, 4, 11) = 30
		inyst1(2, 4, 0) = 0
		inyst1(2, 4, 1) = 12
		inyst1(2, 4, 2) = 25
		inyst1(2, 4, 3) = 40
		inyst1(2, 4, 4) = 60
		inyst1(2, 4, 5) = 85
		inyst1(2, 4, 6) = 120
		inyst1(2, 4, 7) = 120
		inyst1(2, 4, 8) = 120
		inyst1(2, 4, 9) = 120
		inyst1(2, 4, 10) = 120
		
		' From first index 3 the cap rises to 150, so the later slots repeat 150 instead of 120.
		inyst1(3, 1, 11) = 0
		inyst1(3, 1, 0) = 0
		inyst1(3, 1, 1) = 0
		inyst1(3, 1, 2) = 1
		inyst1(3, 1, 3) = 5
		inyst1(3, 1, 4) = 10
		inyst1(3, 1, 5) = 16
		inyst1(3, 1, 6) = 28
		inyst1(3, 1, 7) = 40
		inyst1(3, 1, 8) = 62
		inyst1(3, 1, 9) = 95
		inyst1(3, 1, 10) = 150
		
		inyst1(3, 2, 11) = 10
		inyst1(3, 2, 0) = 0
		inyst1(3, 2, 1) = 0
		inyst1(3, 2, 2) = 5
		inyst1(3, 2, 3) = 15
		inyst1(3, 2, 4) = 20
		inyst1(3, 2, 5) = 35
		inyst1(3, 2, 6) = 52
		inyst1(3, 2, 7) = 80
		inyst1(3, 2, 8) = 115
		inyst1(3, 2, 9) = 150
		inyst1(3, 2, 10) = 150
		
		
		inyst1(3, 3, 11) = 20
		inyst1(3, 3, 0) = 0
		inyst1(3, 3, 1) = 7
		inyst1(3, 3, 2) = 15
		inyst1(3, 3, 3) = 30
		inyst1(3, 3, 4) = 45
		inyst1(3, 3, 5) = 60
		inyst1(3, 3, 6) = 85
		inyst1(3, 3, 7) = 130
		inyst1(3, 3, 8) = 150
		inyst1(3, 3, 9) = 150
		inyst1(3, 3, 10) = 150
		
		inyst1(3, 4, 11) = 30
		inyst1(3, 4, 0) = 0
		inyst1(3, 4, 1) = 17
		inyst1(3, 4, 2) = 30
		inyst1(3, 4, 3) = 40
		inyst1(3, 4, 4) = 60
		inyst1(3, 4, 5) = 85
		inyst1(3, 4, 6) = 120
		inyst1(3, 4, 7) = 150
		inyst1(3, 4, 8) = 150
		inyst1(3, 4, 9) = 150
		inyst1(3, 4, 10) = 150
		
		
		inyst1(3, 5, 11) = 40
		inyst1(3, 5, 0) = 0
		inyst1(3, 5, 1) = 22
		inyst1(3, 5, 2) = 40
		inyst1(3, 5, 3) = 55
		inyst1(3, 5, 4) = 80
		inyst1(3, 5, 5) = 115
		inyst1(3, 5, 6) = 150
		inyst1(3, 5, 7) = 150
		inyst1(3, 5, 8) = 150
		inyst1(3, 5, 9) = 150
		inyst1(3, 5, 10) = 150
		
		inyst1(4, 1, 11) = 0
		inyst1(4, 1, 0) = 0
		inyst1(4, 1, 1) = 2
		inyst1(4, 1, 2) = 5
		inyst1(4, 1, 3) = 10
		inyst1(4, 1, 4) = 15
		inyst1(4, 1, 5) = 18
		inyst1(4, 1, 6) = 25
		inyst1(4, 1, 7) = 40
		inyst1(4, 1, 8) = 60
		inyst1(4, 1, 9) = 90
		inyst1(4, 1, 10) = 150
		
		inyst1(4, 2, 11) = 10
		inyst1(4, 2, 0) = 0
		inyst1(4, 2, 1) = 10
		inyst1(4, 2, 2) = 12
		inyst1(4, 2, 3) = 18
		inyst1(4, 2, 4) = 25
		inyst1(4, 2, 5) = 40
		inyst1(4, 2, 6) = 55
		inyst1(4, 2, 7) = 77
		inyst1(4, 2, 8) = 115
		inyst1(4, 2, 9) = 150
		inyst1(4, 2, 10) = 150
		
		
		inyst1(4, 3, 11) = 20
		inyst1(4, 3, 0) = 0
		inyst1(4, 3, 1) = 17
		inyst1(4, 3, 2) = 28
		inyst1(4, 3, 3) = 35
		inyst1(4, 3, 4) = 47
		inyst1(4, 3, 5) = 60
		inyst1(4, 3, 6) = 85
		inyst1(4, 3, 7) = 125
		inyst1(4, 3, 8) = 150
		inyst1(4, 3, 9) = 150
		inyst1(4, 3, 10) = 150
		
		inyst1(4, 4, 11) = 30
		inyst1(4, 4, 0) = 0
		inyst1(4, 4, 1) = 18
		inyst1(4, 4, 2) = 32
		inyst1(4, 4, 3) = 45
		inyst1(4, 4, 4) = 60
		inyst1(4, 4, 5) = 80
		inyst1(4, 4, 6) = 115
		inyst1(4, 4, 7) = 150
		inyst1(4, 4, 8) = 150
		inyst1(4, 4, 9) = 150
		inyst1(4, 4, 10) = 150
		
		
		inyst1(4, 5, 11) = 40
		inyst1(4, 5, 0) = 0
		inyst1(4, 5, 1) = 25
		inyst1(4, 5, 2) = 43
		inyst1(4, 5, 3) = 60
		inyst1(4, 5, 4) = 80
		inyst1(4, 5, 5) = 115
		inyst1(4, 5, 6) = 150
		inyst1(4, 5, 7) = 150
		inyst1(4, 5, 8) = 150
		inyst1(4, 5, 9) = 150
		inyst1(4, 5, 10) = 150
		
		
		inyst1(4, 6, 11) = 60
		inyst1(4, 6, 0) = 0
		inyst1(4, 6, 1) = 40
		inyst1(4, 6, 2) = 65
		inyst1(4, 6, 3) = 95
		inyst1(4, 6, 4) = 130
		inyst1(4, 6, 5) = 150
		inyst1(4, 6, 6) = 150
		inyst1(4, 6, 7) = 150
		inyst1(4, 6, 8) = 150
		inyst1(4, 6, 9) = 150
		inyst1(4, 6, 10) = 150
		
		
		inyst1(5, 1, 11) = 0
		inyst1(5, 1, 0) = 0
		inyst1(5, 1, 1) = 0
		inyst1(5, 1, 2) = 3
		inyst1(5, 1, 3) = 7
		inyst1(5, 1, 4) = 14
		inyst1(5, 1, 5) = 17
		inyst1(5, 1, 6) = 28
		inyst1(5, 1, 7) = 43
		inyst1(5, 1, 8) = 63
		inyst1(5, 1, 9) = 100
		inyst1(5, 1, 10) = 150
		
		inyst1(5, 2, 11) = 10
		inyst1(5, 2, 0) = 0
		inyst1(5, 2, 1) = 7
		inyst1(5, 2, 2) = 13
		inyst1(5, 2, 3) = 17
		inyst1(5, 2, 4) = 26
		inyst1(5, 2, 5) = 40
		inyst1(5, 2, 6) = 55
		inyst1(5, 2, 7) = 80
		inyst1(5, 2, 8) = 120
		inyst1(5, 2, 9) = 150
		inyst1(5, 2, 10) = 150
		
		
		inyst1(5, 3, 11) = 20
		inyst1(5, 3, 0) = 0
		inyst1(5, 3, 1) = 10
		inyst1(5, 3, 2) = 17
		inyst1(5, 3, 3) = 27
		inyst1(5, 3, 4) = 42
		inyst1(5, 3, 5) = 60
		inyst1(5, 3, 6) = 88
		inyst1(5, 3, 7) = 125
		inyst1(5, 3, 8) = 150
		inyst1(5, 3, 9) = 150
		inyst1(5, 3, 10) = 150
		
		inyst1(5, 4, 11) = 30
		inyst1(5, 4, 0) = 0
		inyst1(5, 4, 1) = 15
		inyst1(5, 4, 2) = 30
		inyst1(5, 4, 3) = 45
		inyst1(5, 4, 4) = 65
		inyst1(5, 4, 5) = 90
		inyst1(5, 4, 6) = 125
		inyst1(5, 4, 7) = 150
		inyst1(5, 4, 8) = 150
		inyst1(5, 4, 9) = 150
		inyst1(5, 4, 10) = 150
		
		
		inyst1(5, 5, 11) = 40
		inyst1(5, 5, 0) = 0
		inyst1(5, 5, 1) = 25
		inyst1(5, 5, 2) = 45
		inyst1(5, 5, 3) = 62
		inyst1(5, 5, 4) = 80
		inyst1(5, 5, 5) = 118
		inyst1(5, 5, 6) = 150
		inyst1(5, 5, 7) = 150
		inyst1(5, 5, 8) = 150
		inyst1(5, 5, 9) = 150
		inyst1(5, 5, 10) = 150
		
		
		inyst1(5, 6, 11) = 60
		inyst1(5, 6, 0) = 0
		inyst1(5, 6, 1) = 47
		inyst1(5, 6, 2) = 70
		inyst1(5, 6, 3) = 97
		inyst1(5, 6, 4) = 140
		inyst1(5, 6, 5) = 150
		inyst1(5, 6, 6) = 150
		inyst1(5, 6, 7) = 150
		inyst1(5, 6, 8) = 150
		inyst1(5, 6, 9) = 150
		inyst1(5, 6, 10) = 150
		
		' From first index 6 the cap becomes 180, and the higher second indices reach it after
		' only a few slots.
		inyst1(6, 1, 11) = 0
		inyst1(6, 1, 0) = 0
		inyst1(6, 1, 1) = 2
		inyst1(6, 1, 2) = 3
		inyst1(6, 1, 3) = 5
		inyst1(6, 1, 4) = 13
		inyst1(6, 1, 5) = 17
		inyst1(6, 1, 6) = 30
		inyst1(6, 1, 7) = 48
		inyst1(6, 1, 8) = 72
		inyst1(6, 1, 9) = 115
		inyst1(6, 1, 10) = 180
		
		inyst1(6, 2, 11) = 20
		inyst1(6, 2, 0) = 0
		inyst1(6, 2, 1) = 7
		inyst1(6, 2, 2) = 17
		inyst1(6, 2, 3) = 30
		inyst1(6, 2, 4) = 45
		inyst1(6, 2, 5) = 65
		inyst1(6, 2, 6) = 90
		inyst1(6, 2, 7) = 133
		inyst1(6, 2, 8) = 180
		inyst1(6, 2, 9) = 180
		inyst1(6, 2, 10) = 180
		
		
		inyst1(6, 3, 11) = 40
		inyst1(6, 3, 0) = 0
		inyst1(6, 3, 1) = 30
		inyst1(6, 3, 2) = 45
		inyst1(6, 3, 3) = 62
		inyst1(6, 3, 4) = 90
		inyst1(6, 3, 5) = 133
		inyst1(6, 3, 6) = 180
		inyst1(6, 3, 7) = 180
		inyst1(6, 3, 8) = 180
		inyst1(6, 3, 9) = 180
		inyst1(6, 3, 10) = 180
		
		inyst1(6, 4, 11) = 60
		inyst1(6, 4, 0) = 0
		inyst1(6, 4, 1) = 40
		inyst1(6, 4, 2) = 72
		inyst1(6, 4, 3) = 102
		inyst1(6, 4, 4) = 147
		inyst1(6, 4, 5) = 180
		inyst1(6, 4, 6) = 180
		inyst1(6, 4, 7) = 180
		inyst1(6, 4, 8) = 180
		inyst1(6, 4, 9) = 180
		inyst1(6, 4, 10) = 180
		
		
		inyst1(6, 5, 11) = 80
		inyst1(6, 5, 0) = 0
		inyst1(6, 5, 1) = 50
		inyst1(6, 5, 2) = 102
		inyst1(6, 5, 3) = 150
		inyst1(6, 5, 4) = 180
		inyst1(6, 5, 5) = 180
		inyst1(6, 5, 6) = 180
		inyst1(6, 5, 7) = 180
		inyst1(6, 5, 8) = 180
		inyst1(6, 5, 9) = 180
		inyst1(6, 5, 10) = 180
		
		inyst1(7, 1, 11) = 0
		inyst1(7, 1, 0) = 0
		inyst1(7, 1, 1) = 0
		inyst1(7, 1, 2) = 3
		inyst1(7, 1, 3) = 7
		inyst1(7, 1, 4) = 15
		inyst1(7, 1, 5) = 17
		inyst1(7, 1, 6) = 31
		inyst1(7, 1, 7) = 47
		inyst1(7, 1, 8) = 72
		inyst1(7, 1, 9) = 115
		inyst1(7, 1, 10) = 180
		
		inyst1(7, 2, 11) = 20
		inyst1(7, 2, 0) = 0
		inyst1(7, 2, 1) = 5
		inyst1(7, 2, 2) = 14
		inyst1(7, 2, 3) = 28
		inyst1(7, 2, 4) = 45
		inyst1(7, 2, 5) = 70
		inyst1(7, 2, 6) = 100
		inyst1(7, 2, 7) = 140
		inyst1(7, 2, 8) = 180
		inyst1(7, 2, 9) = 180
		inyst1(7, 2, 10) = 180
		
		
		inyst1(7, 3, 11) = 40
		inyst1(7, 3, 0) = 0
		inyst1(7, 3, 1) = 15
		inyst1(7, 3, 2) = 35
		inyst1(7, 3, 3) = 62
		inyst1(7, 3, 4) = 92
		inyst1(7, 3, 5) = 133
		inyst1(7, 3, 6) = 180
		inyst1(7, 3, 7) = 180
		inyst1(7, 3, 8) = 180
		inyst1(7, 3, 9) = 180
		inyst1(7, 3, 10) = 180
		
		inyst1(7, 4, 11) = 60
		inyst1(7, 4, 0) = 0
		inyst1(7, 4, 1) = 40
		inyst1(7, 4, 2) = 72
		inyst1(7, 4, 3) = 105
		inyst1(7, 4, 4) = 147
		inyst1(7, 4, 5) = 180
		inyst1(7, 4, 6) = 180
		inyst1(7, 4, 7) = 180
		inyst1(7, 4, 8) = 180
		inyst1(7, 4, 9) = 180
		inyst1(7, 4, 10) = 180
		
		
		inyst1(7, 5, 11) = 80
		inyst1(7, 5, 0) = 0
		inyst1(7, 5, 1) = 59
		inyst1(7, 5, 2) = 110
		inyst1(7, 5, 3) = 160
		inyst1(7, 5, 4) = 180
		inyst1(7, 5, 5) = 180
		inyst1(7, 5, 6) = 180
		inyst1(7, 5, 7) = 180
		inyst1(7, 5, 8) = 180
		inyst1(7, 5, 9) = 180
		inyst1(7, 5, 10) = 180
		
		inyst1(8, 1, 11) = 0
		inyst1(8, 1, 0) = 0
		inyst1(8, 1, 1) = 0
		inyst1(8, 1, 2) = 1
		inyst1(8, 1, 3) = 5
		inyst1(8, 1, 4) = 10
		inyst1(8, 1, 5) = 17
		inyst1(8, 1, 6) = 28
		inyst1(8, 1, 7) = 43
		inyst1(8, 1, 8) = 65
		inyst1(8, 1, 9) = 115
		inyst1(8, 1, 10) = 180
		
		inyst1(8, 2, 11) = 20
		inyst1(8, 2, 0) = 0
		inyst1(8, 2, 1) = 7
		inyst1(8, 2, 2) = 15
		inyst1(8, 2, 3) = 28
		inyst1(8, 2, 4) = 45
		inyst1(8, 2, 5) = 62
		inyst1(8, 2, 6) = 92
		inyst1(8, 2, 7) = 135
		inyst1(8, 2, 8) = 180
		inyst1(8, 2, 9) = 180
		inyst1(8, 2, 10) = 180
		
		
		inyst1(8, 3, 11) = 40
		inyst1(8, 3, 0) = 0
		inyst1(8, 3, 1) = 17
		inyst1(8, 3, 2) = 40
		inyst1(8, 3, 3) = 58
		inyst1(8, 3, 4) = 80
		inyst1(8, 3, 5) = 122
		inyst1(8, 3, 6) = 180
		inyst1(8, 3, 7) = 180
		inyst1(8, 3, 8) = 180
		inyst1(8, 3, 9) = 180
		inyst1(8, 3, 10) = 180
		
		inyst1(8, 4, 11) = 60
		inyst1(8, 4, 0) = 0
		inyst1(8, 4, 1) = 31
		inyst1(8, 4, 2) = 65
		inyst1(8, 4, 3) = 100
		inyst1(8, 4, 4) = 148
		inyst1(8, 4, 5) = 180
		inyst1(8, 4, 6) = 180
		inyst1(8, 4, 7) = 180
		inyst1(8, 4, 8) = 180
		inyst1(8, 4, 9) = 180
		inyst1(8, 4, 10) = 180
		
		
		inyst1(8, 5, 11) = 80
		inyst1(8, 5, 0) = 0
		inyst1(8, 5, 1) = 55
		inyst1(8, 5, 2) = 102
		inyst1(8, 5, 3) = 145
		inyst1(8, 5, 4) = 180
		inyst1(8, 5, 5) = 180
		inyst1(8, 5, 6) = 180
		inyst1(8, 5, 7) = 180
		inyst1(8, 5, 8) = 180
		inyst1(8, 5, 9) = 180
		inyst1(8, 5, 10) = 180
		
		inyst1(8, 6, 11) = 100
		inyst1(8, 6, 0) = 0
		inyst1(8, 6, 1) = 65
		inyst1(8, 6, 2) = 145
		inyst1(8, 6, 3) = 180
		inyst1(8, 6, 4) = 180
		inyst1(8, 6, 5) = 180
		inyst1(8, 6, 6) = 180
		inyst1(8, 6, 7) = 180
		inyst1(8, 6, 8) = 180
		inyst1(8, 6, 9) = 180
		inyst1(8, 6, 10) = 180
		
		inyst1(9, 1, 11) = 0
		inyst1(9, 1, 0) = 0
		inyst1(9, 1, 1) = 0
		inyst1(9, 1, 2) = 2
		inyst1(9, 1, 3) = 5
		inyst1(9, 1, 4) = 10
		inyst1(9, 1, 5) = 17
		inyst1(9, 1, 6) = 28
		inyst1(9, 1, 7) = 45
		inyst1(9, 1, 8) = 70
		inyst1(9, 1, 9) = 115
		inyst1(9, 1, 10) = 180
		
		inyst1(9, 2, 11) = 20
		inyst1(9, 2, 0) = 0
		inyst1(9, 2, 1) = 7
		inyst1(9, 2, 2) = 15
		inyst1(9, 2, 3) = 28
		inyst1(9, 2, 4) = 43
		inyst1(9, 2, 5) = 60
		inyst1(9, 2, 6) = 87
		inyst1(9, 2, 7) = 122
		inyst1(9, 2, 8) = 180
		inyst1(9, 2, 9) = 180
		inyst1(9, 2, 10) = 180
		
		
		inyst1(9, 3, 11) = 40
		inyst1(9, 3, 0) = 0
		inyst1(9, 3, 1) = 17
		inyst1(9, 3, 2) = 37
		inyst1(9, 3, 3) = 57
		inyst1(9, 3, 4) = 80
		inyst1(9, 3, 5) = 118
		inyst1(9, 3, 6) = 180
		inyst1(9, 3, 7) = 180
		inyst1(9, 3, 8) = 180
		inyst1(9, 3, 9) = 180
		inyst1(9, 3, 10) = 180
		
		inyst1(9, 4, 11) = 60
		inyst1(9, 4, 0) = 0
		inyst1(9, 4, 1) = 43
		inyst1(9, 4, 2) = 72
		inyst1(9, 4, 3) = 100
		inyst1(9, 4, 4) = 140
		inyst1(9, 4, 5) = 180
		inyst1(9, 4, 6) = 180
		inyst1(9, 4, 7) = 180
		inyst1(9, 4, 8) = 180
		inyst1(9, 4, 9) = 180
		inyst1(9, 4, 10) = 180
		
		
		inyst1(9, 5, 11) = 80
		inyst1(9, 5, 0) = 0
		inyst1(9, 5, 1) = 55
		inyst1(9, 5, 2) = 102
		inyst1(9, 5, 3) = 145
		inyst1(9, 5, 4) = 180
		inyst1(9, 5, 5) = 180
		inyst1(9, 5, 6) = 180
		inyst1(9, 5, 7) = 180
		inyst1(9, 5, 8) = 180
		inyst1(9, 5, 9) = 180
		inyst1(9, 5, 10) = 180
		
		inyst1(9, 6, 11) = 100
		inyst1(9, 6, 0) = 0
		inyst1(9, 6, 1) = 75
		inyst1(9, 6, 2) = 145
		inyst1(9, 6, 3) = 180
		inyst1(9, 6, 4) = 180
		inyst1(9, 6, 5) = 180
		inyst1(9, 6, 6) = 180
		inyst1(9, 6, 7) = 180
		inyst1(9, 6, 8) = 180
		inyst1(9, 6, 9) = 180
		inyst1(9, 6, 10) = 180
		
		' Each area is a bar count times the area of a circle of the given diameter, with pi taken
		' as 3.1415. For example, 5 bars of diameter 1.2 give 5 * 1.44 / 4 * 3.1415 ≈ 5.655.
		qysn = qrkn * qrdn ^ 2 / 4 * 3.1415
		qysv = qrkv * qrdv ^ 2 / 4 * 3.1415
		' Val reads only the leading number of each text, so a class label such as "(A500)" after
		' the strength in Combo5 is ignored here. The net steel force divided by Text22 and by qb
		' gives the compressed-zone height that the report labels Xt.
		qdas = (Val(Combo5.Text) * qysn - Val(Combo3.Text) * qysv) / Val(Text22.Text) / qb
		' The long-term moment is Text1(17) / kprklkf1 * Text1(28), the same expression the report
		' prints as Mn. Removing the compressed-steel moment about Text1(25) and dividing by the
		' tensile steel's moment capacity gives the critical coefficient.
		t_cr = (Val(Text1(17).Text) / Val(kprklkf1.Text) * Val(Text1(28).Text) - Val(Combo3.Text) * qysv * (0.5 * qdas - Val(Text1(25).Text))) / (Val(Combo5.Text) * qysn * (qh0 - 0.5 * qdas))
		
		' The class comes from substrings of Combo5.Text. InStr > 1 requires the match to start
		' after the first character. Checks run in order and a later match overwrites an earlier
		' one, so text containing both "(A500)" and "(B500)" ends with 4. Rows 1, 3 and 4 of V are
		' selected; 0 means no class was found.
		c_As = 0
		If InStr(1, Combo5.Text, "(A240)") > 1 Then c_As = 1
		If InStr(1, Combo5.Text, "(A300)") > 1 Then c_As = 1
		If InStr(1, Combo5.Text, "(A400)") > 1 Then c_As = 1
		If InStr(1, Combo5.Text, "(A500)") > 1 Then c_As = 1
		If InStr(1, Combo5.Text, "(B500)") > 1 Then c_As = 4
		If InStr(1, Combo5.Text, "(A-I)") > 1 Then c_As = 1
		If InStr(1, Combo5.Text, "(A-III6-8)") > 1 Then c_As = 1
		If InStr(1, Combo5.Text, "(A-III10-40)") > 1 Then c_As = 1
		If InStr(1, Combo5.Text, "(Aт-IIIC)") > 1 Then c_As = 1
		If InStr(1, Combo5.Text, "A600)") > 1 Then c_As = 3
		If InStr(1, Combo5.Text, "A800)") > 1 Then c_As = 3
		If InStr(1, Combo5.Text, "A1000)") > 1 Then c_As = 3
		If InStr(1, Combo5.Text, "(A-VII)") > 1 Then c_As = 3
		
		' With no class, or a coefficient outside a row's range (above V(c_As,1) = 1 or below
		' V(c_As,8)), c_As marks the case. The code then skips straight to the output, where the
		' report prints the matching message.
		If c_As = 0 Then GoTo 234
		If t_cr > V(c_As, 1) Then
			c_As = -1
			GoTo 234
		End If
		
		
		
		If t_cr < V(c_As, 8) Then
			c_As = -1
			GoTo 234
		End If
		
		' An exact match with the last column gives 800 directly, because the loop below only
		' interpolates between columns 1 and 8.
		If t_cr = V(c_As, 8) Then
			qtpr = V(0, 8)
			GoTo 235
		Else
			' The loop scans from the hottest column down and stops at the first column whose
			' coefficient is at least t_cr. It then interpolates linearly towards the next column.
			' For example, with c_As = 1 and t_cr = 0.5, it stops at column 5 (0.6) and gives 500
			' + 100 * (0.6 - 0.5) / (0.6 - 0.37) ≈ 543. The divisor cannot be zero: equal
			' neighbouring coefficients would have matched one column higher.
			For A = 7 To 1 Step -1
				If t_cr <= V(c_As, A) Then
					qtpr = V(0, A) + (V(0, A + 1) - V(0, A)) * (V(c_As, A) - t_cr) / (V(c_As, A) - V(c_As, A + 1))
					GoTo 235
				End If
			Next A
		End If
		
235:	
		' The critical temperature is kept separately for the report because qtpr is overwritten
		' with 500 before the second pass.
		Dim vb_t_cr As Single
		
		vb_t_cr = qtpr
		
		' These shortcuts bypass the table lookup. A low qtpr with qh of 14 or more gives 0
		' minutes, and qtpr of 1000 or more gives a fixed 120, 150 or 180 depending on qh. Each
		' shortcut also skips the second pass, so p2 stays 0.
		If qh >= 14 And qh <= 16 And qtpr < 25 Then
			qr = 0
			GoTo 234
		ElseIf qh > 16 And qtpr < 40 Then 
			qr = 0
			GoTo 234
		ElseIf qh < 8 And qtpr >= 1000 Then 
			qr = 120
			GoTo 234
		ElseIf qh >= 8 And qh < 14 And qtpr >= 1000 Then 
			qr = 150
			GoTo 234
		ElseIf qh >= 14 And qtpr >= 1000 Then 
			qr = 180
			GoTo 234
		End If
		
		' The first pass sets isluch to 1 and keeps qtpr at the interpolated critical temperature.
		' Both are set before any sub_3939 call.
		isluch = 1
		
		' The bands are [4,6), [6,8) and so on up to [18,20), plus exactly 20. A band starting at
		' edge e uses rows (e - 2) / 2 and the row after it, so [4,6) uses rows 1 and 2.
		If qh >= 4 And qh < 6 Then
			' sub_3939 takes its row in i1_trans and leaves its result there. Each value must be
			' copied out before i1_trans is set again.
			i1_trans = 1 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 2 : Call sub_3939() : ktr2 = i1_trans
			kkls = 4 : kls = 6
		End If
		
		If qh >= 6 And qh < 8 Then
			i1_trans = 2 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 3 : Call sub_3939() : ktr2 = i1_trans
			kkls = 6 : kls = 8
		End If
		
		If qh >= 8 And qh < 10 Then
			i1_trans = 3 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 4 : Call sub_3939() : ktr2 = i1_trans
			kkls = 8 : kls = 10
		End If
		
		If qh >= 10 And qh < 12 Then
			i1_trans = 4 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 5 : Call sub_3939() : ktr2 = i1_trans
			kkls = 10 : kls = 12
		End If
		
		If qh >= 12 And qh < 14 Then
			i1_trans = 5 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 6 : Call sub_3939() : ktr2 = i1_trans
			kkls = 12 : kls = 14
		End If
		
		If qh >= 14 And qh < 16 Then
			i1_trans = 6 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 7 : Call sub_3939() : ktr2 = i1_trans
			kkls = 14 : kls = 16
		End If
		
		If qh >= 16 And qh < 18 Then
			i1_trans = 7 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 8 : Call sub_3939() : ktr2 = i1_trans
			kkls = 16 : kls = 18
		End If
		
		If qh >= 18 And qh < 20 Then
			i1_trans = 8 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 9 : Call sub_3939() : ktr2 = i1_trans
			kkls = 18 : kls = 20
		End If
		
		' A qh of exactly 20 uses row 9 alone. A qh below 4 or above 20 matches no band, so the
		' result is 0.
		If qh = 20 Then
			i1_trans = 9 : Call sub_3939() : ktr1 = i1_trans : ktr2 = i1_trans
			kkls = 20 : kls = 20
		End If
		
		' Linear interpolation over qh inside the band. For example, with qh = 11, ktr1 = 60 and
		' ktr2 = 80, the result is 60 + 20 * (11 - 10) / 2 = 70. The equal-edge case avoids
		' dividing by zero.
		If kkls <> kls Then
			qr = ktr1 + (ktr2 - ktr1) * (qh - kkls) / (kls - kkls)
		Else
			qr = ktr1
		End If
		
		' These checks apply only when iogne is 1. When qa0 reaches qar, the report states that
		' compressed reinforcement is required and gives 0 minutes.
		If qa0 >= qar And iogne = 1 Then
			p2 = 0
			GoTo 234
		End If
		
		' A heating depth i_tpr of 0 also gives 0 minutes for the second case.
		If i_tpr = 0 And iogne = 1 Then
			p2 = 0
			GoTo 234
		End If
		
		
		' The second pass runs only when iogne is 1. For other values p2 stays 0.
		If iogne <> 1 Then GoTo 234
		
		isluch = 2
		' The second pass uses a fixed 500 instead of the critical temperature. The report ties
		' this to the depth i_tpr heated to 500 degrees.
		qtpr = 500
		
		' Same band selection as the first pass, but the interpolated value goes into p2.
		If qh >= 4 And qh < 6 Then
			i1_trans = 1 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 2 : Call sub_3939() : ktr2 = i1_trans
			kkls = 4 : kls = 6
		End If
		
		If qh >= 6 And qh < 8 Then
			i1_trans = 2 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 3 : Call sub_3939() : ktr2 = i1_trans
			kkls = 6 : kls = 8
		End If
		
		If qh >= 8 And qh < 10 Then
			i1_trans = 3 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 4 : Call sub_3939() : ktr2 = i1_trans
			kkls = 8 : kls = 10
		End If
		
		If qh >= 10 And qh < 12 Then
			i1_trans = 4 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 5 : Call sub_3939() : ktr2 = i1_trans
			kkls = 10 : kls = 12
		End If
		
		If qh >= 12 And qh < 14 Then
			i1_trans = 5 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 6 : Call sub_3939() : ktr2 = i1_trans
			kkls = 12 : kls = 14
		End If
		
		If qh >= 14 And qh < 16 Then
			i1_trans = 6 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 7 : Call sub_3939() : ktr2 = i1_trans
			kkls = 14 : kls = 16
		End If
		
		If qh >= 16 And qh < 18 Then
			i1_trans = 7 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 8 : Call sub_3939() : ktr2 = i1_trans
			kkls = 16 : kls = 18
		End If
		
		If qh >= 18 And qh < 20 Then
			i1_trans = 8 : Call sub_3939() : ktr1 = i1_trans
			i1_trans = 9 : Call sub_3939() : ktr2 = i1_trans
			kkls = 18 : kls = 20
		End If
		
		If qh = 20 Then
			i1_trans = 9 : Call sub_3939() : ktr1 = i1_trans : ktr2 = i1_trans
			kkls = 20 : kls = 20
		End If
		
		If kkls <> kls Then
			' Same interpolation as for qr, so for example qh = 11 lands halfway between the row 4
			' and row 5 results.
			p2 = ktr1 + (ktr2 - ktr1) * (qh - kkls) / (kls - kkls)
		Else
			p2 = ktr1
		End If
		
234: 
		' The report is written only when kot is 1. It is appended to whatever text Form3.R1
		' already holds.
		If kot = 1 Then
			Form3.R1.Text = Form3.R1.Text & vbNewLine & vbNewLine & "***Расчет огнестойкости плиты перекрытия***" & vbNewLine
			Form3.R1.Text = Form3.R1.Text & vbNewLine
			Form3.R1.Text = Form3.R1.Text & vbNewLine & "[Расчет согласно требований СП 468.1325800.2019 при одностороннем воздействии огня со стороны растянутой грани сечения плиты]" & vbNewLine & vbNewLine
			Form3.R1.Text = Form3.R1.Text & "Расчет выполняем как для бетона с силикатным заполнителем " & vbNewLine
			Form3.R1.Text = Form3.R1.Text & "Принимаем прогрев сжатой зоны бетона незначительным, принимаем значение Rsct = Rsc, Rbnt = Rb,ser" & vbNewLine
			Form3.R1.Text = Form3.R1.Text & "Значение длительной части нормативного момента Мn = " & Format(Val(Text1(17).Text) / Val(kprklkf1.Text) * Val(Text1(28).Text), "0") & "кг*см" & vbNewLine
			Form3.R1.Text = Form3.R1.Text & "Значение Rb,ser = " & Format(Val(Text22.Text), "0") & "кг/см2" & vbNewLine
			Form3.R1.Text = Form3.R1.Text & "Значение Rs,ser = " & Format(Val(Combo5.Text), "0") & "кг/см2" & vbNewLine
			Form3.R1.Text = Form3.R1.Text & "Значение Rsс = " & Format(Val(Combo3.Text), "0") & "кг/см2" & vbNewLine
			Form3.R1.Text = Form3.R1.Text & "Площадь сжатой арматуры Аs' = " & Format(qysv, "0.0##") & "см2" & vbNewLine
			Form3.R1.Text = Form3.R1.Text & "Площадь растянутой арматуры Аs = " & Format(qysn, "0.0##") & "см2" & vbNewLine
			' ktra changes only the formula text shown. qdas itself is always computed with the
			' compressed-steel term.
			If ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Высота сжатой зоны (формула 8.11 СП 468):" & s13
			If ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Xt = ((As*Rs,ser-As'*Rsct))/Rbnt/b = " & Format(qdas, "0.0#") & "см" & vbNewLine
			If ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Xt = As*Rs,ser/Rbnt/b = " & Format(qdas, "0.0#") & "см" & vbNewLine
			
			Form3.R1.Text = Form3.R1.Text & "Критическое значение коэффициента условий работы растянутой арматуры (формула 8.14 СП 468):" & s13
			Form3.R1.Text = Form3.R1.Text & "Yst,cr = (Mn-(As'*Rsct*(0.5*Xt-a')))/(Rs,ser*As*(h0-0.5*Xt)) = " & Format(t_cr, "0.0###") & vbNewLine
			Form3.R1.Text = Form3.R1.Text & "По таблице 5.6 СП 468.1325800.2019 находим критическую температуру нагрева арматуры ts,cr, при которой наступает предел огнестойкости R по потере несущей способности:" & s13
			' These Exit Sub calls return before Text29 is updated. So with kot = 1, an unknown
			' class or an out-of-range coefficient leaves Text29 unchanged; with kot not 1, Text29
			' shows R0.
			If c_As = 0 Then Form3.R1.Text = Form3.R1.Text & "Не определен класс арматуры !" & s13 : Exit Sub
			If c_As = -1 Then Form3.R1.Text = Form3.R1.Text & "Значение коэффициента Yct,cr вне интервала таблицы !" & s13 : Exit Sub
			Form3.R1.Text = Form3.R1.Text & "ts,cr = " & Format(vb_t_cr, "0") & " (градусы)" & vbNewLine
			' Format "0" rounds both the temperature and the minutes to whole numbers in the text.
			Form3.R1.Text = Form3.R1.Text & "По рисункам А.1 и А.2 приложения 'А' предел огнестойкости по потере несущей способности " & Format(qr, "0") & " мин" & vbNewLine
			
			' The errtg check box adds the second-case text whatever the value of iogne, so p2 may
			' be printed as 0 there.
			If errtg.Checked Then
				Form3.R1.Text = Form3.R1.Text & vbNewLine
				Form3.R1.Text = Form3.R1.Text & vbNewLine & "[Расчет согласно требований СП 468.1325800.2019 при одностороннем воздействии огня со стороны сжатой грани сечения плиты]" & vbNewLine & vbNewLine
				Form3.R1.Text = Form3.R1.Text & "Расчет выполняем как для бетона с силикатным заполнителем " & vbNewLine
				' This mirrors the qa0 >= qar check above, so the text and p2 = 0 agree when iogne
				' is 1.
				If qa0 >= qar Then
					Form3.R1.Text = Form3.R1.Text & "По расчету требуется установка сжатой арматуры - принимаем предел огнестойкости 0 минут !" & s13
				Else
				Form3.R1.Text = Form3.R1.Text & "Значение длительной части нормативного момента Мн = " & Format(Val(Text1(17).Text) / Val(kprklkf1.Text) * Val(Text1(28).Text), "0") & "кг*см" & vbNewLine
				Form3.R1.Text = Form3.R1.Text & "Прочность сечения без установки сжатой арматуры по расчету на действие Мn обеспечена при прогреве бетона до 500 градусов на толщину = " & Format(i_tpr, "0") & "мм" & vbNewLine
				Form3.R1.Text = Form3.R1.Text & "При этом по рисункам А.1 и А.2 приложения 'А' предел огнестойкости по потере несущей способности " & Format(p2, "0") & " мин" & vbNewLine
				End If
			End If
		End If
		' iogne 1 shows both limits, iogne 2 shows only the first with "--", and any other value
		' leaves Text29 as it was.
		If iogne = 1 Then
			Text29.BackColor = ColorTranslator.FromOle(RGB(255, 128, 255))
			Text29.Text = "R" & Format(qr, "0") & "/" & Format(p2, "0")
		End If
		If iogne = 2 Then
			Text29.BackColor = ColorTranslator.FromOle(RGB(255, 128, 255))
			Text29.Text = "R" & Format(qr, "0") & "/--"
		End If
		' Error handling is reset before the normal return, so the handler below runs only after
		' an actual error.
		On Error GoTo 0
		Exit Sub
' The handler shows a message and ends the method without Resume, leaving any partial report text
' in place.
err_: 
290:	MsgBox("Ошибка вычисления предела огнестойкости!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Ошибка")
	End Sub
End Class
End Namespace
