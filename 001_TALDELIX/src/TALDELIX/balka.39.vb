' Collects moment values (labelled MX and MY) for the balka form and passes them to modras or
' cmdrasch_Click. mxras_pod takes per-row maxima from the pole.dg2 grid. mxras and myras take the
' X or Y values typed on Fm4 and scale them per unit width. mrastt instead asks for a maximum
' thickness, runs the calculation and returns control to Fm4. All four share form-level fields
' such as qrmmax1, qrmmax3, qrmmaxcrc3, qrmmaxcrc4 and irejrpl, which must be set before the
' called routine reads them.
Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    Private Sub mxras_pod()
        Dim za1 As String
        If Combo1(1).Visible = False Then
            Command7_Click(Command7, New System.EventArgs())
        End If
        ' The maxima start at a tiny positive value, so they stay above zero even when every cell
        ' is zero.
        qrmmax1 = 0.00000001 : qrmmaxcrc3 = 0.00000001 : qrmmax3 = 0.00000001 : qrmmaxcrc4 = 0.00000001
        smx1 = "" : smx2 = ""
        Dim j As Short
        ' Rows.Count - 2 stops before the grid's last row. TextBox38 picks the columns: 7 and 6
        ' for "4", 9 and 8 for "5".
        For j = 0 To pole.dg2.Rows.Count - 2
            If TextBox38.Text = "4" Then za1 = pole.dg2.Item(7, j).Value.ToString
            If TextBox38.Text = "5" Then za1 = pole.dg2.Item(9, j).Value.ToString
            ' Val reads only the leading number, so "0.0012|0.0008" gives 0.0012 here, or 120
            ' after the 100000 factor; the text after "|" then feeds the crc maximum, giving 80.
            If Math.Abs(Val(za1)) * 100000 > qrmmax1 Then qrmmax1 = Math.Abs(Val(za1)) * 100000
            If InStr(za1, "|") > 0 Then za1 = Microsoft.VisualBasic.Right(za1, Len(za1) - InStr(za1, "|"))
            If Math.Abs(Val(za1)) * 100000 > qrmmaxcrc3 Then qrmmaxcrc3 = Math.Abs(Val(za1)) * 100000
            If TextBox38.Text = "4" Then za1 = pole.dg2.Item(6, j).Value.ToString
            If TextBox38.Text = "5" Then za1 = pole.dg2.Item(8, j).Value.ToString
            If Math.Abs(Val(za1)) * 100000 > qrmmax3 Then qrmmax3 = Math.Abs(Val(za1)) * 100000
            If InStr(za1, "|") > 0 Then za1 = Microsoft.VisualBasic.Right(za1, Len(za1) - InStr(za1, "|"))
            If Math.Abs(Val(za1)) * 100000 > qrmmaxcrc4 Then qrmmaxcrc4 = Math.Abs(Val(za1)) * 100000
        Next
        ' All four maxima are multiplied by il/1000; with il = 3000, 120 becomes 360.
        qrmmax1 = qrmmax1 * il / 1000
        qrmmax3 = qrmmax3 * il / 1000
        qrmmaxcrc3 = qrmmaxcrc3 * il / 1000
        qrmmaxcrc4 = qrmmaxcrc4 * il / 1000
        irejrpl = 1
        modras()
    End Sub
    Private Sub mxras()
        If Combo1(1).Visible = False Then
            Command7_Click(Command7, New System.EventArgs())
        End If
        ' Strict > keeps support 1 on a tie, and the crc value and the smx1 label follow whichever
        ' support supplies qrmmax1.
        qrmmax1 = Val(Fm4.Text3(0).Text) : smx1 = " MXоп1"
        qrmmaxcrc3 = Val(Fm4.text3_15.Text)
        If Val(Fm4.Text3(1).Text) > qrmmax1 Then
            qrmmax1 = Val(Fm4.Text3(1).Text) : smx1 = " MXоп2"
            qrmmaxcrc3 = Val(Fm4.text3_16.Text)
        End If
        qrmmax3 = Val(Fm4.Text3(4).Text) : smx2 = " MXпр"
        qrmmaxcrc4 = Val(Fm4.text3_13.Text)
        ' irejrpl is 1 only when none of the four Tb1 item-3 buttons is pressed and both Text3(6)
        ' and Text3(8) exceed five times Text1(0); with Text1(0) = 0.2, both must be above 1.0.
        ' Ch4 then forces 0, and Command4's caption is switched to match.
        If Fm4.Tb1(0).Items(3).Pressed = False And Fm4.Tb1(1).Items(3).Pressed = False And Fm4.Tb1(2).Items(3).Pressed = False And Fm4.Tb1(3).Items(3).Pressed = False And Val(Fm4.Text3(6).Text) / Val(Text1.Item(0).Text) > 5 And Val(Fm4.Text3(8).Text) / Val(Text1.Item(0).Text) > 5 Then irejrpl = 1 Else irejrpl = 0
        If Fm4.Ch4.Checked = True Then irejrpl = 0
        If irejrpl = 1 And Command4.Text = "Балка" Then Command4.Text = "Плита"
        If irejrpl = 0 And Command4.Text = "Плита" Then Command4.Text = "Балка"
        ' With Op1 unchecked, the moments are scaled by Text3(8)/1000, and that width is shown in
        ' Text1(1), e.g. 1500 gives "1.5". With Op1 checked, they stay as entered.
        If Fm4.Op1.Checked = False Then
            qrmmax1 = qrmmax1 * Val(Fm4.Text3(8).Text) / 1000
            qrmmax3 = qrmmax3 * Val(Fm4.Text3(8).Text) / 1000
            Text1(1).Text = Format((Val(Fm4.Text3(8).Text) / 1000), "0.0##")
            qrmmaxcrc3 = qrmmaxcrc3 * Val(Fm4.Text3(8).Text) / 1000
            qrmmaxcrc4 = qrmmaxcrc4 * Val(Fm4.Text3(8).Text) / 1000
        Else
            Text1(1).Text = "1.0"
        End If
        qpril1 = Val(Fm4.Text3(6).Text) / 1000
        If Fm4.Op1.Checked = False Then
            Text1(16).Text = Format((Val(Fm4.Text3(7).Text) * Val(Fm4.Text3(8).Text) / 1000), "0")
            Text1(26).Text = Format((Val(Fm4.Text3(7).Text) * Val(Fm4.Text3(8).Text) / 1000), "0")
        Else
            Text1(16).Text = Format(Val(Fm4.Text3(7).Text), "0")
            Text1(26).Text = Format(Val(Fm4.Text3(7).Text), "0")
        End If
        ' ktipras and irejrpl are cleared once modras returns, so later routines start from 0.
        krplnam = 1 : ktipras = 1
        modras()
        ktipras = 0 : irejrpl = 0
    End Sub
    ''' <summary>
    ''' Mirrors mxras for the Y direction, with the roles of Text3(6) and Text3(8) swapped: the
    ''' width comes from Text3(6) and qpril1 from Text3(8).
    ''' </summary>
    Private Sub myras()
        If Combo1(1).Visible = False Then
            Command7_Click(Command7, New System.EventArgs())
        End If
        qrmmax1 = Val(Fm4.Text3(2).Text) : smx1 = " MYоп1"
        qrmmaxcrc3 = Val(Fm4.text3_17.Text)
        If Val(Fm4.Text3(3).Text) > qrmmax1 Then
            qrmmax1 = Val(Fm4.Text3(3).Text) : smx1 = " MYоп2"
            qrmmaxcrc3 = Val(Fm4.text3_18.Text)
        End If
        qrmmax3 = Val(Fm4.Text3(5).Text) : smx2 = " MYпр"
        qrmmaxcrc4 = Val(Fm4.text3_14.Text)
        If Fm4.Tb1(0).Items(3).Pressed = False And Fm4.Tb1(1).Items(3).Pressed = False And Fm4.Tb1(2).Items(3).Pressed = False And Fm4.Tb1(3).Items(3).Pressed = False And Val(Fm4.Text3(6).Text) / Val(Text1.Item(0).Text) > 5 And Val(Fm4.Text3(8).Text) / Val(Text1.Item(0).Text) > 5 Then irejrpl = 1 Else irejrpl = 0
        If Fm4.Ch4.Checked = True Then irejrpl = 0
        If irejrpl = 1 And Command4.Text = "Балка" Then Command4.Text = "Плита"
        If irejrpl = 0 And Command4.Text = "Плита" Then Command4.Text = "Балка"
        If Fm4.Op1.Checked = False Then
            qrmmax1 = qrmmax1 * Val(Fm4.Text3(6).Text) / 1000
            qrmmax3 = qrmmax3 * Val(Fm4.Text3(6).Text) / 1000
            Text1(1).Text = Format((Val(Fm4.Text3(6).Text) / 1000), "0.0##")
            qrmmaxcrc3 = qrmmaxcrc3 * Val(Fm4.Text3(6).Text) / 1000
            qrmmaxcrc4 = qrmmaxcrc4 * Val(Fm4.Text3(6).Text) / 1000
        Else
            Text1(1).Text = "1.0"
        End If
        qpril1 = Val(Fm4.Text3(8).Text) / 1000
        If Fm4.Op1.Checked = False Then
            Text1(16).Text = Format((Val(Fm4.Text3(7).Text) * Val(Fm4.Text3(6).Text) / 1000), "0")
            Text1(26).Text = Format((Val(Fm4.Text3(7).Text) * Val(Fm4.Text3(6).Text) / 1000), "0")
        Else
            Text1(16).Text = Format(Val(Fm4.Text3(7).Text), "0")
            Text1(26).Text = Format(Val(Fm4.Text3(7).Text), "0")
        End If
        krplnam = 2 : ktipras = 2
        modras()
        ktipras = 0 : irejrpl = 0
    End Sub
    Private Sub mrastt()
        Dim cs, cb, sp As String
        Dim qq1, qq3 As Double
        If Combo1(1).Visible = False Then
            Command7_Click(Command7, New System.EventArgs())
        End If
        qrmmax1 = Val(Fm4.Text3(0).Text)
        If Val(Fm4.Text3(1).Text) > qrmmax1 Then qrmmax1 = Val(Fm4.Text3(1).Text)
        qrmmax3 = Val(Fm4.Text3(4).Text)
        qq1 = Val(Fm4.Text3(2).Text)
        If Val(Fm4.Text3(3).Text) > qq1 Then qq1 = Val(Fm4.Text3(3).Text)
        qq3 = Val(Fm4.Text3(5).Text)
        ' lrpodsdp is 1 when an X value is largest and 2 when a Y value is; the Y checks run last,
        ' so an X–Y tie ends as 2.
        If qrmmax1 >= qrmmax3 And qrmmax1 >= qq1 And qrmmax1 >= qq3 Then lrpodsdp = 1
        If qrmmax3 >= qrmmax1 And qrmmax3 >= qq1 And qrmmax3 >= qq3 Then lrpodsdp = 1
        If qq1 >= qrmmax1 And qq1 >= qrmmax3 And qq1 >= qq3 Then lrpodsdp = 2
        If qq3 >= qrmmax1 And qq3 >= qrmmax3 And qq3 >= qq1 Then lrpodsdp = 2
        If lrpodsdp = 1 Then Text1(1).Text = Format((Val(Fm4.Text3(8).Text) / 1000), "0.0##") Else Text1(1).Text = Format((Val(Fm4.Text3(6).Text) / 1000), "0.0##")
        ' The check states are held as Strings and converted back after metka1; both boxes are
        ' forced on for the run.
        cs = xxx1.Checked : xxx1.Checked = True
        cb = xxx2.Checked : xxx2.Checked = True
        ' An empty TextBox37 prompts for a thickness in mm. An empty reply jumps to metka1, which
        ' skips the calculation but still restores the form.
        If TextBox37.Text = "" Then
            sp = InputBox("Задайте МАХ допустимую толщину плиты, мм", "Подбор толщины плиты", "1000")
            If sp = "" Then GoTo metka1
            Text7.Item(36).Text = sp
        Else
            sp = Text7.Item(36).Text
        End If
        irejrpl = 1
        ' Abs accepts a negative entry; "0.0##" keeps up to three decimals, e.g. 1200 gives "1.2".
        Text1(0).Text = Format((Math.Abs(Val(sp)) / 1000), "0.0##")
        dfr.Checked = True : efr.Checked = True
        cmdrasch_Click(cmdrasch(0), New System.EventArgs())
