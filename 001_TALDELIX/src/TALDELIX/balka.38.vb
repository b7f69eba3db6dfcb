' Builds a calculation report for the balka form inside Form3's R1 text control, mixing generated
' text with pasted pictures. It first picks one active span from the Option7 options, then writes
' the input data as text in which every figure is only a caption. After the calculation handler
' has run, each picture is put on the clipboard and pasted at its caption by sending WM_PASTE to
' R1, so the text must be complete before pasting starts and the captions must be found again by
' InStr. State is shared through class fields such as kot, qrmmaxcrc1 to qrmmaxcrc3 and sfrm3, and
' through Module1 globals such as k_bufer. Two near-identical routes, chosen by errtg, differ
' mainly in how a run with a command line trims the report.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic
Imports System
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets R1, chooses a span and its title, writes the caption skeleton, and then takes one of
    ''' two routes. Both routes append section and material data, call rasch_prolet_Click, and paste
    ''' the scheme, diagrams, grids and section drawings. Before the clipboard work, any runtime
    ''' error ends the method through the handler at label 24. From the redss call onward, errors go
    ''' to label 23, which reports the problem and resumes, so one failed paste does not stop the
    ''' rest.
    ''' </summary>
    Private Sub ere1()
        ' Ends up holding the highest checked Option7 index from 6 to 12, because the late loop
        ' overwrites it on each match. It is handed to itrans_ms before ms_tr runs, and it stays 0
        ' when no option in that range is checked.
        Dim spanSel As Short
        ' Until clipboard work begins, a failure anywhere in text building or in the called
        ' helpers jumps to label 24 and the method stops there.
        On Error GoTo 24
        My.Forms.Form3.R1.Text = ""
        ' kot is class state read outside this method: it is 1 for the whole build, 2 around one
        ' ris call in the second route, and 0 at the normal end. The early exit for no active span
        ' and the label 24 handler leave it at 1.
        kot = 1
        ch3jk()
        ' pos is reused for every caption lookup. It always holds a 1-based InStr result, or 0
        ' when the text was not found.
        Dim pos As Integer
        ' idx serves twice: as the counter over the 16 m options, and later as a 0/1 flag
        ' recording that Text5 was red before a redraw.
        Dim idx, span As Short
        ' Stays empty when ikons is 0, and the span heading is then left out of the report
        ' entirely.
        Dim spanTitle As String = ""
        ' With ikons at 0 there is no span choice. Option7(7) is checked, the loop is skipped, and
        ' qrmmaxcrc1 and qrmmaxcrc2 keep whatever values they already held.
        If ikons = 0 Then
            Option7(7).Checked = True
        Else
            ' Walks indices 6 to 12 and stops at the first acceptable one. The titles show that 6
            ' is the left console, 12 the right console, and 7 to 11 are spans numbered 1 to 5.
            For span = 6 To 12
                ' Index 6 is skipped when Val of st12(2, 6) is zero or Check2(2) is ticked. Val
                ' gives 0 for text that does not start with a number, so a blank entry also skips
                ' it. And and Or here do not short-circuit, so every operand is evaluated.
                If span = 6 And (Val(Module1.st12(2, span)) = 0 Or Check2(2).Checked) Then GoTo 234
                ' The right console uses the same test with column 12 of st12 and Check2(3).
                If span = 12 And (Val(Module1.st12(2, span)) = 0 Or Check2(3).Checked) Then GoTo 234
                ' A disabled or unchecked option is passed over even if it is the only one, which
                ' leads to the warning below.
                If Not Option7(span).Enabled Then GoTo 234
                If Not Option7(span).Checked Then GoTo 234
                ' Columns 5 and 6 of qrmmaxi for the chosen index become the short-term maxima.
                ' Together with qrmmaxcrc3 they decide whether short-term captions are written.
                qrmmaxcrc1 = Module1.qrmmaxi(span, 5)
                qrmmaxcrc2 = Module1.qrmmaxi(span, 6)
                If span = 6 Then spanTitle = "РАСЧЕТ КОНСОЛИ СЛЕВА"
                If span = 12 Then spanTitle = "РАСЧЕТ КОНСОЛИ СПРАВА"
                ' Str puts a leading space before a positive number. Index 8 therefore gives span
                ' number 2, and the title ends with "№ 2".
                If span <> 6 And span <> 12 Then spanTitle = "РАСЧЕТ ПРОЛЕТА №" & Str(span - 6)
                ' Leaves the loop straight to the report-building label, so the warning is reached
                ' only when no index qualified.
                GoTo 45
234:
            Next span
            ' Reached only when all seven indices were rejected. The method returns with R1 empty
            ' and the report window not shown.
            MsgBox("Выберите активный пролет для формирования отчета по расчету", MsgBoxStyle.Exclamation, "Отчет")
            Exit Sub
        End If
