' Extends the balka form with routines that drive repeated runs of the calculation handler
' cmdrasch_Click and fold the results into the Text8 summary boxes. q_q and q_q1 walk the rows of
' MS6 and set the shared fields qtrans, iqtrans, irejrpl and kazk around each run. They keep the
' largest qsw1 with its label, side and row code, and sub_3985 then keeps the largest values shown
' in Text8(2) and Text8(3). kfc merges stored ratios into Text8(0) and Text8(1) on a
' green/yellow/red scale, and ivnivn validates reinforcement inputs before a run with N, then
' reports in Text8(4). ogne1 steps Text1(0) downwards and reruns the calculation until a stop
' condition holds, putting every changed input back afterwards.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps running maxima of the numbers shown in Text8(2) and Text8(3): the first three
    ''' characters are dropped as a label prefix, the rest is read with Val, and if it beats jkskw1
    ''' or jkskw the full text and the number are stored. Example: "Sw:0,35" becomes "Sw:0.35", then
    ''' "0.35", so 0.35 replaces a stored 0.2.
    ''' </summary>
    Private Sub sub_3985()  'выборка из протокола Sw,W,N,q при проверке прогиба и трещиностойкости
        Dim Sz2 As String
        Dim jk2 As Integer

        Sz2 = Text8(2).Text
        ' Val reads only a dot as decimal separator and stops at a comma (Val("0,35") is 0), so
        ' the first comma is turned into a dot before parsing.
        jk2 = InStr(1, Sz2, ",", CompareMethod.Text)
        If jk2 > 0 Then
            Sz2 = VB.Left(Sz2, jk2 - 1) & "." & VB.Right(Sz2, Len(Sz2) - jk2)
        End If

        ' The two limit messages are excluded by exact text comparison, so they never become the
        ' stored maximum for Text8(2).
        If jkskw1 < Val(VB.Right(Sz2, Len(Sz2) - 3)) And (Not Text8(2).Text = "Sw>Swmax") And (Not Text8(2).Text = "Sw>30см") Then
            skskw1 = Text8(2).Text
            jkskw1 = Val(VB.Right(Sz2, Len(Sz2) - 3))
        End If

        Sz2 = Text8(3).Text
        jk2 = InStr(1, Sz2, ",", CompareMethod.Text)
        If jk2 > 0 Then
            Sz2 = VB.Left(Sz2, jk2 - 1) & "." & VB.Right(Sz2, Len(Sz2) - jk2)
        End If
        ' Text8(3) is tracked the same way but with no excluded messages.
        If jkskw < Val(VB.Right(Sz2, Len(Sz2) - 3)) Then
            skskw = Text8(3).Text
            jkskw = Val(VB.Right(Sz2, Len(Sz2) - 3))
        End If
    End Sub
    ''' <summary>
    ''' Runs the calculation for MS6 loads near the right support; the loop ends after the first row
    ''' that jj46_ does not reject, so at most one row is calculated per call, and its qsw1 is kept
    ''' if it beats qsw2_trans.
    ''' </summary>
    Private Sub q_q1() 'определение максимального прогиба от выносных одиночных сил
        Dim Sz1, Sz2 As String
        Dim jk1, jk2 As Short
        Dim qtrans2 As Double
        Dim indq As Short
        Op6(0).Checked = True
        ' Headings appear only when MS6 has a data row in the range 1 to Rows - 2 the loop visits;
        ' with Rows = 2 the loop runs zero times.
        If MS6.Rows > 2 Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbCrLf + vbCrLf & "***Выполняем расчет на равномерно распределенные на участке силы, приближенные к опоре справа***" & vbCrLf
            If b_otchet Then Text5.Text = Text5.Text & vbCrLf & vbCrLf & "***Выполняем расчет на равномерно распределенные на участке силы, приближенные к опоре справа***" & vbCrLf
        End If
        MS6.Col = 1 : 'первая строка первого столбца
        For indq = 1 To MS6.Rows - 2
            MS6.Col = 1 : MS6.Row = indq
            Label13(0).Text = "> Расчет на нагрузку  q" & Format(indq, "0") & " опора справа" : Label13(0).Refresh()
            ' Each visited row advances Pb2 by one and a calculated row adds one more just before
            ' the run.
            Pb2.Value = Pb2.Value + 1
            MS6.Col = 2
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbCrLf + vbCrLf & "НАГРУЗКА q" & Format(indq, "0") & " (" & MS6.Text & "т/м)" & vbCrLf
            If b_otchet Then Text5.Text = Text5.Text & vbCrLf & vbCrLf & "НАГРУЗКА q" & Str(indq) & " (" & MS1.Text & "т/м)" & vbCrLf
            qh0 = Val(Text1(0).Text) - Val(Text1(20).Text) / 100 'расстояние от силы до ближайшей опоры
            ' ijj45 is cleared and qpril45 primed from qpril before jj46_; if ijj45 is 1 when it
            ' returns, the row is skipped without a run.
            ijj45 = 0 : qpril45 = qpril
            Call jj46_()
            If ijj45 = 1 Then GoTo Metka46
            MS6.Col = 2 : qtrans2 = Val(MS6.Text) 'расстояние от левой опоры до силы
            MS6.Col = 3 : qtrans2 = qtrans2 + Val(MS6.Text) 'расстояние от правой опоры до силы
            ' qtrans1, read right after risq, supplies the second part of the Text1(27) label and
            ' decides the field swap below.
            qtrans = qtrans2 : iqtrans = 1 : Call risq() : iqtrans = 0 : Sz2 = Format((qpril - qtrans2) * 100, "0.0")
            jk2 = InStr(1, Sz2, ",", CompareMethod.Text)
            If jk2 > 0 Then Sz2 = VB.Left(Sz2, jk2 - 1) & "." & VB.Right(Sz2, Len(Sz2) - jk2)
            ' Example: qpril = 6, qtrans2 = 1.5 and qtrans1 = -0.012 give "450.0/12".
            Text1(27).Text = Sz2 & "/" & Format(Abs(qtrans1 * 1000), "0") 'запись в поле ввода
            ' For a positive qtrans1, Text1(20) and Text1(25) are swapped through TextBox39 before
            ' the run and swapped back after it, so the inputs end as they started.
            If qtrans1 > 0 Then
                TextBox39.Text = Text1(20).Text : Text1(20).Text = Text1(25).Text : Text1(25).Text = TextBox39.Text
            End If
            qsw1 = 0 : qpri3 = qpri2
            ' qsw1 is zeroed first so a value from an earlier run cannot be recorded; irejrpl and
            ' kazk are set only for the duration of this call.
            Pb2.Value = Pb2.Value + 1 : irejrpl = 1 : kazk = 1 : Call cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs()) : kazk = 0 : irejrpl = 0
            If qtrans1 > 0 Then
                TextBox39.Text = Text1(20).Text : Text1(20).Text = Text1(25).Text : Text1(25).Text = TextBox39.Text
            End If
            ' A red Text5 background ends the routine at once, skipping the maximum update and
            ' sub_3985.
            If ColorTranslator.ToOle(Text5.BackColor) = vbRed Then Exit Sub
            ' Only a strictly larger qsw1 replaces the stored maximum; iqsw codes the row as 1000
            ' plus its index, so row 3 gives 1003.
            If qsw2_trans < qsw1 Then sqsw = Text1(27).Text : qsw2_trans = qsw1 : qswh0 = qh0 : sqsws = "справа" : iqsw = 1000 + indq
            Call sub_3985() : qtrans = 0 : qcmb1 = 0 : Exit For
Metka46:
        Next indq
    End Sub
    ''' <summary>
    ''' Left-support counterpart of q_q1 with jj45_ as the row filter; it also skips rows whose
    ''' column 2 reads 0 and uses column 2 alone as the position.
    ''' </summary>
    Private Sub q_q() 'определение максимального прогиба от выносных одиночных сил при действии сосредоточенных сил, приближенных к левой опоре
        Dim Sz1, Sz2 As String
        Dim jk1, jk2 As Short
        Dim qtrans2 As Double
        Dim indq As Short
        Op6(0).Checked = True
        If MS6.Rows > 2 Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbCrLf + vbCrLf & "***Выполняем расчет на равномерно распределенные на участке силы, приближенные к опоре слева***" & vbCrLf
            If b_otchet Then Text5.Text = Text5.Text & vbCrLf & vbCrLf & "***Выполняем расчет на равномерно распределенные на участке силы, приближенные к опоре слева***" & vbCrLf
        End If
        MS6.Col = 1 : 'первая строка первого столбца
        For indq = 1 To MS6.Rows - 2
            MS6.Col = 1 : MS6.Row = indq
            Label13(0).Text = "> Расчет на нагрузку  q" & Format(indq, "0") & " опора слева" : Label13(0).Refresh()
            Pb2.Value = Pb2.Value + 1
            MS6.Col = 2
            If Val(MS6.Text) = 0 Then 'это значит ,что это нагрузка на участке и она уже просчитана
                GoTo Metka17
            End If
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbCrLf + vbCrLf & "НАГРУЗКА q" & Format(indq, "0") & " (" & MS6.Text & "т/м)" & vbCrLf
            If b_otchet Then Text5.Text = Text5.Text & vbCrLf & vbCrLf & "НАГРУЗКА q" & Str(indq) & " (" & MS1.Text & "т/м)" & vbCrLf
            qh0 = Val(Text1(0).Text) - Val(Text1(20).Text) / 100  'расстояние от силы до ближайшей опоры
            ijj45 = 0 : qpril45 = qpril
            Call jj45_()
            If ijj45 = 1 Then GoTo Metka17
            ' The label here is qtrans2 * 100 instead of (qpril - qtrans2) * 100; qtrans2 = 0.75
            ' gives a first part of "75.0".
            MS6.Col = 2 : qtrans2 = Val(MS6.Text) : qtrans = qtrans2
            iqtrans = 1 : Call risq() : iqtrans = 0 : Sz2 = Format(qtrans2 * 100, "0.0")
            jk2 = InStr(1, Sz2, ",", CompareMethod.Text)
            If jk2 > 0 Then Sz2 = VB.Left(Sz2, jk2 - 1) & "." & VB.Right(Sz2, Len(Sz2) - jk2)
            Text1(27).Text = Sz2 & "/" & Format(Abs(qtrans1 * 1000), "0") 'запись в поле ввода
            If qtrans1 > 0 Then
                TextBox39.Text = Text1(20).Text : Text1(20).Text = Text1(25).Text : Text1(25).Text = TextBox39.Text
            End If
            qsw1 = 0 : qpri3 = qpri2 : Pb2.Value = Pb2.Value + 1 : irejrpl = 1 : kazk = 1
            Call cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs())
            kazk = 0 : irejrpl = 0
            If qtrans1 > 0 Then
                TextBox39.Text = Text1(20).Text : Text1(20).Text = Text1(25).Text : Text1(25).Text = TextBox39.Text
            End If
            If ColorTranslator.ToOle(Text5.BackColor) = vbRed Then Exit Sub
            ' Both routines share qsw2_trans, so when both run the later one compares against the
            ' best of the earlier; sqsws records which side won.
            If qsw2_trans < qsw1 Then sqsw = Text1(27).Text : qsw2_trans = qsw1 : qswh0 = qh0 : sqsws = "слева" : iqsw = 1000 + indq
            Call sub_3985() : qtrans = 0 : qcmb1 = 0 : Exit For
Metka17:
        Next indq
    End Sub
    ''' <summary>
    ''' Merges s80_ and s81_ with the values in Text8(0) and Text8(1), keeping the larger of each,
    ''' then colours each box: 0.9 or less green, above 0.9 up to 1 yellow, above 1 red.
    ''' </summary>
    Private Sub kfc()
        Dim Sz1, Sz2 As String
        Dim jk1, jk2 As Short
        s80 = s80_ : s81 = s81_
        jk2 = InStr(1, s80, ",", CompareMethod.Text)
        If jk2 > 0 Then s80 = VB.Left(s80, jk2 - 1) & "." & VB.Right(s80, Len(s80) - jk2)
        Sz2 = Text8(0).Text
        jk2 = InStr(1, Sz2, ",", CompareMethod.Text)
        If jk2 > 0 Then Sz2 = VB.Left(Sz2, jk2 - 1) & "." & VB.Right(Sz2, Len(Sz2) - jk2)
        ' Example: Text8(0) "Ma:0,85" with s80 "0.95" keeps 0.95, turns the box yellow and writes
        ' "Ma:" with 0.95.
        Sz2 = VB.Right(Sz2, Len(Sz2) - 3)
        If Val(s80) > Val(Sz2) Then Sz2 = s80
        If Val(Sz2) <= 0.9 Then Text8(0).BackColor = ColorTranslator.FromOle(vbGreen)
        If Val(Sz2) > 0.9 And Val(Sz2) <= 1 Then Text8(0).BackColor = ColorTranslator.FromOle(vbYellow)
        If Val(Sz2) > 1 Then Text8(0).BackColor = ColorTranslator.FromOle(vbRed)
        ' The same prefix is written back so the next call can strip its three characters again.
        Text8(0).Text = "Ma:" & Format(Val(Sz2), "0.00")
        jk2 = InStr(1, s81, ",", CompareMethod.Text)
        If jk2 > 0 Then s81 = VB.Left(s81, jk2 - 1) & "." & VB.Right(s81, Len(s81) - jk2)
        Sz2 = Text8(1).Text
        jk2 = InStr(1, Sz2, ",", CompareMethod.Text)
        If jk2 > 0 Then Sz2 = VB.Left(Sz2, jk2 - 1) & "." & VB.Right(Sz2, Len(Sz2) - jk2)
        Sz2 = VB.Right(Sz2, Len(Sz2) - 3)
        ' Second box, same rule with s81 and the "Mb:" prefix.
        If Val(s81) > Val(Sz2) Then Sz2 = s81
        If Val(Sz2) <= 0.9 Then Text8(1).BackColor = ColorTranslator.FromOle(vbGreen)
        If Val(Sz2) > 0.9 And Val(Sz2) <= 1 Then Text8(1).BackColor = ColorTranslator.FromOle(vbYellow)
        If Val(Sz2) > 1 Then Text8(1).BackColor = ColorTranslator.FromOle(vbRed)
        Text8(1).Text = "Mb:" & Format(Val(Sz2), "0.00")
    End Sub

    ''' <summary>
    ''' Copies the background colours of five Text7 boxes onto Text8(0), Text8(1) and Text23 to
    ''' Text25.
    ''' </summary>
    Private Sub tete()
        Text8(0).BackColor = Text7(30).BackColor
        Text8(1).BackColor = Text7(31).BackColor
        Text23.BackColor = Text7(32).BackColor
        Text24.BackColor = Text7(33).BackColor
        Text25.BackColor = _Text7_34.BackColor
    End Sub
    ''' <summary>
    ''' Runs the Command1 handler, then hides the controls that start it and shows rasch_prolet;
    ''' cmd2_Click makes the cmdrasch buttons visible again.
    ''' </summary>
    Private Sub cmd56()
        Call Command1_Click(Command1, New System.EventArgs()) : Combo1(1).Visible = False : Command1.Visible = False : Image1.Visible = False : rasch_prolet.Visible = True
        cmdrasch(1).Visible = False
    End Sub


    Private Sub cmd2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        cmdrasch(1).Visible = True
        cmdrasch(0).Visible = True
        cmd2.Visible = False : Combo1(1).Enabled = True
        Command7.Enabled = True
        ere.Enabled = True
    End Sub

    ''' <summary>
    ''' Validates inputs for a run with N from Text1(8); the first failed check shows a message and
    ''' turns a kpod of 1 into -1, and only when every check passes is the calculation run, shown in
    ''' Text8(4) and the temporary option changes undone.
    ''' </summary>
    Private Sub ivnivn()
        ' Checks run in fixed order and only the first failure is reported; a kpod of 0 stays 0.
        If errtg.Checked And kchr <> kchs And hkdj.Checked = True Then
            If kpod = 1 Then kpod = -1
            MsgBox("При N <> 0 для расчета элементов в режиме проверки необходимо задавать равные диаметры верхней и нижней арматуры или отменить учет сжатой арматуры.", MsgBoxStyle.Exclamation, "Расчет на усилия")
        Else
            If errtg.Checked And kchr = -1 Then
                If kpod = 1 Then kpod = -1
                MsgBox("При N <> 0 для расчета элементов в режиме проверки необходимо задавать диаметры нижней (растянутой) арматуры.", MsgBoxStyle.Exclamation, "Расчет на усилия")
            Else
                If errtg.Checked And kchs = -1 And hkdj.Checked = True Then
                    If kpod = 1 Then kpod = -1
                    MsgBox("При N <> 0 для расчета элементов в режиме проверки необходимо задавать диаметры верхней (сжатой) арматуры или отменить учет сжатой арматуры.", MsgBoxStyle.Exclamation, "Расчет на усилия")
                Else
                    If errtg.Checked And Val(ksst.Text) <> Val(krst.Text) And hkdj.Checked = True Then
                        If kpod = 1 Then kpod = -1
                        MsgBox("При N <> 0 для расчета элементов в режиме проверки необходимо задавать равное количество стержней верхней и нижней арматуры.", MsgBoxStyle.Exclamation, "Расчет на усилия")
                    Else
                        If errtg.Checked And (Val(ksst.Text) = 0 Or Val(krst.Text) = 0) Then
                            If kpod = 1 Then kpod = -1
                            MsgBox("При N <> 0 для расчета элементов в режиме проверки необходимо задать количество стержней арматуры.", MsgBoxStyle.Exclamation, "Расчет на усилия")
                        Else
                            If errtg.Checked And (kchr = -1 Or kchs = -1) And Val(Text1(8).Text) < 0 Then
                                If kpod = 1 Then kpod = -1
                                MsgBox("При N < 0 для расчета элементов в режиме проверки необходимо задавать диаметры нижней (растянутой) и верхней менее растянутой арматуры.", MsgBoxStyle.Exclamation, "Расчет на усилия")
                            Else
                                ' This check ignores errtg: a negative N always needs hkdj
                                ' checked.
                                If Val(Text1(8).Text) < 0 And hkdj.Checked = False Then
                                    If kpod = 1 Then kpod = -1
                                    MsgBox("При N < 0 разрешите установку сжатой (менее растянутой) арматуры.", MsgBoxStyle.Exclamation, "Расчет на усилия")
                                Else
                                    isttt = 0
                                    kpapvn = 0
                                    izgib = 0
                                    kwall = 1 : kcom = 1
                                    ' qdsvn is Text1(8) times 1000 and qdsvl Text1(2) times 100;
                                    ' qdsvn is zeroed again at the end.
                                    qdsvn = Val(Text1(8).Text) * 1000
                                    qkdsvn = Val(Text1(10).Text)
                                    ksvog = 5
                                    ks77 = 0 : krpvn = 0
                                    qdsvl = Val(Text1(2).Text) * 100

                                    Dim jjrt, irst As Short

                                    ' irst records what to undo: 0 nothing, 1 errtg was on, 2
                                    ' errtg and hkdj were on; ksvog keeps kchr for restoring
                                    ' afterwards.
                                    irst = 0
                                    If errtg.Checked = True Then
                                        irst = 1
                                        ks77 = 1 : ksvog = kchr : ergr_Click(ergr, New System.EventArgs())
                                        If hkdj.Checked = True Then irst = 2
                                    End If
