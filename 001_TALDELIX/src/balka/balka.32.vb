' Adds up, for one load case, polynomial expressions in a position x along a length L (qpril),
' reading load intensities from the form's text boxes. Blocks run in a fixed order, each gated by
' a pair of checked toolbar buttons (Button1 with Button4, or Button2 with Button4, 5 or 6); the
' Text14 and Text16 blocks also need Tb4 item 3 or 4 to be visible. Within a block, the intensity
' qprip is chosen from Ch3, Ch4 and irisq, and the position qrtx comes from isq and qsc or from
' qrtx1. qrtq gets the value at qrtx, and qrtqf gets the value at a fixed point (midspan, or the a
' = 0 end). qmaxleft/qmaxright or qmaxleftall/qmaxrightall get end values, while kesza and sqrtqf
' are overwritten as flag and label. qrtq and qrtqf are never zeroed here, so every block that
' runs adds onto what they held before the call.
Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing: inputs come from controls and fields, results go to
    ''' fields. Calling it twice without resetting the sums adds the same terms again.
    ''' </summary>
    Private Sub rism1()

        Dim s As Short

        ' Point at which the fixed-point and end sums are evaluated; each guarded section sets it
        ' before use.
        Dim a As Double
        ' Holds the mirrored position L − x, used only when itrpro = 6 in the Text1 Button6 block.
        Dim qrtx0 As Double
        'Ğø» õ ÅÂû
        'Ğø» õ ÅÂû

        If _Toolbar3_Button1.Checked And _Toolbar3_Button4.Checked Then

            '   (ğĞàŞÀ1,2)        
            '   (ğĞàŞÀ1,2)        


            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                ' VB's And binds tighter than Or, so this reads (Ch3 and Ch4 checked and irisq =
                ' 1) Or irisq = 2. With irisq = 2 both boxes are summed whatever the check boxes
                ' say. If none of the three tests holds (both boxes clear, or irisq neither 1 nor
                ' 2), qprip keeps whatever value it last had.
                qprip = Val(Text10.Text) + qrtqsv + Val(Text100.Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                ' Ch3 alone with irisq = 1 takes Text10 plus qrtqsv. Val gives 0 for text that
                ' does not begin with a number, so a bad entry adds nothing instead of raising an
                ' error.
                qprip = Val(Text10.Text) + qrtqsv

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                ' Ch4 alone takes only Text100, without qrtqsv; qrtqsv is added only in the Text10
                ' blocks.
                qprip = Val(Text100.Text)
            End If
            ' The position is isq minus 30, scaled by qsc. For example, isq = 130 and qsc = 0.05
            ' give qrtx = 5. An isq below 30 gives a negative qrtx, which nothing here clamps.
            qrtx = (isq - 30) * qsc
            ' A nonzero qrtx1 replaces the computed position outright. Because 0 means not set, a
            ' position of exactly 0 cannot be forced this way.
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' Adds q·x·(L − x)/2, a parabola that is 0 at both ends and peaks at L/2. With qprip =
            ' 10, qpril = 6 and qrtx = 3, the term is 10·3/2·3 = 45. Adding rather than assigning
            ' lets later blocks stack further loads onto qrtq.
            qrtq = qprip * qrtx / 2 * (qpril - qrtx) + qrtq
            ' kesza is overwritten, not summed, so the last block that ran decides it. It is 0 for
            ' the Button1 and Button6 blocks and 1 for Button2 with Button4 or Button5.
            kesza = 0

            ' The parentheses hold (Ch3 and Ch4 checked) Or irisq = 2. This guard and the next
            ' cannot both pass, since the next needs Ch4 clear and irisq other than 2.
            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = qpril / 2
                ' sqrtqf is a label that is assigned, not combined, so the last passing guard
                ' decides it. The Button6 blocks assign a different string.
                sqrtqf = "5/48"
                ' qrtqf takes the same expression at a = L/2: 10·3/2·(6 − 3) = 45 for q = 10, L =
                ' 6, the top of this parabola.
                qrtqf = qprip * a / 2 * (qpril - a) + qrtqf
                ' This shape is 0 at both ends, so the end sums are set to 0 instead of being
                ' added to. The Button6 blocks do the same.
                qmaxleft = 0
                qmaxright = 0
                
            End If

            ' Second guard: it tests kraspr1 rather than kraspr and covers only Ch3 checked, Ch4
            ' clear and irisq not 2. It makes the same midspan update as the first guard.
            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = qpril / 2
                sqrtqf = "5/48"
                qrtqf = qprip * a / 2 * (qpril - a) + qrtqf
                qmaxleft = 0
                qmaxright = 0
            End If

        End If

        '-----------------------------------------------------
        If _Toolbar3_Button1.Checked And _Toolbar3_Button4.Checked Then

            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                ' Same button test as the block above, so with Button1 and Button4 checked both
                ' blocks run. qrtq then gets the Text10/Text100 term and this Text1(3)/Text1(7)
                ' term.
                qprip = Val(Text1(3).Text) + Val(Text1(7).Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text1(3).Text)

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text1(7).Text)
            End If

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1

            ' Evaluated for x ≤ L/2 and mirrored through L − x on the other half, so the curve is
            ' symmetric about midspan. It is 0 at x = 0 and q·L²/12 at L/2: 10·6·3/4·(1 − 1/3) =
            ' 30 for q = 10, L = 6.
            If qrtx <= (qpril / 2) Then qrtq = qprip * qpril * qrtx / 4 * (1 - 4 / 3 * qrtx ^ 2 / qpril ^ 2) + qrtq
            ' Past midspan the same form is applied to the distance from the far end. For example,
            ' x = 4.5 with L = 6 is evaluated as if x were 1.5.
            If qrtx > (qpril / 2) Then qrtq = qprip * qpril * (qpril - qrtx) / 4 * (1 - 4 / 3 * (qpril - qrtx) ^ 2 / qpril ^ 2) + qrtq
            kesza = 0

            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = qpril / 2
                sqrtqf = "5/48"
                ' a = L/2 lies in the first branch's range, so only that form is needed: 30 for q
                ' = 10, L = 6.
                qrtqf = qprip * qpril * a / 4 * (1 - 4 / 3 * a ^ 2 / qpril ^ 2) + qrtqf
                qmaxleft = 0
                qmaxright = 0

            End If

            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = qpril / 2
                sqrtqf = "5/48"
                qrtqf = qprip * qpril * a / 4 * (1 - 4 / 3 * a ^ 2 / qpril ^ 2) + qrtqf
                qmaxleft = 0
                qmaxright = 0
            End If

        End If
        '-----------------------------------------------------

        If _Toolbar3_Button2.Checked And _Toolbar3_Button4.Checked Then
            '('ğĞàŞÀ3,4)

            If irisq = 1 Then
                irisq = irisq   'è = 1 Å¡áÍ éÅÄÎéÍêí ç Å¡çåÂå ŞîšíÇ ïÍéıöåÂéçîïÀà
            Else

                irisq = irisq  'è = 2 Å¡áÍ éÅÄÎéÍêí ç Å¡çåÂå áåÇïÄçåáíÇ ïÍéıöåÂéçîïÀà

            End If

            ' Same load selection as the first block; Button2 with Button4 changes only the
            ' expressions used below.
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                qprip = Val(Text10.Text) + qrtqsv + Val(Text100.Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text10.Text) + qrtqsv

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text100.Text)
            End If

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1

            ' Adds −q·L²/8·(1 − 5x/L + 4x²/L²), which is −q·L²/8 at x = 0 and 0 at x = L. For q =
            ' 10, L = 6 this gives −45 at x = 0 and +22.5 at x = 3.
            qrtq = -qprip * qpril ^ 2 / 8 * (1 - 5 * qrtx / qpril + 4 * qrtx ^ 2 / qpril ^ 2) + qrtq
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = qpril / 2
                sqrtqf = "5/48"
                ' At a = L/2 the bracket is 1 − 2.5 + 1 = −0.5, so qrtqf gains +q·L²/16 (22.5 for
                ' q = 10, L = 6).
                qrtqf = -qprip * qpril ^ 2 / 8 * (1 - 5 * a / qpril + 4 * a ^ 2 / qpril ^ 2) + qrtqf
                a = 0

            End If

            ' Repeats the previous guard; when it passes, it adds the x = 0 value to qmaxleftall.
            ' qmaxrightall is untouched because the expression is 0 at x = L.
            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = 0
                qmaxleftall = -qprip * qpril ^ 2 / 8 * (1 - 5 * a / qpril + 4 * a ^ 2 / qpril ^ 2) + qmaxleftall

            End If
            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = qpril / 2
                sqrtqf = "5/48"
                qrtqf = -qprip * qpril ^ 2 / 8 * (1 - 5 * a / qpril + 4 * a ^ 2 / qpril ^ 2) + qrtqf
                a = 0

                ' With a = 0 the bracket is 1, so qmaxleft grows by −q·L²/8 (−45 for q = 10, L =
                ' 6). qmaxright is zeroed to match the 0 at x = L.
                qmaxleft = -qprip * qpril ^ 2 / 8 * (1 - 5 * a / qpril + 4 * a ^ 2 / qpril ^ 2) + qmaxleft
                qmaxright = 0

            End If

        End If

        '-----------------------------------------------------
        If _Toolbar3_Button2.Checked And _Toolbar3_Button4.Checked Then

            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                qprip = Val(Text1(3).Text) + Val(Text1(7).Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text1(3).Text)

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text1(7).Text)
            End If

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1

            ' This near-half branch is written in u = (L − x)/L. At x = 0, u = 1 and the bracket
            ' is 11/64 − 1/6 − 1/8 + 1/24 = −5/64, so the left end is −5·q·L²/64 (−28.125 for q =
            ' 10, L = 6).
            If qrtx <= (qpril / 2) Then qrtq = qprip * qpril ^ 2 * (11 / 64 * (qpril - qrtx) / qpril - 1 / 4 * ((qpril - qrtx) / qpril - 1 / 3) - 1 / 2 * ((qpril - qrtx) / qpril - 1 / 2) ^ 2 + 1 / 3 * ((qpril - qrtx) / qpril - 1 / 2) ^ 3) + qrtq

            ' The far-half branch is 0 at x = L. It meets the other branch at x = L/2, where both
            ' give 17·q·L²/384 (15.9375 for q = 10, L = 6).
            If qrtx > (qpril / 2) Then qrtq = qprip * qpril * (qpril - qrtx) * (11 / 64 - 1 / 3 * (qpril - qrtx) ^ 2 / qpril ^ 2) + qrtq
            kesza = 1

            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = qpril / 2
                sqrtqf = "5/48"
                ' a = L/2 falls in the first branch's range, so qrtqf gains 17·q·L²/384.
                qrtqf = qprip * qpril ^ 2 * (11 / 64 * (qpril - a) / qpril - 1 / 4 * ((qpril - a) / qpril - 1 / 3) - 1 / 2 * ((qpril - a) / qpril - 1 / 2) ^ 2 + 1 / 3 * ((qpril - a) / qpril - 1 / 2) ^ 3) + qrtqf
                a = 0

            End If

            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = 0
                ' With a = 0 this adds the left-end value −5·q·L²/64 to qmaxleftall.
                qmaxleftall = qprip * qpril ^ 2 * (11 / 64 * (qpril - a) / qpril - 1 / 4 * ((qpril - a) / qpril - 1 / 3) - 1 / 2 * ((qpril - a) / qpril - 1 / 2) ^ 2 + 1 / 3 * ((qpril - a) / qpril - 1 / 2) ^ 3) + qmaxleftall

            End If
            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = qpril / 2
                sqrtqf = "5/48"
                qrtqf = qprip * qpril ^ 2 * (11 / 64 * (qpril - a) / qpril - 1 / 4 * ((qpril - a) / qpril - 1 / 3) - 1 / 2 * ((qpril - a) / qpril - 1 / 2) ^ 2 + 1 / 3 * ((qpril - a) / qpril - 1 / 2) ^ 3) + qrtqf
                a = 0

                ' qmaxleft gets the same left-end term; qmaxright is zeroed because the far-half
                ' form is 0 at x = L.
                qmaxleft = qprip * qpril ^ 2 * (11 / 64 * (qpril - a) / qpril - 1 / 4 * ((qpril - a) / qpril - 1 / 3) - 1 / 2 * ((qpril - a) / qpril - 1 / 2) ^ 2 + 1 / 3 * ((qpril - a) / qpril - 1 / 2) ^ 3) + qmaxleft
                qmaxright = 0
            End If

        End If

        '-----------------------------------------------------
        '--------------------------------------------
        If _Toolbar3_Button2.Checked And _Toolbar3_Button5.Checked Then
            '   (ğĞàŞÀ3,5)        
            '   (ğĞàŞÀ3,5)        


            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                qprip = Val(Text10.Text) + qrtqsv + Val(Text100.Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text10.Text) + qrtqsv

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text100.Text)
            End If

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' Adds −q·L²/12·(1 − 6x/L + 6x²/L²), symmetric about midspan. It is −q·L²/12 at both
            ' ends and +q·L²/24 at L/2, i.e. −30 and +15 for q = 10, L = 6. Because the ends
            ' differ from 0, both left and right sums are filled below.
            qrtq = -qprip * qpril ^ 2 / 12 * (1 - 6 * qrtx / qpril + 6 * qrtx ^ 2 / qpril ^ 2) + qrtq
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = qpril / 2
                sqrtqf = "5/48"
                ' At a = L/2 the bracket is 1 − 3 + 1.5 = −0.5, giving the midspan term +q·L²/24.
                qrtqf = -qprip * qpril ^ 2 / 12 * (1 - 6 * a / qpril + 6 * a ^ 2 / qpril ^ 2) + qrtqf

            End If

            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = 0
                ' a = 0 and a = L both make the bracket 1, so qmaxleftall and qmaxrightall each
                ' gain −q·L²/12.
                qmaxleftall = -qprip * qpril ^ 2 / 12 * (1 - 6 * a / qpril + 6 * a ^ 2 / qpril ^ 2) + qmaxleftall
                a = qpril
                qmaxrightall = -qprip * qpril ^ 2 / 12 * (1 - 6 * a / qpril + 6 * a ^ 2 / qpril ^ 2) + qmaxrightall

            End If
            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = qpril / 2
                sqrtqf = "5/48"
                qrtqf = -qprip * qpril ^ 2 / 12 * (1 - 6 * a / qpril + 6 * a ^ 2 / qpril ^ 2) + qrtqf
                a = 0

                ' The same pair of end values, added to qmaxleft and qmaxright instead of the
                ' all-sums.
                qmaxleft = -qprip * qpril ^ 2 / 12 * (1 - 6 * a / qpril + 6 * a ^ 2 / qpril ^ 2) + qmaxleft
                a = qpril
                qmaxright = -qprip * qpril ^ 2 / 12 * (1 - 6 * a / qpril + 6 * a ^ 2 / qpril ^ 2) + qmaxright

            End If

        End If

        '------------------------------------------------
        If _Toolbar3_Button2.Checked And _Toolbar3_Button5.Checked Then
            '('ğĞàŞÀ3,5)  

            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                qprip = Val(Text1(3).Text) + Val(Text1(7).Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text1(3).Text)

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text1(7).Text)
            End If

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1

            ' The symmetric two-branch form of the Button1 Text1 block, lowered by the constant
            ' 5·q·L²/96. The ends become −5·q·L²/96 (−18.75 for q = 10, L = 6), and midspan
            ' becomes q·L²/12 − 5·q·L²/96 = 11.25.
            If qrtx <= (qpril / 2) Then qrtq = qprip * qpril * qrtx / 4 * (1 - 4 / 3 * qrtx ^ 2 / qpril ^ 2) - 5 / 96 * qprip * qpril ^ 2 + qrtq
            ' Mirror half for x > L/2, with the same constant shift.
            If qrtx > (qpril / 2) Then qrtq = qprip * qpril * (qpril - qrtx) / 4 * (1 - 4 / 3 * (qpril - qrtx) ^ 2 / qpril ^ 2) - 5 / 96 * qprip * qpril ^ 2 + qrtq
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = qpril / 2
                sqrtqf = "5/48"
                qrtqf = qprip * qpril * a / 4 * (1 - 4 / 3 * a ^ 2 / qpril ^ 2) - 5 / 96 * qprip * qpril ^ 2 + qrtqf

            End If

            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = 0
                ' At a = 0 the first part vanishes, leaving −5·q·L²/96. The mirrored form at a = L
                ' also reduces to that constant, so left and right gain equal amounts.
                qmaxleftall = qprip * qpril * a / 4 * (1 - 4 / 3 * a ^ 2 / qpril ^ 2) - 5 / 96 * qprip * qpril ^ 2 + qmaxleftall
                a = qpril
                qmaxrightall = qprip * qpril * (qpril - a) / 4 * (1 - 4 / 3 * (qpril - a) ^ 2 / qpril ^ 2) - 5 / 96 * qprip * qpril ^ 2 + qmaxrightall
            End If
            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = qpril / 2
                sqrtqf = "5/48"
                qrtqf = qprip * qpril * a / 4 * (1 - 4 / 3 * a ^ 2 / qpril ^ 2) - 5 / 96 * qprip * qpril ^ 2 + qrtqf
                a = 0
                qmaxleft = qprip * qpril * a / 4 * (1 - 4 / 3 * a ^ 2 / qpril ^ 2) - 5 / 96 * qprip * qpril ^ 2 + qmaxleft
                a = qpril
                qmaxright = qprip * qpril * (qpril - a) / 4 * (1 - 4 / 3 * (qpril - a) ^ 2 / qpril ^ 2) - 5 / 96 * qprip * qpril ^ 2 + qmaxright
            End If

        End If

        '----------------------------------------------------------------
        If _Toolbar3_Button2.Checked And _Toolbar3_Button6.Checked Then
            'ßÀ ğĞàŞÀ 3,6)  

            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                qprip = Val(Text10.Text) + qrtqsv + Val(Text100.Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text10.Text) + qrtqsv

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text100.Text)
            End If

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1

            ' Depends on itrpro. Any value but 6 uses −q·(L − x)²/2, largest in size at x = 0 and
            ' 0 at x = L. itrpro = 6 uses −q·x²/2, the mirror image with the large end at x = L.
            If itrpro <> 6 Then qrtq = -qprip * (qpril - qrtx) ^ 2 / 2 + qrtq
            If itrpro = 6 Then qrtq = -qprip * qrtx ^ 2 / 2 + qrtq

            kesza = 0
            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = 0
                sqrtqf = "1/4"
                ' Taken at a = 0 whatever itrpro is: −q·L²/2, i.e. −180 for q = 10, L = 6.
                qrtqf = -qprip * (qpril - a) ^ 2 / 2 + qrtqf
                ' For the Button6 shapes both end sums are zeroed rather than increased.
                qmaxleft = 0
                qmaxright = 0
            End If
            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = 0
                sqrtqf = "1/4"
                qrtqf = -qprip * (qpril - a) ^ 2 / 2 + qrtqf
                qmaxleft = 0
                qmaxright = 0
            End If

        End If

        '------------------------------------------------------------
        If _Toolbar3_Button2.Checked And _Toolbar3_Button6.Checked Then
            'ßÀ ğĞàŞÀ 3,6)  

            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                qprip = Val(Text1(3).Text) + Val(Text1(7).Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text1(3).Text)

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text1(7).Text)
            End If

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1

            ' The Text1 term is split at midspan again. For itrpro = 6 the same two branches are
            ' applied to qrtx0 = L − x, so the result is reversed end for end.
            If itrpro <> 6 Then
                ' Far half: the three divisions give q·(L − x)³/(3L), negated. At x = L/2 this is
                ' −q·L²/24, which the near-half form also gives there, so the pieces join.
                If qrtx > (qpril / 2) Then qrtq = -qprip * (qpril - qrtx) / 0.5 / qpril * (qpril - qrtx) / 2 * (qpril - qrtx) / 3 + qrtq
                ' Near half is a sum of three terms. At x = 0 the middle term drops out and the
                ' total is −q·L²/6 − q·L²/12 = −q·L²/4. For q = 10, L = 6 that is −60 − 30 = −90.
                If qrtx <= (qpril / 2) Then qrtq = -qprip * 0.5 * qpril / 2 * (0.5 * qpril - qrtx + (0.5 * qpril) / 3) _
                - qprip * qrtx / 0.5 / qpril * (0.5 * qpril - qrtx) * (0.5 * qpril - qrtx) / 2 _
                - (qprip - qprip * qrtx / 0.5 / qpril) * (0.5 * qpril - qrtx) / 2 * (0.5 * qpril - qrtx) * 2 / 3 + qrtq


            Else
                ' Mirrored position: for example, x = 1 with L = 6 is evaluated as 5.
                qrtx0 = qpril - qrtx
                If qrtx0 > (qpril / 2) Then qrtq = -qprip * (qpril - qrtx0) / 0.5 / qpril * (qpril - qrtx0) / 2 * (qpril - qrtx0) / 3 + qrtq
                If qrtx0 <= (qpril / 2) Then qrtq = -qprip * 0.5 * qpril / 2 * (0.5 * qpril - qrtx0 + (0.5 * qpril) / 3) _
                - qprip * qrtx0 / 0.5 / qpril * (0.5 * qpril - qrtx0) * (0.5 * qpril - qrtx0) / 2 _
                - (qprip - qprip * qrtx0 / 0.5 / qpril) * (0.5 * qpril - qrtx0) / 2 * (0.5 * qpril - qrtx0) * 2 / 3 + qrtq
            End If

            kesza = 0
            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = 0
                sqrtqf = "1/4"

                ' qrtqf uses the near-half form at a = 0, i.e. −q·L²/4 (−90 for q = 10, L = 6),
                ' whatever itrpro is.
                qrtqf = -qprip * 0.5 * qpril / 2 * (0.5 * qpril - a + (0.5 * qpril) / 3) _
                - qprip * a / 0.5 / qpril * (0.5 * qpril - a) * (0.5 * qpril - a) / 2 _
                - (qprip - qprip * a / 0.5 / qpril) * (0.5 * qpril - a) / 2 * (0.5 * qpril - a) * 2 / 3 + qrtqf
                qmaxleft = 0
                qmaxright = 0
            End If

            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = 0
                sqrtqf = "1/4"

                qrtqf = -qprip * 0.5 * qpril / 2 * (0.5 * qpril - a + (0.5 * qpril) / 3) _
                - qprip * a / 0.5 / qpril * (0.5 * qpril - a) * (0.5 * qpril - a) / 2 _
                - (qprip - qprip * a / 0.5 / qpril) * (0.5 * qpril - a) / 2 * (0.5 * qpril - a) * 2 / 3 + qrtqf
                qmaxleft = 0
                qmaxright = 0
            End If

        End If
        'Ch16
        If Tb4.Items(4).Visible = True And _Toolbar3_Button2.Checked And _Toolbar3_Button6.Checked Then
            'ßÀ ğĞàŞÀ 3,6)  

            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                ' Reads Text16/Text160 only while Tb4 item 4 is visible. It uses the same Ch3, Ch4
                ' and irisq rule, with no qrtqsv added.
                qprip = Val(Text16.Text) + Val(Text160.Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text16.Text)

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text160.Text)
            End If

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1

            ' itrpro not 6: −q·(L − x)³/(6L), which is −q·L²/6 at x = 0 and 0 at x = L.
            If itrpro <> 6 Then qrtq = -qprip * ((qpril - qrtx) ^ 3) / qpril / 6 + qrtq
            ' itrpro = 6: −q·x²/2·(1 − x/(3L)), giving −q·L²/3 at x = L. This is the mirror of the
            ' Text14 block's itrpro-not-6 form, so the two blocks swap shapes when itrpro changes.
            If itrpro = 6 Then qrtq = -qprip * qrtx ^ 2 / 2 * (1 - qrtx / 3 / qpril) + qrtq

            kesza = 0
            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = 0
                sqrtqf = "1/4"
                ' The fixed-point value is taken at the end where the chosen form is largest in
                ' size. Here a = 0 gives −q·L²/6 (−60 for q = 10, L = 6).
                If itrpro <> 6 Then qrtqf = -qprip * ((qpril - a) ^ 3) / qpril / 6 + qrtqf
                ' With itrpro = 6 the form is evaluated at x = L: −q·L²/2·(2/3) = −q·L²/3, i.e.
                ' −120.
                If itrpro = 6 Then qrtqf = -qprip * qpril ^ 2 / 2 * (1 - qpril / 3 / qpril) + qrtqf

                qmaxleft = 0
                qmaxright = 0
            End If
            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = 0
                sqrtqf = "1/4"
                If itrpro <> 6 Then qrtqf = -qprip * ((qpril - a) ^ 3) / qpril / 6 + qrtqf
                If itrpro = 6 Then qrtqf = -qprip * qpril ^ 2 / 2 * (1 - qpril / 3 / qpril) + qrtqf
                qmaxleft = 0
                qmaxright = 0
            End If

        End If
        'Ch14
        If Tb4.Items(3).Visible = True And _Toolbar3_Button2.Checked And _Toolbar3_Button6.Checked Then
            '   'ßÀ ğĞàŞÀ 3,6)  
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text14.Text) + Val(Text140.Text)
            ' The same selection as the multi-line blocks, written as one-line Ifs, for
            ' Text14/Text140 while Tb4 item 3 is visible.
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text14.Text)
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text140.Text)

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' itrpro not 6: −q·(L − x)²/2·(1 − (L − x)/(3L)), which is −q·L²/3 at x = 0 and 0 at x
            ' = L. The itrpro = 6 line uses −q·x³/(6L), the mirror of the Text16 block's first
            ' branch.
            If itrpro <> 6 Then qrtq = -qprip * (qpril - qrtx) ^ 2 / 2 * (1 - (qpril - qrtx) / 3 / qpril) + qrtq
            If itrpro = 6 Then qrtq = -qprip * (qrtx ^ 3) / qpril / 6 + qrtq

            kesza = 0

            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = 0
                sqrtqf = "1/4"
                ' At a = 0 this gives −q·L²/3 (−120 for q = 10, L = 6). For itrpro = 6 the next
                ' line gives −q·L³/L/6 = −q·L²/6 (−60).
                If itrpro <> 6 Then qrtqf = -qprip * (qpril - a) ^ 2 / 2 * (1 - (qpril - a) / 3 / qpril) + qrtqf
                If itrpro = 6 Then qrtqf = -qprip * (qpril ^ 3) / qpril / 6 + qrtqf
                qmaxleft = 0
                qmaxright = 0
            End If

            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = 0
                sqrtqf = "1/4"
                If itrpro <> 6 Then qrtqf = -qprip * (qpril - a) ^ 2 / 2 * (1 - (qpril - a) / 3 / qpril) + qrtqf
                If itrpro = 6 Then qrtqf = -qprip * (qpril ^ 3) / qpril / 6 + qrtqf
                qmaxleft = 0
                qmaxright = 0
            End If

        End If
        '---------------------------------------------------
        If _Toolbar3_Button1.Checked And _Toolbar3_Button4.Checked And Tb4.Items(3).Visible = True Then

            '   (ğĞàŞÀ1,4)        
            '   (ğĞàŞÀ1,4)        


            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                ' Button1 with Button4 and Tb4 item 3 visible adds a Text14/Text140 term on top of
                ' the earlier Button1 blocks.
                qprip = Val(Text14.Text) + Val(Text140.Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text14.Text)

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text140.Text)
            End If
            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1

            ' Adds q·x·(L² − x²)/(6L), which is 0 at both ends. At midspan it is q·L²/16:
            ' 10·3/36·27 = 22.5 for q = 10, L = 6.
            qrtq = qprip * qrtx / 6 / qpril * (qpril ^ 2 - qrtx ^ 2) + qrtq

            kesza = 0

            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = qpril / 2
                sqrtqf = "5/48"
                ' qrtqf takes that midspan value; the end sums are zeroed since both ends are 0.
                qrtqf = qprip * a / 6 / qpril * (qpril ^ 2 - a ^ 2) + qrtqf
                qmaxleft = 0
                qmaxright = 0

            End If

            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = qpril / 2
                sqrtqf = "5/48"
                qrtqf = qprip * a / 6 / qpril * (qpril ^ 2 - a ^ 2) + qrtqf
                qmaxleft = 0
                qmaxright = 0
            End If

        End If
        'Ch16
        If _Toolbar3_Button1.Checked And _Toolbar3_Button4.Checked And Tb4.Items(4).Visible = True Then

            '   (ğĞàŞÀ1,6)        
            '   (ğĞàŞÀ1,6)        


            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                ' Text16/Text160 term for Button1 with Button4 while Tb4 item 4 is visible.
                qprip = Val(Text16.Text) + Val(Text160.Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text16.Text)

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text160.Text)
            End If
            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1

            ' The Text14 expression with x replaced by L − x, so the curve is reversed end for
            ' end; at midspan both give q·L²/16.
            qrtq = qprip * (qpril - qrtx) / 6 / qpril * (qpril ^ 2 - (qpril - qrtx) ^ 2) + qrtq
            kesza = 0

            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = qpril / 2
                sqrtqf = "5/48"
                qrtqf = qprip * (qpril - a) / 6 / qpril * (qpril ^ 2 - (qpril - a) ^ 2) + qrtqf
                qmaxleft = 0
                qmaxright = 0

            End If

            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = qpril / 2
                sqrtqf = "5/48"

                qrtqf = qprip * (qpril - a) / 6 / qpril * (qpril ^ 2 - (qpril - a) ^ 2) + qrtqf
                qmaxleft = 0
                qmaxright = 0
            End If

        End If
        '------------------------------------------------


        '------------------------------------------------
        If _Toolbar3_Button2.Checked And _Toolbar3_Button5.Checked And Tb4.Items(3).Visible = True Then
            '   (ğĞàŞÀ3,5)        
            '   (ğĞàŞÀ3,5)        


            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                ' Text14/Text140 term for Button2 with Button5 while Tb4 item 3 is visible.
                qprip = Val(Text14.Text) + Val(Text140.Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text14.Text)

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text140.Text)
            End If
            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' Adds q·L²/60·(9x/L − 10x³/L³ − 2). This is −q·L²/30 at x = 0, −q·L²/20 at x = L and
            ' +q·L²/48 at midspan: −12, −18 and 7.5 for q = 10, L = 6. The ends differ, so left
            ' and right sums are filled separately.
            qrtq = qprip * qpril ^ 2 / 60 * (9 * qrtx / qpril - 10 * qrtx ^ 3 / qpril ^ 3 - 2) + qrtq
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = qpril / 2
                sqrtqf = "5/48"

                qrtqf = qprip * qpril ^ 2 / 60 * (9 * a / qpril - 10 * a ^ 3 / qpril ^ 3 - 2) + qrtqf

            End If

            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = 0
                ' a = 0 adds −q·L²/30 to qmaxleftall; then a = L adds −q·L²/20 to qmaxrightall.
                qmaxleftall = qprip * qpril ^ 2 / 60 * (9 * a / qpril - 10 * a ^ 3 / qpril ^ 3 - 2) + qmaxleftall
                a = qpril

                qmaxrightall = qprip * qpril ^ 2 / 60 * (9 * a / qpril - 10 * a ^ 3 / qpril ^ 3 - 2) + qmaxrightall
            End If
            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = qpril / 2
                sqrtqf = "5/48"

                qrtqf = qprip * qpril ^ 2 / 60 * (9 * a / qpril - 10 * a ^ 3 / qpril ^ 3 - 2) + qrtqf
                a = 0
                qmaxleft = qprip * qpril ^ 2 / 60 * (9 * a / qpril - 10 * a ^ 3 / qpril ^ 3 - 2) + qmaxleft
                a = qpril
                ' The same end pair, −12 left and −18 right for q = 10, L = 6, added to qmaxleft
                ' and qmaxright.
                qmaxright = qprip * qpril ^ 2 / 60 * (9 * a / qpril - 10 * a ^ 3 / qpril ^ 3 - 2) + qmaxright
            End If


        End If
        'CH16
        If _Toolbar3_Button2.Checked And _Toolbar3_Button5.Checked And Tb4.Items(4).Visible = True Then
            '   (ğĞàŞÀ3,5)        
            '   (ğĞàŞÀ3,5)        


            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                qprip = Val(Text16.Text) + Val(Text160.Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text16.Text)

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text160.Text)
            End If
            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1

            ' The Text14 expression applied to L − x, so the ends swap: −q·L²/20 at x = 0 and
            ' −q·L²/30 at x = L.
            qrtq = qprip * qpril ^ 2 / 60 * (9 * (qpril - qrtx) / qpril - 10 * (qpril - qrtx) ^ 3 / qpril ^ 3 - 2) + qrtq
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = qpril / 2
                sqrtqf = "5/48"

                qrtqf = qprip * qpril ^ 2 / 60 * (9 * (qpril - a) / qpril - 10 * (qpril - a) ^ 3 / qpril ^ 3 - 2) + qrtqf
          
            End If

            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = 0
                ' With a = 0 the argument L − a is L, so qmaxleftall gains −q·L²/20 (−18). At a =
                ' L, qmaxrightall gains −q·L²/30 (−12).
                qmaxleftall = qprip * qpril ^ 2 / 60 * (9 * (qpril - a) / qpril - 10 * (qpril - a) ^ 3 / qpril ^ 3 - 2) + qmaxleftall
                a = qpril
                qmaxrightall = qprip * qpril ^ 2 / 60 * (9 * (qpril - a) / qpril - 10 * (qpril - a) ^ 3 / qpril ^ 3 - 2) + qmaxrightall
            End If
            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = qpril / 2
                sqrtqf = "5/48"
                qrtqf = qprip * qpril ^ 2 / 60 * (9 * (qpril - a) / qpril - 10 * (qpril - a) ^ 3 / qpril ^ 3 - 2) + qrtqf
              
                a = 0

                qmaxleft = qprip * qpril ^ 2 / 60 * (9 * (qpril - a) / qpril - 10 * (qpril - a) ^ 3 / qpril ^ 3 - 2) + qmaxleft
                a = qpril
                qmaxright = qprip * qpril ^ 2 / 60 * (9 * (qpril - a) / qpril - 10 * (qpril - a) ^ 3 / qpril ^ 3 - 2) + qmaxright
            End If


        End If
        '-----------------------------

        '-----------------------------------
        If _Toolbar3_Button2.Checked And _Toolbar3_Button4.Checked And Tb4.Items(3).Visible = True Then

            '   (ğĞàŞÀ3,4)        
            '   (ğĞàŞÀ3,4)        

            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                ' Text14/Text140 term for Button2 with Button4 while Tb4 item 3 is visible.
                qprip = Val(Text14.Text) + Val(Text140.Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text14.Text)

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text140.Text)
            End If

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' Adds −q·L²/120·(7 − 27x/L + 20x³/L³). At x = 0 the bracket is 7, giving −7·q·L²/120
            ' (−21 for q = 10, L = 6). At x = L it is 0, so only left-end sums change below.
            qrtq = -qprip * qpril ^ 2 / 120 * (7 - 27 * qrtx / qpril + 20 * qrtx ^ 3 / qpril ^ 3) + qrtq
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = qpril / 2
                sqrtqf = "5/48"

                qrtqf = -qprip * qpril ^ 2 / 120 * (7 - 27 * a / qpril + 20 * a ^ 3 / qpril ^ 3) + qrtqf

            End If

            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = 0
                ' Adds the left-end value −7·q·L²/120 to qmaxleftall.
                qmaxleftall = -qprip * qpril ^ 2 / 120 * (7 - 27 * a / qpril + 20 * a ^ 3 / qpril ^ 3) + qmaxleftall

            End If
            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = qpril / 2
                sqrtqf = "5/48"
                qrtqf = -qprip * qpril ^ 2 / 120 * (7 - 27 * a / qpril + 20 * a ^ 3 / qpril ^ 3) + qrtqf
                a = 0

                ' qmaxleft gains the same left value; qmaxright is zeroed to match the 0 at x = L.
                qmaxleft = -qprip * qpril ^ 2 / 120 * (7 - 27 * a / qpril + 20 * a ^ 3 / qpril ^ 3) + qmaxleft
                qmaxright = 0

            End If

        End If
        '------------------------------------------
        If _Toolbar3_Button2.Checked And _Toolbar3_Button4.Checked And Tb4.Items(4).Visible = True Then

            '   (ğĞàŞÀ3,4)        
            '   (ğĞàŞÀ3,4)        


            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                ' Text16/Text160 term for Button2 with Button4 while Tb4 item 4 is visible.
                qprip = Val(Text16.Text) + Val(Text160.Text)
            End If

            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text16.Text)

            End If

            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text160.Text)
            End If

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1

            ' Adds −q·L²/30·(2 − 12x/L + 15x²/L² − 5x³/L³). The bracket is 2 at x = 0, giving
            ' −q·L²/15 (−24 for q = 10, L = 6), and 2 − 12 + 15 − 5 = 0 at x = L.
            qrtq = -qprip * qpril ^ 2 / 30 * (2 - 12 * qrtx / qpril + 15 * qrtx ^ 2 / qpril ^ 2 - 5 * qrtx ^ 3 / qpril ^ 3) + qrtq
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = qpril / 2
                sqrtqf = "5/48"

                ' At a = L/2 the bracket is 2 − 6 + 3.75 − 0.625 = −0.875, so qrtqf gains
                ' +7·q·L²/240 (10.5 for q = 10, L = 6).
                qrtqf = -qprip * qpril ^ 2 / 30 * (2 - 12 * a / qpril + 15 * a ^ 2 / qpril ^ 2 - 5 * a ^ 3 / qpril ^ 3) + qrtqf

            End If

            If kraspr = 0 And qmtrans_tm = 0 And (Ch3.Checked = True And Ch4.Checked = True Or irisq = 2) Then
                a = 0
                ' Adds the left-end value −q·L²/15 to qmaxleftall.
                qmaxleftall = -qprip * qpril ^ 2 / 30 * (2 - 12 * a / qpril + 15 * a ^ 2 / qpril ^ 2 - 5 * a ^ 3 / qpril ^ 3) + qmaxleftall

            End If
            If (kraspr1 = 0 And qmtrans_tm = 0) And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                a = qpril / 2
                sqrtqf = "5/48"
                qrtqf = -qprip * qpril ^ 2 / 30 * (2 - 12 * a / qpril + 15 * a ^ 2 / qpril ^ 2 - 5 * a ^ 3 / qpril ^ 3) + qrtqf
                a = 0

                qmaxleft = -qprip * qpril ^ 2 / 30 * (2 - 12 * a / qpril + 15 * a ^ 2 / qpril ^ 2 - 5 * a ^ 3 / qpril ^ 3) + qmaxleft
                ' qmaxright is zeroed since this form is 0 at x = L. After this last block the
                ' accumulated fields are the method's only output.
                qmaxright = 0

            End If

        End If
        '------------------------------------------
    End Sub

End Class
End Namespace