45:
        ' From here every "Рисунок." line is a placeholder caption. The paste steps search for
        ' these exact strings, so the wording here and in the InStr calls must stay identical.
        My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Исходные данные:" & vbCrLf
        ' The element name is taken as-is from Command4's caption and followed by a blank line,
        ' which separates it from the scheme caption.
        My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Конструктивный элемент - " & Command4.Text & vbCrLf & vbCrLf
        My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Рисунок. Схема (все нагрузки) " & vbCrLf
        ' Short-term captions are written when any of the three maxima is non-zero. The short-term
        ' images are pasted only when qrmmaxcrc3 is non-zero; otherwise these captions are deleted
        ' again further down.
        If qrmmaxcrc2 <> 0 Or qrmmaxcrc1 <> 0 Or qrmmaxcrc3 <> 0 Then
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & vbCrLf & "Рисунок. Схема (кратковременные нагрузки)" & vbCrLf
        End If
        ' Each grid heading is written only when its grid has more than two rows. The matching
        ' picture is pasted later under the same row test, so heading and image appear together or
        ' not at all.
        If MS4.Rows > 2 Then
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & vbCrLf & "Сосредоточенные крутящие моменты" & vbCrLf & vbCrLf
        End If
        If MS5.Rows > 2 Then
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & vbCrLf & "Сосредоточенные изгибающие моменты" & vbCrLf & vbCrLf
        End If
        If MS6.Rows > 2 Then
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & vbCrLf & "Равномерно распределенные нагрузки на заданном участке" & vbCrLf & vbCrLf
        End If
        ' The force grid heading also brings a two-line legend for load-type codes 0 and 1. The
        ' table image is pasted between the heading and this legend.
        If MS1.Rows > 2 Then
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & vbCrLf & "Сосредоточенные силы" & vbCrLf & vbCrLf
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & vbCrLf & "0 - постоянная (длительная) " & vbCrLf
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "1 - кратковременная " & vbCrLf & vbCrLf
        End If
        ' The Q and M diagram captions for all loads are always written, whichever span or route
        ' is used.
        My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & vbCrLf & "Рисунок. Эпюра Q(т) (все нагрузки)" & vbCrLf
        My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & "Рисунок. Эпюра M(тм) (все нагрузки)" & vbCrLf
        ' The torque diagram caption needs a non-zero Text1(11) or a torque grid. The identical
        ' test guards its paste later, keeping caption and image in step.
        If Val(Text1(11).Text) <> 0 Or MS4.Rows > 2 Then
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & "Рисунок. Эпюра T(тм)" & vbCrLf
        End If
        ' These two short-term diagram captions share the condition of the short-term scheme
        ' caption above.
        If qrmmaxcrc2 <> 0 Or qrmmaxcrc1 <> 0 Or qrmmaxcrc3 <> 0 Then
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & vbCrLf & "Рисунок. Эпюра Q(т) (кратковременные нагрузки)" & vbCrLf
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & "Рисунок. Эпюра M(тм) (кратковременные нагрузки)" & vbCrLf
        End If
        ' The first route lists bar counts and always prints the m options and the yb line. The
        ' second route checks the command line and ivn before some lines, and may append a second
        ' section drawing at the very end.
        If errtg.Checked Then
            Dim imgW, imgH As Short
            Dim bmpQ As Bitmap
            Dim grQ As Graphics
            Dim bmpM As Bitmap
            Dim grM As Graphics
            Module1.sys9 = Module1.sys8
            Module1.sys9 = Module1.sys8
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & "Рисунок. Cечение" & vbCrLf & vbCrLf
            ' Height and width print in metres with three decimals. Val reads the leading number
            ' of each box, so a blank box prints 0.000.
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Высота сечения h = " & Format(Val(Text1(0).Text), "0.000") & "м" & vbCrLf
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Ширина сечения b = " & Format(Val(Text1(1).Text), "0.000") & "м" & vbCrLf
            ' The flange and rib lines depend on which of toolbar buttons 2, 3 and 4 is checked.
            ' jb and jb_ are divided by 100 for metres, so jb = 120 prints 1.200.
            If _Toolbar4_Button2.Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Высота нижней полки h1 = " & Format(Val(Text1(22).Text), "0.000") & "м" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Высота ребра h0 (hr) = " & Format(Val(Text1(23).Text), "0.000") & "м" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Ширина нижней полки b1 = " & Format(jb / 100, "0.000") & "м" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Ширина верхней полки b'(bf) = " & Format(jb_ / 100, "0.000") & "м" & vbCrLf
            End If
            If _Toolbar4_Button3.Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Высота ребра h0 (hr) = " & Format(Val(Text1(23).Text), "0.000") & "м" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Ширина верхней полки b'(bf) = " & Format(jb_ / 100, "0.000") & "м" & vbCrLf
            End If
            If _Toolbar4_Button4.Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Высота ребра h0 (hr) = " & Format(Val(Text1(23).Text), "0.000") & "м" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Ширина нижней полки b1 = " & Format(jb / 100, "0.000") & "м" & vbCrLf
            End If
            ' h0 is the height converted to centimetres minus the bottom cover: h = 0.5 with a = 4
            ' gives 50 − 4 = 46.000 cm.
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Значение h0 до нижней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") & "см" & vbCrLf
            If dfr.Checked Then
                ' With dfr checked, a second h0 uses the top cover from Text1(25): h = 0.5 and a'
                ' = 3 give 47.000 cm.
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Значение h0 до верхней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(25).Text), "0.000") & "см" & vbCrLf
                ' The format "0.0##" keeps one to three decimals, so 4 prints 4.0 and 3.25 prints
                ' 3.25.
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Расстояние от грани сечения до оси нижних стержней а = " & Format(Val(Text1(20).Text), "0.0##") & "см" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Расстояние от грани сечения до оси верхних стержней а' = " & Format(Val(Text1(25).Text), "0.0##") & "см" & vbCrLf
            End If
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Материал: " & vbCrLf
            ' Bottom bars print only when a diameter is selected (kchr above -1). kd is read at
            ' the selection index plus one, so selection 0 reads kd(1).
            If dfr.Checked And Module1.kchr > -1 Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Расчетное сопротивление стали Rs = " & Combo2.Text & "кг/см2" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Нижние стержни - " & Format(Val(krst.Text), "0.0") & "шт. d" & Str(Module1.kd(Module1.kchr + 1)) & vbCrLf
                ' Top bars print only when the bottom-bar block ran, hkdj is checked and kchs is
                ' above -1, using the same plus-one lookup into kd.
                If hkdj.Checked And Module1.kchs > -1 Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Расчетное сопротивление стали Rsc = " & Combo3.Text & "кг/см2" & vbCrLf
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Верхние стержни - " & Format(Val(ksst.Text), "0.0") & "шт. d" & Str(Module1.kd(Module1.kchs + 1)) & vbCrLf
                End If
            End If
            ' Es is printed with no decimals, straight from Module1.les.
            If mnvrprt.Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Модуль упругости арматуры Es = " & Format(Module1.les, "0") & "кг/см2" & vbCrLf
            End If
            ' The shear reinforcement block needs efr. Each diameter line also needs efrf1, and
            ' the bar count from Text1(21) is printed without decimals.
            If efr.Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Расчетное сопротивление арматуры Rsw = " & Combo4.Text & "кг/см2" & vbCrLf
                If a6.Checked And efrf1.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=6мм" & vbCrLf
                End If
                If a8.Checked And efrf1.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=8мм" & vbCrLf
                End If
                If a10.Checked And efrf1.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=10мм" & vbCrLf
                End If
                If a12.Checked And efrf1.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=12мм" & vbCrLf
                End If
                ' Stirrup spacing and area are copied as raw box text, with no number formatting.
                If efrf1.Checked And efrf1.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Шаг хомутов Sw = " & Text1(12).Text & "см" & vbCrLf
                End If
                If efrf1.Checked And efrf1.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Площадь сечения хомутов Аsw = " & Text1(14).Text & "см2" & vbCrLf
                End If
            End If
            ' All 16 m options are scanned, and each checked one adds its own caption as a
            ' separate line.
            For idx = 1 To 16
                If m(idx).Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & m(idx).Text & vbCrLf
                End If
            Next idx
            ' Rb and Rbt are copied as raw text from Text1(5) and Text1(6).
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Rb = " & Text1(5).Text & "кг/см2" & vbCrLf
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Rbt = " & Text1(6).Text & "кг/см2" & vbCrLf
            ' less_ runs before the ktra test, so the Rbt = 0 note reflects the value it leaves in
            ' Module1.ktra.
            less_()
            If Module1.ktra = 1 Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Соласно требований СП295.1325800.2017 п.6.1.4 при расчете прочности нормальных сечений по предельным усилиям принимаем Rbt = 0" & vbCrLf
            End If
            ' The first route always prints yb with one decimal. The second route does this only
            ' when there is no command line.
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Коэффициент условий работы бетона yb = " & Format(Val(kur.Text), "0.0") & vbCrLf
            Module1.sys9 = Module1.sys8
            If mnvrprt.Checked Then
                ' These service-state values print only with mnvrprt checked, copied as raw text
                ' from Text20 to Text22.
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Начальный модуль упругости бетона Eb = " & Text20.Text & "кг/см2" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Rbt,ser = " & Text21.Text & "кг/см2" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Rb,ser = " & Text22.Text & "кг/см2" & vbCrLf
            End If
            ' The creep coefficient and the fot option captions print only when the deflection
            ' option mn_progib(0) is checked.
            If mn_progib(0).Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Коэффициент ползучести бетона фb,cr = " & Format(Val(hthy(0).Text), "0.0##") & vbCrLf
                If fot75.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & fot75.Text & vbCrLf
                End If
                If fot50.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & fot50.Text & vbCrLf
                End If
                If fot40.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & fot40.Text & vbCrLf
                End If
            End If
            ' The span title is the last text line before the calculation output, so it heads that
            ' part of the report.
            If spanTitle <> "" Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & spanTitle & vbCrLf
            End If
            ' sfrm3 keeps a copy of the report text exactly as it stands before the calculation
            ' handler is invoked.
            sfrm3 = My.Forms.Form3.R1.Text
            ' Calls the calculation button's handler directly with a new EventArgs, as if the
            ' button had been pressed. The pictures copied afterwards are taken as that run leaves
            ' them.
            rasch_prolet_Click(rasch_prolet, New System.EventArgs())
            Ch3.Checked = True
            Ch4.Checked = True
            ' The deflection text in sprogib is appended after the calculation output, and only
            ' with mn_progib(0) checked.
            If mn_progib(0).Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & sprogib
            End If
            redss()
            ' From here on, errors go to label 23: a clipboard message, then Resume Next continues
            ' after the failing statement, so the remaining images are still attempted.
            On Error GoTo 23
            ' The clipboard is cleared first, so the ContainsImage check below reflects only this
            ' SetImage call.
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(p2.Image)
            Module1.k_bufer = 0
            ' Retries while the clipboard reports no image. Trace: the first SetImage fails,
            ' retries run at k_bufer 0, 1 and 2, the counter reaches 3, bufer runs, and the loop
            ' ends. bufer runs whenever a third retry was made, even if that retry worked.
            While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(p2.Image)
                Module1.k_bufer = Module1.k_bufer + 1
                If Module1.k_bufer = 3 Then Module1.bufer()
            End While
            ' InStr is 1-based and SelectionStart is 0-based, so pos − 1 is the caption's first
            ' character and pos − 2 the one before it. The image goes in at that earlier position.
            pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Схема (все нагрузки)")
            My.Forms.Form3.R1.SelectionStart = pos - 2
            My.Forms.Form3.R1.SelectionLength = 0
            ' &H302 is WM_PASTE. Sent to R1's window handle, it inserts the clipboard image at the
            ' zero-length selection just set.
            Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            My.Computer.Clipboard.Clear()
            ' The diagram is cropped, not scaled, because the same rectangle is used as source and
            ' destination. p3 at 800×300 gives a 650×300 bitmap holding the left 650 columns,
            ' while a 500-wide p3 keeps its full width. Option Strict Off lets the Integer sizes
            ' narrow into Short.
            imgW = p3.ClientRectangle.Width
            imgH = p3.ClientRectangle.Height
            If imgW > 650 Then imgW = 650
            bmpQ = New Bitmap(imgW, imgH)
            grQ = Graphics.FromImage(bmpQ)
            grQ.DrawImage(p3.Image, New Rectangle(0, 0, imgW, imgH), New Rectangle(0, 0, imgW, imgH), GraphicsUnit.Pixel)
            ' The cropped copy goes to the clipboard rather than p3.Image itself, so the report
            ' never gets more than 650 pixels of width from this diagram.
            My.Computer.Clipboard.SetImage(bmpQ)
            Module1.k_bufer = 0
            While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(bmpQ)
                Module1.k_bufer = Module1.k_bufer + 1
                If Module1.k_bufer = 3 Then Module1.bufer()
            End While
            pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра Q(т) (все нагрузки)")
            My.Forms.Form3.R1.SelectionStart = pos - 2
            My.Forms.Form3.R1.SelectionLength = 0
            Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            My.Computer.Clipboard.Clear()
            imgW = p4.ClientRectangle.Width
            imgH = p4.ClientRectangle.Height
            If imgW > 650 Then imgW = 650
            bmpM = New Bitmap(imgW, imgH)
            grM = Graphics.FromImage(bmpM)
            ' The moment diagram in p4 gets the same 650-pixel crop before going before its
            ' caption.
            grM.DrawImage(p4.Image, New Rectangle(0, 0, imgW, imgH), New Rectangle(0, 0, imgW, imgH), GraphicsUnit.Pixel)
            My.Computer.Clipboard.SetImage(bmpM)
            Module1.k_bufer = 0
            While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(bmpM)
                Module1.k_bufer = Module1.k_bufer + 1
                If Module1.k_bufer = 3 Then Module1.bufer()
            End While
            pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра M(тм) (все нагрузки)")
            My.Forms.Form3.R1.SelectionStart = pos - 2
            My.Forms.Form3.R1.SelectionLength = 0
            Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            ' Both graphics objects and bitmaps are disposed only after both diagrams have been
            ' pasted.
            grQ.Dispose()
            bmpQ.Dispose()
            grM.Dispose()
            bmpM.Dispose()
            If Val(Text1(11).Text) <> 0 Or MS4.Rows > 2 Then
                My.Computer.Clipboard.Clear()
                imgW = p5.ClientRectangle.Width
                imgH = p5.ClientRectangle.Height
                If imgW > 650 Then imgW = 650
                ' bmpT and grT are declared inside this block and disposed within it, since the
                ' torque image is optional.
                Dim bmpT As New Bitmap(imgW, imgH)
                Dim grT As Graphics = Graphics.FromImage(bmpT)
                grT.DrawImage(p5.Image, New Rectangle(0, 0, imgW, imgH), New Rectangle(0, 0, imgW, imgH), GraphicsUnit.Pixel)
                My.Computer.Clipboard.SetImage(bmpT)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(bmpT)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра T(тм)")
                My.Forms.Form3.R1.SelectionStart = pos - 2
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
                grT.Dispose()
                bmpT.Dispose()
            End If
            ' Only qrmmaxcrc3 triggers the short-term images. Ch3 is cleared before p2, p3 and p4
            ' are copied again, and these copies go to the short-term captions.
            If qrmmaxcrc3 <> 0 Then
                Ch3.Checked = False
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(p2.Image)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(p2.Image)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Схема (кратковременные нагрузки)")
                My.Forms.Form3.R1.SelectionStart = pos - 2
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
                My.Computer.Clipboard.Clear()
                imgW = p3.ClientRectangle.Width
                imgH = p3.ClientRectangle.Height
                If imgW > 650 Then imgW = 650
                Dim bmpQk As New Bitmap(imgW, imgH)
                Dim grQk As Graphics = Graphics.FromImage(bmpQk)
                grQk.DrawImage(p3.Image, New Rectangle(0, 0, imgW, imgH), New Rectangle(0, 0, imgW, imgH), GraphicsUnit.Pixel)
                My.Computer.Clipboard.SetImage(bmpQk)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(bmpQk)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра Q(т) (кратковременные нагрузки)")
                My.Forms.Form3.R1.SelectionStart = pos - 2
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
                My.Computer.Clipboard.Clear()
                imgW = p4.ClientRectangle.Width
                imgH = p4.ClientRectangle.Height
                If imgW > 650 Then imgW = 650
                Dim bmpMk As New Bitmap(imgW, imgH)
                Dim grMk As Graphics = Graphics.FromImage(bmpMk)
                grMk.DrawImage(p4.Image, New Rectangle(0, 0, imgW, imgH), New Rectangle(0, 0, imgW, imgH), GraphicsUnit.Pixel)
                My.Computer.Clipboard.SetImage(bmpMk)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(bmpMk)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра M(тм) (кратковременные нагрузки)")
                My.Forms.Form3.R1.SelectionStart = pos - 2
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
                grQk.Dispose()
                bmpQk.Dispose()
                grMk.Dispose()
                bmpMk.Dispose()
            Else
                ' Without short-term images, each short-term caption is found and replaced by an
                ' empty selected text. When a caption is absent, the assignment acts on whatever
                ' selection R1 already has.
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Схема (кратковременные нагрузки)")
                If pos > 0 Then
                    My.Forms.Form3.R1.SelectionStart = pos - 1
                    My.Forms.Form3.R1.SelectionLength = Len("Рисунок. Схема (кратковременные нагрузки)")
                End If
                My.Forms.Form3.R1.SelectedText = ""
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра Q(т) (кратковременные нагрузки)")
                If pos > 0 Then
                    My.Forms.Form3.R1.SelectionStart = pos - 1
                    My.Forms.Form3.R1.SelectionLength = Len("Рисунок. Эпюра Q(т) (кратковременные нагрузки)")
                End If
                My.Forms.Form3.R1.SelectedText = ""
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра M(тм) (кратковременные нагрузки)")
                If pos > 0 Then
                    My.Forms.Form3.R1.SelectionStart = pos - 1
                    My.Forms.Form3.R1.SelectionLength = Len("Рисунок. Эпюра M(тм) (кратковременные нагрузки)")
                End If
                My.Forms.Form3.R1.SelectedText = ""
            End If
            If MS4.Rows > 2 Then
                ' Row 1 of the grid is made current before its Picture is taken.
                MS4.Row = 1
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS4.Picture)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(MS4.Picture)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                ' Only the torque heading ends in "ящие моменты". Because InStr is 1-based, pos +
                ' 15 is 16 characters past the match start: past its 12 characters plus four more,
                ' so the table lands after the heading and its line breaks.
                pos = InStr(1, My.Forms.Form3.R1.Text, "ящие моменты")
                My.Forms.Form3.R1.SelectionStart = pos + 15
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            If MS5.Rows > 2 Then
                MS5.Row = 1
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS5.Picture)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(MS5.Picture)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                ' "ющие моменты" matches only the bending-moment heading, since the torque heading
                ' contains "ящие". The same +15 offset applies because this suffix is also 12
                ' characters.
                pos = InStr(1, My.Forms.Form3.R1.Text, "ющие моменты")
                My.Forms.Form3.R1.SelectionStart = pos + 15
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            If MS6.Rows > 2 Then
                MS6.Row = 1
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS6.Picture)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(MS6.Picture)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                ' "нном участке" is another 12-character suffix, so the uniform-load table uses
                ' the same offset past its heading.
                pos = InStr(1, My.Forms.Form3.R1.Text, "нном участке")
                My.Forms.Form3.R1.SelectionStart = pos + 15
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            If MS1.Rows > 2 Then
                MS1.Row = 1
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS1.Picture)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(MS1.Picture)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                ' "ые силы" is 7 characters long, so pos + 8 lands two characters past its end,
                ' before the load-type legend written after the heading.
                pos = InStr(1, My.Forms.Form3.R1.Text, "ые силы")
                My.Forms.Form3.R1.SelectionStart = pos + 8
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            ' ch3jk runs again once the grids are in. When spans are in use, the highest checked
            ' index from 6 to 12 goes to itrans_ms before ms_tr is called.
            ch3jk()
            If ikons <> 0 Then
                For span = 6 To 12
                    If Option7(span).Checked Then spanSel = span
                Next span
                itrans_ms = spanSel
                ms_tr()
            End If
            ' MS3's picture is placed two characters past the 7-character marker "нта S: ". That
            ' marker is not written in this method, so the paste is skipped when the text lacks
            ' it.
            If erfref.Checked And mn_progib(0).Checked Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS3.Picture)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(MS3.Picture)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "нта S: ")
                If pos <> 0 Then
                    My.Forms.Form3.R1.SelectionStart = pos + 8
                    My.Forms.Form3.R1.SelectionLength = 0
                End If
                If pos <> 0 Then Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            ' Form4's MS5 picture uses the same marker and offset. When both run, this image is
            ' inserted at the same spot and ends up ahead of the MS3 image.
            If fdwef.Checked And mn_progib(0).Checked Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(My.Forms.Form4.MS5.Picture)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(My.Forms.Form4.MS5.Picture)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "нта S: ")
                If pos <> 0 Then
                    My.Forms.Form3.R1.SelectionStart = pos + 8
                    My.Forms.Form3.R1.SelectionLength = 0
                End If
                If pos <> 0 Then Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            ' Image6 goes in front of the section caption unless toolbar button 1 is checked. The
            ' pos guard skips the paste when the caption is missing.
            If Not _Toolbar4_Button1.Checked Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Image6.Image)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(Image6.Image)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Cечение")
                If pos <> 0 Then
                    My.Forms.Form3.R1.SelectionStart = pos - 2
                    My.Forms.Form3.R1.SelectionLength = 0
                End If
                If pos <> 0 Then Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            ' P1 is drawn on white so the pasted section has a white background. If Text5 is red,
            ' it is whitened for the redraw and set back afterwards, with idx as the flag.
            ' Comparing ToOle values compares colour components only, not named versus unnamed
            ' colours.
            P1.BackColor = Color.White
            idx = 0
            If ColorTranslator.ToOle(Text5.BackColor) = ColorTranslator.ToOle(Color.Red) Then
                Text5.BackColor = Color.White
                idx = 1
            End If
            ris()
            If idx = 1 Then Text5.BackColor = Color.Red
            ' Each paste goes before the character that precedes the caption. P1 therefore lands
            ' after the Image6 picture and just ahead of the caption.
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(P1.Image)
            Module1.k_bufer = 0
            While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(P1.Image)
                Module1.k_bufer = Module1.k_bufer + 1
                If Module1.k_bufer = 3 Then Module1.bufer()
            End While
            pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Cечение")
            My.Forms.Form3.R1.SelectionStart = pos - 2
            My.Forms.Form3.R1.SelectionLength = 0
            Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            My.Computer.Clipboard.Clear()
            ' FromOle maps a value with the high bit set to a system colour, returning P1 from the
            ' temporary white to its normal background.
            P1.BackColor = ColorTranslator.FromOle(&H8000000F)