' The run repeats from here while kpapvn is above 1 and qrkn is positive.
Metka24:
                                    ksvpl = ksvog : ssvayaf = ""
                                    ' ssvayaf and qsvon are cleared first, so an empty ssvayaf
                                    ' after the run leads to "N:!" below.
                                    qsvon = 0 : ivn1 = 1 : Call cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs()) : ivn1 = 0
                                    ' Bar counts and diameters are set only when kwall1 is
                                    ' non-zero or the command line starts with "svaya", mnvrprt is
                                    ' checked and ksvpl1 is not -333.
                                    If (kwall1 <> 0 Or Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Command(), 5) = ("svaya")) And mnvrprt.Checked = True And ksvpl1 <> -333 Then
                                        ' With ks77 = 1 both diameters come from ksvpl / 10 and
                                        ' both counts from ksvpl1; otherwise, with hkdj checked,
                                        ' the upper values copy the lower ones.
                                        If ks77 = 1 Then
                                            Call jnnj()
                                            qrdv = ksvpl / 10
                                            qrdn = ksvpl / 10
                                            qrkv = ksvpl1
                                            qrkn = ksvpl1 : kot = 1
                                        End If
                                        If ks77 = 0 And hkdj.Checked = True Then
                                            qrkv = qrkn
                                            qrdv = qrdn : qrshv1 = qrshn1
                                        End If
                                        ' When qrkn is 0, the count from krst is used for one
                                        ' rastre call (only if qrdn > 0) and both counts are
                                        ' cleared again.
                                        If qrkn > 0 Then
                                            If hkdj.Checked = False Then qrkv = 0
                                            Call rastre()
                                        Else
                                            If Val(krst.Text) <> 0 Then
                                                qrkn = Val(krst.Text) : qrkv = qrkn
                                                If qrdn > 0 Then Call rastre()
                                                qrkn = 0 : qrkv = 0
                                            End If
                                        End If
                                    End If
                                    If kpapvn > 1 And qrkn > 0 Then GoTo Metka24
                                    ' Drawing is skipped when dfr is unchecked or Text5 is red;
                                    ' krzv is held at 0 while ris runs and set back to 1 if it was
                                    ' 1.
                                    If dfr.Checked = False Then GoTo Metka45
                                    If ColorTranslator.ToOle(Text5.BackColor) = vbRed Then GoTo Metka45
                                    If hkdj.Checked Then qrkv = qrkn : qrshv1 = qrshn1 : qrdv = qrdn Else qrkv = 0
                                    If krzv = 1 Then
                                        krzv = 0
                                        If kpod = 0 Or nnn.Checked = True Then Call ris()
                                        krzv = 1
                                    Else
                                        If kpod = 0 Or nnn.Checked = True Then Call ris()
                                    End If
