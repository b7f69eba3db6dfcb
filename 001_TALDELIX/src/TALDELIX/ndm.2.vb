' Drives a calculation form from a text protocol and from its toolbar. Text9_TextChanged splits a
' "|"-delimited string in Text9 into numbered fields and sends each one to a variable, a text box,
' a balka control or a row of the MS1 grid. It then runs Command1_Click for each parameter set and
' writes the numeric results back into Text9 with a trailing "!" so that the handler ignores its
' own output. Toolbar1_ButtonClick switches which inputs are enabled and which scheme image is
' shown, and the parser calls it to pick layout 1 or 6. Button1_Click and Command1_Click wrap the
' ndm_ras calculation, saving text boxes before it and restoring them after it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Friend Class ndm
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Re-entrancy guard for Text9_TextChanged. It is 1 while a string is being parsed, so the
	''' handler's own writes to Text9 return at once. Every path that does not end the program
	''' clears it again.
	''' </summary>
	Dim i_bizi As Short
	''' <summary>
	''' Set to 1 only while Button1_Click runs Command1_Click with Text1 and Text2 blanked, then
	''' back to 0.
	''' </summary>
	Dim rej As Short
	Public WithEvents Text9 As System.Windows.Forms.TextBox
	Public WithEvents Chk3 As System.Windows.Forms.CheckBox
	Public WithEvents Text8 As System.Windows.Forms.TextBox
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents T6 As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Toolbar1_Button1 As System.Windows.Forms.ToolStripButton
	Public WithEvents _Toolbar1_Button2 As System.Windows.Forms.ToolStripButton
	Public WithEvents _Toolbar1_Button3 As System.Windows.Forms.ToolStripButton
	Public WithEvents _Toolbar1_Button5 As System.Windows.Forms.ToolStripButton
	Public WithEvents _Toolbar1_Button6 As System.Windows.Forms.ToolStripButton
	Public WithEvents _Toolbar1_Button7 As System.Windows.Forms.ToolStripButton
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

	''' <summary>
	''' Fields end with "|" and are numbered by osi_nabl from -4. Fields -4 to -1 are mode settings,
	''' 0 is the number of parameter sets, 1 to 8 fill text boxes and balka, 9 is the grid row count
	''' and fields from 10 on are five values per grid row. Each set is parsed, calculated through
	''' Command1_Click and combined with earlier sets before the result replaces Text9.Text.
	''' </summary>
	Private Sub Text9_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.TextChanged
		Dim i, j As Short
		Dim ss As String

		Dim kol As Short
		Dim kol1 As Short
		Dim n As Short
		Dim ibur As Short
		Dim nach As Short
		Dim nfn1, nfm1 As Single

		Dim mds As String
        Dim obr As Short
        Dim osi_nabl As Short

        If i_bizi = 1 Then Exit Sub
        i_bizi = 1
        i_ndm = 1

        mds = Text9.Text

        ' A leading "end", in any letter case, terminates the whole program. Under the assembly
        ' name ndm_sys, Form5 and prodav are closed first.
        If VB.LCase(VB.Left(mds, 3)) = "end" Then
            If VB.LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
                Form5.Close()
                prodav.Close()
            End If

            End
        End If
        ' A trailing "!" marks a result string written by this handler, so it is not parsed as
        ' input; the guard is cleared so that later input is still read.
        If VB.LCase(VB.Right(mds, 1)) = "!" Then i_bizi = 0 : Exit Sub
        ss = ""

        ' nach is the character position where the current pass starts. nfn1 and nfm1 collect
        ' results across passes.
        nach = 1
        nfn1 = 0
        nfm1 = 0
povt:
        ' Each pass restarts field numbering at -4, so every set is read from its own start
        ' position with the header fields first.
        osi_nabl = -4
        For i = nach To Len(mds)

            ' Characters are gathered one at a time until a "|" closes the field.
            ss = ss + Mid(mds, i, 1)

            If VB.Right(ss, 1) = "|" Then
                ss = VB.Left(ss, Len(ss) - 1)
                ' Only the first comma becomes a dot, because Val reads only a dot as the decimal
                ' separator: "2,5" would otherwise give 2 instead of 2.5.
                obr = InStr(1, ss, ",", CompareMethod.Text)
                If obr > 0 Then ss = VB.Left(ss, obr - 1) & "." & VB.Right(ss, Len(ss) - obr)
                Select Case osi_nabl
                    Case -4
                        i_ndm_otch = Val(ss)
                        ' A value of 0 or more checks both Chk3 and CheckBox1; a negative value
                        ' clears both.
                        If Val(ss) >= 0 Then
                            Chk3.Checked = True
                            CheckBox1.Checked = True
                        Else
                            Chk3.Checked = False
                            CheckBox1.Checked = False
                        End If
                    Case -3
                        i_bur_diam_ndm = Val(ss)
                        jugol = 0
                    Case -2
                        i_bur_d_ndm = Val(ss)
                    Case -1
                        ibur = Val(ss)
                        ' ibur 0 selects layout 1 and any other value selects layout 6 through the
                        ' toolbar handler. That handler applies a layout only when its button is
                        ' already checked, so the Checked flags are set explicitly afterwards to
                        ' leave only that one of items 1 to 6 checked.
                        If Val(ss) = 0 Then
                            Toolbar1_ButtonClick(Toolbar1.Items(1), New System.EventArgs())

                            CType(Toolbar1.Items(1), System.Windows.Forms.ToolStripButton).Checked = True
                            CType(Toolbar1.Items(2), System.Windows.Forms.ToolStripButton).Checked = False
                            CType(Toolbar1.Items(3), System.Windows.Forms.ToolStripButton).Checked = False
                            CType(Toolbar1.Items(4), System.Windows.Forms.ToolStripButton).Checked = False
                            CType(Toolbar1.Items(5), System.Windows.Forms.ToolStripButton).Checked = False
                            CType(Toolbar1.Items(6), System.Windows.Forms.ToolStripButton).Checked = False
                        Else
                            Toolbar1_ButtonClick(Toolbar1.Items(6), New System.EventArgs())

                            CType(Toolbar1.Items(1), System.Windows.Forms.ToolStripButton).Checked = False
                            CType(Toolbar1.Items(2), System.Windows.Forms.ToolStripButton).Checked = False
                            CType(Toolbar1.Items(3), System.Windows.Forms.ToolStripButton).Checked = False
                            CType(Toolbar1.Items(4), System.Windows.Forms.ToolStripButton).Checked = False
                            CType(Toolbar1.Items(5), System.Windows.Forms.ToolStripButton).Checked = False
                            CType(Toolbar1.Items(6), System.Windows.Forms.ToolStripButton).Checked = True
                        End If
                    Case 0
                        ' kol1 is the number of parameter sets in the string and kol is the set
                        ' being parsed. This field resets kol to 1.
                        kol1 = Val(ss)
                        kol = 1
                    Case 1
                        t1.Text = ss
                    Case 2
                        t2.Text = ss
                        ' With ibur 1 this value also goes to Text5(4), which layout 6 enables.
                        ' i_bur_d_ndm becomes this value minus twice the value from field -2, e.g.
                        ' 50 and 10 give 30.
                        If ibur = 1 Then
                            Text5.Item(4).Text = ss
                            i_bur_d_ndm = Val(ss) - i_bur_d_ndm * 2
                        End If
                    Case 3
                        t3.Text = ss
                    Case 4
                        Text1.Text = ss
                    Case 5
                        Text2.Text = ss
                    Case 6
                        balka.Text1.Item(5).Text = ss
                    Case 7
                        balka.Text1.Item(6).Text = ss
                    Case 8
                        ' Leaves only balka.m(value) checked when the value is 1 to 16, and none
                        ' checked otherwise; for n below 5 the matching box is first cleared and
                        ' then checked again. The loop reuses n, which case 9 resets.
                        For n = 1 To 16
                            If n < 5 Or Val(ss) <> n Then balka.m(n).Checked = False ' False
                            If Val(ss) = 0 Then balka.m(n).Checked = False

                            If Val(ss) = n Then balka.m(n).Checked = True 'True
                        Next n

                    Case 9
                        ' Setting Rows to 1 and then 2 clears the grid to the header row plus one
                        ' empty row. A positive count N gives N+2 rows: data rows 1 to N and one
                        ' trailing empty row. A count of 0 skips the row fields.
                        MS1.Rows = 1
                        MS1.Rows = 2
                        MS1.Row = 1
                        If Val(ss) > 0 Then MS1.Rows = Val(ss) + 2
                        If Val(ss) = 0 Then
                            GoTo nd
                        End If
                        ' After the increments below, n = -1 and j = 0 become 0 and 1, so the next
                        ' field (osi_nabl 10) matches Case 10 + n, and so does every later one. j
                        ' then counts the position within the row.
                        n = -1
                        j = 0
                        ' With ibur 1 the count goes to i_bur_kol_ndm instead, the grid is left
                        ' empty and Command4_Click runs; no row fields are read.
                        If ibur = 1 Then
                            i_bur_kol_ndm = Val(ss)
                            MS1.Rows = 1
                            MS1.Rows = 2
                            Command4_Click(Command4, New System.EventArgs())
                            GoTo nd
                        End If
                    ' osi_nabl and n rise together, so this case matches every field after case 9.
                    ' Select Case tests cases in order, so the fixed cases -4 to 9 still win for
                    ' their fields.
                    Case 10 + n
                        ' Row layout: field 1 goes to column 1 with the row number in column 0,
                        ' fields 2 and 3 go to columns 2 and 3, and fields 4 and 5 go to columns 5
                        ' and 6. Column 4 is not written, and column 7 gets 0.025 along with the
                        ' fifth field.
                        If j = 1 Then
                            MS1.Col = 0
                            MS1.Text = Str(MS1.Row)
                            MS1.Col = 1
                            MS1.Text = ss
                        End If
                        If j > 1 And j < 4 Then
                            MS1.Col = j
                            MS1.Text = ss
                        End If
                        If j >= 4 Then
                            MS1.Col = j + 1
                            MS1.Text = ss
                            If j = 5 Then
                                MS1.Col = 7
                                MS1.Text = "0.025"
                            End If
                        End If

                        ' After five fields the next row starts, and after row Rows-2, the last
                        ' data row, parsing stops. E.g. a count of 2 gives Rows 4 and stops after
                        ' row 2.
                        If j = 5 Then
                            If MS1.Row < MS1.Rows - 2 Then
                                j = 0
                                MS1.Row = MS1.Row + 1
                            Else
                                GoTo nd
                            End If
                        End If

                End Select
                n = n + 1
                j = j + 1
                ss = ""
                osi_nabl = osi_nabl + 1

            End If
        Next i
nd:
        ' After a GoTo nd, i is the "|" just consumed, so the next pass starts at the following
        ' character. After a full loop, i is Len+1.
        nach = i + 1

        ' nkfn and nkfm are zeroed before the calculation and read afterwards as this set's two
        ' results.
        nkfn = 0
        nkfm = 0
        Command1_Click(Command1, New System.EventArgs())

        ' Across several sets the larger result is kept, but -1 sticks: once a set or the running
        ' value is -1, it stays -1. E.g. 0.8 then 1.2 gives 1.2, which the clamp below turns into
        ' -1.
        If kol1 > 1 And kol = 1 Then nfn1 = nkfn : nfm1 = nkfm
        If kol1 > 1 And kol > 1 Then
            If nfn1 < nkfn And nfn1 <> -1 Then nfn1 = nkfn
            If nfm1 < nkfm And nfm1 <> -1 Then nfm1 = nkfm

            If nkfn = -1 Then nfn1 = -1
            If nkfm = -1 Then nfm1 = -1

        End If

        ' Any result above 1 is reported as -1, both for the current set and for the running
        ' value.
        If nkfm > 1 Then nkfm = -1
        If nkfn > 1 Then nkfn = -1


        If nfm1 > 1 Then nfm1 = -1
        If nfn1 > 1 Then nfn1 = -1


        ' "0.0##" gives 1 to 3 decimals, e.g. 0.8567 becomes "0.857" and -1 becomes "-1.0". Only
        ' the single-set path writes the temp file and Form5; a count of 0 or less is one set.
        If kol1 <= 1 Then Text9.Text = Format(nkfn, "0.0##") & "|" & Format(nkfm, "0.0##") & "|!" : GoTo zzz

        ' When the last set is done, the combined results are written back. This path skips the
        ' temp file and Form5.
        If kol1 = kol Then Text9.Text = Format(nfn1, "0.0##") & "|" & Format(nfm1, "0.0##") & "|!" : GoTo 10

        ' Otherwise the next set is parsed, starting from nach.
        kol = kol + 1
        ss = ""
        GoTo povt
zzz:

        ' The single-set result string is saved to ndm_tr_xxx in stempdir_. Output mode overwrites
        ' the file, and WriteLine puts the string in quotes.
        FileOpen(1, stempdir_ & "ndm_tr_xxx", OpenMode.Output)
        WriteLine(1, Text9.Text)
        FileClose(1)

        ' Form5.TextBox1 is set only after the file is closed, so the write is finished by then.
        Form5.TextBox1.Text = "123"
10:
        i_bizi = 0
    End Sub
    'UPGRADE_WARNING: Event Toolbar1.ButtonClick may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub Toolbar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Toolbar1_Button1.Click, _Toolbar1_Button2.Click, _Toolbar1_Button3.Click, _Toolbar1_Button4.Click, _Toolbar1_Button5.Click, _Toolbar1_Button6.Click, _Toolbar1_Button7.Click
        ' Buttons are identified by their index in the owner's Items, with index k paired with
        ' _Toolbar1_Buttonk. A click on an unchecked button only checks it. A click on a checked
        ' button shows that layout's scheme image from sdir_, enables the inputs the layout uses,
        ' disables the rest and unchecks the other buttons. Index 0 changes nothing.
        Dim Button As System.Windows.Forms.ToolStripItem = CType(eventSender, System.Windows.Forms.ToolStripItem)
        Dim i As Short
        If Button.Owner.Items.IndexOf(Button) = 1 And _Toolbar1_Button1.Checked = False Then
            _Toolbar1_Button1.Checked = True
        ElseIf Button.Owner.Items.IndexOf(Button) = 2 And _Toolbar1_Button2.Checked = False Then
            _Toolbar1_Button2.Checked = True
        ElseIf Button.Owner.Items.IndexOf(Button) = 3 And _Toolbar1_Button3.Checked = False Then
            _Toolbar1_Button3.Checked = True
        ElseIf Button.Owner.Items.IndexOf(Button) = 4 And _Toolbar1_Button4.Checked = False Then
            _Toolbar1_Button4.Checked = True
        ElseIf Button.Owner.Items.IndexOf(Button) = 5 And _Toolbar1_Button5.Checked = False Then
            _Toolbar1_Button5.Checked = True
        ElseIf Button.Owner.Items.IndexOf(Button) = 6 And _Toolbar1_Button6.Checked = False Then
            _Toolbar1_Button6.Checked = True
        ElseIf Button.Owner.Items.IndexOf(Button) = 7 And _Toolbar1_Button7.Checked = False Then
            _Toolbar1_Button7.Checked = True
        Else

            If Button.Owner.Items.IndexOf(Button) = 1 Then
                ' Layout 1 keeps only Label1(0), Label2, t1 and t2 enabled; Label1 items 1 to 7,
                ' T6 and all Text5 boxes are off. Image.FromFile throws if the gif is missing.
                Image1.Image = System.Drawing.Image.FromFile(sdir_ & "s1-1.gif")

                For i = 1 To 7
                    Label1.Item(i).Enabled = False
                Next i
                T6.Enabled = False
                For i = 0 To 5
                    Text5.Item(i).Enabled = False
                Next i
                Label1.Item(0).Enabled = True
                Label2.Enabled = True
                t1.Enabled = True
                t2.Enabled = True
                _Toolbar1_Button2.Checked = False
                _Toolbar1_Button3.Checked = False
                _Toolbar1_Button4.Checked = False
                _Toolbar1_Button5.Checked = False
                _Toolbar1_Button6.Checked = False
                _Toolbar1_Button7.Checked = False
            End If
            If Button.Owner.Items.IndexOf(Button) = 2 Then
                ' Layout 2 adds T6, Label1 items 1 to 4 and Text5 boxes 0 to 2. Layout 3 widens
                ' this to Label1 items 1 to 5 and Text5 boxes 0 to 3.
                Image1.Image = System.Drawing.Image.FromFile(sdir_ & "s2-1.gif")
                For i = 1 To 4
                    Label1.Item(i).Enabled = True
                Next i
                For i = 5 To 7
                    Label1.Item(i).Enabled = False
                Next i
                T6.Enabled = True
                For i = 0 To 2
                    Text5.Item(i).Enabled = True
                Next i
                For i = 3 To 5
                    Text5.Item(i).Enabled = False
                Next i

                Label1.Item(0).Enabled = True
                Label2.Enabled = True
                t1.Enabled = True
                t2.Enabled = True
                _Toolbar1_Button1.Checked = False
                _Toolbar1_Button3.Checked = False
                _Toolbar1_Button4.Checked = False
                _Toolbar1_Button5.Checked = False
                _Toolbar1_Button6.Checked = False
                _Toolbar1_Button7.Checked = False
            End If

            If Button.Owner.Items.IndexOf(Button) = 3 Then
                Image1.Image = System.Drawing.Image.FromFile(sdir_ & "s3-1.gif")
                For i = 1 To 5
                    Label1.Item(i).Enabled = True
                Next i
                For i = 6 To 7
                    Label1.Item(i).Enabled = False
                Next i
                T6.Enabled = True
                For i = 0 To 3
                    Text5.Item(i).Enabled = True
                Next i
                For i = 4 To 5
                    Text5.Item(i).Enabled = False
                Next i

                Label1.Item(0).Enabled = True
                Label2.Enabled = True
                t1.Enabled = True
                t2.Enabled = True
                _Toolbar1_Button2.Checked = False
                _Toolbar1_Button1.Checked = False
                _Toolbar1_Button4.Checked = False
                _Toolbar1_Button5.Checked = False
                _Toolbar1_Button6.Checked = False
                _Toolbar1_Button7.Checked = False
            End If
            ' Layouts 4 and 5 share their inputs: the same as layout 3, but with T6, Label2,
            ' Label1(1) and t2 turned off.
            If Button.Owner.Items.IndexOf(Button) = 4 Or Button.Owner.Items.IndexOf(Button) = 5 Then
                If Button.Owner.Items.IndexOf(Button) = 4 Then
                    Image1.Image = System.Drawing.Image.FromFile(sdir_ & "s4-1.gif")
                    _Toolbar1_Button2.Checked = False
                    _Toolbar1_Button3.Checked = False
                    _Toolbar1_Button1.Checked = False
                    _Toolbar1_Button5.Checked = False
                    _Toolbar1_Button6.Checked = False
                    _Toolbar1_Button7.Checked = False
                End If
                If Button.Owner.Items.IndexOf(Button) = 5 Then
                    Image1.Image = System.Drawing.Image.FromFile(sdir_ & "s5-1.gif")
                    _Toolbar1_Button2.Checked = False
                    _Toolbar1_Button3.Checked = False
                    _Toolbar1_Button4.Checked = False
                    _Toolbar1_Button1.Checked = False
                    _Toolbar1_Button6.Checked = False
                    _Toolbar1_Button7.Checked = False
                End If
                For i = 1 To 5
                    Label1.Item(i).Enabled = True
                Next i
                For i = 6 To 7
                    Label1.Item(i).Enabled = False
                Next i
                T6.Enabled = False
                For i = 0 To 3
                    Text5.Item(i).Enabled = True
                Next i
                For i = 4 To 5
                    Text5.Item(i).Enabled = False
                Next i

                Label1.Item(0).Enabled = True
                Label2.Enabled = False
                Label1.Item(1).Enabled = False
                Text5.Item(0).Enabled = True
                t1.Enabled = True
                t2.Enabled = False
            End If
            ' Layouts 6 and 7 turn the earlier inputs off and use Label1 items 6 and 7 with Text5
            ' boxes 4 and 5. Layout 6 then drops Label1(7) and Text5(5), leaving one label and one
            ' box.
            If Button.Owner.Items.IndexOf(Button) = 6 Or Button.Owner.Items.IndexOf(Button) = 7 Then
                If Button.Owner.Items.IndexOf(Button) = 6 Then
                    Image1.Image = System.Drawing.Image.FromFile(sdir_ & "s6-1.gif")
                    _Toolbar1_Button2.Checked = False
                    _Toolbar1_Button3.Checked = False
                    _Toolbar1_Button4.Checked = False
                    _Toolbar1_Button5.Checked = False
                    _Toolbar1_Button1.Checked = False
                    _Toolbar1_Button7.Checked = False
                End If
                If Button.Owner.Items.IndexOf(Button) = 7 Then
                    Image1.Image = System.Drawing.Image.FromFile(sdir_ & "s7-1.gif")
                    _Toolbar1_Button2.Checked = False
                    _Toolbar1_Button3.Checked = False
                    _Toolbar1_Button4.Checked = False
                    _Toolbar1_Button5.Checked = False
                    _Toolbar1_Button6.Checked = False
                    _Toolbar1_Button1.Checked = False
                End If
                For i = 1 To 5
                    Label1.Item(i).Enabled = False

                Next i
                For i = 6 To 7
                    Label1.Item(i).Enabled = True
                Next i
                T6.Enabled = False
                For i = 0 To 3
                    Text5.Item(i).Enabled = False
                Next i
                For i = 4 To 5
                    Text5.Item(i).Enabled = True
                Next i

                Label1.Item(0).Enabled = False
                Label2.Enabled = False
                t1.Enabled = False
                t2.Enabled = False
                If Button.Owner.Items.IndexOf(Button) = 6 Then
                    For i = 7 To 7
                        Label1.Item(i).Enabled = False
                    Next i
                    For i = 5 To 5
                        Text5.Item(i).Enabled = False
                    Next i
                End If

            End If

        End If
    End Sub


    Private Sub ndm_LocationChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LocationChanged

    End Sub

    ''' <summary>
    ''' Runs once: the timer disables itself and makes the form fully opaque, since any Opacity
    ''' above 1 counts as 1. It then shows the form, paints it once and hides it again, so the form
    ''' ends hidden.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Opacity = 100
        Me.Visible = True
        Me.Refresh()
        Me.Visible = False
    End Sub
    ''' <summary>
    ''' Writes the entered d, rounded to a whole number, into column 3 of each data row 1 to Rows-2;
    ''' e.g. 12.6 becomes 13, and text that Val cannot read becomes 0. ss is not a local variable
    ''' here.
    ''' </summary>
    Private Sub Label25_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label25.Click 'меняем d
        Dim i As Short

        ' A cancelled or empty entry keeps every d.
        ss = InputBox("Задайте новое значение d, мм", "d")
        If ss = "" Then Exit Sub

        MS1.Col = 3
        For i = 1 To MS1.Rows - 2
            MS1.Row = i
            MS1.Text = Format(Val(ss), "0")
        Next i
    End Sub
    ''' <summary>
    ''' Runs the calculation with Text1 and Text2 blank and rej set to 1, then hides Label17 and
    ''' Text8. Command1_Click restores the two boxes as blanks, so the restore here is what brings
    ''' back the user's values.
    ''' </summary>
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        Dim t1, t2 As String
        t1 = Text1.Text
        t2 = Text2.Text
        Text1.Text = ""
        Text2.Text = ""
        rej = 1
        Command1_Click(Command1, New System.EventArgs())
        rej = 0
        Label17.Visible = False
        Text8.Visible = False
        Text1.Text = t1
        Text2.Text = t2
    End Sub

    ''' <summary>
    ''' Runs ndm_ras and then puts back t3, Text1 and Text2, so any change ndm_ras makes to those
    ''' three boxes does not stay. Text9_TextChanged and Button1_Click both call it.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim ht3, ht1, ht2 As String
        ht3 = t3.Text
        ht1 = Text1.Text
        ht2 = Text2.Text
        ndm_ras()

        t3.Text = ht3
        Text1.Text = ht1
        Text2.Text = ht2


    End Sub

    ''' <summary>
    ''' Shows an information box saying that loads are given relative to the centre of the X0Y axes.
    ''' </summary>
    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        MsgBox("Нагрузки следует задавать относительной условного цента X0Y системы осей.", MsgBoxStyle.Information, "Нагрузки")
    End Sub
End Class
End Namespace