656:
        Else
            ' The second route mirrors the first but trims the report for command-line runs. A
            ' non-empty Command() or ivn = 1 drops the m options and the extra drawing, and a
            ' non-empty Command() also drops the yb line.
            On Error GoTo 24
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & "Рисунок. Cечение" & vbCrLf & vbCrLf
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Высота сечения h = " & Format(Val(Text1(0).Text), "0.000") & "м" & vbCrLf
            Module1.sys9 = Module1.sys8
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Ширина сечения b = " & Format(Val(Text1(1).Text), "0.000") & "м" & vbCrLf
            If _Toolbar4_Button2.Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Высота нижней полки h1 = " & Format(Val(Text1(22).Text), "0.000") & "м" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Высота ребра h0 (hr) = " & Format(Val(Text1(23).Text), "0.000") & "м" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Ширина нижней полки b1 = " & Format(jb / 100, "0.000") & "м" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Ширина верхней полки b'(bf) = " & Format(jb_ / 100, "0.000") & "м" & vbCrLf
            End If
            If _Toolbar4_Button3.Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Высота ребра h0 (hr) = " & Format(Val(Text1(23).Text), "0.000") & "м" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Ширина верхней полки b'(bf) = " & Format(jb_ / 100, "0.000") & "м" & vbCrLf
            End If
            If _Toolbar4_Button4.Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Высота ребра h0 (hr) = " & Format(Val(Text1(23).Text), "0.000") & "м" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Ширина нижней полки b1 = " & Format(jb / 100, "0.000") & "м" & vbCrLf
            End If
            ' The command line must begin with exactly "svaya" and kcom must exceed 1 for a single
            ' h0 line. Otherwise the bottom h0, and with dfr the top values, print as in the first
            ' route.
            If Strings.Left(Command(), 5) = "svaya" And Module1.kcom > 1 Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Значение h0 до арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") & "см" & vbCrLf
            Else
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Значение h0 до нижней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") & "см" & vbCrLf
                If dfr.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Значение h0 до верхней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(25).Text), "0.000") & "см" & vbCrLf
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Расстояние от грани сечения до оси нижних стержней а = " & Format(Val(Text1(20).Text), "0.0##") & "см" & vbCrLf
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Расстояние от грани сечения до оси верхних стержней а' = " & Format(Val(Text1(25).Text), "0.0##") & "см" & vbCrLf
                End If
            End If