Metka45:
                                    ' Text8(4) starts red, so a qsvon above 1 stays red; qsvon =
                                    ' 0.95 gives yellow and "N:0.95".
                                    Text8(4).BackColor = Color.Red
                                    Text8(4).Text = "N:" & Format(qsvon, "0.0#")
                                    If qsvon = -1 Or ssvaya = "!" Or ssvayaf = "" Then
                                        Text8(4).Text = "N:!"
                                    Else
                                        If qsvon <= 0.9 Then Text8(4).BackColor = ColorTranslator.FromOle(vbGreen)
                                        If qsvon > 0.9 And qsvon <= 1 Then Text8(4).BackColor = ColorTranslator.FromOle(vbYellow)
                                    End If
                                    If ssvayaf = "" Then
                                    Else
                                        ' The ratio ssvaya / ssvayaf replaces the shown value only
                                        ' when larger, with a non-zero ssvayaf and a box that is
                                        ' not red; 8.5 / 10 = 0.85 over qsvon 0.7 shows a green
                                        ' "N:0.85".
                                        If Val(ssvayaf) <> 0 And ColorTranslator.ToOle(Text8(4).BackColor) <> ColorTranslator.ToOle(Color.Red) Then
                                            If Val(ssvaya) / Val(ssvayaf) > qsvon Then
                                                Text8(4).Text = "N:" & Format(Val(ssvaya) / Val(ssvayaf), "0.0#")
                                                If Val(ssvaya) / Val(ssvayaf) <= 0.9 Then Text8(4).BackColor = ColorTranslator.FromOle(vbGreen)
                                                If Val(ssvaya) / Val(ssvayaf) > 0.9 And Val(ssvaya) / Val(ssvayaf) <= 1 Then Text8(4).BackColor = ColorTranslator.FromOle(vbYellow)
                                                If Val(ssvaya) / Val(ssvayaf) > 1 Then Text8(4).BackColor = Color.Red
                                            End If
                                        End If
                                    End If
                                    Call Command3_Click(Command3, New System.EventArgs())
                                    If irst = 0 And hkdj.Checked = True Then kchs = kchr
                                    ' Options changed for the run are put back: errtg_Click runs
                                    ' again, hkdj_Click too when irst is 1, and kchr and Option3
                                    ' are reset from ksvog.
                                    If irst > 0 Then
                                        Call errtg_Click(errtg, New System.EventArgs())
                                        If irst = 1 Then kchs = -1 : hkdj_Click(hkdj, New System.EventArgs())
                                        irst = 0
                                        kchr = ksvog
                                        Option3(ksvog).Checked = True
                                        If hkdj.Checked = True Then kchs = ksvog
                                    End If
                                    ' Each "< 25+d" in Text4 becomes "< 50+d"; Right keeps the
                                    ' text after the six replaced characters, and the length stays
                                    ' the same, so the bound Len taken at loop start still fits.
                                    For jjrt = 1 To Len(Text4.Text)
                                        irst = InStr(jjrt, Text4.Text, "< 25+d")
                                        If irst > 0 Then Text4.Text = VB.Left(Text4.Text, irst - 1) & "< 50+d" & VB.Right(Text4.Text, Len(Text4.Text) - irst - 5)
                                        irst = irst + 1
                                    Next jjrt
                                    If hkdj.Checked = True Then ssj1 = Text3.Text : ssj2 = Text4.Text : ssj3 = Text6.Text
                                    ' Flags set for this run are cleared only after the result and
                                    ' options have been handled.
                                    kwall = 0
                                    ivn = 0
                                    kwall1 = 0
                                    kcom = 0
                                    qdsvn = 0
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets iogne to 0 when the case does not apply and to 2 when only errtg is unchecked;
    ''' otherwise it lowers Text1(0) in steps of 0.001 with a run each time until a stop condition
    ''' holds, counts the passing steps in i_tpr and ends with iogne = 1.
    ''' </summary>
    Private Sub ogne1()  'проверка усиления при расчете по прочнстным характеристикам
        Dim i34, indq, i_ind1 As Short
        Dim Sqar1gr As String
        Dim qar1gr As Double
        Dim ist4, kstk0, mn2 As Short
        ' Guards require an empty command line, kpod not 1, the first Toolbar4 button checked,
        ' Text1(8) zero, Command4 reading "Плита", kfw equal to 9960 and ktra not 1.
        If Command() <> "" Or kpod = 1 Or (_Toolbar4_Button1.Checked = False) Or (Val(Text1(8).Text) <> 0) Then iogne = 0 : GoTo M50
        If Not (Command4.Text = "Плита") Then iogne = 0 : GoTo M50
        If kfw <> 9960 Then iogne = 0 : GoTo M50
        If ktra = 1 Then iogne = 0 : GoTo M50
        ' Text1(0) must lie from 0.04 to 0.2 and Text1(25) must not exceed Text1(0) * 100 / 2;
        ' Text1(0) = 0.12 gives a limit of 6.
        If Val(Text1(0).Text) < 0.04 Or Val(Text1(0).Text) > 0.2 Then iogne = 0 : GoTo M50
        If (Val(Text1(25).Text)) > Val(Text1(0).Text) * 100 / 2 Then iogne = 0 : GoTo M50
        If errtg.Checked = False Then iogne = 2 : GoTo M50
        iogne = 3
        ' Example: Text1(0) = 0.12 gives indq = 120 and trials 0.119 down to 0.06; Math.Round
        ' rounds halves to even, so indq = 125 stops at 62.
        indq = Val(Text1(0).Text) * 1000
        ' Text1(17) holds Text1(17) / kprklkf1 * Text1(28), as a whole number, during the search
        ' and is restored afterwards.
        qar1gr = Val(Text1(17).Text) / Val(kprklkf1.Text) * Val(Text1(28).Text)
        Sqar1gr = Text1(0).Text
        Dim Sqnq17 = Text1(17).Text
        Text1(17).Text = Format(qar1gr, "0")
        If efr.Checked = True Then kstk0 = 1 Else kstk0 = 0
        If mnvrprt.Checked = True Then i34 = 1 Else i34 = 0
        If mn_progib.Item(0).Checked = True Then mn2 = 1 Else mn2 = 0
        ' Each of efr, the first mn_progib item and mnvrprt that was checked has its click handler
        ' called once before the loop and once after it.
        If kstk0 = 1 Then
            Call efr_Click(efr, New System.EventArgs())
        End If
        If mn2 = 1 Then Call mn_progib_Click(mn_progib.Item(0), New System.EventArgs())
        If i34 = 1 Then Call mnvrprt_Click(mnvrprt, New System.EventArgs())
        i_tpr = 0
        For i_ind1 = indq - 1 To Round(indq / 2, 0) Step -1
            Text1(0).Text = Format(i_ind1 / 1000, "0.0##")
            Call cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs())
            ' Stops when Text8(0) is red, when Text8(0) has colour 14737632 with Text8(1) red,
            ' when qa0 reaches qar, or when Text8(1) is neither 14737632 nor red.
            If (ColorTranslator.ToOle(Text8(0).BackColor) = 14737632 And ColorTranslator.ToOle(Text8(1).BackColor) = vbRed) Or ColorTranslator.ToOle(Text8(0).BackColor) = vbRed Then Exit For
            If qa0 >= qar Then Exit For
            If ColorTranslator.ToOle(Text8(1).BackColor) <> 14737632 Then
                If ColorTranslator.ToOle(Text8(1).BackColor) <> vbRed Then
                    Exit For
                End If
            End If
            i_tpr = i_tpr + 1
        Next
        If kstk0 = 1 Then Call efr_Click(efr, New System.EventArgs())
        If i34 = 1 Then Call mnvrprt_Click(mnvrprt, New System.EventArgs())
        If mn2 = 1 Then Call mn_progib_Click(mn_progib.Item(0), New System.EventArgs())
        ' Text1(0) and Text1(17) get their original texts back, so a completed search leaves those
        ' inputs unchanged.
        Text1(0).Text = Sqar1gr
        Text1(17).Text = Sqnq17
        iogne = 1
M50:
    End Sub
End Class
End Namespace
