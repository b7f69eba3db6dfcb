' Draws a scaled picture of a rectangular, round or eight-sided outline into an off-screen bitmap
' and then shows it, with the layout picked by the Option1 buttons: a plan centred on the picture,
' a layout shifted sideways against a thick boundary line at the right, or one shifted both
' sideways and down against boundary lines at the right and bottom. Sizes are read from the Text1,
' Text7, Text9 and Text11 boxes and from the f_otv and balka forms, then multiplied by the shared
' scale qsc. When Check3 is ticked, rectangular contours of small dots are laid around the
' outline, coloured cyan or black by band and sector tests, and counted into the shared il, il1
' and il2. Shared fields such as lx, ly, lxkr, lykr, qu11 and qu22 pass results from one step to a
' later one and from one call to the next, so the order of the steps matters. The bitmap then goes
' to P1.Image and, on request, graf runs; an error shows a message and sets istop.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Namespace TALDELIX
Partial Friend Class prodav
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the picture in one pass: it sets the scale, picks a layout branch, draws the
    ''' outlines, the f_otv opening and its rays, the dot contours and the dimension marks, then
    ''' publishes the bitmap. Most positions are the P1 client centre plus a scaled offset, and sx
    ''' and sy add a further shift in the second and third layouts. Text1 values are multiplied by
    ''' qsc directly, while f_otv sizes, lx, ly and the loop coordinates are divided by 1000 first,
    ''' so they are in units a thousand times smaller. The numeric labels skip or repeat blocks;
    ''' label 445 is reached through On Error.
    ''' </summary>
    Private Sub ris_s()
        Dim B As Bitmap
        Dim g As Graphics
        Dim f As Font
        Dim brush1 As SolidBrush
        Dim p, q, r, s, ps1, ps2, tmp As Single
        Dim ad, ae As Integer
        Dim px1, py1, ax1, ay1, ax2, ay2 As Integer
        Dim x0, x1, y0, y1 As Single
        ' x, k, l, yl, ad, ae and the other Integer locals round the Double expressions assigned
        ' to them, so grid positions and tick end points are whole numbers; the angles ps1, ps2
        ' and tmp are kept as Single.
        Dim park, parklk, kp, ik, x, y33, sw1, t1, k, l, kkk, yl As Integer
        Dim m, n, h, pi, sx, sy As Single
        Dim il_ As Short
        ' The bitmap is sized to P1 and drawn on off-screen; nothing reaches P1 until the image is
        ' assigned near the end, so an early exit leaves the old picture in place.
        B = New Bitmap(P1.Width, P1.Height)
        g = Graphics.FromImage(B)
        f = New Font("Arial", 7)
        ' The red starting brush is replaced in the branches below before any fill uses brush1.
        brush1 = New SolidBrush(Color.FromArgb(255, 0, 0))

        ' With icalu_ equal to 4 the method returns before clearing or drawing, and before the
        ' error handler is set, so P1 and P2 keep what they showed.
        If icalu_ = 4 Then Exit Sub
        ' From here a run-time error in the drawing or the arithmetic jumps to label 445, which
        ' reports it and then leaves through the shared exit at label 3844.
        On Error GoTo 445
        g.Clear(Color.White)

        ' massh runs before the scales qscx and qscy are read on the next lines.
        massh()

        ' The smaller of the two scales is used for both axes so the drawing fits in both
        ' directions; for example qscx = 250 and qscy = 180 give qsc = 180 pixels per Text1 unit.
        qsc = qscx
        If qscy < qsc Then qsc = qscy
        ' lx_ and ly_ start at zero and stay there unless the current dot grid falls short of the
        ' available width or height.
        lx_ = 0
        ly_ = 0
        ' lx_ is the room, in thousandths, left between half the grid width and half Text1(23)
        ' plus Text1(0). Example: lx = 1400, Text1(23) = 0.4 and Text1(0) = 0.8 give 0.7 < 1.0, so
        ' lx_ = 1000 * 1.0 - 700 = 300. lx at this point still holds the width left by the
        ' previous drawing, because the dot loops recompute it later in this call. lx_ limits the
        ' extra columns added in the second and third layouts.
        If lx / 1000 / 2 < Val(Text1(23).Text) / 2 + Val(Text1(0).Text) Then lx_ = 1000 * (Val(Text1(23).Text) / 2 + Val(Text1(0).Text)) - lx / 2
        ' ly_ is the same measure for the height, from ly, Text1(24) and Text1(1); the third
        ' layout uses it for extra rows below the last column.
        If ly / 1000 / 2 < Val(Text1(24).Text) / 2 + Val(Text1(1).Text) Then ly_ = 1000 * (Val(Text1(24).Text) / 2 + Val(Text1(1).Text)) - ly / 2

        ' The first test wins, so with Option1(0) checked the centred plan is drawn even when the
        ' iprodt and ipv condition of the second layout holds; the third layout needs Option1(2)
        ' and neither earlier condition.
        If Option1(0).Checked = True Then

            'белая заливка
            brush1 = Brushes.White
            ' pen1 is a shared field, so each section sets width, colour and dash style again
            ' before using it; here a 2 px solid pen draws the inner outline.
            pen1.Width = 2
            P1.ForeColor = Color.Black
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            ' The round outline is used when Check5 is ticked, except with icalu_ 2, which goes to
            ' the rectangle or octagon path instead.
            If Check5.CheckState = 1 And icalu_ <> 2 Then
                ' The circle has diameter Text1(23) * qsc; centre and radius are each rounded with
                ' CInt before subtracting, so the circle can sit up to a pixel away from the exact
                ' centre.
                g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2) - CInt(Val(Text1(23).Text) * qsc / 2), CInt(P1.ClientRectangle.Height / 2) - CInt(Val(Text1(23).Text) * qsc / 2), CSng(Val(Text1(23).Text) * qsc), CSng(Val(Text1(23).Text) * qsc))
            Else
                ' The eight-sided outline needs icalu_ 2 and a positive lykr. In this method lykr
                ' is raised only by the Check6 dot code further down, which runs after this point.
                If icalu_ = 2 And lykr > 0 Then
                    ' q is the angle whose tangent is (Text1(24) - lykr) / (Text1(23) - lxkr), and
                    ' p is π/4 minus q. If Text1(23) equals lxkr the quotient is infinite and Atan
                    ' returns π/2.
                    q = Math.Atan((Val(Text1(24).Text) - lykr) / (Val(Text1(23).Text) - lxkr))
                    p = 0.785398163375 - q
                    ' px1 and py1 pull lxkr and lykr in by the same amount, tan(q/2 - p) times
                    ' half of Text1(22) * 1000, giving the half-lengths in thousandths of the
                    ' straight horizontal and vertical sides.
                    px1 = CInt(lxkr - Math.Tan(q / 2 - p) * Val(Text1(22).Text) * 1000 / 2)
                    py1 = CInt(lykr - Math.Tan(q / 2 - p) * Val(Text1(22).Text) * 1000 / 2)
                    ' A negative half-length is clamped to zero, which shrinks that pair of sides
                    ' to single points so the chamfers meet at the middle of the edge.
                    If px1 < 0 Then px1 = 0
                    If py1 < 0 Then py1 = 0
                    ' Straight sides: two verticals at ±Text1(23)/2 spanning ±py1, and two
                    ' horizontals at ±Text1(24)/2 spanning ±px1, all scaled by qsc about the
                    ' centre.
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 - py1 / 1000 * qsc), CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 + py1 / 1000 * qsc))
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 - py1 / 1000 * qsc), CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 + py1 / 1000 * qsc))
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - px1 / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2), CSng(P1.ClientRectangle.Width / 2 + px1 / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2))
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - px1 / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2), CSng(P1.ClientRectangle.Width / 2 + px1 / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2))

                    ' The chamfers join the end of each vertical side to the nearest end of a
                    ' horizontal side, closing the eight-sided outline.
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 - py1 / 1000 * qsc), CSng(P1.ClientRectangle.Width / 2 - px1 / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2))
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 - py1 / 1000 * qsc), CSng(P1.ClientRectangle.Width / 2 + px1 / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2))
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - px1 / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2), CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 + py1 / 1000 * qsc))
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + px1 / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2), CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 + py1 / 1000 * qsc))
                Else
                    ' Plain case: a rectangle Text1(23) by Text1(24) centred on the picture.
                    g.DrawRectangle(pen1, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2), CSng(Val(Text1(23).Text) * qsc), CSng(Val(Text1(24).Text) * qsc))
                End If
            End If

            ' Thin dashed pen for the outer outline, which is the inner one grown by Text1(22) in
            ' each dimension, that is Text1(22)/2 on each side.
            brush1 = Brushes.Black
            pen1.Width = 1
            pen1.Color = Color.Black
            pen1.DashStyle = Drawing2D.DashStyle.Dash

            If Check5.CheckState = 1 And icalu_ <> 2 Then
                ' Outer circle of diameter Text1(23) + Text1(22), rounded the same way as the
                ' inner one.
                g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2) - CInt((Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), CInt(P1.ClientRectangle.Height / 2) - CInt((Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), CSng((Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc), CSng((Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc))
            Else
                If icalu_ = 2 And lykr > 0 Then
                    ' The outer octagon takes lykr and lxkr directly as the half-lengths of its
                    ' straight sides, without the chamfer correction applied to the inner one; the
                    ' chamfers again join the nearest ends.
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 - lykr / 1000 * qsc), CSng(P1.ClientRectangle.Width / 2 - (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 + lykr / 1000 * qsc))
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 - lykr / 1000 * qsc), CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 + lykr / 1000 * qsc))
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - lxkr / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 - (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Width / 2 + lxkr / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 - (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2))
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - lxkr / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Width / 2 + lxkr / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2))

                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 - lykr / 1000 * qsc), CSng(P1.ClientRectangle.Width / 2 - lxkr / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 - (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2))
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 - lykr / 1000 * qsc), CSng(P1.ClientRectangle.Width / 2 + lxkr / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 - (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2))
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - lxkr / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Width / 2 - (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 + lykr / 1000 * qsc))
                    g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + lxkr / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 + lykr / 1000 * qsc))
                Else
                    ' Outer rectangle, Text1(22) larger than the inner one in both width and
                    ' height.
                    g.DrawRectangle(pen1, CSng(P1.ClientRectangle.Width / 2 - (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 - (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2), CSng((Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc), CSng((Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc))
                End If
            End If

            ' With f_otv.Check1 clear, the opening, its rays and the sector bounds qu11 and qu22
            ' are all skipped; the dot code at label 45936 then skips its opening and sector tests
            ' as well.
            If f_otv.Check1.CheckState = 0 Then GoTo 45936

            'белая заливка
            brush1 = Brushes.White
            pen1.Color = Color.Black
            pen1.Width = 2
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            ' The opening is a rectangle f_otv.Text3 wide and f_otv.Text4 high, in thousandths,
            ' centred f_otv.Text1 to the right of and f_otv.Text2 above the picture centre. It is
            ' filled white first, which covers the outline strokes beneath it, then outlined with
            ' the 2 px pen.
            g.FillRectangle(brush1, CSng(P1.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc), CSng(Val(f_otv.Text3.Text) / 1000 * qsc), CSng(Val(f_otv.Text4.Text) / 1000 * qsc))
            g.DrawRectangle(pen1, CSng(P1.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc), CSng(Val(f_otv.Text3.Text) / 1000 * qsc), CSng(Val(f_otv.Text4.Text) / 1000 * qsc))
            pen1.Width = 1
            ' Two thin strokes mark the opening: from its lower-left corner to a point a quarter
            ' of its width left of its centre and a third of its height above it, then on to its
            ' upper-right corner.
            g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 + Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc), CSng(P1.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 2000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * 2 / 3 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc))
            g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 2000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * 2 / 3 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc), CSng(P1.ClientRectangle.Width / 2 + Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc), CSng(P1.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc))

            ' x0 and y0 are the half-sizes of the inner outline widened by half of Text1(22), in
            ' Text1 units.
            x0 = Val(Text1(23).Text) / 2 + Val(Text1(22).Text) / 2
            y0 = Val(Text1(24).Text) / 2 + Val(Text1(22).Text) / 2
            ' x1 and y1 are the opening's farthest reach from the centre along each axis, in Text1
            ' units; for example f_otv.Text1 = -200 and f_otv.Text3 = 300 give x1 = (200 + 150) /
            ' 1000 = 0.35.
            x1 = (Math.Abs(Val(f_otv.Text1.Text)) + Val(f_otv.Text3.Text) / 2) / 1000
            y1 = (Math.Abs(Val(f_otv.Text2.Text)) + Val(f_otv.Text4.Text) / 2) / 1000
            ' park = 1 means the opening lies inside that widened outline on both axes, and then
            ' each ray below is doubled so it reaches past the opening. With Text1(23) = 0.4 and
            ' Text1(22) = 0.3, x0 = 0.35, so an x1 of 0.35 is not smaller and park stays 0.
            If x1 < x0 And y1 < y0 Then
                park = 1
            Else
                park = 0
            End If

            ' Thin dashed pen for the two rays from the centre to opposite corners of the opening.
            brush1 = Brushes.Black
            pen1.Color = Color.Black
            pen1.Width = 1
            pen1.DashStyle = Drawing2D.DashStyle.Dash
            ' When the opening's nearer horizontal edge lies beyond half Text1(24), that is wholly
            ' above or below the inner outline, the corners are picked by horizontal extent at
            ' label 345; otherwise they are picked here by vertical extent.
            If Math.Abs(Val(f_otv.Text2.Text)) - Val(f_otv.Text4.Text) / 2 > Val(Text1(24).Text) / 2 * 1000 Then GoTo 345
            ' The four cases are mutually exclusive: the sign of f_otv.Text1 and whether the
            ' opening's lower edge f_otv.Text2 - f_otv.Text4/2 is above the centre pick one
            ' corner, and a ray is drawn to it. For example f_otv.Text1 ≥ 0 with the lower edge
            ' above the centre picks the lower-right corner.
            If Val(f_otv.Text1.Text) >= 0 And Val(f_otv.Text2.Text) - Val(f_otv.Text4.Text) / 2 > 0 Then
                ad = P1.ClientRectangle.Width / 2 + Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 + Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                ' ad and ae are Integers, so the corner is rounded to whole pixels both for the
                ' ray and for the angle worked out later.
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If Val(f_otv.Text1.Text) >= 0 And Val(f_otv.Text2.Text) - Val(f_otv.Text4.Text) / 2 <= 0 Then
                ad = P1.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 + Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If Val(f_otv.Text1.Text) < 0 And Val(f_otv.Text2.Text) - Val(f_otv.Text4.Text) / 2 > 0 Then
                ad = P1.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 + Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If Val(f_otv.Text1.Text) < 0 And Val(f_otv.Text2.Text) - Val(f_otv.Text4.Text) / 2 <= 0 Then
                ad = P1.ClientRectangle.Width / 2 + Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 + Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            ' With park set the ray is continued by its own length, so its end becomes centre + 2
            ' × (corner - centre); the new end is the one kept for the angle.
            If park = 1 Then
                g.DrawLine(pen1, ad, ae, CSng(ad + (ad - P1.ClientRectangle.Width / 2)), CSng(ae + (ae - P1.ClientRectangle.Height / 2)))
                ad = ad + (ad - P1.ClientRectangle.Width / 2)
                ae = ae + (ae - P1.ClientRectangle.Height / 2)
            End If
            ' ax1 and ay1 are the first ray's end relative to the centre, in pixels with screen y
            ' growing downward; their signs decide the quadrant at label 346.
            ax1 = ad - P1.ClientRectangle.Width / 2
            ay1 = ae - P1.ClientRectangle.Height / 2

            ' The second corner is picked the same way but from the opening's upper edge
            ' f_otv.Text2 + f_otv.Text4/2, giving the ray on the other side of the opening.
            If Val(f_otv.Text1.Text) >= 0 And Val(f_otv.Text2.Text) + Val(f_otv.Text4.Text) / 2 > 0 Then
                ad = P1.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If Val(f_otv.Text1.Text) >= 0 And Val(f_otv.Text2.Text) + Val(f_otv.Text4.Text) / 2 <= 0 Then
                ad = P1.ClientRectangle.Width / 2 + Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If Val(f_otv.Text1.Text) < 0 And Val(f_otv.Text2.Text) + Val(f_otv.Text4.Text) / 2 > 0 Then
                ad = P1.ClientRectangle.Width / 2 + Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If Val(f_otv.Text1.Text) < 0 And Val(f_otv.Text2.Text) + Val(f_otv.Text4.Text) / 2 <= 0 Then
                ad = P1.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If park = 1 Then
                g.DrawLine(pen1, ad, ae, CSng(ad + (ad - P1.ClientRectangle.Width / 2)), CSng(ae + (ae - P1.ClientRectangle.Height / 2)))
                ad = ad + (ad - P1.ClientRectangle.Width / 2)
                ae = ae + (ae - P1.ClientRectangle.Height / 2)
            End If
            ' ax2 and ay2 are the second ray's end relative to the centre.
            ax2 = ad - P1.ClientRectangle.Width / 2
            ay2 = ae - P1.ClientRectangle.Height / 2
            ' A ray that is exactly vertical gets ax = ±1 with the other ray's sign, so both land
            ' in the same half at label 346 and the ratio below stays finite. If both are 0
            ' nothing changes, the quotient is infinite and Atan returns π/2.
            If ax1 = 0 And ax2 < 0 Then ax1 = -1
            If ax1 = 0 And ax2 > 0 Then ax1 = 1
            If ax2 = 0 And ax1 < 0 Then ax2 = -1
            If ax2 = 0 And ax1 > 0 Then ax2 = 1
            ' ps1 and ps2 are each ray's acute angle from the horizontal, 0 to π/2; the signs of
            ' ax and ay restore the quadrant at label 346.
            ps1 = Math.Atan(Math.Abs(ay1 / ax1))
            ps2 = Math.Atan(Math.Abs(ay2 / ax2))
            ' Skips the horizontal-extent version of the same corner choice.
            GoTo 346

345:
            ' Horizontal-extent version for openings wholly above or below: the sign of
            ' f_otv.Text2 and whether the right edge f_otv.Text1 + f_otv.Text3/2 lies right of the
            ' centre pick the first corner. For example f_otv.Text2 ≥ 0 with the right edge right
            ' of the centre picks the lower-right corner, and with it at or left of the centre the
            ' upper-right one.
            If Val(f_otv.Text2.Text) >= 0 And Val(f_otv.Text1.Text) + Val(f_otv.Text3.Text) / 2 > 0 Then
                ad = P1.ClientRectangle.Width / 2 + Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 + Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If Val(f_otv.Text2.Text) >= 0 And Val(f_otv.Text1.Text) + Val(f_otv.Text3.Text) / 2 <= 0 Then
                ad = P1.ClientRectangle.Width / 2 + Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If Val(f_otv.Text2.Text) < 0 And Val(f_otv.Text1.Text) + Val(f_otv.Text3.Text) / 2 > 0 Then
                ad = P1.ClientRectangle.Width / 2 + Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If Val(f_otv.Text2.Text) < 0 And Val(f_otv.Text1.Text) + Val(f_otv.Text3.Text) / 2 <= 0 Then
                ad = P1.ClientRectangle.Width / 2 + Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 + Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            ' Same doubling as in the other branch when the opening lies inside the widened
            ' outline.
            If park = 1 Then
                g.DrawLine(pen1, ad, ae, CSng(ad + (ad - P1.ClientRectangle.Width / 2)), CSng(ae + (ae - P1.ClientRectangle.Height / 2)))
                ad = ad + (ad - P1.ClientRectangle.Width / 2)
                ae = ae + (ae - P1.ClientRectangle.Height / 2)
            End If
            ax1 = ad - P1.ClientRectangle.Width / 2
            ay1 = ae - P1.ClientRectangle.Height / 2

            ' The second corner here is chosen from the left edge f_otv.Text1 - f_otv.Text3/2.
            If Val(f_otv.Text2.Text) >= 0 And Val(f_otv.Text1.Text) - Val(f_otv.Text3.Text) / 2 > 0 Then
                ad = P1.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If Val(f_otv.Text2.Text) >= 0 And Val(f_otv.Text1.Text) - Val(f_otv.Text3.Text) / 2 <= 0 Then
                ad = P1.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 + Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If Val(f_otv.Text2.Text) < 0 And Val(f_otv.Text1.Text) - Val(f_otv.Text3.Text) / 2 > 0 Then
                ad = P1.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 + Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If Val(f_otv.Text2.Text) < 0 And Val(f_otv.Text1.Text) - Val(f_otv.Text3.Text) / 2 <= 0 Then
                ad = P1.ClientRectangle.Width / 2 - Val(f_otv.Text3.Text) / 1000 * qsc / 2 + Val(f_otv.Text1.Text) / 1000 * qsc
                ae = P1.ClientRectangle.Height / 2 - Val(f_otv.Text4.Text) / 1000 * qsc / 2 - Val(f_otv.Text2.Text) / 1000 * qsc
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2), ad, ae)
            End If
            If park = 1 Then
                g.DrawLine(pen1, ad, ae, CSng(ad + (ad - P1.ClientRectangle.Width / 2)), CSng(ae + (ae - P1.ClientRectangle.Height / 2)))
                ad = ad + (ad - P1.ClientRectangle.Width / 2)
                ae = ae + (ae - P1.ClientRectangle.Height / 2)
            End If
            ax2 = ad - P1.ClientRectangle.Width / 2
            ay2 = ae - P1.ClientRectangle.Height / 2
            ' Same guard against a zero horizontal offset as in the other branch.
            If ax1 = 0 And ax2 < 0 Then ax1 = -1
            If ax1 = 0 And ax2 > 0 Then ax1 = 1
            If ax2 = 0 And ax1 < 0 Then ax2 = -1
            If ax2 = 0 And ax1 > 0 Then ax2 = 1
            ps1 = Math.Atan(Math.Abs(ay1 / ax1))
            ps2 = Math.Atan(Math.Abs(ay2 / ax2))
346:
            ' Turns each ray into a bearing measured clockwise from straight up, 0 to 2π:
            ' upper-right is π/2 - ps, lower-right π/2 + ps, upper-left 3π/2 + ps, lower-left 3π/2
            ' - ps. Example: ax = 10 and ay = -10 give ps = π/4 and a bearing of π/4; a ray
            ' straight to the right gives π/2. qu11 and qu22 are written only when Check3 is
            ' ticked.
            If Check3.CheckState = 1 Then
                'Углы границ участка в рад
                If ax1 >= 0 And ay1 <= 0 Then qu11 = 1.570796326794895 - Math.Abs(ps1)
                If ax2 >= 0 And ay2 <= 0 Then qu22 = 1.570796326794895 - Math.Abs(ps2)
                If ax1 >= 0 And ay1 > 0 Then qu11 = 1.570796326794895 + Math.Abs(ps1)
                If ax2 >= 0 And ay2 > 0 Then qu22 = 1.570796326794895 + Math.Abs(ps2)
                If ax1 < 0 And ay1 <= 0 Then qu11 = 4.712388980384685 + Math.Abs(ps1)
                If ax2 < 0 And ay2 <= 0 Then qu22 = 4.712388980384685 + Math.Abs(ps2)
                If ax1 < 0 And ay1 > 0 Then qu11 = 4.712388980384685 - Math.Abs(ps1)
                If ax2 < 0 And ay2 > 0 Then qu22 = 4.712388980384685 - Math.Abs(ps2)
                ' The pair is ordered so qu11 ≤ qu22; the dot tests later read [qu11, qu22] as the
                ' marked sector when it spans less than π and as the rest of the circle when it
                ' spans more.
                If qu11 > qu22 Then tmp = qu11 : qu11 = qu22 : qu22 = tmp
            End If
45936:
            ' Dot contours: each pass of the Do loop draws one rectangle of dots lx wide and ly
            ' high in thousandths, the first just clear of the inner outline and each later one
            ' two steps wider or taller, until both margins reach their targets.
            If Check3.CheckState = 1 Then
                '***Отрисовка точек***
                il_ = 0
                pen1.Width = 1
                ' sw1 and t1 keep the widest row offset and the tallest column offset accepted on
                ' the first, circle-limited contour, and later contours use them as caps.
                sw1 = 0
                t1 = 0
                y33 = 1
                Do
                    If y33 = 1 Then
                        ' lx grows by Text9 until it covers Text1(23) * 1000 with at least
                        ' Text1(22) * 1000 / 3 to spare on each side. Example: Text1(23) = 0.4,
                        ' Text1(22) = 0.3 and Text9 = 100 stop at lx = 600, because (600 - 400) /
                        ' 2 = 100 is no longer below 100. Text9 has to be positive here, since
                        ' nothing else ends this label loop.
                        lx = 0
542:
                        lx = lx + Val(Text9.Text)
                        If Val(Text1(23).Text) * 1000 > lx Then GoTo 542
                        If (lx - Val(Text1(23).Text) * 1000) / 2 < Val(Text1(22).Text) * 1000 / 3 Then GoTo 542
                        ' ly is sized the same way from Text7, Text1(24) and Text1(22).
                        ly = 0
543:
                        ly = ly + Val(Text7.Text)
                        If Val(Text1(24).Text) * 1000 > ly Then GoTo 543
                        If (ly - Val(Text1(24).Text) * 1000) / 2 < Val(Text1(22).Text) * 1000 / 3 Then GoTo 543
                    End If
                    ' From the second pass on, an axis whose margin is still below 1.5 × Text1(22)
                    ' plus qdoplx or qdoply grows by two steps, one per side. Continuing the
                    ' example with qdoplx = 0, the margins are 0.1, 0.2, 0.3, 0.4 and 0.5 for lx =
                    ' 600 up to 1400, and 0.5 reaches the 0.45 target.
                    If y33 > 1 And (lx / 1000 - Val(Text1(23).Text)) / 2 < 1.5 * Val(Text1(22).Text) + qdoplx Then lx = lx + Val(Text9.Text) * 2
                    If y33 > 1 And (ly / 1000 - Val(Text1(24).Text)) / 2 < 1.5 * Val(Text1(22).Text) + qdoply Then ly = ly + Val(Text7.Text) * 2

                    ' Top and bottom rows run across the full contour width including the corners;
                    ' the top dot sits ly/2 above the centre on screen and the bottom one ly/2
                    ' below.
                    For x = -lx / 2 To lx / 2 Step Val(Text9.Text)
                        If Check6.CheckState = 1 Then
                            ' With Check6 ticked the rows keep about Text11 dots: |x| may not
                            ' exceed Text11/2 steps less one unit. Example: Text11 = 5 and Text9 =
                            ' 100 allow |x| ≤ 249, so on a grid starting at -300 the dots from
                            ' -200 to 200 are kept.
                            If Math.Abs(x) > Val(Text11.Text) / 2 * Val(Text9.Text) - 1 Then GoTo 432
                            If Check5.CheckState = 1 And y33 = 1 Then
                                ' On the first contour with Check5 ticked, a dot outside the
                                ' circle of radius (Text1(22) + Text1(23)) / 2, in thousandths, is
                                ' skipped, and sw1 records the widest |x| that passed.
                                If Math.Sqrt(Math.Abs(x) ^ 2 + Math.Abs(ly / 2) ^ 2) > (Val(Text1(22).Text) + Val(Text1(23).Text)) / 2 * 1000 Then GoTo 432
                                If sw1 < Math.Abs(x) Then sw1 = Math.Abs(x)
                            End If
                            ' Later contours skip dots wider than sw1, so the width fixed by the
                            ' first contour's circle test carries outward.
                            If Check5.CheckState = 1 And y33 > 1 Then If sw1 < Math.Abs(x) Then GoTo 432
                            ' lxkr keeps the largest |x| that passed the Check6 tests; in this
                            ' method it is raised here and cleared only after the loop, so it can
                            ' hold values from earlier calls.
                            If Math.Abs(x) > lxkr Then lxkr = Math.Abs(x)
                        End If

                        ' park and parklk flag the top and bottom dots that fall inside the
                        ' opening, whose bounds are f_otv.Text1 ± f_otv.Text3/2 across and
                        ' f_otv.Text2 ± f_otv.Text4/2 up; a flagged dot is not drawn.
                        park = 0
                        parklk = 0
                        If f_otv.Check1.CheckState = 1 Then
                            If x >= Val(f_otv.Text1.Text) - Val(f_otv.Text3.Text) / 2 And x <= Val(f_otv.Text1.Text) + Val(f_otv.Text3.Text) / 2 And -ly / 2 >= Val(f_otv.Text2.Text) - Val(f_otv.Text4.Text) / 2 And -ly / 2 <= Val(f_otv.Text2.Text) + Val(f_otv.Text4.Text) / 2 Then parklk = 1
                            If x >= Val(f_otv.Text1.Text) - Val(f_otv.Text3.Text) / 2 And x <= Val(f_otv.Text1.Text) + Val(f_otv.Text3.Text) / 2 And ly / 2 >= Val(f_otv.Text2.Text) - Val(f_otv.Text4.Text) / 2 And ly / 2 <= Val(f_otv.Text2.Text) + Val(f_otv.Text4.Text) / 2 Then park = 1
                        End If

                        ' kp and ik mark the top and bottom dots that the sector test recolours;
                        ' they are cleared for each x.
                        kp = 0
                        ik = 0
                        ' Band test: a dot starts cyan when it lies at most Text1(22)/2 beyond the
                        ' side of the inner outline and its contour is at most Text1(22) beyond
                        ' the top and bottom. With Text1(23) = 0.4 and Text1(22) = 0.3 that allows
                        ' |x| up to 350.
                        If (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 <= 0.5 * Val(Text1(22).Text) And (ly / 1000 - Val(Text1(24).Text)) / 2 <= Val(Text1(22).Text) Then
                            If Check6.CheckState = 1 And Check5.CheckState = 1 Then
                                ' With Check6 and Check5 both ticked, a dot outside the radius
                                ' (Text1(22) + Text1(23)/2) × 1000 jumps into the Else part and is
                                ' drawn black.
                                If Math.Sqrt(Math.Abs(x) ^ 2 + Math.Abs(ly / 2) ^ 2) > (Val(Text1(22).Text) + Val(Text1(23).Text) / 2) * 1000 Then GoTo 432453
                            End If
                            If f_otv.Check1.CheckState = 1 Then
                                ' Bearings of the two dots, clockwise from up like qu11 and qu22:
                                ' for x > 0 the top dot gets atan(x / (ly/2)) and the bottom one
                                ' π/2 + atan((ly/2) / x); for x < 0 the offsets are 3π/2 and π.
                                ' Example: x = 300 and ly = 600 put the top dot at π/4 and the
                                ' bottom one at 3π/4. For x = 0 the bearings are just the offsets
                                ' s and r.
                                If x >= 0 Then s = 0 : r = 1.5707964
                                If x < 0 Then r = 3.1415927 : s = 4.712389
                                If x > 0 Then ps2 = Math.Atan(Math.Abs(ly / 2 / x)) + r : ps1 = Math.Atan(Math.Abs(x / (ly / 2))) + s
                                If x < 0 Then ps2 = Math.Atan(Math.Abs(x / (ly / 2))) + r : ps1 = Math.Atan(Math.Abs(ly / 2 / x)) + s
                                If x = 0 Then ps1 = s : ps2 = r
                                ' kp or ik becomes 1 when the bearing lies inside [qu11, qu22]
                                ' while that span is under π, or on or outside either bound while
                                ' the span is over π; a span of exactly π flags nothing.
                                If ps1 >= qu11 And ps1 <= qu22 And qu22 - qu11 < 3.14159265358979 Then kp = 1
                                If ps2 >= qu11 And ps2 <= qu22 And qu22 - qu11 < 3.14159265358979 Then ik = 1
                                If (ps1 <= qu11 Or ps1 >= qu22) And qu22 - qu11 > 3.14159265358979 Then kp = 1
                                If (ps2 <= qu11 Or ps2 >= qu22) And qu22 - qu11 > 3.14159265358979 Then ik = 1
                            End If
                            ' Dots in the band are cyan unless the sector test turns one of them
                            ' black below.
                            pen1.Color = Color.Cyan
                            brush1 = Brushes.Cyan
                        Else
432453:
                            pen1.Color = Color.Black
                            brush1 = Brushes.Black
                        End If

                        ' A sector-flagged top dot is drawn black; straight after drawing it the
                        ' pen goes back to cyan, so the bottom dot starts from the band colour.
                        If kp = 1 Then pen1.Color = Color.Black : pen1.Color = Color.Black : brush1 = Brushes.Black
                        ' Each dot is a 2 × 2 pixel circle placed on the rounded position, filled
                        ' with brush1 and then outlined with pen1.
                        If park = 0 Then
                            g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc) - 1, CInt(P1.ClientRectangle.Height / 2 - ly / 1000 * qsc / 2) - 1, 2, 2)
                            g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc) - 1, CInt(P1.ClientRectangle.Height / 2 - ly / 1000 * qsc / 2) - 1, 2, 2)
                        End If
                        If kp = 1 Then pen1.Color = Color.Cyan : brush1 = Brushes.Cyan
                        ' ik turns the bottom dot black, and cyan is restored after drawing so the
                        ' counting below sees the band colour.
                        If ik = 1 Then pen1.Color = Color.Black : brush1 = Brushes.Black
                        If parklk = 0 Then
                            g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc) - 1, CInt(P1.ClientRectangle.Height / 2 + ly / 1000 * qsc / 2) - 1, 2, 2)
                            g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc) - 1, CInt(P1.ClientRectangle.Height / 2 + ly / 1000 * qsc / 2) - 1, 2, 2)
                        End If
                        If ik = 1 Then pen1.Color = Color.Cyan : brush1 = Brushes.Cyan
                        If park = 0 And parklk = 0 Then
                            ' il counts drawn dots, 2 when neither is hidden by the opening and 1
                            ' otherwise, and il1 rises by the same amount when the restored pen is
                            ' cyan. The two lines below take one back from il1 for each
                            ' sector-flagged dot, so a cyan pair with kp = 1 adds 2 to il and 1 to
                            ' il1. This method never resets these shared counters.
                            If pen1.Color = Color.Cyan Then il = il + 2 : il1 = il1 + 2 Else il = il + 2
                        Else
                            If pen1.Color = Color.Cyan Then il = il + 1 : il1 = il1 + 1 Else il = il + 1
                        End If
                        If kp = 1 Then il1 = il1 - 1
                        If ik = 1 Then il1 = il1 - 1

                        '***СДВИГ точек на ширину верхней точки
                        If x + Val(Text9.Text) - lx / 2 < 1 And x + Val(Text9.Text) - lx / 2 > 0 Then x = x - 1
432:
                    Next

                    ' Left and right columns stop one Text7 step short of each end because the
                    ' corner dots were drawn by the row loop; x is now the vertical offset,
                    ' growing downward on screen.
                    For x = -ly / 2 + Val(Text7.Text) To ly / 2 - Val(Text7.Text) Step Val(Text7.Text)
                        If Check6.CheckState = 1 Then
                            ' The same Check6 limits as for the rows, using Text7, t1 and lykr.
                            If Math.Abs(x) > Val(Text11.Text) / 2 * Val(Text7.Text) - 1 Then GoTo 4322
                            If Check5.CheckState = 1 And y33 = 1 Then
                                If Math.Sqrt(Math.Abs(x) ^ 2 + Math.Abs(lx / 2) ^ 2) > (Val(Text1(22).Text) + Val(Text1(23).Text)) / 2 * 1000 Then GoTo 4322
                                If t1 < Math.Abs(x) Then t1 = Math.Abs(x)
                            End If
                            If Check5.CheckState = 1 And y33 > 1 Then If t1 < Math.Abs(x) Then GoTo 4322
                            If Math.Abs(x) > lykr Then lykr = Math.Abs(x)
                        End If

                        park = 0
                        parklk = 0
                        If f_otv.Check1.CheckState = 1 Then
                            ' park now flags the left dot and parklk the right one; the height
                            ' compared with the opening is -x because screen y grows downward.
                            If -lx / 2 >= Val(f_otv.Text1.Text) - Val(f_otv.Text3.Text) / 2 And -lx / 2 <= Val(f_otv.Text1.Text) + Val(f_otv.Text3.Text) / 2 And (0 - x) >= Val(f_otv.Text2.Text) - Val(f_otv.Text4.Text) / 2 And (0 - x) <= Val(f_otv.Text2.Text) + Val(f_otv.Text4.Text) / 2 Then park = 1
                            If lx / 2 >= Val(f_otv.Text1.Text) - Val(f_otv.Text3.Text) / 2 And lx / 2 <= Val(f_otv.Text1.Text) + Val(f_otv.Text3.Text) / 2 And (0 - x) >= Val(f_otv.Text2.Text) - Val(f_otv.Text4.Text) / 2 And (0 - x) <= Val(f_otv.Text2.Text) + Val(f_otv.Text4.Text) / 2 Then parklk = 1
                        End If

                        kp = 0
                        ik = 0
                        ' Band test with the axes swapped: the dot's offset beyond half Text1(24),
                        ' and the contour's margin beyond Text1(23).
                        If (Math.Abs(x / 1000 * 2) - Val(Text1(24).Text)) / 2 <= 0.5 * Val(Text1(22).Text) And (lx / 1000 - Val(Text1(23).Text)) / 2 <= Val(Text1(22).Text) Then
                            If Check6.CheckState = 1 And Check5.CheckState = 1 Then
                                If Math.Sqrt(Math.Abs(x) ^ 2 + Math.Abs(lx / 2) ^ 2) > (Val(Text1(22).Text) + Val(Text1(23).Text) / 2) * 1000 Then GoTo 4324531
                            End If
                            If f_otv.Check1.CheckState = 1 Then
                                ' Bearings for the left dot (ps1) and right dot (ps2): below the
                                ' centre (x > 0) the left dot is at π + atan((lx/2) / x) and the
                                ' right at π/2 + atan(x / (lx/2)); above it the offsets become
                                ' 3π/2 and 0. Example: x = 300 and lx = 600 give 5π/4 and 3π/4.
                                If x >= 0 Then s = 3.1415927 : r = 1.5707964
                                If x < 0 Then s = 4.712389 : r = 0
                                If x > 0 Then ps1 = Math.Atan(Math.Abs(lx / 2 / x)) + s : ps2 = Math.Atan(Math.Abs(x / (lx / 2))) + r
                                If x < 0 Then ps1 = Math.Atan(Math.Abs(x / (lx / 2))) + s : ps2 = Math.Atan(Math.Abs(lx / 2 / x)) + r
                                If x = 0 Then ps1 = s : ps2 = r
                                If ps1 >= qu11 And ps1 <= qu22 And qu22 - qu11 < 3.14159265358979 Then kp = 1
                                If ps2 >= qu11 And ps2 <= qu22 And qu22 - qu11 < 3.14159265358979 Then ik = 1
                                If (ps1 <= qu11 Or ps1 >= qu22) And qu22 - qu11 > 3.14159265358979 Then kp = 1
                                If (ps2 <= qu11 Or ps2 >= qu22) And qu22 - qu11 > 3.14159265358979 Then ik = 1
                            End If
                            pen1.Color = Color.Cyan
                            brush1 = Brushes.Cyan
                        Else
4324531:
                            pen1.Color = Color.Black
                            brush1 = Brushes.Black
                        End If

                        ' kp recolours the left dot and ik the right one, with cyan restored after
                        ' each as in the rows.
                        If kp = 1 Then pen1.Color = Color.Black : brush1 = Brushes.Black
                        If park = 0 Then
                            g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2) - 1, CInt(P1.ClientRectangle.Height / 2 + x / 1000 * qsc) - 1, 2, 2)
                            g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2) - 1, CInt(P1.ClientRectangle.Height / 2 + x / 1000 * qsc) - 1, 2, 2)
                        End If
                        If kp = 1 Then pen1.Color = Color.Cyan : brush1 = Brushes.Cyan
                        If ik = 1 Then pen1.Color = Color.Black : brush1 = Brushes.Black
                        If parklk = 0 Then
                            g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 + lx / 1000 * qsc / 2) - 1, CInt(P1.ClientRectangle.Height / 2 + x / 1000 * qsc) - 1, 2, 2)
                            g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 + lx / 1000 * qsc / 2) - 1, CInt(P1.ClientRectangle.Height / 2 + x / 1000 * qsc) - 1, 2, 2)
                        End If
                        If ik = 1 Then pen1.Color = Color.Cyan : brush1 = Brushes.Cyan
                        ' Same counting rule as for the rows.
                        If park = 0 And parklk = 0 Then
                            If pen1.Color = Color.Cyan Then il = il + 2 : il1 = il1 + 2 Else il = il + 2
                        Else
                            If pen1.Color = Color.Cyan Then il = il + 1 : il1 = il1 + 1 Else il = il + 1
                        End If
                        If kp = 1 Then il1 = il1 - 1
                        If ik = 1 Then il1 = il1 - 1

                        ' If the next step would overshoot the loop's end by less than one unit, x
                        ' is lowered by one so the loop still takes one more pass for the far end
                        ' instead of stopping just short of it.
                        If x + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) < 1 And x + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) > 0 Then x = x - 1
4322:
                    Next
                    ' The loop ends after drawing a contour whose two margins both reach 1.5 ×
                    ' Text1(22) plus qdoplx and qdoply; the 32000 bound caps the number of passes.
                    If (lx / 1000 - Val(Text1(23).Text)) / 2 >= 1.5 * Val(Text1(22).Text) + qdoplx And (ly / 1000 - Val(Text1(24).Text)) / 2 >= 1.5 * Val(Text1(22).Text) + qdoply Then Exit Do
                    y33 = y33 + 1
                Loop While y33 <= 32000

                ' If the widest accepted row offset equals half the last contour width nothing was
                ' cut off, so lxkr is cleared; lykr is compared with the last column offset |-ly/2
                ' + Text7|. A value left non-zero here selects the eight-sided outline on a later
                ' call with icalu_ 2.
                If Check6.CheckState = 1 Then
                    If Math.Abs(lx / 2) = lxkr Then lxkr = 0
                    If Math.Abs((0 - ly) / 2 + Val(Text7.Text)) = lykr Then lykr = 0
                End If
            End If

            ' A red 4 px square and the " N" label mark the picture centre.
            pen1.Width = 1
            pen1.Color = Color.Red
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            brush1 = Brushes.Red
            g.FillRectangle(brush1, CSng(P1.ClientRectangle.Width / 2 - 2), CSng(P1.ClientRectangle.Height / 2 - 2), 4, 4)
            g.DrawRectangle(pen1, CSng(P1.ClientRectangle.Width / 2 - 2), CSng(P1.ClientRectangle.Height / 2 - 3), 4, 4)
            g.DrawString(" N", f, Brushes.Red, CInt(P1.ClientRectangle.Width / 2 + 2), CInt(P1.ClientRectangle.Height / 2 + 2))

            'рамка
            pen1.Width = 1
            pen1.Color = Color.Black
            pen1.DashStyle = Drawing2D.DashStyle.Solid

            ' Dimension marks under the drawing: from 10 px below the outline an extension line
            ' runs down to 10 px above the bottom, and a diagonal tick crosses the baseline at
            ' Height - 20, running from (x - 5, Height - 15) to (x + 5, Height - 25). ad and ae
            ' carry each segment's end into the next one.
            ad = P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2
            ae = P1.ClientRectangle.Height - 10
            g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + 10), ad, ae)
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2), P1.ClientRectangle.Height - 20)
            ad = P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2
            ae = P1.ClientRectangle.Height - 20
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 - 5), P1.ClientRectangle.Height - 15)
            ad = P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 - 5
            ae = P1.ClientRectangle.Height - 15
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + 5), P1.ClientRectangle.Height - 25)

            ' Same mark at the right side of the inner outline.
            ad = P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2
            ae = P1.ClientRectangle.Height - 10
            g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + 10), ad, ae)
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2), P1.ClientRectangle.Height - 20)
            ad = P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2
            ae = P1.ClientRectangle.Height - 20
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 - 5), P1.ClientRectangle.Height - 15)
            ad = P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 - 5
            ae = P1.ClientRectangle.Height - 15
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + 5), P1.ClientRectangle.Height - 25)

            ' The outer outline's sides get the same marks, starting 10 px below the outer
            ' outline.
            ad = P1.ClientRectangle.Width / 2 - (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2
            ae = P1.ClientRectangle.Height - 10
            g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2 + 10), ad, ae)
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), P1.ClientRectangle.Height - 20)
            ad = P1.ClientRectangle.Width / 2 - (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2
            ae = P1.ClientRectangle.Height - 20
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 - 5), P1.ClientRectangle.Height - 15)
            ad = P1.ClientRectangle.Width / 2 - (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 - 5
            ae = P1.ClientRectangle.Height - 15
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + 5), P1.ClientRectangle.Height - 25)

            ad = P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2
            ae = P1.ClientRectangle.Height - 10
            g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), CSng(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2 + 10), ad, ae)
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2), P1.ClientRectangle.Height - 20)
            ad = P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2
            ae = P1.ClientRectangle.Height - 20
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 - 5), P1.ClientRectangle.Height - 15)
            ad = P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 - 5
            ae = P1.ClientRectangle.Height - 15
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + 5), P1.ClientRectangle.Height - 25)

            ' Baseline for these marks, 10 px in from each side.
            g.DrawLine(pen1, 10, P1.ClientRectangle.Height - 20, P1.ClientRectangle.Width - 10, P1.ClientRectangle.Height - 20)
            ' The "h/2" labels sit outside the outer marks, and the middle label is "A" for a
            ' rectangle or "D" when Check5 selects the round outline.
            g.DrawString("h/2", f, Brushes.Black, P1.ClientRectangle.Width / 2 - (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 - 30, P1.ClientRectangle.Height - 35)
            If Check5.CheckState = 0 Then g.DrawString("A", f, Brushes.Black, P1.ClientRectangle.Width / 2 - 6, P1.ClientRectangle.Height - 35)
            If Check5.CheckState = 1 Then g.DrawString("D", f, Brushes.Black, P1.ClientRectangle.Width / 2 - 6, P1.ClientRectangle.Height - 35)
            g.DrawString("h/2", f, Brushes.Black, P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + 5, P1.ClientRectangle.Height - 35)

            'размерные линии
            If Check3.CheckState = 1 Then
                ' Top dimension: ticks at the left edge of the last contour and one Text9 step
                ' inside it, so the span labelled "a" is one grid step; lx here is the value the
                ' dot loop just left. The line then runs left from the inner tick to x = 10 at y =
                ' 20.
                ad = P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2
                ae = 30
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2), 10, ad, ae)
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2), 20)
                ad = P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2
                ae = 20
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + 5), 15)
                ad = P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + 5
                ae = 15
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 - 5), 25)

                ad = P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2
                ae = 30
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2), 10, ad, ae)
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2), 20)
                ad = P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2
                ae = 20
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + 5), 15)
                ad = P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + 5
                ae = 15
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 - 5), 25)

                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + 5), 20, 10, 20)
                g.DrawString("a", f, Brushes.Black, 15, 0)
            End If

        ElseIf Option1(1).Checked = True Or (iprodt <> 0 And ipv = 0) Then
            '*** BOKOVOY OBZOR ***
            sx = (Val(Text1(22).Text) / 2 - Val(Text1(0).Text)) * qsc / 2
            ' n is the left margin that centres the total width Text1(23) + Text1(22)/2 +
            ' Text1(0), and m is the matching right edge. Example: a 400 px client width with
            ' Text1(23) = 0.4, Text1(22) = 0.3, Text1(0) = 0.8 and qsc = 200 gives 270 px in all,
            ' n = 65 and m = 335.
            n = (P1.ClientRectangle.Width - (Val(Text1(23).Text) + Val(Text1(22).Text) / 2 + Val(Text1(0).Text)) * qsc) / 2
            m = P1.ClientRectangle.Width - n
            pen1.Width = 2
            pen1.Color = Color.Black
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            ' sx moves the outline so its left side is Text1(22)/2 from n and its right side
            ' Text1(0) from m: in the example sx = (0.15 - 0.8) × 200 / 2 = -65, the outline runs
            ' from 95 to 175, 95 - 65 = 30 = 0.15 × 200 and 335 - 175 = 160 = 0.8 × 200.
            g.DrawRectangle(pen1, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + sx), CSng(P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2), CSng(Val(Text1(23).Text) * qsc), CSng(Val(Text1(24).Text) * qsc))

            ' The dot contours are sized and grown as in the first layout, without the opening,
            ' Check6 or sector tests; il_ is 0 while they are drawn.
            If Check3.CheckState = 1 Then
                il_ = 0
                pen1.Width = 1
                y33 = 1
                Do
                    If y33 = 1 Then
                        lx = 0
5422:
                        lx = lx + Val(Text9.Text)
                        If Val(Text1(23).Text) * 1000 > lx Then GoTo 5422
                        If (lx - Val(Text1(23).Text) * 1000) / 2 < Val(Text1(22).Text) * 1000 / 3 Then GoTo 5422
                        ly = 0
5432:
                        ly = ly + Val(Text7.Text)
                        If Val(Text1(24).Text) * 1000 > ly Then GoTo 5432
                        If (ly - Val(Text1(24).Text) * 1000) / 2 < Val(Text1(22).Text) * 1000 / 3 Then GoTo 5432
                    End If
                    If y33 > 1 And (lx / 1000 - Val(Text1(23).Text)) / 2 < 1.5 * Val(Text1(22).Text) + qdoplx Then lx = lx + Val(Text9.Text) * 2
                    If y33 > 1 And (ly / 1000 - Val(Text1(24).Text)) / 2 < 1.5 * Val(Text1(22).Text) + qdoply Then ly = ly + Val(Text7.Text) * 2

                    For x = -lx / 2 To lx / 2 Step Val(Text9.Text)
                        ' A dot is kept only if its screen x plus the clearance
                        ' balka.Text1(20)/100, scaled by qsc, stays left of m, where the thick
                        ' boundary is drawn later.
                        If m > P1.ClientRectangle.Width / 2 + (x / 1000 + Val(balka.Text1(20).Text) / 100) * qsc + sx Then
                            ' Cyan band as in the first layout; in addition, right of the centre
                            ' (x > 0), dots farther out across stay cyan as long as the contour is
                            ' within Text1(22) of the top and bottom.
                            If (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 <= 0.5 * Val(Text1(22).Text) And (ly / 1000 - Val(Text1(24).Text)) / 2 <= Val(Text1(22).Text) Then
                                pen1.Color = Color.Cyan
                                brush1 = Brushes.Cyan
                            Else
                                pen1.Color = Color.Black
                                brush1 = Brushes.Black
                            End If
                            If (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 > 0.5 * Val(Text1(22).Text) And (ly / 1000 - Val(Text1(24).Text)) / 2 <= Val(Text1(22).Text) And x > 0 Then
                                pen1.Color = Color.Cyan
                                brush1 = Brushes.Cyan
                            End If
                            ' Here the top and bottom dots are drawn together, shifted by sx.
                            g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 - ly / 1000 * qsc / 2) - 1, 2, 2)
                            g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 - ly / 1000 * qsc / 2) - 1, 2, 2)
                            g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + ly / 1000 * qsc / 2) - 1, 2, 2)
                            g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + ly / 1000 * qsc / 2) - 1, 2, 2)

                            ' Counting: a cyan dot right of the centre that lies more than
                            ' Text1(22)/2 out on both axes adds to il and il2; other cyan dots add
                            ' to il, il1 and il2; black ones to il alone. Each kept x adds 2 for
                            ' the pair of dots.
                            If pen1.Color = Color.Cyan Then
                                If x > 0 And (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 > 0.5 * Val(Text1(22).Text) And (ly / 1000 - Val(Text1(24).Text)) / 2 > 0.5 * Val(Text1(22).Text) Then
                                    il = il + 2 : il2 = il2 + 2
                                Else
                                    il = il + 2 : il1 = il1 + 2 : il2 = il2 + 2
                                End If
                            Else
                                il = il + 2
                            End If
8787:
                        End If

                        '***СДВИГ точек на ширину верхней точки
                        If x + Val(Text9.Text) - lx / 2 < 1 And x + Val(Text9.Text) - lx / 2 > 0 Then x = x - 1
                    Next
                    ' After the For loop x is one step past its end, so l marks where the extra
                    ' columns from lx_ begin.
                    l = x

                    ' Left column, drawn without the clearance test; the right column below has
                    ' its own test.
                    For x = -ly / 2 + Val(Text7.Text) To ly / 2 - Val(Text7.Text) Step Val(Text7.Text)
                        If (Math.Abs(x / 1000 * 2) - Val(Text1(24).Text)) / 2 <= 0.5 * Val(Text1(22).Text) And (lx / 1000 - Val(Text1(23).Text)) / 2 <= Val(Text1(22).Text) Then
                            pen1.Color = Color.Cyan
                            brush1 = Brushes.Cyan
                        Else
                            pen1.Color = Color.Black
                            brush1 = Brushes.Black
                        End If
                        g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + x / 1000 * qsc) - 1, 2, 2)
                        g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + x / 1000 * qsc) - 1, 2, 2)

                        ' Counting for the left dot: cyan adds to il, il1 and il2, black to il.
                        If pen1.Color = Color.Cyan Then il = il + 1 : il1 = il1 + 1 : il2 = il2 + 1 Else il = il + 1

                        ' The right dot can turn cyan in two further cases: between 0.3 ×
                        ' Text1(22) and Text1(22) beyond the top or bottom, or when both its
                        ' vertical offset beyond the outline and the contour's margin across are
                        ' within Text1(22).
                        If (Math.Abs(x / 1000 * 2) - Val(Text1(24).Text)) / 2 <= Val(Text1(22).Text) And (Math.Abs(x / 1000 * 2) - Val(Text1(24).Text)) / 2 >= 0.3 * Val(Text1(22).Text) Then
                            pen1.Color = Color.Cyan
                            brush1 = Brushes.Cyan
                        End If
                        If (Math.Abs(x / 1000 * 2) - Val(Text1(24).Text)) / 2 <= Val(Text1(22).Text) And (lx / 1000 - Val(Text1(23).Text)) / 2 <= Val(Text1(22).Text) Then
                            pen1.Color = Color.Cyan
                            brush1 = Brushes.Cyan
                        End If

                        ' The right column is drawn only if half the contour width plus the
                        ' clearance stays inside Text1(23)/2 + Text1(0), that is short of m.
                        If lx / 1000 / 2 + Val(balka.Text1(20).Text) / 100 < Val(Text1(23).Text) / 2 + Val(Text1(0).Text) Then
                            g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 + lx / 1000 * qsc / 2 + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + x / 1000 * qsc) - 1, 2, 2)
                            g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 + lx / 1000 * qsc / 2 + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + x / 1000 * qsc) - 1, 2, 2)

                            If pen1.Color = Color.Cyan Then
                                ' A cyan right dot beyond half Text1(22) on both axes, or beyond
                                ' Text1(22) across and within half of it vertically, counts into
                                ' il2; one whose offset is under Text1(24)/2 + 0.3 × Text1(22)
                                ' counts into il1; the rest into both.
                                If (Math.Abs(lx / 1000) - Val(Text1(23).Text)) / 2 > 0.5 * Val(Text1(22).Text) And (Math.Abs(x) / 1000 * 2 - Val(Text1(24).Text)) / 2 > 0.5 * Val(Text1(22).Text) Then
                                    il = il + 1 : il2 = il2 + 1
                                Else
                                    If (Math.Abs(lx / 1000) - Val(Text1(23).Text)) / 2 > Val(Text1(22).Text) And (Math.Abs(x) / 1000 * 2 - Val(Text1(24).Text)) / 2 <= 0.5 * Val(Text1(22).Text) Then
                                        il = il + 1 : il2 = il2 + 1
                                    Else
                                        If Math.Abs(x) / 1000 < Val(Text1(24).Text) / 2 + 0.3 * Val(Text1(22).Text) Then il = il + 1 : il1 = il1 + 1 Else il = il + 1 : il1 = il1 + 1 : il2 = il2 + 1
                                    End If
                                End If
                            Else
                                il = il + 1
                            End If
8788:
                        End If

                        If x + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) < 1 And x + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) > 0 Then x = x - 1
                    Next

                    If (lx / 1000 - Val(Text1(23).Text)) / 2 >= 1.5 * Val(Text1(22).Text) + qdoplx And (ly / 1000 - Val(Text1(24).Text)) / 2 >= 1.5 * Val(Text1(22).Text) + qdoply Then Exit Do
                    y33 = y33 + 1
                Loop While y33 <= 32000

                ' When the dots stop short of the room to the right, extra columns from l to l +
                ' lx_ are filled at the grid's row spacing.
                If lx_ > 0 Then
                    For k = -ly / 2 To ly / 2 Step Val(Text7.Text)
                        ' With Check4 ticked every row k is filled, by jumping into the If block;
                        ' otherwise only rows at least Text1(24)/2 - Text1(22)/2 from the centre,
                        ' near the top and bottom.
                        If Check4.CheckState = 1 Then GoTo 3435
                        If Val(Text1(24).Text) / 2 - Val(Text1(22).Text) / 2 <= Math.Abs(k) / 1000 Then
3435:
                            For x = l To l + lx_ Step Val(Text9.Text)
                                If m > P1.ClientRectangle.Width / 2 + (x / 1000 + Val(balka.Text1(20).Text) / 100) * qsc + sx Then
                                    ' These extra dots are cyan between 0.3 × Text1(22) and
                                    ' Text1(22) beyond the top or bottom of the outline.
                                    If (Math.Abs(k / 1000 * 2) - Val(Text1(24).Text)) / 2 <= Val(Text1(22).Text) And (Math.Abs(k / 1000 * 2) - Val(Text1(24).Text)) / 2 >= 0.3 * Val(Text1(22).Text) Then
                                        pen1.Color = Color.Cyan
                                        brush1 = Brushes.Cyan
                                    Else
                                        pen1.Color = Color.Black
                                        brush1 = Brushes.Black
                                    End If
                                    ' Extra dots are drawn as small squares and count into il, and
                                    ' into il2 when cyan.
                                    g.FillRectangle(brush1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + k / 1000 * qsc) - 1, 2, 2)
                                    g.DrawRectangle(pen1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + k / 1000 * qsc) - 1, 2, 2)
                                    If pen1.Color = Color.Cyan Then il = il + 1 : il2 = il2 + 1 Else il = il + 1
                                End If
                                ' Same overshoot correction as in the contour loops, against the
                                ' extended end lx/2 + lx_.
                                If x + Val(Text9.Text) - lx / 2 - lx_ < 1 And x + Val(Text9.Text) - lx / 2 - lx_ > 0 Then x = x - 1
                            Next
                        End If
                        If k + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) < 1 And k + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) > 0 Then k = k - 1
                    Next
                End If
            End If

            ' il_ is set to 1 once the dot drawing of this layout is finished.
            il_ = 1
            pen1.Width = 3
            pen1.Color = Color.Black
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            ' A 3 px solid line at m spans the full height as the right boundary.
            g.DrawLine(pen1, CInt(m), 0, CInt(m), P1.ClientRectangle.Height)

            pen1.Width = 1
            pen1.Color = Color.Black
            pen1.DashStyle = Drawing2D.DashStyle.Dash
            ' Dashed outer outline: the left side at n, and top and bottom reaching across to m.
            g.DrawLine(pen1, CInt(n), CInt(P1.ClientRectangle.Height / 2 - (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2), CInt(n), CInt(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2))
            g.DrawLine(pen1, CInt(n), CInt(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2), CInt(m), CInt(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2))
            g.DrawLine(pen1, CInt(n), CInt(P1.ClientRectangle.Height / 2 - (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2), CInt(m), CInt(P1.ClientRectangle.Height / 2 - (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2))
            ' The outer right side is drawn only when Text1(22)/2 is less than Text1(0), that is
            ' when it falls left of m.
            If Val(Text1(22).Text) / 2 < Val(Text1(0).Text) Then
                g.DrawLine(pen1, CInt(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx), CInt(P1.ClientRectangle.Height / 2 - (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2), CInt(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx), CInt(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2))
            End If

            pen1.Width = 1
            pen1.Color = Color.Red
            brush1 = Brushes.Red
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            ' Red centre marker, moved by sx together with the outline.
            g.FillRectangle(brush1, CSng(P1.ClientRectangle.Width / 2 - 2 + sx), CSng(P1.ClientRectangle.Height / 2 - 2), 4, 4)
            g.DrawRectangle(pen1, CSng(P1.ClientRectangle.Width / 2 - 2 + sx), CSng(P1.ClientRectangle.Height / 2 - 2), 4, 4)
            g.DrawString(" N", f, Brushes.Red, CInt(P1.ClientRectangle.Width / 2 + 2 + sx), CInt(P1.ClientRectangle.Height / 2 + 2))

            pen1.Width = 1
            pen1.Color = Color.Blue
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            brush1 = Brushes.Blue
            ' A blue marker with the " ц.т." label sits qeex × qsc to the left of the shifted
            ' centre, with its label above the marker.
            g.FillRectangle(brush1, CSng(P1.ClientRectangle.Width / 2 - 2 + sx - qeex * qsc), CSng(P1.ClientRectangle.Height / 2 - 2), 4, 4)
            g.DrawRectangle(pen1, CSng(P1.ClientRectangle.Width / 2 - 2 + sx - qeex * qsc), CSng(P1.ClientRectangle.Height / 2 - 2), 4, 4)
            g.DrawString(" ц.т.", f, Brushes.Blue, CInt(P1.ClientRectangle.Width / 2 + 2 + sx - qeex * qsc), CInt(P1.ClientRectangle.Height / 2 + 2) - 25)
4356:

            'рамка
            pen1.Width = 1
            pen1.Color = Color.Black
            pen1.DashStyle = Drawing2D.DashStyle.Solid

            ' Bottom dimension marks for this layout, built like those of the first layout but
            ' shifted by sx.
            ad = P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + sx
            ae = P1.ClientRectangle.Height - 10
            g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + sx), CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + 10), ad, ae)
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + sx), P1.ClientRectangle.Height - 20)
            ad = P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + sx
            ae = P1.ClientRectangle.Height - 20
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 - 5 + sx), P1.ClientRectangle.Height - 15)
            ad = P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 - 5 + sx
            ae = P1.ClientRectangle.Height - 15
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + 5 + sx), P1.ClientRectangle.Height - 25)

            g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + sx), CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + 10), CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + sx), P1.ClientRectangle.Height - 10)
            ad = P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + sx
            ae = P1.ClientRectangle.Height - 10
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + sx), P1.ClientRectangle.Height - 20)
            ad = P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + sx
            ae = P1.ClientRectangle.Height - 20
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 - 5 + sx), P1.ClientRectangle.Height - 15)
            ad = P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 - 5 + sx
            ae = P1.ClientRectangle.Height - 15
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + 5 + sx), P1.ClientRectangle.Height - 25)

            ' Mark at n, the left end of the dimensioned width.
            ad = CInt(n)
            ae = P1.ClientRectangle.Height - 10
            g.DrawLine(pen1, CInt(n), CInt(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2 + 10), CInt(n), P1.ClientRectangle.Height - 10)
            g.DrawLine(pen1, ad, ae, CInt(n), P1.ClientRectangle.Height - 20)
            ad = CInt(n)
            ae = P1.ClientRectangle.Height - 20
            g.DrawLine(pen1, ad, ae, CInt(n - 5), P1.ClientRectangle.Height - 15)
            ad = CInt(n - 5)
            ae = P1.ClientRectangle.Height - 15
            g.DrawLine(pen1, ad, ae, CInt(n + 5), P1.ClientRectangle.Height - 25)

            ' Mark at the outer right side, shown under the same condition as its dashed line.
            If Val(Text1(22).Text) / 2 < Val(Text1(0).Text) Then
                ad = P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx
                ae = P1.ClientRectangle.Height - 10
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx), CSng(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2 + 10), ad, ae)
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx), P1.ClientRectangle.Height - 20)
                ad = P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx
                ae = P1.ClientRectangle.Height - 20
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 - 5 + sx), P1.ClientRectangle.Height - 15)
                ad = P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 - 5 + sx
                ae = P1.ClientRectangle.Height - 15
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + 5 + sx), P1.ClientRectangle.Height - 25)
            End If

            ' At m only the diagonal tick is drawn; the thick boundary line already stands there.
            g.DrawLine(pen1, CInt(m - 5), P1.ClientRectangle.Height - 15, CInt(m + 5), P1.ClientRectangle.Height - 25)

            g.DrawLine(pen1, 10, P1.ClientRectangle.Height - 20, P1.ClientRectangle.Width - 10, P1.ClientRectangle.Height - 20)
            ' The "h/2" label sits right of n and "A" at the shifted centre.
            g.DrawString("h/2", f, Brushes.Black, n + 2, P1.ClientRectangle.Height - 35)
            g.DrawString("A", f, Brushes.Black, P1.ClientRectangle.Width / 2 + sx - 5, P1.ClientRectangle.Height - 35)
            If Val(Text1(22).Text) / 2 < Val(Text1(0).Text) Then
                g.DrawString("h/2", f, Brushes.Black, P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + 5 + sx, P1.ClientRectangle.Height - 35)
                ' The gap Text1(0) - Text1(22)/2 is printed in thousandths with no decimals; for
                ' example 0.8 - 0.15 = 0.65 prints 650.
                g.DrawString(VB6.Format((Val(Text1(0).Text) - Val(Text1(22).Text) / 2) * 1000, "0"), f, Brushes.Black, m + 5, P1.ClientRectangle.Height - 35)
            Else
                ' When there is no gap but Text1(0) is positive, "А1" is written instead.
                If Val(Text1(0).Text) > 0 Then g.DrawString("А1", f, Brushes.Black, m + 15, P1.ClientRectangle.Height - 35)
            End If

            'размерные линии
            If Check3.CheckState = 1 Then
                ' Top dimension as in the first layout, shifted by sx.
                ad = P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + sx
                ae = 30
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + sx), 10, ad, ae)
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + sx), 20)
                ad = P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + sx
                ae = 20
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + 5 + sx), 15)
                ad = P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + 5 + sx
                ae = 15
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 - 5 + sx), 25)

                ad = P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + sx
                ae = 30
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + sx), 10, ad, ae)
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + sx), 20)
                ad = P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + sx
                ae = 20
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + 5 + sx), 15)
                ad = P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + 5 + sx
                ae = 15
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 - 5 + sx), 25)

                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + 5 + sx), 20, 10, 20)
                g.DrawString("a", f, Brushes.Black, 15, 0)
            End If

        ElseIf Option1(2).Checked = True Then
            '*** отрисовка верхнего обзора ***
            sx = (Val(Text1(22).Text) / 2 - Val(Text1(0).Text)) * qsc / 2
            ' n and m are worked out as in the second layout.
            n = (P1.ClientRectangle.Width - (Val(Text1(23).Text) + Val(Text1(22).Text) / 2 + Val(Text1(0).Text)) * qsc) / 2
            m = P1.ClientRectangle.Width - n
            ' sy, pi and h repeat the same arithmetic vertically with Text1(24) and Text1(1): pi
            ' is the top margin and h the bottom boundary. Example: a 300 px client height,
            ' Text1(24) = 0.4, Text1(22) = 0.3, Text1(1) = 0.5 and qsc = 200 give 210 px in all,
            ' pi = 45, h = 255 and sy = (0.15 - 0.5) × 200 / 2 = -35.
            sy = (Val(Text1(22).Text) / 2 - Val(Text1(1).Text)) * qsc / 2
            pi = (P1.ClientRectangle.Height - (Val(Text1(24).Text) + Val(Text1(22).Text) / 2 + Val(Text1(1).Text)) * qsc) / 2
            h = P1.ClientRectangle.Height - pi
            pen1.Width = 2
            pen1.Color = Color.Black
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            ' Inner outline, shifted by both sx and sy.
            g.DrawRectangle(pen1, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + sx), CSng(P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2 + sy), CSng(Val(Text1(23).Text) * qsc), CSng(Val(Text1(24).Text) * qsc))

            ' Dots are drawn here only while ipv is 0 and Check3 is ticked.
            If Check3.CheckState = 1 And ipv = 0 Then
                il_ = 0
                pen1.Width = 1
                y33 = 1
                Do
                    If y33 = 1 Then
                        lx = 0
54225:
                        lx = lx + Val(Text9.Text)
                        If Val(Text1(23).Text) * 1000 > lx Then GoTo 54225
                        If (lx - Val(Text1(23).Text) * 1000) / 2 < Val(Text1(22).Text) * 1000 / 3 Then GoTo 54225
                        ly = 0
54325:
                        ly = ly + Val(Text7.Text)
                        If Val(Text1(24).Text) * 1000 > ly Then GoTo 54325
                        If (ly - Val(Text1(24).Text) * 1000) / 2 < Val(Text1(22).Text) * 1000 / 3 Then GoTo 54325
                    End If
                    If y33 > 1 And (lx / 1000 - Val(Text1(23).Text)) / 2 < 1.5 * Val(Text1(22).Text) + qdoplx Then lx = lx + Val(Text9.Text) * 2
                    If y33 > 1 And (ly / 1000 - Val(Text1(24).Text)) / 2 < 1.5 * Val(Text1(22).Text) + qdoply Then ly = ly + Val(Text7.Text) * 2

                    ' Top row: the same clearance test against m and the same cyan band, widened
                    ' right of the centre (x > 0) out to Text1(22) across while the contour is
                    ' within Text1(22).
                    For x = -lx / 2 To lx / 2 Step Val(Text9.Text)
                        If m > P1.ClientRectangle.Width / 2 + (x / 1000 + Val(balka.Text1(20).Text) / 100) * qsc + sx Then
                            If (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 <= 0.5 * Val(Text1(22).Text) And (ly / 1000 - Val(Text1(24).Text)) / 2 <= 1 * Val(Text1(22).Text) Then
                                pen1.Color = Color.Cyan
                                brush1 = Brushes.Cyan
                            Else
                                pen1.Color = Color.Black
                                brush1 = Brushes.Black
                            End If
                            If (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 <= 1 * Val(Text1(22).Text) And x > 0 And (ly / 1000 - Val(Text1(24).Text)) / 2 <= 1 * Val(Text1(22).Text) Then
                                pen1.Color = Color.Cyan
                                brush1 = Brushes.Cyan
                            End If
                            g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 - ly / 1000 * qsc / 2 + sy) - 1, 2, 2)
                            g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 - ly / 1000 * qsc / 2 + sy) - 1, 2, 2)
                            ' Top dot counting: a cyan dot right of the centre beyond half
                            ' Text1(22) on both axes adds to il and il2, other cyan ones to il,
                            ' il1 and il2, black ones to il.
                            If pen1.Color = Color.Cyan Then
                                If x > 0 And (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 > 0.5 * Val(Text1(22).Text) And (ly / 1000 - Val(Text1(24).Text)) / 2 > 0.5 * Val(Text1(22).Text) Then
                                    il = il + 1 : il2 = il2 + 1
                                Else
                                    il = il + 1 : il1 = il1 + 1 : il2 = il2 + 1
                                End If
                            Else
                                il = il + 1
                            End If
87881:
                        End If
                        If x + Val(Text9.Text) - lx / 2 < 1 And x + Val(Text9.Text) - lx / 2 > 0 Then x = x - 1
                    Next

                    ' Bottom row, handled in a separate loop because its colour and drawing tests
                    ' differ from the top row's.
                    For x = -lx / 2 To lx / 2 Step Val(Text9.Text)
                        If m > P1.ClientRectangle.Width / 2 + (x / 1000 + Val(balka.Text1(20).Text) / 100) * qsc + sx Then
                            If (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 <= 0.5 * Val(Text1(22).Text) And (ly / 1000 - Val(Text1(24).Text)) / 2 <= 1 * Val(Text1(22).Text) Then
                                pen1.Color = Color.Cyan
                                brush1 = Brushes.Cyan
                            Else
                                pen1.Color = Color.Black
                                brush1 = Brushes.Black
                            End If
                            ' Left of the centre (x < 0) dots out to Text1(22) across turn cyan
                            ' while the contour is within Text1(22), and so do dots between 0.3 ×
                            ' Text1(22) and Text1(22) beyond the side.
                            If (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 <= 1 * Val(Text1(22).Text) And (ly / 1000 - Val(Text1(24).Text)) / 2 <= 1 * Val(Text1(22).Text) And x < 0 Then
                                pen1.Color = Color.Cyan
                                brush1 = Brushes.Cyan
                            End If
                            If x < 0 And (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 <= 1 * Val(Text1(22).Text) And (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 >= 0.3 * Val(Text1(22).Text) Then
                                pen1.Color = Color.Cyan
                                brush1 = Brushes.Cyan
                            End If
                            ' And binds tighter than Or: with iuol = 1 a dot is drawn whenever
                            ' half the contour height plus the clearance stays inside Text1(24)/2
                            ' + Text1(1); with iuol = 0 it must also lie at least Text1(23)/2 +
                            ' Text1(22)/3 left of the centre.
                            If ly / 1000 / 2 + Val(balka.Text1(20).Text) / 100 < Val(Text1(24).Text) / 2 + Val(Text1(1).Text) And iuol = 1 Or ly / 1000 / 2 + Val(balka.Text1(20).Text) / 100 < Val(Text1(24).Text) / 2 + Val(Text1(1).Text) And iuol = 0 And x / 1000 <= -Val(Text1(23).Text) / 2 - Val(Text1(22).Text) / 3 Then
                                g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + ly / 1000 * qsc / 2 + sy) - 1, 2, 2)
                                g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + ly / 1000 * qsc / 2 + sy) - 1, 2, 2)
                                ' Bottom dot counting in tiers: cyan left dots beyond half
                                ' Text1(22) on both axes, or within it across but beyond Text1(22)
                                ' vertically, add to il2; left ones between 0.3 and 0.5 ×
                                ' Text1(22) across with the contour within Text1(22) add to il1
                                ' and il2; other cyan ones to il1.
                                If pen1.Color = Color.Cyan Then
                                    If x < 0 And (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 > 0.5 * Val(Text1(22).Text) And (ly / 1000 - Val(Text1(24).Text)) / 2 > 0.5 * Val(Text1(22).Text) Then
                                        il = il + 1 : il2 = il2 + 1
                                    Else
                                        If x < 0 And (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 <= 0.5 * Val(Text1(22).Text) And (ly / 1000 - Val(Text1(24).Text)) / 2 > Val(Text1(22).Text) Then
                                            il = il + 1 : il2 = il2 + 1
                                        Else
                                            If x < 0 And (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 <= 0.5 * Val(Text1(22).Text) And (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 >= 0.3 * Val(Text1(22).Text) And (ly / 1000 - Val(Text1(24).Text)) / 2 <= Val(Text1(22).Text) Then
                                                il = il + 1 : il1 = il1 + 1 : il2 = il2 + 1
                                            Else
                                                il = il + 1 : il1 = il1 + 1
                                            End If
                                        End If
                                    End If
                                Else
                                    il = il + 1
                                End If
8789:
                            End If
                        End If
                        If x + Val(Text9.Text) - lx / 2 < 1 And x + Val(Text9.Text) - lx / 2 > 0 Then x = x - 1
                    Next
                    ' l is one step past the bottom row's end, where the extra columns start.
                    l = x

                    ' Left column, kept while its screen y plus the clearance stays above h, the
                    ' bottom boundary.
                    For x = -ly / 2 + Val(Text7.Text) To ly / 2 - Val(Text9.Text) Step Val(Text7.Text)
                        If h > P1.ClientRectangle.Height / 2 + (x / 1000 + Val(balka.Text1(20).Text) / 100) * qsc + sy Then
                            If (Math.Abs(x / 1000 * 2) - Val(Text1(24).Text)) / 2 <= 0.5 * Val(Text1(22).Text) And (lx / 1000 - Val(Text1(23).Text)) / 2 <= 1 * Val(Text1(22).Text) Then
                                pen1.Color = Color.Cyan
                                brush1 = Brushes.Cyan
                            Else
                                pen1.Color = Color.Black
                                brush1 = Brushes.Black
                            End If
                            ' Below the centre (x > 0) the left column is cyan out to Text1(22)
                            ' beyond the top or bottom while the contour is within Text1(22).
                            If (Math.Abs(x / 1000 * 2) - Val(Text1(24).Text)) / 2 <= 1 * Val(Text1(22).Text) And (lx / 1000 - Val(Text1(23).Text)) / 2 <= 1 * Val(Text1(22).Text) And x > 0 Then
                                pen1.Color = Color.Cyan
                                brush1 = Brushes.Cyan
                            End If
                            g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + x / 1000 * qsc + sy) - 1, 2, 2)
                            g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + x / 1000 * qsc + sy) - 1, 2, 2)
                            ' Below the centre, cyan dots beyond half Text1(22) on both axes, or
                            ' with the contour within half of it and the dot beyond Text1(22)
                            ' vertically, count into il2; other cyan ones into il1 and il2.
                            If pen1.Color = Color.Cyan Then
                                If x > 0 And (Math.Abs(lx / 1000) - Val(Text1(23).Text)) / 2 > 0.5 * Val(Text1(22).Text) And (Math.Abs(x) / 1000 * 2 - Val(Text1(24).Text)) / 2 > 0.5 * Val(Text1(22).Text) Then
                                    il = il + 1 : il2 = il2 + 1
                                Else
                                    If x > 0 And (Math.Abs(lx / 1000) - Val(Text1(23).Text)) / 2 <= 0.5 * Val(Text1(22).Text) And (Math.Abs(x) / 1000 * 2 - Val(Text1(24).Text)) / 2 > Val(Text1(22).Text) Then
                                        il = il + 1 : il2 = il2 + 1
                                    Else
                                        il = il + 1 : il1 = il1 + 1 : il2 = il2 + 1
                                    End If
                                End If
                            Else
                                il = il + 1
                            End If
87885:
                        End If
                        If x + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) < 1 And x + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) > 0 Then x = x - 1
                    Next

                    ' Right column, with the cyan band widened above the centre (x < 0) and its
                    ' drawing condition below.
                    For x = -ly / 2 + Val(Text7.Text) To ly / 2 - Val(Text7.Text) Step Val(Text7.Text)
                        If h > P1.ClientRectangle.Height / 2 + (x / 1000 + Val(balka.Text1(20).Text) / 100) * qsc + sy Then
                            If (Math.Abs(x / 1000 * 2) - Val(Text1(24).Text)) / 2 <= 0.5 * Val(Text1(22).Text) And (lx / 1000 - Val(Text1(23).Text)) / 2 <= 1 * Val(Text1(22).Text) Then
                                pen1.Color = Color.Cyan
                                brush1 = Brushes.Cyan
                            Else
                                pen1.Color = Color.Black
                                brush1 = Brushes.Black
                            End If
                            If (Math.Abs(x / 1000 * 2) - Val(Text1(24).Text)) / 2 <= 1 * Val(Text1(22).Text) And (lx / 1000 - Val(Text1(23).Text)) / 2 <= 1 * Val(Text1(22).Text) And x < 0 Then
                                pen1.Color = Color.Cyan
                                brush1 = Brushes.Cyan
                            End If
                            If x < 0 And (Math.Abs(x / 1000 * 2) - Val(Text1(24).Text)) / 2 <= 1 * Val(Text1(22).Text) And (Math.Abs(x / 1000 * 2) - Val(Text1(24).Text)) / 2 >= 0.3 * Val(Text1(22).Text) Then
                                pen1.Color = Color.Cyan
                                brush1 = Brushes.Cyan
                            End If
                            ' Same And/Or reading as for the bottom row: with iuol = 0 a dot must
                            ' also lie at least Text1(24)/2 + Text1(22)/3 above the centre,
                            ' besides half the contour width plus the clearance staying inside
                            ' Text1(23)/2 + Text1(0).
                            If lx / 1000 / 2 + Val(balka.Text1(20).Text) / 100 < Val(Text1(23).Text) / 2 + Val(Text1(0).Text) And iuol = 1 Or lx / 1000 / 2 + Val(balka.Text1(20).Text) / 100 < Val(Text1(23).Text) / 2 + Val(Text1(0).Text) And iuol = 0 And x / 1000 <= -Val(Text1(24).Text) / 2 - Val(Text1(22).Text) / 3 Then
                                g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 + lx / 1000 * qsc / 2 + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + x / 1000 * qsc + sy) - 1, 2, 2)
                                g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 + lx / 1000 * qsc / 2 + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + x / 1000 * qsc + sy) - 1, 2, 2)
                                If pen1.Color = Color.Cyan Then
                                    If x < 0 And (Math.Abs(lx / 1000) - Val(Text1(23).Text)) / 2 > 0.5 * Val(Text1(22).Text) And (Math.Abs(x) / 1000 * 2 - Val(Text1(24).Text)) / 2 > 0.5 * Val(Text1(22).Text) Then
                                        il = il + 1 : il2 = il2 + 1
                                    Else
                                        If x < 0 And (Math.Abs(lx / 1000) - Val(Text1(23).Text)) / 2 > Val(Text1(22).Text) And (Math.Abs(x) / 1000 * 2 - Val(Text1(24).Text)) / 2 <= 0.5 * Val(Text1(22).Text) Then
                                            il = il + 1 : il2 = il2 + 1
                                        Else
                                            ' Cyan dots whose offset is under Text1(24)/2 + 0.3 ×
                                            ' Text1(22) count into il1; farther ones count into
                                            ' il2 as well when above the centre.
                                            If Math.Abs(x) / 1000 < Val(Text1(24).Text) / 2 + 0.3 * Val(Text1(22).Text) Then
                                                il = il + 1 : il1 = il1 + 1
                                            Else
                                                If x > 0 Then il = il + 1 : il1 = il1 + 1 Else il = il + 1 : il1 = il1 + 1 : il2 = il2 + 1
                                            End If
                                        End If
                                    End If
                                Else
                                    il = il + 1
                                End If
87880:
                            End If
                        End If
                        If x + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) < 1 And x + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) > 0 Then x = x - 1
                    Next
                    ' yl is one step past the column loop's end, where the extra rows start.
                    yl = x

                    If (lx / 1000 - Val(Text1(23).Text)) / 2 >= 1.5 * Val(Text1(22).Text) + qdoplx And (ly / 1000 - Val(Text1(24).Text)) / 2 >= 1.5 * Val(Text1(22).Text) + qdoply Then Exit Do
                    y33 = y33 + 1
                Loop While y33 <= 32000

                ' kkk is cleared once for all rows: after the first cyan extra dot, the first
                ' black candidate in any later row ends that row.
                kkk = 0
                If lx_ > 0 Then
                    For k = -ly / 2 To ly / 2 Step Val(Text7.Text)
                        If Check4.CheckState = 1 Then GoTo 3436
                        ' Without Check4 only rows above the centre and at least Text1(24)/2 -
                        ' Text1(22)/2 from it get extra columns.
                        If Val(Text1(24).Text) / 2 - Val(Text1(22).Text) / 2 <= Math.Abs(k) / 1000 And k < 0 Then
3436:
                            For x = l To l + lx_ Step Val(Text9.Text)
                                If m > P1.ClientRectangle.Width / 2 + (x / 1000 + Val(balka.Text1(20).Text) / 100) * qsc + sx Then
                                    ' Extra dots above the centre between 0.3 × Text1(22) and
                                    ' Text1(22) beyond the top are cyan.
                                    If (Math.Abs(k / 1000 * 2) - Val(Text1(24).Text)) / 2 <= Val(Text1(22).Text) And (Math.Abs(k / 1000 * 2) - Val(Text1(24).Text)) / 2 >= 0.3 * Val(Text1(22).Text) And k < 0 Then
                                        pen1.Color = Color.Cyan
                                        brush1 = Brushes.Cyan
                                        kkk = 1
                                    Else
                                        If kkk = 1 Then Exit For
                                        pen1.Color = Color.Black
                                        brush1 = Brushes.Black
                                    End If
                                    g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + k / 1000 * qsc + sy) - 1, 2, 2)
                                    g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + k / 1000 * qsc + sy) - 1, 2, 2)
                                    If pen1.Color = Color.Cyan And k < 0 Then il = il + 1 : il2 = il2 + 1 Else il = il + 1
                                End If
                                If x + Val(Text9.Text) - lx / 2 - lx_ < 1 And x + Val(Text9.Text) - lx / 2 - lx_ > 0 Then x = x - 1
                            Next
3207:
                        End If
                        If k + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) < 1 And k + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) > 0 Then k = k - 1
                    Next
                End If

                ' Extra rows below the last column when the dots stop short of the room below: k
                ' runs from yl + Text7 over a further ly_.
                If ly_ > 0 Then
                    For k = yl + Val(Text7.Text) To yl + Val(Text7.Text) + ly_ Step Val(Text7.Text)
                        If h > P1.ClientRectangle.Height / 2 + (k / 1000 + Val(balka.Text1(20).Text) / 100) * qsc + sy Then
                            ' kkk is cleared for each extra row, so a row ends at its first black
                            ' candidate after a cyan one.
                            kkk = 0
                            For x = -lx / 2 To l + lx_ Step Val(Text9.Text)
                                If Check4.CheckState = 1 Then GoTo 3437
                                ' Without Check4 only dots left of the centre and at least
                                ' Text1(23)/2 - Text1(22)/2 out are considered; x runs across to l
                                ' + lx_.
                                If Val(Text1(23).Text) / 2 - Val(Text1(22).Text) / 2 <= Math.Abs(x) / 1000 And x < 0 Then
3437:
                                    If m > P1.ClientRectangle.Width / 2 + (x / 1000 + Val(balka.Text1(20).Text) / 100) * qsc + sx Then
                                        ' Cyan when between 0.3 × Text1(22) and Text1(22) beyond
                                        ' the left side.
                                        If (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 <= Val(Text1(22).Text) And (Math.Abs(x / 1000 * 2) - Val(Text1(23).Text)) / 2 >= 0.3 * Val(Text1(22).Text) And x < 0 Then
                                            pen1.Color = Color.Cyan
                                            brush1 = Brushes.Cyan
                                            kkk = 1
                                        Else
                                            If kkk = 1 Then Exit For
                                            pen1.Color = Color.Black
                                            brush1 = Brushes.Black
                                        End If
                                        g.FillEllipse(brush1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + k / 1000 * qsc + sy) - 1, 2, 2)
                                        g.DrawEllipse(pen1, CInt(P1.ClientRectangle.Width / 2 + x / 1000 * qsc + sx) - 1, CInt(P1.ClientRectangle.Height / 2 + k / 1000 * qsc + sy) - 1, 2, 2)
                                        If pen1.Color = Color.Cyan And x < 0 Then il = il + 1 : il2 = il2 + 1 Else il = il + 1
                                    End If
                                End If
                                If x + Val(Text9.Text) - lx / 2 - lx_ < 1 And x + Val(Text9.Text) - lx / 2 - lx_ > 0 Then x = x - 1
                            Next
30431:
                        End If
                        If k + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) < 1 And k + Val(Text7.Text) - (ly / 2 - Val(Text7.Text)) > 0 Then k = k - 1
                    Next
                End If
            End If

            il_ = 1
            pen1.Width = 3
            pen1.Color = Color.Black
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            ' 3 px boundaries: vertical at m from the top down to h, and horizontal at h from the
            ' left edge across to m.
            g.DrawLine(pen1, CInt(m), 0, CInt(m), CInt(h))

            pen1.Width = 3
            pen1.Color = Color.Black
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            g.DrawLine(pen1, 0, CInt(h), CInt(m), CInt(h))

            pen1.Width = 1
            pen1.Color = Color.Black
            pen1.DashStyle = Drawing2D.DashStyle.Dash
            ' Dashed outer outline: the left side at n down to h, and the top at pi across to m.
            g.DrawLine(pen1, CInt(n), CInt(pi), CInt(n), CInt(h))
            g.DrawLine(pen1, CInt(n), CInt(pi), CInt(m), CInt(pi))
            ' The outer right side and bottom are drawn only when Text1(22)/2 is less than both
            ' Text1(0) and Text1(1), that is when they fall inside the boundaries.
            If Val(Text1(22).Text) / 2 < Val(Text1(0).Text) And Val(Text1(22).Text) / 2 < Val(Text1(1).Text) Then
                g.DrawLine(pen1, CInt(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx), CInt(pi), CInt(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx), CInt(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2 + sy))
            End If
            If Val(Text1(22).Text) / 2 < Val(Text1(1).Text) And Val(Text1(22).Text) / 2 < Val(Text1(0).Text) Then
                g.DrawLine(pen1, CInt(n), CInt(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2 + sy), CInt(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx), CInt(P1.ClientRectangle.Height / 2 + (Val(Text1(24).Text) + Val(Text1(22).Text)) * qsc / 2 + sy))
            End If
            pen1.Width = 1
            pen1.Color = Color.Red
            brush1 = Brushes.Red
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            g.FillRectangle(brush1, CSng(P1.ClientRectangle.Width / 2 - 2 + sx), CSng(P1.ClientRectangle.Height / 2 - 2 + sy), 4, 4)
            g.DrawRectangle(pen1, CSng(P1.ClientRectangle.Width / 2 - 2 + sx), CSng(P1.ClientRectangle.Height / 2 - 2 + sy), 4, 4)
            g.DrawString(" N", f, Brushes.Red, CInt(P1.ClientRectangle.Width / 2 + 2 + sx), CInt(P1.ClientRectangle.Height / 2 + 2 + sy))

            pen1.Width = 1
            pen1.Color = Color.Blue
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            brush1 = Brushes.Blue
            ' The blue " ц.т." marker is offset by qeex × qsc to the left and qeey × qsc up from
            ' the shifted centre.
            g.FillRectangle(brush1, CSng(P1.ClientRectangle.Width / 2 - 2 + sx - qeex * qsc), CSng(P1.ClientRectangle.Height / 2 - 2 + sy - qeey * qsc), 4, 4)
            g.DrawRectangle(pen1, CSng(P1.ClientRectangle.Width / 2 - 2 + sx - qeex * qsc), CSng(P1.ClientRectangle.Height / 2 - 2 + sy - qeey * qsc), 4, 4)
            g.DrawString(" ц.т.", f, Brushes.Blue, CInt(P1.ClientRectangle.Width / 2 + 2 + sx - qeex * qsc), CInt(P1.ClientRectangle.Height / 2 + 2 + sy - qeey * qsc) - 25)
43561:

            'рамка
            pen1.Width = 1
            pen1.Color = Color.Black
            pen1.DashStyle = Drawing2D.DashStyle.Solid

            ad = P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + sx
            ae = P1.ClientRectangle.Height - 10
            ' Bottom dimension marks for the inner outline, shifted by sx and starting 10 px below
            ' the shifted outline.
            g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + sx), CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + sy + 10), CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + sx), P1.ClientRectangle.Height - 10)
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + sx), P1.ClientRectangle.Height - 20)
            ad = P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + sx
            ae = P1.ClientRectangle.Height - 20
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 - 5 + sx), P1.ClientRectangle.Height - 15)
            ad = P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 - 5 + sx
            ae = P1.ClientRectangle.Height - 15
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - Val(Text1(23).Text) * qsc / 2 + 5 + sx), P1.ClientRectangle.Height - 25)

            g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + sx), CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + sy + 10), CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + sx), P1.ClientRectangle.Height - 10)
            ad = P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + sx
            ae = P1.ClientRectangle.Height - 10
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + sx), P1.ClientRectangle.Height - 20)
            ad = P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + sx
            ae = P1.ClientRectangle.Height - 20
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 - 5 + sx), P1.ClientRectangle.Height - 15)
            ad = P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 - 5 + sx
            ae = P1.ClientRectangle.Height - 15
            g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + 5 + sx), P1.ClientRectangle.Height - 25)

            ' The marks at n and at m start 10 px below h.
            g.DrawLine(pen1, CInt(n), CInt(h + 10), CInt(n), P1.ClientRectangle.Height - 10)
            ad = CInt(n)
            ae = P1.ClientRectangle.Height - 10
            g.DrawLine(pen1, ad, ae, CInt(n), P1.ClientRectangle.Height - 20)
            ad = CInt(n)
            ae = P1.ClientRectangle.Height - 20
            g.DrawLine(pen1, ad, ae, CInt(n - 5), P1.ClientRectangle.Height - 15)
            ad = CInt(n - 5)
            ae = P1.ClientRectangle.Height - 15
            g.DrawLine(pen1, ad, ae, CInt(n + 5), P1.ClientRectangle.Height - 25)

            ' Outer right-side mark, shown under the same condition as its dashed line.
            If Val(Text1(22).Text) / 2 < Val(Text1(0).Text) And Val(Text1(22).Text) / 2 < Val(Text1(1).Text) Then
                g.DrawLine(pen1, CInt(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx), CInt(h + 10), CInt(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx), P1.ClientRectangle.Height - 10)
                ad = P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx
                ae = P1.ClientRectangle.Height - 10
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx), P1.ClientRectangle.Height - 20)
                ad = P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + sx
                ae = P1.ClientRectangle.Height - 20
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 - 5 + sx), P1.ClientRectangle.Height - 15)
                ad = P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 - 5 + sx
                ae = P1.ClientRectangle.Height - 15
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 + (Val(Text1(23).Text) + Val(Text1(22).Text)) * qsc / 2 + 5 + sx), P1.ClientRectangle.Height - 25)
            End If

            g.DrawLine(pen1, CInt(m), CInt(h + 10), CInt(m), P1.ClientRectangle.Height - 10)
            ad = CInt(m)
            ae = P1.ClientRectangle.Height - 10
            g.DrawLine(pen1, ad, ae, CInt(m), P1.ClientRectangle.Height - 20)
            ad = CInt(m)
            ae = P1.ClientRectangle.Height - 20
            g.DrawLine(pen1, ad, ae, CInt(m - 5), P1.ClientRectangle.Height - 15)
            ad = CInt(m - 5)
            ae = P1.ClientRectangle.Height - 15
            g.DrawLine(pen1, ad, ae, CInt(m + 5), P1.ClientRectangle.Height - 25)

            ' Baseline for this layout, 25 px in from each side.
            g.DrawLine(pen1, 25, P1.ClientRectangle.Height - 20, P1.ClientRectangle.Width - 25, P1.ClientRectangle.Height - 20)
            g.DrawString("h/2", f, Brushes.Black, n + 5, P1.ClientRectangle.Height - 35)
            g.DrawString("A", f, Brushes.Black, P1.ClientRectangle.Width / 2 + sx - 10, P1.ClientRectangle.Height - 35)
            If Val(Text1(22).Text) / 2 < Val(Text1(0).Text) And Val(Text1(22).Text) / 2 < Val(Text1(1).Text) Then
                g.DrawString("h/2", f, Brushes.Black, P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + 5 + sx, P1.ClientRectangle.Height - 35)
                ' Same gap label as in the second layout, in thousandths.
                g.DrawString(VB6.Format((Val(Text1(0).Text) - Val(Text1(22).Text) / 2) * 1000, "0"), f, Brushes.Black, m + 5, P1.ClientRectangle.Height - 35)
            Else
                If Val(Text1(0).Text) > 0 Then g.DrawString("А1", f, Brushes.Black, m + 5, P1.ClientRectangle.Height - 35)
            End If

            '*****************************************************квадратики линии и штриховка справа*************
            pen1.Width = 1
            pen1.Color = Color.Black
            pen1.DashStyle = Drawing2D.DashStyle.Solid

            ' Right-side marks for the inner outline's top and bottom: horizontal extension lines
            ' from 10 px right of the outline to the right margin, with a diagonal tick through
            ' (Width - 20, y).
            ad = P1.ClientRectangle.Width - 100
            ae = P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2 + sy
            g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + sx + 10), CSng(P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2 + sy), ad, ae)
            g.DrawLine(pen1, ad, ae, P1.ClientRectangle.Width - 20, CSng(P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2 + sy))
            ad = P1.ClientRectangle.Width - 20
            ae = P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2 + sy
            g.DrawLine(pen1, ad, ae, P1.ClientRectangle.Width - 25, CSng(P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2 + sy - 5))
            ad = P1.ClientRectangle.Width - 25
            ae = P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2 + sy - 5
            g.DrawLine(pen1, ad, ae, P1.ClientRectangle.Width - 15, CSng(P1.ClientRectangle.Height / 2 - Val(Text1(24).Text) * qsc / 2 + sy + 5))

            ad = P1.ClientRectangle.Width - 10
            ae = P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + sy
            g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + Val(Text1(23).Text) * qsc / 2 + sx + 10), CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + sy), ad, ae)
            g.DrawLine(pen1, ad, ae, P1.ClientRectangle.Width - 20, CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + sy))
            ad = P1.ClientRectangle.Width - 20
            ae = P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + sy
            g.DrawLine(pen1, ad, ae, P1.ClientRectangle.Width - 25, CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + sy - 5))
            ad = P1.ClientRectangle.Width - 25
            ae = P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + sy - 5
            g.DrawLine(pen1, ad, ae, P1.ClientRectangle.Width - 15, CSng(P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + sy + 5))

            'размерные линии
            ad = P1.ClientRectangle.Width - 10
            ' Right-side marks at pi and at h, starting 10 px right of m.
            ae = CInt(pi)
            g.DrawLine(pen1, CInt(m + 10), CInt(pi), P1.ClientRectangle.Width - 10, CInt(pi))
            g.DrawLine(pen1, ad, ae, P1.ClientRectangle.Width - 20, CInt(pi))
            ad = P1.ClientRectangle.Width - 20
            ae = CInt(pi)
            g.DrawLine(pen1, ad, ae, P1.ClientRectangle.Width - 25, CInt(pi - 5))
            ad = P1.ClientRectangle.Width - 25
            ae = CInt(pi - 5)
            g.DrawLine(pen1, ad, ae, P1.ClientRectangle.Width - 15, CInt(pi + 5))

            ad = P1.ClientRectangle.Width - 10
            ae = CInt(h)
            g.DrawLine(pen1, CInt(m + 10), CInt(h), P1.ClientRectangle.Width - 10, CInt(h))
            g.DrawLine(pen1, ad, ae, P1.ClientRectangle.Width - 20, CInt(h))
            ad = P1.ClientRectangle.Width - 20
            ae = CInt(h)
            g.DrawLine(pen1, ad, ae, P1.ClientRectangle.Width - 25, CInt(h - 5))
            ad = P1.ClientRectangle.Width - 25
            ae = CInt(h - 5)
            g.DrawLine(pen1, ad, ae, P1.ClientRectangle.Width - 15, CInt(h + 5))

            ' Vertical dimension line at Width - 20, from y = 25 to 25 px below h.
            g.DrawLine(pen1, P1.ClientRectangle.Width - 20, 25, P1.ClientRectangle.Width - 20, CInt(h + 25))
            g.DrawString("h/2", f, Brushes.Black, P1.ClientRectangle.Width - 40, pi + 5)
            ' "B" sits by the centre row and "B1" below the outline when Text1(1) is positive.
            g.DrawString("B", f, Brushes.Black, P1.ClientRectangle.Width - 36, P1.ClientRectangle.Height / 2 + sy - 10)
            If Val(Text1(1).Text) > 0 Then g.DrawString("B1", f, Brushes.Black, P1.ClientRectangle.Width - 40, P1.ClientRectangle.Height / 2 + Val(Text1(24).Text) * qsc / 2 + 5 + sy)

            'размерные линии
            If Check3.CheckState = 1 Then
                ' Top dimension as in the first layout, shifted by sx.
                ad = P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + sx
                ae = 30
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + sx), 10, ad, ae)
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + sx), 20)
                ad = P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + sx
                ae = 20
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + 5 + sx), 15)
                ad = P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 + 5 + sx
                ae = 15
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - lx / 1000 * qsc / 2 - 5 + sx), 25)

                ad = P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + sx
                ae = 30
                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + sx), 10, ad, ae)
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + sx), 20)
                ad = P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + sx
                ae = 20
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + 5 + sx), 15)
                ad = P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + 5 + sx
                ae = 15
                g.DrawLine(pen1, ad, ae, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 - 5 + sx), 25)

                g.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - (lx / 1000 - Val(Text9.Text) * 2 / 1000) * qsc / 2 + 5 + sx), 20, 10, 20)
                g.DrawString("a", f, Brushes.Black, 15, 0)
            End If
        End If

3:
        ' With ipv 0 and icalu_ neither 3 nor 0, the bitmap is not shown and graf is skipped, so
        ' P1 keeps its previous image.
        If ipv = 0 And icalu_ <> 3 And icalu_ <> 0 Then GoTo 3844

        ' The finished bitmap becomes P1's image.
        P1.Image = B
        ' graf runs only when Check2 is ticked, after the image is assigned.
        If Check2.CheckState = 0 Then GoTo 3844
        graf()
3844:
        ' With icalu_ 2, P2 receives P1's current image, which is the one from before this call
        ' when the assignment was skipped or an error occurred.
        If icalu_ = 2 Then P2.Image = P1.Image
        ' Disarms the error handler before returning.
        On Error GoTo 0
        Exit Sub
445:
        ' The message reports a drawing error and asks for the input data to be checked; the
        ' partly drawn bitmap is not assigned to P1.
        MsgBox(Prompt:="Ошибка отрисовки рисунка. Проверьте исходные данные.", Buttons:=vbCritical, Title:="Рисунок")
        ' istop is set to 1 in shared state to record the failure.
        istop = 1
        ' Jumps to the shared exit, so the P2 copy still happens for icalu_ 2 and the handler is
        ' disarmed there.
        GoTo 3844
    End Sub

End Class
End Namespace