157:
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Материал: " & vbCrLf
            ' Unlike the first route, Rs and Rsc both print whenever dfr is checked, with no bar
            ' counts and no check of the diameter selections.
            If dfr.Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Расчетное сопротивление стали Rs = " & Combo2.Text & "кг/см2" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Расчетное сопротивление стали Rsc = " & Combo3.Text & "кг/см2" & vbCrLf
            End If
            If mnvrprt.Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Модуль упругости арматуры Es = " & Format(Module1.les, "0") & "кг/см2" & vbCrLf
            End If
            If efr.Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Расчетное сопротивление арматуры Rsw = " & Combo4.Text & "кг/см2" & vbCrLf
                If a6.Checked And efrf1.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=6мм" & vbCrLf
                End If
                If a8.Checked And efrf1.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=8мм" & vbCrLf
                End If
                If a10.Checked And efrf1.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=10мм" & vbCrLf
                End If
                If a12.Checked And efrf1.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=12мм" & vbCrLf
                End If
                If efrf1.Checked And efrf1.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Шаг хомутов Sw = " & Text1(12).Text & "см" & vbCrLf
                End If
                If efrf1.Checked And efrf1.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Площадь сечения хомутов Аsw = " & Text1(14).Text & "см2" & vbCrLf
                End If
            End If
            For idx = 1 To 16
                ' The m options appear only in an interactive run: an empty command line with ivn
                ' at 0.
                If m(idx).Checked And Command() = "" And ivn = 0 Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & m(idx).Text & vbCrLf
                End If
            Next idx
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Rb = " & Text1(5).Text & "кг/см2" & vbCrLf
            My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Rbt = " & Text1(6).Text & "кг/см2" & vbCrLf
            less_()
            If Module1.ktra = 1 Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Соласно требований СП295.1325800.2017 п.6.1.4 при расчете прочности нормальных сечений по предельным усилиям принимаем Rbt = 0" & vbCrLf
            End If
            ' The yb line is left out whenever the program was started with a command line.
            If Command() = "" Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Коэффициент условий работы бетона yb = " & Format(Val(kur.Text), "0.0") & vbCrLf
            End If
            If mnvrprt.Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Начальный модуль упругости бетона Eb = " & Text20.Text & "кг/см2" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Rbt,ser = " & Text21.Text & "кг/см2" & vbCrLf
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Rb,ser = " & Text22.Text & "кг/см2" & vbCrLf
            End If
            If mn_progib(0).Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & "Коэффициент ползучести бетона фb,cr = " & Format(Val(hthy(0).Text), "0.0##") & vbCrLf
                If fot75.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & fot75.Text & vbCrLf
                End If
                If fot50.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & fot50.Text & vbCrLf
                End If
                If fot40.Checked Then
                    My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & fot40.Text & vbCrLf
                End If
            End If
            If spanTitle <> "" Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & spanTitle & vbCrLf
            End If
            sfrm3 = My.Forms.Form3.R1.Text
            rasch_prolet_Click(rasch_prolet, New System.EventArgs())
            Ch3.Checked = True
            Ch4.Checked = True
            If mn_progib(0).Checked Then
                My.Forms.Form3.R1.Text = My.Forms.Form3.R1.Text & vbCrLf & sprogib
            End If
            redss()
            On Error GoTo 23
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(p2.Image)
            Module1.k_bufer = 0
            While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(p2.Image)
                Module1.k_bufer = Module1.k_bufer + 1
                If Module1.k_bufer = 3 Then Module1.bufer()
            End While
            pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Схема (все нагрузки)")
            My.Forms.Form3.R1.SelectionStart = pos - 2
            My.Forms.Form3.R1.SelectionLength = 0
            Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            My.Computer.Clipboard.Clear()
            ' imgW and imgH are declared again here because the first route's declarations are
            ' scoped to its own If block.
            Dim imgW As Short = p3.ClientRectangle.Width
            Dim imgH As Short = p3.ClientRectangle.Height
            If imgW > 650 Then imgW = 650
            Dim bmpQ As New Bitmap(imgW, imgH)
            Dim grQ As Graphics = Graphics.FromImage(bmpQ)
            grQ.DrawImage(p3.Image, New Rectangle(0, 0, imgW, imgH), New Rectangle(0, 0, imgW, imgH), GraphicsUnit.Pixel)
            My.Computer.Clipboard.SetImage(bmpQ)
            Module1.k_bufer = 0
            While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(bmpQ)
                Module1.k_bufer = Module1.k_bufer + 1
                If Module1.k_bufer = 3 Then Module1.bufer()
            End While
            pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра Q(т) (все нагрузки)")
            My.Forms.Form3.R1.SelectionStart = pos - 2
            My.Forms.Form3.R1.SelectionLength = 0
            Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            My.Computer.Clipboard.Clear()
            imgW = p4.ClientRectangle.Width
            imgH = p4.ClientRectangle.Height
            If imgW > 650 Then imgW = 650
            Dim bmpM As New Bitmap(imgW, imgH)
            Dim grM As Graphics = Graphics.FromImage(bmpM)
            grM.DrawImage(p4.Image, New Rectangle(0, 0, imgW, imgH), New Rectangle(0, 0, imgW, imgH), GraphicsUnit.Pixel)
            My.Computer.Clipboard.SetImage(bmpM)
            Module1.k_bufer = 0
            While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(bmpM)
                Module1.k_bufer = Module1.k_bufer + 1
                If Module1.k_bufer = 3 Then Module1.bufer()
            End While
            pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра M(тм) (все нагрузки)")
            My.Forms.Form3.R1.SelectionStart = pos - 2
            My.Forms.Form3.R1.SelectionLength = 0
            Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            grQ.Dispose()
            bmpQ.Dispose()
            grM.Dispose()
            bmpM.Dispose()
            If Val(Text1(11).Text) <> 0 Or MS4.Rows > 2 Then
                My.Computer.Clipboard.Clear()
                imgW = p5.ClientRectangle.Width
                imgH = p5.ClientRectangle.Height
                If imgW > 650 Then imgW = 650
                Dim bmpT As New Bitmap(imgW, imgH)
                Dim grT As Graphics = Graphics.FromImage(bmpT)
                grT.DrawImage(p5.Image, New Rectangle(0, 0, imgW, imgH), New Rectangle(0, 0, imgW, imgH), GraphicsUnit.Pixel)
                My.Computer.Clipboard.SetImage(bmpT)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(bmpT)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра T(тм)")
                My.Forms.Form3.R1.SelectionStart = pos - 2
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
                grT.Dispose()
                bmpT.Dispose()
            End If
            ' As in the first route, only qrmmaxcrc3 brings the short-term pictures, even though
            ' the captions were written for any of the three maxima.
            If qrmmaxcrc3 <> 0 Then
                Ch3.Checked = False
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(p2.Image)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(p2.Image)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Схема (кратковременные нагрузки)")
                My.Forms.Form3.R1.SelectionStart = pos - 2
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
                My.Computer.Clipboard.Clear()
                imgW = p3.ClientRectangle.Width
                imgH = p3.ClientRectangle.Height
                If imgW > 650 Then imgW = 650
                Dim bmpQk As New Bitmap(imgW, imgH)
                Dim grQk As Graphics = Graphics.FromImage(bmpQk)
                grQk.DrawImage(p3.Image, New Rectangle(0, 0, imgW, imgH), New Rectangle(0, 0, imgW, imgH), GraphicsUnit.Pixel)
                My.Computer.Clipboard.SetImage(bmpQk)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(bmpQk)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра Q(т) (кратковременные нагрузки)")
                My.Forms.Form3.R1.SelectionStart = pos - 2
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
                My.Computer.Clipboard.Clear()
                imgW = p4.ClientRectangle.Width
                imgH = p4.ClientRectangle.Height
                If imgW > 650 Then imgW = 650
                Dim bmpMk As New Bitmap(imgW, imgH)
                Dim grMk As Graphics = Graphics.FromImage(bmpMk)
                grMk.DrawImage(p4.Image, New Rectangle(0, 0, imgW, imgH), New Rectangle(0, 0, imgW, imgH), GraphicsUnit.Pixel)
                My.Computer.Clipboard.SetImage(bmpMk)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(bmpMk)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра M(тм) (кратковременные нагрузки)")
                My.Forms.Form3.R1.SelectionStart = pos - 2
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
                grQk.Dispose()
                bmpQk.Dispose()
                grMk.Dispose()
                bmpMk.Dispose()
            Else
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Схема (кратковременные нагрузки)")
                If pos > 0 Then
                    My.Forms.Form3.R1.SelectionStart = pos - 1
                    My.Forms.Form3.R1.SelectionLength = Len("Рисунок. Схема (кратковременные нагрузки)")
                End If
                My.Forms.Form3.R1.SelectedText = ""
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра Q(т) (кратковременные нагрузки)")
                If pos > 0 Then
                    My.Forms.Form3.R1.SelectionStart = pos - 1
                    My.Forms.Form3.R1.SelectionLength = Len("Рисунок. Эпюра Q(т) (кратковременные нагрузки)")
                End If
                My.Forms.Form3.R1.SelectedText = ""
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Эпюра M(тм) (кратковременные нагрузки)")
                If pos > 0 Then
                    My.Forms.Form3.R1.SelectionStart = pos - 1
                    My.Forms.Form3.R1.SelectionLength = Len("Рисунок. Эпюра M(тм) (кратковременные нагрузки)")
                End If
                My.Forms.Form3.R1.SelectedText = ""
            End If
            If MS4.Rows > 2 Then
                MS4.Row = 1
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS4.Picture)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(MS4.Picture)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "ящие моменты")
                My.Forms.Form3.R1.SelectionStart = pos + 15
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            If MS5.Rows > 2 Then
                MS5.Row = 1
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS5.Picture)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(MS5.Picture)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "ющие моменты")
                My.Forms.Form3.R1.SelectionStart = pos + 15
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            If MS6.Rows > 2 Then
                MS6.Row = 1
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS6.Picture)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(MS6.Picture)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "нном участке")
                My.Forms.Form3.R1.SelectionStart = pos + 15
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            If MS1.Rows > 2 Then
                MS1.Row = 1
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS1.Picture)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(MS1.Picture)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "ые силы")
                My.Forms.Form3.R1.SelectionStart = pos + 8
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            ch3jk()
            If ikons <> 0 Then
                For span = 6 To 12
                    If Option7(span).Checked Then spanSel = span
                Next span
                itrans_ms = spanSel
                ms_tr()
            End If
            If erfref.Checked And mn_progib(0).Checked Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS3.Picture)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(MS3.Picture)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "нта S: ")
                If pos <> 0 Then
                    My.Forms.Form3.R1.SelectionStart = pos + 8
                    My.Forms.Form3.R1.SelectionLength = 0
                End If
                If pos <> 0 Then Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            If fdwef.Checked And mn_progib(0).Checked Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(My.Forms.Form4.MS5.Picture)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(My.Forms.Form4.MS5.Picture)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "нта S: ")
                If pos <> 0 Then
                    My.Forms.Form3.R1.SelectionStart = pos + 8
                    My.Forms.Form3.R1.SelectionLength = 0
                End If
                If pos <> 0 Then Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            If Not _Toolbar4_Button1.Checked Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Image6.Image)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(Image6.Image)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Cечение")
                If pos <> 0 Then
                    My.Forms.Form3.R1.SelectionStart = pos - 2
                    My.Forms.Form3.R1.SelectionLength = 0
                End If
                If pos <> 0 Then Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            End If
            ' kot is raised to 2 only around this ris call and set back to 1 before the paste, so
            ' ris draws this section with that mode. The first route keeps kot at 1 here.
            kot = 2
            idx = 0
            If ColorTranslator.ToOle(Text5.BackColor) = ColorTranslator.ToOle(Color.Red) Then
                Text5.BackColor = Color.White
                idx = 1
            End If
            P1.BackColor = Color.White
            ris()
            If idx = 1 Then Text5.BackColor = Color.Red
            kot = 1
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(P1.Image)
            Module1.k_bufer = 0
            While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(P1.Image)
                Module1.k_bufer = Module1.k_bufer + 1
                If Module1.k_bufer = 3 Then Module1.bufer()
            End While
            pos = InStr(1, My.Forms.Form3.R1.Text, "Рисунок. Cечение")
            My.Forms.Form3.R1.SelectionStart = pos - 2
            My.Forms.Form3.R1.SelectionLength = 0
            Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
            My.Computer.Clipboard.Clear()
            Module1.sys9 = Module1.sys8
            ' The empty Then branch means a second drawing is added only when dfr is checked,
            ' Text5 is not red (ToOle of pure red is 255), the command line is empty and ivn is
            ' not 1.
            If Not dfr.Checked Or ColorTranslator.ToOle(Text5.BackColor) = 255 Or Command() <> "" Or ivn = 1 Then
            Else
                ' ris redraws P1 for the extra image. The caret is then put at Len of the text,
                ' which is after the last character, so this image is appended at the very end.
                ris()
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(P1.Image)
                Module1.k_bufer = 0
                While Module1.k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(P1.Image)
                    Module1.k_bufer = Module1.k_bufer + 1
                    If Module1.k_bufer = 3 Then Module1.bufer()
                End While
                pos = Len(My.Forms.Form3.R1.Text)
                My.Forms.Form3.R1.SelectionStart = pos
                My.Forms.Form3.R1.SelectionLength = 0
                Module2.SendMessage(My.Forms.Form3.R1.Handle.ToInt32, &H302, 0, 0)
                My.Computer.Clipboard.Clear()
            End If