metka1:
        rasch_prolet.Visible = False : cmdrasch(1).Visible = False : cmdrasch(0).Visible = False : cmd2.Visible = True
        cmd2.Refresh()
        Command7.Enabled = False
        ere.Enabled = False
        lrpodsdp = 0
        xxx1.Checked = cs : xxx2.Checked = cb
        ' And binds tighter than Or, so the next line clears TextBox37 when Ch2 is on and the
        ' thickness matches Label12, or whenever it holds "vvvv". Excluding "vvvv" here keeps that
        ' marker for the next line to see.
        If Fm4.Ch2.Checked = True And (Val(Text1.Item(0).Text) * 1000 <> Val(Fm4.Label12.Text)) And TextBox37.Text <> "vvvv" Then TextBox37.Text = "vvv"
        If Fm4.Ch2.Checked = True And Val(Text1.Item(0).Text) * 1000 = Val(Fm4.Label12.Text) Or TextBox37.Text = "vvvv" Then TextBox37.Text = ""
        Fm4.Visible = True
        Fm4.Activate() : Me.Enabled = False
        ' Label12 keeps the thickness in mm, e.g. 0.35 gives "350", for the comparison above on
        ' the next run.
        Fm4.Label12.Text = Format((Val(Text1.Item(0).Text) * 1000), "0")
        Fm4.Timer3.Enabled = True
        irejrpl = 0
    End Sub
    ''' <summary>
    ''' Turns decimal commas into points and keeps the text after the first colon; with no colon,
    ''' InStr gives 0 and the whole string stays. "h: 0,25" becomes " 0.25", which Val reads as
    ''' 0.25.
    ''' </summary>
    Private Function text8_read(ByVal s As String) As Single
        s = Replace(s, ",", ".")
        s = Microsoft.VisualBasic.Right(s, Len(s) - InStr(s, ":"))
        text8_read = Val(s)
    End Function

End Class
End Namespace
