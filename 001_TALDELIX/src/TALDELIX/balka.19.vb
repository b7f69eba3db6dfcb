' Saves the state of this form, several other objects' controls and a number of module-level
' values and arrays to a sequential text file through the VB file-number API. The Save menu
' handler asks for a path only when sf is empty, then opens file number 1 for output and writes a
' long run of WriteLine records in a fixed order: text box contents, checked, enabled and visible
' states, grid cells preceded by row counts, colours as OLE integers, and array elements. Nothing
' in the file names a record, so position is the only key, and any reader must consume the records
' in exactly this order and count. Errors go to labelled On Error handlers that either exit
' quietly, report and close the file, or, in the first block only, write an empty record through
' WriteEmptyRecordOrClose so later positions stay where they are.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Acts as Save when sf already holds a path and as Save As when it is empty: with a path
	''' present the dialog block is skipped and that file is overwritten directly.
	''' </summary>
	Public Sub mnuSAVE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSAVE.Click
        If sf = "" Then
            sys9 = sys8
            getfileOpen.Title = "Cохранение файла"
            getfileSave.Title = "Cохранение файла"
            getfileOpen.Filter = "Фаилы (*.b63)|*.b63|Все файлы (*.*)|*.*"
            getfileSave.Filter = "Фаилы (*.b63)|*.b63|Все файлы (*.*)|*.*"


            ' A failure while the dialog is shown jumps to label 3, which resumes at label 1 and
            ' leaves the handler with no message and no file touched.
            On Error GoTo 3


            ' Cancelling ends the handler with sf still empty, so the next Save prompts again.
            If getfileSave.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' The chosen name is copied into the open dialog too, and sf is then read from it,
                ' so both dialogs hold the same name afterwards.
                getfileOpen.FileName = getfileSave.FileName
            Else
                Exit Sub
            End If

            ' From here dialog errors are no longer routed to label 3.
            On Error GoTo 0

            sf = getfileOpen.FileName

            ' An empty name after an OK result puts sf_ back into sf when sf_ holds something, and
            ' then ends without writing; for example sf_ = "a.b63" makes later saves go straight
            ' to that path.
            If sf = "" Then

                If sf_ <> "" Then
                    sf = sf_
                End If

                Exit Sub
            Else

                ' The caption is updated only when a new path was picked; a direct save to an
                ' existing sf leaves the caption as it is.
                Me.Text = "GIPRO  ЖБК ( " & sf & " )"
            End If

        End If


        ' If the file cannot be opened, label 4 shows the no-access message and exits through
        ' label 1; no file is open then, so nothing is closed.
        On Error GoTo 4
        ' OpenMode.Output creates the file or truncates an existing one, so a save that stops part
        ' way leaves only the records written before the stop.
        FileOpen(1, sf, OpenMode.Output)

        Dim i As Short
        Dim pp, pp1, k As Short

        On Error GoTo 5

        ' Text1 elements 0 to 20, one record each, 21 records in total; handler 5 guards only this
        ' loop.
        For i = 0 To 20
            WriteLine(1, Text1(i).Text) ' 1
        Next i

        'маркировка фундаментной и вгрп балки
        On Error GoTo 2
        ' From here on every write error goes to label 2. This one record carries seven fields,
        ' including the literal "#", so a reader must take seven fields from this line.
        WriteLine(1, ktr, krs, Command4.Text, kbet, usv.Checked, "#", Check1.CheckState) ' 27
        ' Four checked states share one record.
        WriteLine(1, a6.Checked, a8.Checked, a10.Checked, a12.Checked)
        ' 2
        'расчетная длина верхнего пояса
        For i = 0 To 32
            ' Text7 elements 0 to 32, 33 records; element 33 is written much later on its own.
            WriteLine(1, Text7(i).Text) ' 3-35
        Next i
        WriteLine(1, shp.Text) ' 36 рас-ная длина,ввод надопорой части с учетном сдвига

        WriteLine(1, Text1(21).Text) ' 37 Shapka

        ' Nine fields in one record, mixing module values, checked and enabled states and two
        ' combo texts.
        WriteLine(1, kchs, kchr, hkdj.Checked, hkdjs.Checked, Command5.Enabled, errtg.Checked, ergr.Checked, Combo3.Text, Combo4.Text) ' 47
        ' 3                        k1            k2
        WriteLine(1, Frame2.Text) 'ж/б
        '4
        For i = 0 To 15
            ' Sixteen Option3 states, indices 0 to 15.
            WriteLine(1, Option3(i).Checked) ' 65
        Next i
        WriteLine(1, Combo2.Text) ' 66

        WriteLine(1, Option4.Checked) ' 67
        WriteLine(1, Option5.Checked) ' 68

        ' Visible and Enabled states are recorded alongside values throughout, so the file
        ' captures which controls were shown or active, not only what they held.
        WriteLine(1, Option4.Visible) ' 69
        WriteLine(1, Option5.Visible) ' 70


        ' 5
        WriteLine(1, shp1.Text) ' 71 toz kol prog
        '
        WriteLine(1, krst.Text) ' 72 
        WriteLine(1, ksst.Text) ' 73

        WriteLine(1, www.Checked) ' 74 pokaz modul
        WriteLine(1, qqq.Checked) ' 75 zapr stetki
        WriteLine(1, eee.Checked) ' 76 pokaz okna proveki
        '   
        WriteLine(1, Text1(25).Text) ' 77 limit modul

        ' radiobatten 

        WriteLine(1, jdhue.Checked) '78 
        WriteLine(1, kdm.Checked) ' 

        For i = 0 To 4
            ' Five rt1 checked states, followed by the same five elements' enabled states.
            WriteLine(1, rt1(i).Checked) ' 
        Next i

        For i = 0 To 4
            sys9 = sys8
            WriteLine(1, rt1(i).Enabled) ' 
        Next i

        WriteLine(1, hdurr.Checked) ' 
        WriteLine(1, dfr.Checked) '
        WriteLine(1, efr.Checked) '
        WriteLine(1, efrf.Checked) ' 
        WriteLine(1, efrf1.Checked) ' 
        ' 
        WriteLine(1, Op6(0).Checked) '
        WriteLine(1, Op6(1).Checked) '
        '
        WriteLine(1, Text1(26).Text) '78 limit modul

        '
        WriteLine(1, Text1(27).Text) ' 109 naimen znachen
        '
        WriteLine(1, Text5.Height) ' 201 visota uveliceniq
        WriteLine(1, yth.Enabled) ' 202 
        '
        WriteLine(1, bgh.Checked) ' 203 
        ' yth.Checked is written three times in a row; each copy is its own record position.
        WriteLine(1, yth.Checked) ' 204 
        WriteLine(1, yth.Checked) ' 205 
        WriteLine(1, yth.Checked) ' 206 
        'napravl smeshen center mass

        WriteLine(1, eii.Checked) ' 207
        '
        WriteLine(1, kchp) ' 241
        ' kolich rasch secheniq

        WriteLine(1, ColorTranslator.ToOle(Text2.BackColor)) '200 
        '
        WriteLine(1, kst3.Text) '77 prob skb 
        WriteLine(1, shh.Text) '77 shir po2asa
        ' Nine module values in one record, in the order ssj1 to ssj3, then sra3, sra2, sra1, then
        ' spo1 to spo3; a reader must follow this exact order.
        WriteLine(1, ssj1, ssj2, ssj3, sra3, sra2, sra1, spo1, spo2, spo3) '76 tip stanowki
        'rez balki guest.rasp m;kolon tek. sech.
        WriteLine(1, shp1.Enabled) ' 60
        WriteLine(1, ksst.Enabled)
        WriteLine(1, arz.Enabled)

        WriteLine(1, arz.Checked) '
        WriteLine(1, rgh.Checked) ' 
        WriteLine(1, rsh.Checked) '
        WriteLine(1, Command3.Enabled) '70 CheckbuttonPrint


        sys9 = sys8
        WriteLine(1, Command5.Enabled) '
        WriteLine(1, Command6.Enabled) '
        WriteLine(1, kst4.Text) ' 30 toz skb
        WriteLine(1, kst4.Enabled) '40
        WriteLine(1, jhy.Text)
        WriteLine(1, jhy.Enabled) '

        WriteLine(1, podh1.Checked) '
        WriteLine(1, podh1.Enabled) '
        WriteLine(1, podh2.Checked) '
        WriteLine(1, podh2.Enabled) '

        WriteLine(1, Option6.Checked) '65 proverka ave vvedenie
        WriteLine(1, Option6.Visible) '66

        WriteLine(1, shp.Enabled) '55
        WriteLine(1, krst.Enabled) '56
        WriteLine(1, hkdj.Enabled) '57
        WriteLine(1, kur.Checked) '58
        WriteLine(1, kur.Enabled) '59
        WriteLine(1, ktre.Text) '85
        WriteLine(1, ktre1.Text) '86
        WriteLine(1, t319.Checked) '47 125 
        WriteLine(1, kfw) '82

        WriteLine(1, Combo1(1).Visible) '84
        WriteLine(1, Command1.Visible) '91 prid rasch
        ' Text7(28).Visible is written fourteen times in a row here; each copy counts as a
        ' separate record in the layout.
        WriteLine(1, Text7(28).Visible) '69
        WriteLine(1, Text7(28).Visible) '69
        WriteLine(1, Text7(28).Visible) '69
        WriteLine(1, Text7(28).Visible) '69
        WriteLine(1, Text7(28).Visible) '69
        WriteLine(1, Text7(28).Visible) '69
        WriteLine(1, Text7(28).Visible) '69
        WriteLine(1, Text7(28).Visible) '69
        WriteLine(1, Text7(28).Visible) '69
        WriteLine(1, Text7(28).Visible) '69
        WriteLine(1, Text7(28).Visible) '69
        WriteLine(1, Text7(28).Visible) '69
        WriteLine(1, Text7(28).Visible) '69
        WriteLine(1, Text7(28).Visible) '69


        ' 248
        ' где сдвиги
        pp = MS1.Row
        ' Row and Col are saved because reading cells moves the grid's current cell, and they are
        ' restored after the loop so the selection the user sees is unchanged.
        pp1 = MS1.Col
        ' The count written includes header row 0, but only rows 1 to Rows-1 follow; for Rows = 5
        ' the file gets 5 and then 4 rows of 3 cells, 12 records.
        WriteLine(1, MS1.Rows)
        For i = 1 To MS1.Rows - 1
            ' Text returns the cell at the current Row and Col, so each cell is reached by moving
            ' that position first.
            MS1.Row = i
            MS1.Col = 0
            WriteLine(1, MS1.Text) '69
            MS1.Col = 1
            WriteLine(1, MS1.Text) '69
            MS1.Col = 2
            WriteLine(1, MS1.Text) '69

        Next i
        MS1.Row = pp
        MS1.Col = pp1
        'canvyom 297
        WriteLine(1, _Toolbar3_Button1.Checked) ' 101
        WriteLine(1, _Toolbar3_Button2.Checked) ' 101
        WriteLine(1, _Toolbar3_Button4.Checked) ' 101
        WriteLine(1, _Toolbar3_Button5.Checked) ' 101
        WriteLine(1, _Toolbar3_Button6.Checked) '
        ' Items are addressed by index, so this reads whatever item sits at position 6 of the
        ' toolbar.
        WriteLine(1, Toolbar3.Items.Item(6).Enabled) ' 102

        ' Three module values in one record.
        WriteLine(1, kmas, ktip, ktid) '
        '
        WriteLine(1, Image1.Visible) '

        WriteLine(1, Text10.Text) '
        WriteLine(1, rasch_prolet.Visible) '
        WriteLine(1, cmdrasch(1).Visible) '
        WriteLine(1, Check2(0).CheckState) ' 69
        WriteLine(1, Text14.Text) ' 
        WriteLine(1, Text16.Text) ' 

        ' 285
        WriteLine(1, Text10.Visible) '
        WriteLine(1, Text14.Visible) '
        WriteLine(1, Text16.Visible) '
        WriteLine(1, Tb4.Items.Item(3).Visible) '
        WriteLine(1, Tb4.Items.Item(4).Visible) '
        ' 321
        WriteLine(1, stoze)

        ' Option7 elements 0 to 5, checked state only; elements 6 to 12 are written later with
        ' their enabled state as well.
        For i = 0 To 5
            WriteLine(1, Option7(i).Checked)
        Next

        ' A literal empty record that still takes one position in the layout.
        WriteLine(1, "")
        ' Text71text31text32text331text34text35,text36=val(Text7(33))
        '                        ShX, Text145 
        WriteLine(1, Text7(33).Text)

        ' rechenie
        WriteLine(1, Toolbar3.Items.Item(5).Enabled)
        ' que kfw CMDG_MnVrp_prot.Checked
        WriteLine(1, mnvrprt.Checked)

        ' Three texts in one record.
        WriteLine(1, Text20.Text, Text21.Text, Text22.Text)
        WriteLine(1, Combo5.Text) ' 69
        WriteLine(1, mksewji.Text) ' 69

        ' A second pass over the same MS1 grid writes column 3 alone with no new row count; a
        ' reader must reuse the count written before the first pass.
        pp = MS1.Row
        pp1 = MS1.Col

        For i = 1 To MS1.Rows - 1
            MS1.Row = i
            MS1.Col = 3
            WriteLine(1, MS1.Text) '69
        Next i
        MS1.Row = pp
        MS1.Col = pp1
        WriteLine(1, Text100.Text) '
        WriteLine(1, Text140.Text) '
        WriteLine(1, Text160.Text) '
        WriteLine(1, Text100.Visible) '
        WriteLine(1, Text140.Visible) '
        WriteLine(1, Text160.Visible) '

        ' Two check states in one record.
        WriteLine(1, Ch3.CheckState, Ch4.CheckState) ' 1 d,s         = 52

        '
        WriteLine(1, mksewji1.Text) ' 3 d,s  V po t          = 55
        '
        WriteLine(1, kprklkf1.Text) ' 4 d,s  V po sp         = 56
        WriteLine(1, Text1(28).Text) ' 5 d,s  toz            = 57
        '
        WriteLine(1, _Text7_34.Text) ' 6 d,s  Oboz           = 63
        WriteLine(1, _Text7_35.Text) ' 7 d,s  oboz mestnoe   = 64
        ' The literal "1" is written every time, whatever the form holds.
        WriteLine(1, "1") ' 8 oboz ekvivalent= 77 *prob.. 1
        WriteLine(1, Text7(28).Visible) ' 28 ishodn dannie _pole
        WriteLine(1, cmd2.Visible) ' 2 Command2                        = 41
        WriteLine(1, cmdrasch(0).Visible) ' 3 Command3(0)                      = 42
        WriteLine(1, Text24.Visible) ' 4 text24                       = 43
        WriteLine(1, Text23.Visible) ' 5 text23                       = 44
        WriteLine(1, Label17.Visible) ' 6 label17 нормат
        ' mn_progib index 0 here; index 1 follows near the end of the file.
        WriteLine(1, mn_progib(0).Checked) ' 6 label17 нормат
        WriteLine(1, erfref.Checked) ' 6 label17 нормат
        WriteLine(1, fdwef.Checked) ' 6 label17 нормат
        WriteLine(1, f120.Checked) ' 6 label17 нормат
        WriteLine(1, f150.Checked) ' 6 label17 нормат
        WriteLine(1, f200.Checked) ' 6 label17 нормат
        WriteLine(1, f250.Checked) ' 6 label17 нормат
        WriteLine(1, f300.Checked) ' 6 label17 нормат
        WriteLine(1, f400.Checked) ' 6 label17 нормат
        WriteLine(1, f500.Checked) ' 6 label17 нормат
        WriteLine(1, fzad.Checked) ' 6 задание fzad, а
        WriteLine(1, fzad1.Text) ' 6 задание fzad, а
        WriteLine(1, fot75.Checked) ' 6 задание fzad, а
        WriteLine(1, fot50.Checked) ' 6 задание fzad, а
        WriteLine(1, fot40.Checked) ' 6 задание fzad, а
        WriteLine(1, fot75.Enabled) ' 6 задание fzad, а
        WriteLine(1, fot50.Enabled) ' 6 задание fzad, а
        WriteLine(1, fot40.Enabled) ' 6 задание fzad, а

        ' hthy elements 0, 2 and 4 are saved, each as text followed by enabled state; 2 and 4 come
        ' much later.
        WriteLine(1, hthy(0).Text) ' 6 задание fzad, а   = 309
        WriteLine(1, hthy(0).Enabled) ' 6 задание fzad, а= 310
        WriteLine(1, hrthdcd.Checked) ' 6 задание fzad, а= 311

        WriteLine(1, _Text26_0.Visible) ': 312 Text26(0)                     =
        ' Six literal empty records, each occupying one position.
        WriteLine(1, "") ' 9  d,s  oboz uprugoe=
        WriteLine(1, "") ' 9  d,s  oboz uprugoe=
        WriteLine(1, "") ' 9  d,s  oboz uprugoe=
        WriteLine(1, "") ' 9  d,s  oboz uprugoe=
        WriteLine(1, "") ' 9  d,s  oboz uprugoe=
        WriteLine(1, "") ' 9  d,s  oboz uprugoe=

        WriteLine(1, Command8.Text)
        ' From here the values come from controls of the prodav, poppod, ndm, formt, formq, f_otv
        ' and pole objects, so a save records their state as well as this form's.
        WriteLine(1, prodav.Text1(23).Text) ' чертежик
        WriteLine(1, prodav.Text1(24).Text) ' черт нетиповой конс

        WriteLine(1, prodav.Text1(0).Text) '
        WriteLine(1, prodav.Text1(1).Text) '
        WriteLine(1, prodav.Text28.Text) '
        WriteLine(1, prodav.Text29.Text) ' e1 prodav
        WriteLine(1, prodav.Text1(22).Text) '
        WriteLine(1, prodav.Option2.Checked) '
        WriteLine(1, prodav.Option3.Checked) '
        WriteLine(1, prodav.Command2.Text) ' 
        WriteLine(1, prodav.Command1.Text) ' 
        WriteLine(1, prodav.Option1(0).Checked) '
        WriteLine(1, prodav.Option1(1).Checked) '
        WriteLine(1, prodav.Option1(2).Checked) '
        WriteLine(1, prodav.Text27.Text) '
        WriteLine(1, prodav.Text1(2).Text) ' чертеж 
        WriteLine(1, prodav.Check1.CheckState) ' 69
        WriteLine(1, prodav.Check2.CheckState) ' 69
        WriteLine(1, prodav.Text2.Text) ' 5 d,s  toz skb А600*
        WriteLine(1, prodav.Text3.Text) ' 5      А240*
        ' ToOle turns each Color into an integer, so a colour fits one numeric field.
        WriteLine(1, ColorTranslator.ToOle(prodav.Text2.BackColor))
        WriteLine(1, ColorTranslator.ToOle(prodav.Text3.BackColor))

        WriteLine(1, prodav.Command2.Visible)
        WriteLine(1, prodav.Command1.Visible)

        WriteLine(1, prodav.Text5.Text) ' 5 d,s  toz skb 140*
        ' A module value placed between prodav fields.
        WriteLine(1, shf55)
        WriteLine(1, prodav.Check3.CheckState) '

        WriteLine(1, prodav.Frame12.Enabled) ' 5 d,s  toz skb 140*
        WriteLine(1, prodav.Text9.Text) '

        WriteLine(1, prodav.Option4.Checked) '
        WriteLine(1, prodav.Option5.Checked) '
        WriteLine(1, prodav.Text7.Text) '
        WriteLine(1, prodav.Combo1.Text) '
        WriteLine(1, prodav.Combo4.Text) ' nb=79
        WriteLine(1, prodav.Text8.Text) '
        WriteLine(1, ColorTranslator.ToOle(prodav.Text8.BackColor))
        WriteLine(1, prodav.Check4.CheckState) ' 69
        WriteLine(1, prodav.Text10.Text) '
        WriteLine(1, poppod.Text1.Text) '
        WriteLine(1, poppod.Text2.Text) '
        WriteLine(1, poppod.Text3.Text) '
        WriteLine(1, poppod.Text7.Text) '
        WriteLine(1, poppod.Text9.Text) '
        WriteLine(1, poppod.Text1.Enabled) '
        WriteLine(1, poppod.Text2.Enabled) '
        WriteLine(1, poppod.Text7.Enabled) '
        WriteLine(1, poppod.Text9.Enabled) '
        WriteLine(1, poppod.Check1.CheckState) ' 
        ' Fourteen poppod Check3 states, indices 0 to 13.
        For i = 0 To 13
            WriteLine(1, poppod.Check3(i).CheckState) ' 
        Next
        WriteLine(1, poppod.Check2.CheckState) ' 
        WriteLine(1, poppod.Text4.Text) '
        WriteLine(1, pra.Text) '
        WriteLine(1, kur.Text) ' nb=78
        WriteLine(1, ndm.t1.Text) ' нд-етаж
        WriteLine(1, ndm.t2.Text) ' етаж
        WriteLine(1, ndm.T6.Text) ' diapazon
        ' Six ndm Text5 texts, indices 0 to 5; their enabled states follow after the toolbar and
        ' label block.
        For i = 0 To 5
            WriteLine(1, ndm.Text5(i).Text) ' etaj
        Next

        WriteLine(1, ndm.Text4.Text) ' etaj напряжение
        WriteLine(1, ndm.t4.Text) ' etaj напряжение
        ' Text and colour of the same control in one record.
        WriteLine(1, ndm.Text6.Text, ColorTranslator.ToOle(ndm.Text6.BackColor)) ' etaj напряжение
        WriteLine(1, ndm.t3.Text) ' нд-етаж нормативн
        WriteLine(1, ndm.Text1.Text) ' 
        WriteLine(1, ndm.Text2.Text) ' 
        WriteLine(1, ndm.Check1.CheckState) ' 
        WriteLine(1, ndm.Check2.CheckState) ' 

        ' ndm.MS1 gets its row count and then, per data row, seven records for columns 0 to 6,
        ' each holding the text and the OLE value of BackColor; Rows = 3 gives 2 × 7 = 14 records.
        ' Unlike this form's grids, its current cell is not saved or restored here.
        WriteLine(1, ndm.MS1.Rows)
        For i = 1 To ndm.MS1.Rows - 1
            ndm.MS1.Row = i

            For k = 0 To 6
                ndm.MS1.Col = k
                WriteLine(1, ndm.MS1.Text, ColorTranslator.ToOle(ndm.MS1.BackColor))
            Next
        Next

        ' Seven ndm toolbar button states.
        WriteLine(1, ndm._Toolbar1_Button1.Checked)
        WriteLine(1, ndm._Toolbar1_Button2.Checked)
        WriteLine(1, ndm._Toolbar1_Button3.Checked)
        WriteLine(1, ndm._Toolbar1_Button4.Checked)
        WriteLine(1, ndm._Toolbar1_Button5.Checked)
        WriteLine(1, ndm._Toolbar1_Button6.Checked)
        WriteLine(1, ndm._Toolbar1_Button7.Checked)

        WriteLine(1, ndm.Label2.Enabled)

        ' Eight ndm Label1 enabled states, indices 0 to 7.
        For i = 0 To 7
            WriteLine(1, ndm.Label1(i).Enabled)
        Next

        WriteLine(1, ndm.t1.Enabled)
        WriteLine(1, ndm.t2.Enabled)
        WriteLine(1, ndm.T6.Enabled)

        For i = 0 To 5
            WriteLine(1, ndm.Text5(i).Enabled)
        Next
        WriteLine(1, Text1(3).Text) ' 2 d,s  Axo
        WriteLine(1, Text1(7).Text) ' 6 d,s  загл.
        WriteLine(1, Text1(3).Visible) ' 2 d,s  Axo
        WriteLine(1, Text1(7).Visible) ' 6 d,s  Загл.
        WriteLine(1, Text1(8).Visible) ' 8 d,s 1.00
        WriteLine(1, Text1(9).Visible) ' 9 d,s 0.00
        WriteLine(1, Text1(10).Visible) ' 1 d,s
        WriteLine(1, vnecent_sluch.Checked) '
        WriteLine(1, kprklkf(2).Checked) '

        WriteLine(1, Text1(11).Text)
        '
        pp = MS4.Row
        ' MS4 keeps its selection the same way as MS1: saved here, restored after the loop.
        pp1 = MS4.Col
        ' Row count first, then three columns per data row, skipping header row 0.
        WriteLine(1, MS4.Rows)
        For i = 1 To MS4.Rows - 1
            MS4.Row = i
            MS4.Col = 0
            WriteLine(1, MS4.Text) '69
            MS4.Col = 1
            WriteLine(1, MS4.Text) '69
            MS4.Col = 2
            WriteLine(1, MS4.Text) '69
        Next i
        MS4.Row = pp
        MS4.Col = pp1

        WriteLine(1, formt.Check1.CheckState) ' 1 d,s         = 52
        WriteLine(1, formt.Check2.CheckState) ' 2 d,s         = 52
        WriteLine(1, formt.Check3.CheckState) ' 52 = 52
        WriteLine(1, formt.Text1.Text) ' 
        WriteLine(1, formt.Text2.Text) ' 
        WriteLine(1, formt.Text3.Text) ' 
        WriteLine(1, formt.Combo1.SelectedIndex) ' 
        WriteLine(1, formt.Combo2.SelectedIndex) ' 
        WriteLine(1, formt.Combo3.SelectedIndex) ' 
        WriteLine(1, formt.Text6.Text) ' 
        ''
        WriteLine(1, formt.Combo4.SelectedIndex) ' 
        WriteLine(1, formt.Text5.Text) ' 
        WriteLine(1, formt.Text7.Text) ' 
        WriteLine(1, formt.Text9.Text) ' 
        WriteLine(1, formt.Text10.Text) ' 
        WriteLine(1, formt.Text11.Text) ' 
        WriteLine(1, formt.Text12.Text) ' 
        WriteLine(1, formt.Text13.Text) ' 

        WriteLine(1, formt.Check6.CheckState) '=125
        WriteLine(1, formt.Frame14.Enabled) '= 99
        WriteLine(1, formt.Text14.Text) '*
        ' formq texts are written in the order 7, 9, 4, 6, 1, 3, 5, 12, 11, 10, 13, 2, not by
        ' index.
        WriteLine(1, formq.Text7.Text) ' 12 нагрузка, месторождение формулы
        WriteLine(1, formq.Text9.Text) ' 12 нагрузка, месторождение формулы
        WriteLine(1, formq.Text4.Text) ' 12 нагрузка, месторождение формулы
        WriteLine(1, formq.Text6.Text) ' 12 нагрузка, месторождение формулы
        WriteLine(1, formq.Text1.Text) ' 12 нагрузка, месторождение формулы
        WriteLine(1, formq.Text3.Text) ' 12 нагрузка, месторождение формулы
        WriteLine(1, formq.Text5.Text) ' 12 нагрузка, месторождение формулы
        WriteLine(1, formq.Text12.Text) ' 12 нагрузка, месторождение формулы
        WriteLine(1, formq.Text11.Text) ' 12 нагрузка, месторождение формулы
        WriteLine(1, formq.Text10.Text) ' 12 нагрузка, месторождение формулы
        WriteLine(1, formq.Text13.Text) ' 12 нагрузка, месторождение формулы
        WriteLine(1, formq.Text2.Text) ' 12 нагрузка, месторождение формулы
        WriteLine(1, formq.Combo1.SelectedIndex)
        WriteLine(1, formq.Combo3.SelectedIndex)
        WriteLine(1, formq.Check1.CheckState)
        WriteLine(1, formq.Check2.CheckState)

        ' For i = 6 to 12 each pass writes st12(0..2, i) then Option7(i) enabled and checked, five
        ' records per pass, 35 in all.
        For i = 6 To 12

            WriteLine(1, st12(0, i)) '
            WriteLine(1, st12(1, i)) '
            WriteLine(1, st12(2, i)) '

            WriteLine(1, Option7(i).Enabled)
            WriteLine(1, Option7(i).Checked)
        Next
        WriteLine(1, Toolbar3.Visible)


        ' Check2 elements 1 to 3 here; element 0 was written earlier and element 4's visibility
        ' comes later.
        WriteLine(1, Check2(1).CheckState)
        WriteLine(1, Check2(2).CheckState)
        WriteLine(1, Check2(3).CheckState)

        WriteLine(1, Check2(2).Visible)
        WriteLine(1, Check2(3).Visible)
        WriteLine(1, Combo6.SelectedIndex)

        ' Ten st13 values per pass for i = 6 to 12, 70 records in all.
        For i = 6 To 12
            WriteLine(1, st13(0, i)) '
            WriteLine(1, st13(1, i)) '
            WriteLine(1, st13(2, i)) '
            WriteLine(1, st13(3, i)) '
            WriteLine(1, st13(4, i)) '
            WriteLine(1, st13(5, i)) '
            WriteLine(1, st13(6, i)) '
            WriteLine(1, st13(7, i)) '
            WriteLine(1, st13(8, i)) '
            WriteLine(1, st13(9, i)) '
        Next

        ' pp1 now indexes the formq.MS1 grids 6 to 12; the MS1 column it held before was already
        ' restored above. Each grid gets its own row count and then four columns per data row.
        For pp1 = 6 To 12
            WriteLine(1, formq.MS1(pp1).Rows)
            For i = 1 To formq.MS1(pp1).Rows - 1
                formq.MS1(pp1).Row = i
                formq.MS1(pp1).Col = 0
                WriteLine(1, formq.MS1(pp1).Text) '69
                formq.MS1(pp1).Col = 1
                WriteLine(1, formq.MS1(pp1).Text) '69
                formq.MS1(pp1).Col = 2
                WriteLine(1, formq.MS1(pp1).Text) '69
                formq.MS1(pp1).Col = 3
                WriteLine(1, formq.MS1(pp1).Text) '69
            Next
        Next

        ' Same pattern for the formq.MS4 grids, with three columns per data row.
        For pp1 = 6 To 12
            WriteLine(1, formq.MS4(pp1).Rows)
            For i = 1 To formq.MS4(pp1).Rows - 1
                formq.MS4(pp1).Row = i
                formq.MS4(pp1).Col = 0
                WriteLine(1, formq.MS4(pp1).Text) '69
                formq.MS4(pp1).Col = 1
                WriteLine(1, formq.MS4(pp1).Text) '69
                formq.MS4(pp1).Col = 2
                WriteLine(1, formq.MS4(pp1).Text) '69
            Next
        Next

        ' MS5 of this form: selection saved and restored, four columns per data row.
        pp = MS5.Row
        pp1 = MS5.Col
        WriteLine(1, MS5.Rows)
        For i = 1 To MS5.Rows - 1
            MS5.Row = i
            MS5.Col = 0
            WriteLine(1, MS5.Text) '69
            MS5.Col = 1
            WriteLine(1, MS5.Text) '69
            MS5.Col = 2
            WriteLine(1, MS5.Text) '69
            MS5.Col = 3
            WriteLine(1, MS5.Text) '69
        Next i
        MS5.Row = pp
        MS5.Col = pp1


        ' Visibility of the three grids just saved.
        WriteLine(1, MS1.Visible)
        WriteLine(1, MS4.Visible)
        WriteLine(1, MS5.Visible)

        ' formq.MS5 grids 6 to 12, four columns per data row.
        For pp1 = 6 To 12
            WriteLine(1, formq.MS5(pp1).Rows)
            For i = 1 To formq.MS5(pp1).Rows - 1
                formq.MS5(pp1).Row = i
                formq.MS5(pp1).Col = 0
                WriteLine(1, formq.MS5(pp1).Text) '69
                formq.MS5(pp1).Col = 1
                WriteLine(1, formq.MS5(pp1).Text) '69
                formq.MS5(pp1).Col = 2
                WriteLine(1, formq.MS5(pp1).Text) '69
                formq.MS5(pp1).Col = 3
                WriteLine(1, formq.MS5(pp1).Text) '69
            Next
        Next

        WriteLine(1, Check2(4).Visible)

        '    1 to 11
        For i = 1 To 35
            ' st14 is written with i outer and the grid index inner: st14(1,6), st14(1,7) ...
            ' st14(1,12), st14(2,6) and so on, 35 × 7 = 245 records.
            For pp1 = 6 To 12
                WriteLine(1, st14(i, pp1))
            Next
        Next

        ' Rows 36 to 42 follow in the same order, adding 7 × 7 = 49 records, 294 st14 records in
        ' all.
        For i = 36 To 42
            For pp1 = 6 To 12
                WriteLine(1, st14(i, pp1))
            Next
        Next
        '   1 to 11

        WriteLine(1, prodav.Check5.CheckState) '
        WriteLine(1, prodav.Check5.Visible) '
        WriteLine(1, prodav.Check6.CheckState) ' 69
        WriteLine(1, prodav.Text11.Text) '

        WriteLine(1, prodav.Label3(9).Visible)
        WriteLine(1, prodav.Text11.Visible) ' 
        ' Four f_otv texts and one check state.
        WriteLine(1, f_otv.Text1.Text) ' 
        WriteLine(1, f_otv.Text2.Text) ' 
        WriteLine(1, f_otv.Text3.Text) ' 
        WriteLine(1, f_otv.Text4.Text) ' 
        WriteLine(1, f_otv.Check1.CheckState) '
        WriteLine(1, prodav.Text1(24).Visible) '
        WriteLine(1, prodav.Label3(20).Visible) '

        ' MS6 selection is saved and restored around the loop; this grid has five columns per data
        ' row.
        pp = MS6.Row
        pp1 = MS6.Col
        WriteLine(1, MS6.Rows)
        For i = 1 To MS6.Rows - 1
            MS6.Row = i
            MS6.Col = 0
            WriteLine(1, MS6.Text) '69
            MS6.Col = 1
            WriteLine(1, MS6.Text) '69
            MS6.Col = 2
            WriteLine(1, MS6.Text) '69
            MS6.Col = 3
            WriteLine(1, MS6.Text) '69
            MS6.Col = 4
            WriteLine(1, MS6.Text) '69
        Next i
        MS6.Row = pp
        MS6.Col = pp1

        ' formq.MS6 grids 6 to 12, each with a row count and five columns per data row.
        For pp1 = 6 To 12
            WriteLine(1, formq.MS6(pp1).Rows)
            For i = 1 To formq.MS6(pp1).Rows - 1
                formq.MS6(pp1).Row = i
                formq.MS6(pp1).Col = 0
                WriteLine(1, formq.MS6(pp1).Text) '69
                formq.MS6(pp1).Col = 1
                WriteLine(1, formq.MS6(pp1).Text) '69
                formq.MS6(pp1).Col = 2
                WriteLine(1, formq.MS6(pp1).Text) '69
                formq.MS6(pp1).Col = 3
                WriteLine(1, formq.MS6(pp1).Text) '69
                formq.MS6(pp1).Col = 4
                WriteLine(1, formq.MS6(pp1).Text) '69
            Next
        Next

        WriteLine(1, _Toolbar4_Button1.Checked) ' 
        WriteLine(1, _Toolbar4_Button2.Checked) ' 
        WriteLine(1, _Toolbar4_Button3.Checked) ' 
        WriteLine(1, _Toolbar4_Button4.Checked) ' 
        ' Label1(1).Text is written twice; each copy takes its own position.
        WriteLine(1, Label1(1).Text) ' 
        WriteLine(1, Label1(1).Text) ' 
        WriteLine(1, Label1(1).Visible) ' 
        WriteLine(1, Label1(2).Visible) ' 
        WriteLine(1, Text1(22).Visible) ' 
        WriteLine(1, Label1(3).Visible) ' 
        WriteLine(1, Text1(15).Visible) ' 
        WriteLine(1, Text1(23).Visible) ' 
        WriteLine(1, Text1(15).Text) ' 15txt1
        WriteLine(1, Text1(23).Text) '
        WriteLine(1, Text1(22).Text) '        
        WriteLine(1, hdurr1.Checked) ' 
        ' Two module values in one record.
        WriteLine(1, stxt_, stxt1_) ' 

        WriteLine(1, formq.Check3.CheckState) '                     =161
        WriteLine(1, formq.Check5.CheckState) ' 10/24
        WriteLine(1, formq.Text15.Text) ' 84 =174
        WriteLine(1, formq.Text16.Text) ' 84 =174

        WriteLine(1, hthy(2).Text) ' 6 задание fzad, а   = 311
        WriteLine(1, hthy(2).Enabled) ' 6 задание fzad, а= 311

        WriteLine(1, hthy(4).Text) ' 6 задание fzad, а   = 311
        WriteLine(1, hthy(4).Enabled) ' 6 задание fzad, а= 311

        WriteLine(1, kprklkf(3).Text) ' 4 d,s  V po sp         = 56
        WriteLine(1, kprklkf(4).Text) ' 4 d,s  V po sp         = 56
        WriteLine(1, mn_progib(1).Checked) ' заглавие таб

        ' Column 7 of ndm.MS1 is appended here, well after its columns 0 to 6; it has no row count
        ' of its own, so a reader uses the count from that earlier block. Each record holds text
        ' and colour.
        ndm.MS1.Col = 7


        For i = 1 To ndm.MS1.Rows - 1
            ndm.MS1.Row = i
            WriteLine(1, ndm.MS1.Text, ColorTranslator.ToOle(ndm.MS1.BackColor))
        Next i

        ' Fourteen sortd elements, indices 0 to 13.
        For i = 0 To 13
            WriteLine(1, sortd(i))
        Next i

        WriteLine(1, m_pr63.Checked) '

        WriteLine(1, pra.Enabled) '
        '
        WriteLine(1, pole.ComboBox1.SelectedIndex)
        WriteLine(1, pole.ComboBox2.SelectedIndex)
        '
        WriteLine(1, pole.RadioButton1.Checked)
        WriteLine(1, pole.RadioButton2.Checked)
        '
        WriteLine(1, pole.dg1.ColumnCount)
        WriteLine(1, pole.dg1.RowCount)
        For i = 0 To pole.dg1.ColumnCount - 1
            For pp1 = 0 To pole.dg1.RowCount - 2
                ' A cell whose Value compares equal to Nothing under late binding is written as an
                ' empty record, so every cell still takes exactly one position.
                If pole.dg1.Item(i, pp1).Value <> Nothing Then
                    WriteLine(1, pole.dg1.Item(i, pp1).Value())
                Else
                    WriteLine(1, "")
                End If
            Next
        Next


        '
        WriteLine(1, pole.dg2.ColumnCount)
        WriteLine(1, pole.dg2.RowCount)
        ' dg2 uses the same column-by-column order over rows 0 to RowCount-2.
        For i = 0 To pole.dg2.ColumnCount - 1
            For pp1 = 0 To pole.dg2.RowCount - 2
                If pole.dg2.Item(i, pp1).Value <> Nothing Then
                    WriteLine(1, pole.dg2.Item(i, pp1).Value())
                Else
                    WriteLine(1, "")
                End If
                ' Columns from index 6 add a second record with the cell style's back colour, so
                ' the count depends on the column; 8 columns and 3 rows give 6 × 2 + 2 × 2 × 2 =
                ' 20 records.
                If i >= 6 Then
                    WriteLine(1, ColorTranslator.ToOle(pole.dg2.Item(i, pp1).Style.BackColor))
                End If
            Next
        Next

        WriteLine(1, pole.t4.Text)
        WriteLine(1, pole.ToolStripDropDownButton1.SelectedIndex)
        WriteLine(1, pole.CheckBox1.Checked)
        WriteLine(1, pole.CheckBox2.Checked)


        WriteLine(1, pole.TextBox1.Text)
        ' Four module-level selection indices kept for the pole combos, written in the order 2, 3,
        ' 22, 33.
        WriteLine(1, i_pole_combo2_select)
        WriteLine(1, i_pole_combo3_select)

        WriteLine(1, i_pole_combo22_select)
        WriteLine(1, i_pole_combo33_select)

        WriteLine(1, pole._Text1_2.Text)
        WriteLine(1, pole._Text1_3.Text)

        WriteLine(1, pole.TextBox2.Text)
        WriteLine(1, pole.TextBox3.Text)
        ' A module value placed among the pole fields.
        WriteLine(1, n_podstil_G_srednee)

        WriteLine(1, pole.CheckBox4.Checked)

        WriteLine(1, pole.CheckBox5.Checked)
        WriteLine(1, pole.TextBox4.Text)
        WriteLine(1, pole.TextBox5.Text)

        ' This form's own CheckBox1 state and visibility, then pole's CheckBox6 as the last
        ' record.
        WriteLine(1, CheckBox1.Checked)
        WriteLine(1, CheckBox1.Visible)
        WriteLine(1, pole.CheckBox6.Checked)

        ' Error trapping is turned off once every record is written; label 6 is also where handler
        ' 2 resumes, so the file is closed on both the success and the write-failure paths.
        On Error GoTo 0
