' Builds a calculation report for a reinforced concrete section in Form3.R1 and then pastes
' pictures into it through the clipboard. The report starts with the input data read from this
' form's controls. It then gets results from the calculation routine that lrpodsdp selects, along
' with optional deflection text. Pictures are pasted last: the scheme from Fm4.P1, and the section
' drawn by ris() into P1. Each picture is placed by searching the finished text for a heading
' string, so the headings "Схема" and "Рисунок. Cечение" must be written first and keep their
' exact spelling. The errtg branch always lists the full inputs. The other branch drops some lines
' when the program was started with command-line arguments.
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.Office.Interop
Imports System.Management
Imports System.Type
Imports Microsoft.Office.Core
Imports My
Imports Microsoft.VisualBasic.VBMath
Imports WMPLib
Imports AxWMPLib

Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the report in a fixed order: clear the text, write the input data, snapshot it into
    ''' sfrm3, run the calculation, then paste the images. Form3 is shown only when Command() is
    ''' empty. With command-line arguments the method returns without showing Form3 or redrawing.
    ''' </summary>
    Private Sub ere2()


        ' The report is rebuilt from scratch on every call, so earlier results and pasted pictures
        ' are discarded.
        Form3.R1.Text = ""
        ' kot is shared state. It is 1 while the report is built, 2 only around the ris() call in
        ' the second branch, and 0 when the method finishes.
        kot = 1
        Form3.R1.Text = Form3.R1.Text + "Исходные данные:" & vbCrLf
        Form3.R1.Text = Form3.R1.Text + "Схема" & vbCrLf
        Dim k As Integer
        Dim kz As Short
        ' errtg selects the full listing. The Else branch trims some lines when Command() is not
        ' empty or ivn is not 0.
        If errtg.Checked Then
            sys9 = sys8
            sys9 = sys8
            ' This caption is the anchor that the section picture is later pasted in front of, so
            ' it must match the InStr search text exactly.
            Form3.R1.Text = Form3.R1.Text + vbCrLf & vbCrLf & "Рисунок. Cечение" & vbCrLf & vbCrLf
            Form3.R1.Text = Form3.R1.Text + "Высота сечения h = " & Format(Val(Text1(0).Text), "0.000") & "м" & vbCrLf
            Form3.R1.Text = Form3.R1.Text + "Ширина сечения b = " & Format(Val(Text1(1).Text), "0.000") & "м" & vbCrLf
            ' h is entered in metres and a in centimetres, so h*100 - a gives h0 in cm. Example: h
            ' = 0.5 and a = 4 gives 50 - 4 = "46.000".
            Form3.R1.Text = Form3.R1.Text + "Значение h0 до нижней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") & "см" & vbCrLf
            If dfr.Checked Then
                Form3.R1.Text = Form3.R1.Text + "Значение h0 до верхней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(25).Text), "0.000") & "см" & vbCrLf
                Form3.R1.Text = Form3.R1.Text + "Расстояние от грани сечения до оси нижних стержней а = " & Format(Val(Text1(20).Text), "0.0##") & "см" & vbCrLf
                Form3.R1.Text = Form3.R1.Text + "Расстояние от грани сечения до оси верхних стержней а' = " & Format(Val(Text1(25).Text), "0.0##") & "см" & vbCrLf
            End If
            Form3.R1.Text = Form3.R1.Text + "Материал: " & vbCrLf
            ' kchr is used as an index into kd offset by one. A value of -1 means no bar is
            ' chosen, and then the bar lines are skipped.
            If dfr.Checked And kchr > -1 Then
                Form3.R1.Text = Form3.R1.Text + "Расчетное сопротивление стали Rs = " & Combo2.Text & "кг/см2" & vbCrLf
                Form3.R1.Text = Form3.R1.Text + "Нижние стержни - " & Format(Val(krst.Text), "0.0") & "шт. d" & Str$(kd(kchr + 1)) & vbCrLf
                ' The top bars are listed only inside the bottom-bar block, and only when kchs
                ' also points at a diameter in kd.
                If hkdj.Checked And kchs > -1 Then
                    Form3.R1.Text = Form3.R1.Text + "Расчетное сопротивление стали Rsc = " & Combo3.Text & "кг/см2" & vbCrLf
                    Form3.R1.Text = Form3.R1.Text + "Верхние стержни - " & Format(Val(ksst.Text), "0.0") & "шт. d" & Str$(kd(kchs + 1)) & vbCrLf
                End If
            End If
            If mnvrprt.Checked Then
                Form3.R1.Text = Form3.R1.Text + "Модуль упругости арматуры Es = " & Format(les, "0") & "кг/см2" & vbCrLf
            End If
            If efr.Checked Then
                Form3.R1.Text = Form3.R1.Text + "Расчетное сопротивление арматуры Rsw = " & Combo4.Text & "кг/см2" & vbCrLf
                ' Only the diameter whose option is checked adds a line, and only when efrf1 is
                ' also checked. The bar count comes from Text1(21), rounded to a whole number.
                If a6.Checked And efrf1.Checked Then Form3.R1.Text = Form3.R1.Text + "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=6мм" & vbCrLf
                If a8.Checked And efrf1.Checked Then Form3.R1.Text = Form3.R1.Text + "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=8мм" & vbCrLf
                If a10.Checked And efrf1.Checked Then Form3.R1.Text = Form3.R1.Text + "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=10мм" & vbCrLf
                If a12.Checked And efrf1.Checked Then Form3.R1.Text = Form3.R1.Text + "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=12мм" & vbCrLf
                ' The condition repeats efrf1, so the stirrup spacing and area appear whenever
                ' efrf1 is checked. Both values are copied as typed, without Val or Format.
                If efrf1.Checked And efrf1.Checked Then Form3.R1.Text = Form3.R1.Text + "Шаг хомутов Sw = " & Text1(12).Text & "см" & vbCrLf
                If efrf1.Checked And efrf1.Checked Then Form3.R1.Text = Form3.R1.Text + "Площадь сечения хомутов Аsw = " & Text1(14).Text & "см2" & vbCrLf
            End If
            ' Entries 1 to 16 of m are scanned, and the caption of each checked one is written as
            ' a line of its own.
            For kz = 1 To 16
                If m(kz).Checked Then Form3.R1.Text = Form3.R1.Text + m(kz).Text & vbCrLf
            Next kz
            Form3.R1.Text = Form3.R1.Text + "Rb = " & Text1(5).Text & "кг/см2" & vbCrLf
            Form3.R1.Text = Form3.R1.Text + "Rbt = " & Text1(6).Text & "кг/см2" & vbCrLf

            ' ktra is tested right after less_() runs, so the value it holds at that point decides
            ' whether the Rbt = 0 note is written.
            less_()
            If ktra = 1 Then
                Form3.R1.Text = Form3.R1.Text + "Соласно требований СП295.1325800.2017 п.6.1.4 при расчете прочности нормальных сечений по предельным усилиям принимаем Rbt = 0" & vbCrLf
            End If
            Form3.R1.Text = Form3.R1.Text + "Коэффициент условий работы бетона yb = " & Format(Val(kur.Text), "0.0") & vbCrLf
            sys9 = sys8
            If mnvrprt.Checked Then
                Form3.R1.Text = Form3.R1.Text + "Начальный модуль упругости бетона Eb = " & Text20.Text & "кг/см2" & vbCrLf
                Form3.R1.Text = Form3.R1.Text + "Rbt,ser = " & Text21.Text & "кг/см2" + vbCrLf
                Form3.R1.Text = Form3.R1.Text + "Rb,ser = " & Text22.Text & "кг/см2" & vbCrLf
            End If
            If mn_progib(0).Checked Then
                Form3.R1.Text = Form3.R1.Text + "Коэффициент ползучести бетона фb,cr = " & Format(Val(hthy(0).Text), "0.0##") & vbCrLf
                If fot75.Checked Then Form3.R1.Text = Form3.R1.Text + fot75.Text + vbCrLf
                If fot50.Checked Then Form3.R1.Text = Form3.R1.Text + fot50.Text + vbCrLf
                If fot40.Checked Then Form3.R1.Text = Form3.R1.Text + fot40.Text + vbCrLf
            End If
            ' sfrm3 keeps the input-data text as it stands before any calculation routine appends
            ' results.
            sfrm3 = Form3.R1.Text
            ' Each lrpodsdp value from 1 to 3 calls one routine; any other value runs no
            ' calculation. Value 3 also skips the scheme paste below.
            If lrpodsdp = 1 Then mxras()
            If lrpodsdp = 2 Then myras()
            If lrpodsdp = 3 Then mxras_pod()
            ' sprogib is appended only when the deflection option is checked, after the
            ' calculation routine has run.
            If mn_progib(0).Checked Then Form3.R1.Text = Form3.R1.Text + vbCrLf + sprogib
            redss()
            ' From here on, a clipboard or paste failure jumps to L1, shows a message and resumes,
            ' so the report still gets built. The other branch installs the same handler.
            On Error GoTo L1

            ' Copies the Fm4.P1 scheme to the clipboard. If ContainsImage still reports no image,
            ' it retries up to three more times and calls bufer() on the third retry, which also
            ' ends the loop.
            If lrpodsdp < 3 Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Fm4.P1.Image)
                k_bufer = 0
                While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(Fm4.P1.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                End While
                k = InStr(1, Form3.R1.Text, "Схема")
                ' InStr is 1-based and SelectionStart is 0-based, so k + 7 places the caret a few
                ' characters past the start of "Схема", past the heading itself. This branch adds
                ' two more characters than the other branch uses.
                Form3.R1.SelectionStart = k + 7
                ' A zero selection length makes WM_PASTE insert at the caret instead of replacing
                ' text.
                Form3.R1.SelectionLength = 0
                Dim hWnd2 As Integer
                Dim WM_PASTE As Integer
                Dim wPARAM As Integer
                Dim LPARAM As Long
                hWnd2 = Form3.R1.Handle.ToInt32
                WM_PASTE = &H302   'Вставляет данные из буфера обмена в текущую позицию курсора.
                wPARAM = 0
                LPARAM = 0
                SendMessage(hWnd2, WM_PASTE, wPARAM, LPARAM)
            End If
            P1.BackColor = Color.White
            Dim cmbk As Short = 0
            If ColorTranslator.ToOle(Text5.BackColor) = ColorTranslator.ToOle(Color.Red) Then
                Text5.BackColor = Color.White
                cmbk = 1
            End If

            ris()
            If cmbk = 1 Then Text5.BackColor = Color.Red

            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(P1.Image)
            k_bufer = 0
            While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(P1.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then bufer()
            End While
            ' k - 2 is one position before the caption in 0-based terms, so the section picture
            ' lands just above "Рисунок. Cечение".
            k = InStr(1, Form3.R1.Text, "Рисунок. Cечение")
            Form3.R1.SelectionStart = k - 2
            Form3.R1.SelectionLength = 0
            Dim hWnd1 As Integer
            Dim WM_PASTE1 As Integer
            Dim wPARAM1 As Integer
            Dim LPARAM1 As Long
            hWnd1 = Form3.R1.Handle.ToInt32
            WM_PASTE1 = &H302   'Вставляет данные из буфера обмена в текущую позицию курсора.
            wPARAM1 = 0
            LPARAM1 = 0
            SendMessage(hWnd1, WM_PASTE1, wPARAM1, LPARAM1)
            ' The clipboard is cleared after each paste so that a picture does not stay there for
            ' a later paste or other programs.
            My.Computer.Clipboard.Clear()
            P1.BackColor = ColorTranslator.FromOle(vbButtonFace)
656:
        Else
            Form3.R1.Text = Form3.R1.Text + vbCrLf + "Рисунок. Cечение" & vbCrLf & vbCrLf
            Form3.R1.Text = Form3.R1.Text + "Высота сечения h = " & Format(Val(Text1(0).Text), "0.000") & "м" & vbCrLf

            sys9 = sys8

            Form3.R1.Text = Form3.R1.Text + "Ширина сечения b = " & Format(Val(Text1(1).Text), "0.000") & "м" & vbCrLf
            ' When the command line starts with "svaya" and kcom is above 1, a single h0 line is
            ' written without the top/bottom split.
            If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And kcom > 1 Then
                Form3.R1.Text = Form3.R1.Text + "Значение h0 до арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") & "см" & vbCrLf
            Else
                Form3.R1.Text = Form3.R1.Text + "Значение h0 до нижней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") & "см" & vbCrLf
                If dfr.Checked Then
                    Form3.R1.Text = Form3.R1.Text + "Значение h0 до верхней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(25).Text), "0.000") & "см" & vbCrLf
                    Form3.R1.Text = Form3.R1.Text + "Расстояние от грани сечения до оси нижних стержней а = " & Format(Val(Text1(20).Text), "0.0##") & "см" & vbCrLf
                    Form3.R1.Text = Form3.R1.Text + "Расстояние от грани сечения до оси верхних стержней а' = " & Format(Val(Text1(25).Text), "0.0##") & "см" & vbCrLf
                End If
            End If
157:
            ' In this branch Rs and Rsc are written whenever dfr is checked. Unlike the errtg
            ' branch, kchr and kchs are not checked, and no bar counts are written.
            Form3.R1.Text = Form3.R1.Text + "Материал: " & vbCrLf
            If dfr.Checked Then
                Form3.R1.Text = Form3.R1.Text + "Расчетное сопротивление стали Rs = " & Combo2.Text & "кг/см2" & vbCrLf
                Form3.R1.Text = Form3.R1.Text + "Расчетное сопротивление стали Rsc = " & Combo3.Text & "кг/см2" & vbCrLf
            End If
            If mnvrprt.Checked Then
                Form3.R1.Text = Form3.R1.Text + "Модуль упругости арматуры Es = " & Format(les, "0") & "кг/см2" & vbCrLf
            End If
            If efr.Checked Then
                Form3.R1.Text = Form3.R1.Text + "Расчетное сопротивление арматуры Rsw = " & Combo4.Text & "кг/см2" & vbCrLf
                If a6.Checked And efrf1.Checked Then Form3.R1.Text = Form3.R1.Text + "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=6мм" & vbCrLf
                If a8.Checked And efrf1.Checked Then Form3.R1.Text = Form3.R1.Text + "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=8мм" & vbCrLf
                If a10.Checked And efrf1.Checked Then Form3.R1.Text = Form3.R1.Text + "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=10мм" & vbCrLf
                If a12.Checked And efrf1.Checked Then Form3.R1.Text = Form3.R1.Text + "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=12мм" & vbCrLf
                If efrf1.Checked And efrf1.Checked Then Form3.R1.Text = Form3.R1.Text + "Шаг хомутов Sw = " & Text1(12).Text & "см" & vbCrLf
                If efrf1.Checked And efrf1.Checked Then Form3.R1.Text = Form3.R1.Text + "Площадь сечения хомутов Аsw = " & Text1(14).Text & "см2" & vbCrLf
            End If

            For kz = 1 To 16
                ' Outside interactive use (Command() not empty, or ivn = 1), the entries of m are
                ' left out of the report.
                If m(kz).Checked And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + m(kz).Text & vbCrLf
            Next kz
            Form3.R1.Text = Form3.R1.Text + "Rb = " & Text1(5).Text & "кг/см2" & vbCrLf
            Form3.R1.Text = Form3.R1.Text + "Rbt = " & Text1(6).Text & "кг/см2" & vbCrLf

            less_()
            If ktra = 1 Then
                Form3.R1.Text = Form3.R1.Text + "Соласно требований СП295.1325800.2017 п.6.1.4 при расчете прочности нормальных сечений по предельным усилиям принимаем Rbt = 0" & vbCrLf
            End If
            ' The concrete working-condition factor is written only when there is no command line.
            If Command() = "" Then Form3.R1.Text = Form3.R1.Text + "Коэффициент условий работы бетона yb = " & Format(Val(kur.Text), "0.0") & vbCrLf
            If mnvrprt.Checked Then
                Form3.R1.Text = Form3.R1.Text + "Начальный модуль упругости бетона Eb = " & Text20.Text & "кг/см2" & vbCrLf
                Form3.R1.Text = Form3.R1.Text + "Rbt,ser = " & Text21.Text & "кг/см2" + vbCrLf
                Form3.R1.Text = Form3.R1.Text + "Rb,ser = " & Text22.Text & "кг/см2" & vbCrLf
            End If
            If mn_progib(0).Checked Then
                Form3.R1.Text = Form3.R1.Text + "Коэффициент ползучести бетона фb,cr = " & Format(Val(hthy(0).Text), "0.0##") & vbCrLf
                If fot75.Checked Then Form3.R1.Text = Form3.R1.Text + fot75.Text + vbCrLf
                If fot50.Checked Then Form3.R1.Text = Form3.R1.Text + fot50.Text + vbCrLf
                If fot40.Checked Then Form3.R1.Text = Form3.R1.Text + fot40.Text + vbCrLf
            End If
            sfrm3 = Form3.R1.Text
            If lrpodsdp = 1 Then mxras()
            If lrpodsdp = 2 Then myras()
            If lrpodsdp = 3 Then mxras_pod()
            If mn_progib(0).Checked Then Form3.R1.Text = Form3.R1.Text + vbCrLf + sprogib
            redss()
            On Error GoTo L1
            If lrpodsdp < 3 Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Fm4.P1.Image)
                k_bufer = 0
                While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(Fm4.P1.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                End While
                k = InStr(1, Form3.R1.Text, "Схема")
                ' k + 5 is two characters less than the errtg branch's offset, so the scheme
                ' picture goes a little nearer to the heading.
                Form3.R1.SelectionStart = k + 5
                Form3.R1.SelectionLength = 0
                Dim hWnd3 As Integer
                Dim WM_PASTE2 As Integer
                Dim wPARAM2 As Integer
                Dim LPARAM2 As Long
                hWnd3 = Form3.R1.Handle.ToInt32
                WM_PASTE2 = &H302   'Вставляет данные из буфера обмена в текущую позицию курсора.
                wPARAM2 = 0
                LPARAM2 = 0
                SendMessage(hWnd3, WM_PASTE2, wPARAM2, LPARAM2)

            End If
            ' kot is 2 only during this ris() call and is set back to 1 right after it.
            kot = 2
            Dim cmbk As Short = 0
            If ColorTranslator.ToOle(Text5.BackColor) = ColorTranslator.ToOle(Color.Red) Then
                Text5.BackColor = Color.White
                cmbk = 1
            End If
            P1.BackColor = Color.White
            ris()
            If cmbk = 1 Then Text5.BackColor = Color.Red
            kot = 1
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(P1.Image)
            k_bufer = 0
            While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(P1.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then bufer()
            End While
            ' The section image is pasted before the caption with the same k - 2 offset as in the
            ' errtg branch.
            k = InStr(1, Form3.R1.Text, "Рисунок. Cечение")
            Form3.R1.SelectionStart = k - 2
            Form3.R1.SelectionLength = 0
            Dim hWnd1 As Integer
            Dim WM_PASTE1 As Integer
            Dim wPARAM1 As Integer
            Dim LPARAM1 As Long
            hWnd1 = Form3.R1.Handle.ToInt32
            WM_PASTE1 = &H302   'Вставляет данные из буфера обмена в текущую позицию курсора.
            wPARAM1 = 0
            LPARAM1 = 0
            SendMessage(hWnd1, WM_PASTE1, wPARAM1, LPARAM1)
            My.Computer.Clipboard.Clear()
            sys9 = sys8

            ' The extra drawing at the end of the report is skipped when dfr is not checked, when
            ' Text5 is still red, when there is a command line, or when ivn is 1.
            If dfr.Checked = False Or ColorTranslator.ToOle(Text5.BackColor) = vbRed Or Command() <> "" Or ivn = 1 Then GoTo 345
            ' ris() runs again and its picture is pasted at the end of the text, with the caret
            ' set at Len of the report text.
            ris()
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(P1.Image)
            k_bufer = 0
            While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(P1.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then bufer()
            End While
            ' A caret placed at the text length appends the picture after everything written so
            ' far, including the calculation results.
            Dim nmb As Integer = Len(Form3.R1.Text)
            Form3.R1.SelectionStart = nmb
            Form3.R1.SelectionLength = 0
            Dim hWnd4 As Integer
            Dim WM_PASTE4 As Integer
            Dim wPARAM4 As Integer
            Dim LPARAM4 As Long
            hWnd4 = Form3.R1.Handle.ToInt32
            WM_PASTE4 = &H302   'Вставляет данные из буфера обмена в текущую позицию курсора.
            wPARAM4 = 0
            LPARAM4 = 0
            SendMessage(hWnd4, WM_PASTE4, wPARAM4, LPARAM4)
            My.Computer.Clipboard.Clear()
345:
            ' Both paths that reach this line, the end-of-report paste and the jump at 267,
            ' restore P1's background here.
            P1.BackColor = ColorTranslator.FromOle(vbButtonFace)
        End If
        ' kot is cleared before Form3 is shown, so the final ris() call runs with kot at 0.
        kot = 0
        If Command() = "" Then
            Form3.Show()
            Form3.Activate()
        End If
        ' Runs started with command-line arguments return here. Interactive runs call ris() once
        ' more to redraw the form after the report work.
        If Command() <> "" Then
            Exit Sub
        Else
            ris()
            Exit Sub
        End If

        Exit Sub

23:
        MsgBox("Не могу сохранить расчет армирования ! " + Err.Description, vbCritical, "Расчет армирования " & ssoob)
        Exit Sub
L1:
3993:
        ' After the message, Resume Next continues with the statement after the one that failed,
        ' so the rest of the report is still built.
        MsgBox(Err.Description & " Ошибка доступа к буферу обмена.", vbCritical, "Ошибка")
        Resume Next

    End Sub


End Class
End Namespace