345:
            ' Restores P1's system background, which was set to white for the section drawing.
            P1.BackColor = ColorTranslator.FromOle(&H8000000F)
        End If
        ' kot returns to 0 only on this normal path; both routes meet here.
        kot = 0
        ' The report window opens only in an interactive run and only when kprov is not 1.
        ' Otherwise the filled report stays hidden.
        If Command() = "" And kprov <> 1 Then
            My.Forms.Form3.Show()
            My.Forms.Form3.Activate()
        End If
        ' A final ris call redraws the drawing area on the form for an interactive run.
        If Command() = "" Then ris()
        ' Trapping is switched off before the normal exit, so the handlers below run only when an
        ' error jumps to them.
        On Error GoTo 0
        Exit Sub
23:
        ' Clipboard or paste failures land here. Resume Next continues after the failing
        ' statement, so usually only the image being handled is lost.
        MsgBox("Ошибка при доступе к буферу обмена !", MsgBoxStyle.Critical, "Отчет ")
        Resume Next
24:
        ' Shows the failure with Err.Description and ssoob in the title, then disables trapping
        ' and falls through to End Sub. R1 keeps whatever text was written before the error.
        MsgBox("Не могу сохранить расчет армирования ! " & Err.Description, MsgBoxStyle.Critical, "Расчет армирования " & ssoob)
        On Error GoTo 0
    End Sub
End Class
End Namespace