6:
        FileClose(1)
1:
99:
        ' Labels 1 and 99 both end the handler here; every path that has no open file to close
        ' resumes at label 1.
        Exit Sub

2:
        ' Any write error after the first block lands here; the user is told, and Resume 6 closes
        ' the file, which keeps the records already written.
        MsgBox("Ошибка записи файла", MsgBoxStyle.Critical, "Сохранение данных")
        Resume 6

3:
987:
        ' Dialog failures end the handler with no message.
        Resume 1

4:
258:
        ' Reached only when FileOpen fails, so there is no file to close.
        MsgBox("Ошибка сохранения файла - нет доступа к носителю.", MsgBoxStyle.Critical, "Сохранение данных")
        Resume 1
5:
        ' Used only during the first Text1 loop. A failed write is replaced by an empty record and
        ' the loop resumes, so that block still holds exactly 21 records and later positions do
        ' not shift. If the empty record cannot be written either, the file is closed and the save
        ' stops.
        If Not WriteEmptyRecordOrClose() Then
            ' The helper has already closed file 1 when it returns False, which is why this path
            ' resumes at label 1 and not at label 6.
            MsgBox("Ошибка записи файла", MsgBoxStyle.Critical, "Сохранение данных")
            Resume 1
        End If
        ' Resume Next continues after the write that failed, so the loop moves on to the next
        ' Text1 element.
        Resume Next

    End Sub

    ''' <summary>
    ''' Writes one empty record to file number 1 and returns True; if that write throws, it tries to
    ''' close file 1, ignores any error from the close, and returns False. It uses Try because the
    ''' caller relies on On Error, and VB does not allow both kinds of error handling in one
    ''' procedure.
    ''' </summary>
    Private Function WriteEmptyRecordOrClose() As Boolean
        Try
            WriteLine(1, "")
            Return True
        Catch
            Try
                FileClose(1)
            Catch
            End Try
            Return False
        End Try
    End Function

End Class
End Namespace
