' Runs the toolbar and control events of a Windows Forms window that shows one of two grids (dg1,
' dg2), a picture box (pic1) or a rich text box (rtb1) at a time. The view buttons decide which
' control is visible, and the copy, paste, insert, delete and clear handlers act only on whichever
' grid is visible. Grids travel through the clipboard as tab-separated text that starts with a
' "Table 1" or "Table 2" line, which the paste handler checks for and strips. The picture view and
' the calculation hand-offs all require b_pole to be True. The hand-offs validate the mesh and
' thickness inputs, then pass the request on by setting controls on balka and enabling one of its
' timers, or prodav's, before closing or activating.
Namespace TALDELIX
Partial Public Class pole
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind to them; ToolStripButton14 to 17
    ''' are read here only for their images.
    ''' </summary>
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents ToolStripButton12 As ToolStripButton
    Friend WithEvents ToolStripButton13 As ToolStripButton
    Friend WithEvents ToolStripButton14 As ToolStripButton
    Friend WithEvents ToolStripButton15 As ToolStripButton
    Friend WithEvents ToolStripButton16 As ToolStripButton
    Friend WithEvents ToolStripButton17 As ToolStripButton
    ''' <summary>
    ''' TextBox1 must hold a positive value before either balka hand-off, and Combo2 and Combo3 keep
    ''' the same SelectedIndex through their handlers.
    ''' </summary>
    Public WithEvents TextBox1 As TextBox
    Public WithEvents Combo2 As ComboBox
    Public WithEvents Combo3 As ComboBox

    ''' <summary>
    ''' Builds one text block for the visible grid, one line per row with cells separated by tabs,
    ''' and puts it on the clipboard; if the picture is visible its image is copied instead.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click

        Dim i, j As Short
        Dim str1 As String = ""

        ' Any failure, including an empty cell whose Value is Nothing so that ToString throws,
        ' jumps to the single error message.
        On Error GoTo err_

        ' Cleared first, so the clipboard ends up empty when none of the three controls is
        ' visible.
        My.Computer.Clipboard.Clear()

        If dg1.Visible = True Then
            ' The 7-character header plus the 2-character line break is exactly what the paste
            ' handler tests for and then drops with Len - 9.
            str1 = "Table 1" & vbNewLine

            ' RowCount - 2 skips the grid's last row, the new-row line: with 3 filled rows
            ' RowCount is 4 and i runs 0 to 2.
            For i = 0 To dg1.RowCount - 2
                For j = 0 To dg1.ColumnCount - 1

                    ' A tab follows every cell except the last, which ends the line; for two
                    ' columns holding 5 and 10 the row becomes "5<tab>10<newline>".
                    If j < dg1.ColumnCount - 1 Then
                        str1 = str1 & dg1(j, i).Value.ToString() & Chr(9)
                    End If
                    If j = dg1.ColumnCount - 1 Then
                        str1 = str1 & dg1(j, i).Value.ToString() & vbNewLine
                    End If

                Next
            Next
            My.Computer.Clipboard.SetText(str1)
        End If
        ' Same layout for dg2 under a "Table 2" header; the view buttons show only one grid at a
        ' time, so normally only one SetText runs.
        If dg2.Visible = True Then
            str1 = "Table 2" & vbNewLine

            For i = 0 To dg2.RowCount - 2
                For j = 0 To dg2.ColumnCount - 1

                    If j < dg2.ColumnCount - 1 Then
                        str1 = str1 & dg2(j, i).Value.ToString() & Chr(9)
                    End If
                    If j = dg2.ColumnCount - 1 Then
                        str1 = str1 & dg2(j, i).Value.ToString() & vbNewLine
                    End If

                Next
            Next
            My.Computer.Clipboard.SetText(str1)
        End If
        ' With the picture view active the bitmap replaces any text placed above.
        If pic1.Visible = True Then
            My.Computer.Clipboard.SetImage(pic1.Image)
        End If

        ' Success resets error handling and leaves before the err_ label.
        On Error GoTo 0
        Exit Sub

err_:
        MsgBox("Ошибка копирования в буфер.", MsgBoxStyle.Critical, "Ошибка")

    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        ' The flag is set before the ToolStripButton4 click handler runs, so that handler already
        ' sees it as True.
        b_otchet = True
        ToolStripButton4_Click(ToolStripButton4, New EventArgs)
    End Sub

    ''' <summary>
    ''' Shows only dg1 and enables the insert, delete and clear buttons, whose handlers act on the
    ''' visible grid.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        dg1.Visible = True
        pic1.Visible = False
        dg2.Visible = False
        rtb1.Visible = False
        ToolStripButton18.Enabled = True
        ToolStripButton19.Enabled = True
        ToolStripButton20.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets the minimum to 500 by 500 one side at a time. Changing Width raises Resize again, so a
    ''' 400 by 300 drag takes three passes: width to 500, then height to 500, then a redraw if the
    ''' picture is shown.
    ''' </summary>
    Private Sub pole_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.Width < 500 Then
            Me.Width = 500
        ElseIf Me.Height < 500 Then
            Me.Height = 500
        Else
            If pic1.Visible = True Then ris()
        End If
    End Sub

    ''' <summary>
    ''' Redraws only while the picture view is active; buttons 8, 9 and 11 do the same.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        If pic1.Visible = True Then ris()
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        If pic1.Visible = True Then ris()
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        If pic1.Visible = True Then ris()
    End Sub

    ''' <summary>
    ''' ComboBox1 is visible only while RadioButton1 is checked; RadioButton2 drives ComboBox2 the
    ''' same way.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            ComboBox1.Visible = True
        Else
            ComboBox1.Visible = False
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            ComboBox2.Visible = True
        Else
            ComboBox2.Visible = False
        End If
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        dg2.Visible = True
        pic1.Visible = False
        dg1.Visible = False
        rtb1.Visible = False
        ToolStripButton18.Enabled = True
        ToolStripButton19.Enabled = True
        ToolStripButton20.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the picture view with i_ris = 1 before ris() is called. The row buttons are disabled
    ''' because they only act on grids, and the images copied from buttons 14 to 17 mark which of
    ''' buttons 12 and 13 was chosen.
    ''' </summary>
    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        If Not b_pole Then
            MsgBox("Выполните расчет усилий.", MsgBoxStyle.Exclamation, "Расчет")
            Exit Sub
        End If

        dg1.Visible = False
        pic1.Visible = True
        dg2.Visible = False
        rtb1.Visible = False
        ToolStripButton18.Enabled = False
        ToolStripButton19.Enabled = False
        ToolStripButton20.Enabled = False
        i_ris = 1
        ToolStripButton12.Image = ToolStripButton16.Image
        ToolStripButton13.Image = ToolStripButton15.Image
        ris()
    End Sub

    ''' <summary>
    ''' Mirrors button 12 with i_ris = 2 and the two images swapped.
    ''' </summary>
    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs) Handles ToolStripButton13.Click
        If Not b_pole Then
            MsgBox("Выполните расчет усилий.", MsgBoxStyle.Exclamation, "Расчет")
            Exit Sub
        End If

        dg1.Visible = False
        pic1.Visible = True
        dg2.Visible = False
        rtb1.Visible = False
        ToolStripButton18.Enabled = False
        ToolStripButton19.Enabled = False
        ToolStripButton20.Enabled = False
        i_ris = 2
        ToolStripButton13.Image = ToolStripButton17.Image
        ToolStripButton12.Image = ToolStripButton14.Image
        ris()
    End Sub

    Private Sub dg1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.CellContentClick
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        If pic1.Visible = True Then ris()
    End Sub

    ''' <summary>
    ''' Pastes clipboard text produced by the copy handler into the visible grid; this is refused
    ''' while balka.kl is visible.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If balka.kl.Visible = True Then
            MsgBox("В деморежиме недоступно!", MsgBoxStyle.Information, "Расчет плиты")
            Exit Sub
        End If

        Dim otv, i, j, stroka As Short
        Dim str As String
        Dim temp As String

        On Error GoTo err_

        If dg1.Visible = True Then
            str = My.Computer.Clipboard.GetText()
            ' The text must begin with the header of the same table, so "Table 2" data cannot be
            ' pasted into dg1.
            If Strings.Left(str, 7) <> "Table 1" Then
                MsgBox("Буфер обмена не содержит даных для таблицы с нагрузками", MsgBoxStyle.Exclamation, "Заполнение таблицы")
                Exit Sub
            End If

            ' Drops the header and its line break; turning line breaks into tabs then makes the
            ' rest one flat stream of tab-terminated values.
            str = Strings.Right(str, Len(str) - 9)
            str = Replace(str, vbNewLine, Chr(9))
            otv = MsgBox("Вставить в таблицу данные из буфера обмена ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Заполнение таблицы")
            ' 7 is the MsgBox result for No.
            If otv = 7 Then Exit Sub

do1:
            ' The new row goes above the current row, so the current row's index grows by one and
            ' Index - 1 addresses the new row. Repeated passes therefore keep the pasted rows in
            ' clipboard order.
            dg1.Rows.Insert(dg1.CurrentRow.Index, 1)
            For j = 0 To dg1.ColumnCount - 1
                ' Values are taken ColumnCount at a time regardless of where the source rows
                ' broke, so the column counts must match for rows to line up. A value with no
                ' trailing tab makes InStr return 0, and the resulting error goes to err_.
                temp = Strings.Left(str, InStr(str, Chr(9)) - 1)

                dg1(j, dg1.CurrentRow.Index - 1).Value = temp
                ' Cuts the value and its tab off the front; for "5<tab>10<tab>" the first pass
                ' leaves "10<tab>".
                str = Strings.Right(str, Len(str) - InStr(str, Chr(9)))
            Next

            ' Another row is inserted while any text remains.
            If str <> "" Then GoTo do1

        End If

        ' The same procedure for dg2 with its own header check.
        If dg2.Visible = True Then
            str = My.Computer.Clipboard.GetText()
            If Strings.Left(str, 7) <> "Table 2" Then
                MsgBox("Буфер обмена не содержит даных для таблицы с плитами", MsgBoxStyle.Exclamation, "Заполнение таблицы")
                Exit Sub
            End If

            str = Strings.Right(str, Len(str) - 9)
            str = Replace(str, vbNewLine, Chr(9))
            otv = MsgBox("Вставить в таблицу данные из буфера обмена ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Заполнение таблицы")
            If otv = 7 Then Exit Sub
do2:
            dg2.Rows.Insert(dg2.CurrentRow.Index, 1)
            For j = 0 To dg2.ColumnCount - 1
                temp = Strings.Left(str, InStr(str, Chr(9)) - 1)

                dg2(j, dg2.CurrentRow.Index - 1).Value = temp
                str = Strings.Right(str, Len(str) - InStr(str, Chr(9)))
            Next

            If str <> "" Then GoTo do2

        End If

        On Error GoTo 0
        Exit Sub

err_:
        MsgBox("Ошибка заполнения таблицы. " & Err.Description, MsgBoxStyle.Critical, "Ошибка")
    End Sub

    ''' <summary>
    ''' Clears the visible grid after confirmation and refuses when it has no rows; in the picture
    ''' or text views nothing happens.
    ''' </summary>
    Private Sub ToolStripButton20_Click(sender As Object, e As EventArgs) Handles ToolStripButton20.Click
        Dim otv As Short

        If dg1.Visible = True Or dg2.Visible = True Then
            If dg1.RowCount = 0 And dg1.Visible = True Then
                MsgBox("Таблица пустая.", MsgBoxStyle.Exclamation, "Таблица")
                Exit Sub
            End If
            If dg2.RowCount = 0 And dg2.Visible = True Then
                MsgBox("Таблица пустая.", MsgBoxStyle.Exclamation, "Таблица")
                Exit Sub
            End If

            otv = MsgBox("Очистить таблицу ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Таблица")
            If otv = 7 Then Exit Sub

            ' Setting RowCount to 1 drops every row but the first.
            If dg1.Visible = True Then dg1.RowCount = 1
            If dg2.Visible = True Then dg2.RowCount = 1

        End If

    End Sub

    ''' <summary>
    ''' Inserts one blank row above the current row of the visible grid after confirmation.
    ''' </summary>
    Private Sub ToolStripButton18_Click(sender As Object, e As EventArgs) Handles ToolStripButton18.Click
        Dim otv As Short


        If dg1.Visible = True Or dg2.Visible = True Then
            If dg1.RowCount = 0 And dg1.Visible = True Then
                MsgBox("Таблица пустая.", MsgBoxStyle.Exclamation, "Таблица")
                Exit Sub
            End If
            If dg2.RowCount = 0 And dg2.Visible = True Then
                MsgBox("Таблица пустая.", MsgBoxStyle.Exclamation, "Таблица")
                Exit Sub
            End If

            ' While balka.kl is visible, dg1 is capped: with RowCount 3, RowCount - 1 is 2 and the
            ' insert is refused.
            If balka.kl.Visible = True And dg1.Visible = True And dg1.RowCount - 1 >= 2 Then
                MsgBox("Количество строк в таблице с нагрузками в деморежиме ограничено!", MsgBoxStyle.Information, "Расчет плиты")
                Exit Sub
            End If


            If dg1.Visible = True Then
                If dg1.CurrentRow.Index = 0 Or dg1.CurrentRow.Index <= dg1.RowCount - 1 Then
                    otv = MsgBox("Вставить новую строку ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Таблица")
                    If otv = 7 Then Exit Sub
                    dg1.Rows.Insert(dg1.CurrentRow.Index, 1)
                End If
            End If

            If dg2.Visible = True Then
                If dg2.CurrentRow.Index = 0 Or dg2.CurrentRow.Index <= dg2.RowCount - 1 Then
                    otv = MsgBox("Вставить новую строку ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Таблица")
                    If otv = 7 Then Exit Sub
                    dg2.Rows.Insert(dg2.CurrentRow.Index, 1)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Deletes the current row after confirmation, never the new-row line: with RowCount 4, only
    ''' indices 0 to 2 qualify.
    ''' </summary>
    Private Sub ToolStripButton19_Click(sender As Object, e As EventArgs) Handles ToolStripButton19.Click
        Dim otv As Short

        If dg1.RowCount = 0 And dg1.Visible = True Then
            MsgBox("Таблица пустая.", MsgBoxStyle.Exclamation, "Таблица")
            Exit Sub
        End If
        If dg2.RowCount = 0 And dg2.Visible = True Then
            MsgBox("Таблица пустая.", MsgBoxStyle.Exclamation, "Таблица")
            Exit Sub
        End If

        If dg1.Visible = True Then
            If (dg1.CurrentRow.Index = 0 Or dg1.CurrentRow.Index <= dg1.RowCount - 2) And Not dg1.CurrentRow.IsNewRow Then
                otv = MsgBox("Удалить текущую строку ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Таблица")
                If otv = 7 Then Exit Sub
                dg1.Rows.Remove(dg1.CurrentRow)
            End If
        End If

        If dg2.Visible = True Then
            If (dg2.CurrentRow.Index = 0 Or dg2.CurrentRow.Index <= dg2.RowCount - 2) And Not dg2.CurrentRow.IsNewRow Then
                otv = MsgBox("Удалить текущую строку ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Таблица")
                If otv = 7 Then Exit Sub
                dg2.Rows.Remove(dg2.CurrentRow)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Validates the inputs and then hands the calculation to balka with mode "4".
    ''' </summary>
    Private Sub ToolStripButton21_Click(sender As Object, e As EventArgs) Handles ToolStripButton21.Click
        If Not b_pole Then
            MsgBox("Выполните расчет усилий.", MsgBoxStyle.Exclamation, "Расчет")
            Exit Sub
        End If

        Dim A1r As Double = 0

        If balka.kl.Visible = True Then
            MsgBox("Расчет армирования плиты в деморежиме недоступен !", MsgBoxStyle.Information, "Расчет плиты")
            Exit Sub
        End If

        ' Checks on the upper mesh run only when a Combo22 item past index 0 is chosen. They need
        ' a nonzero step in TextBox2, a class in Combo2, and an edge distance greater than the
        ' number shown in Combo22.
        If Combo22.SelectedIndex > 0 Then
            If Combo22.SelectedIndex > 0 And Val(TextBox2.Text) = 0 Then
                MsgBox("Не задан шаг верхней сетки.", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
            If Combo2.SelectedIndex < 0 And Combo22.SelectedIndex > 0 Then
                MsgBox("Не задан класс арматуры верхней сетки.", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
            ' Compares numbers, not text: with Combo22 showing 12, a distance of 12 is refused and
            ' 20 passes.
            If Val(_Text1_2.Text) <= Val(Combo22.Text) Then
                MsgBox("Некорректное значение расстояния от края плиты до оси стержней верхней сетки.", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
        End If

        ' The same three checks for the lower mesh using Combo33, TextBox3, Combo3 and _Text1_3.
        If Combo33.SelectedIndex > 0 Then
            If Combo33.SelectedIndex > 0 And Val(TextBox3.Text) = 0 Then
                MsgBox("Не задан шаг нижней сетки.", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
            If Combo3.SelectedIndex < 0 And Combo33.SelectedIndex > 0 Then
                MsgBox("Не задан класс арматуры нижней сетки.", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
            If Val(_Text1_3.Text) <= Val(Combo33.Text) Then
                MsgBox("Некорректное значение расстояния от края плиты до оси стержней нижней сетки.", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
        End If

        If Val(TextBox1.Text) <= 0 Then
            MsgBox("Задайте толщину плиты.", MsgBoxStyle.Exclamation, "Исходные данные")
            Exit Sub
        End If


        ' The request reaches balka only through these control values and the enabled Timer15;
        ' this form then closes.
        balka.www.Checked = False
        balka.qqq.Checked = True
        balka.TextBox38.Text = "4"
        balka.Timer15.Enabled = True

        Close()
    End Sub

    ''' <summary>
    ''' Keeps Combo3 on the same index and rewrites item 1 of both mesh lists to "5" for index 23
    ''' and to "6" otherwise.
    ''' </summary>
    Private Sub Combo2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo2.SelectedIndexChanged

        ' Setting Combo3 re-enters its handler, which assigns the unchanged index back to Combo2;
        ' no further change event fires, so the loop stops.
        Combo3.SelectedIndex = Combo2.SelectedIndex
        If Combo3.SelectedIndex = 23 Then
            Combo22.Items(1) = "5"
            Combo33.Items(1) = "5"
        Else
            Combo22.Items(1) = "6"
            Combo33.Items(1) = "6"
        End If
    End Sub

    Private Sub Combo3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo3.SelectedIndexChanged
        ' Selecting in Combo3 routes through the Combo2 handler, so item 1 of the mesh lists is
        ' updated from either box.
        Combo2.SelectedIndex = Combo3.SelectedIndex
    End Sub

    ''' <summary>
    ''' Takes the text after "=" and its next character, then rounds it to a whole number. For "A=
    ''' 250", Len is 6 and InStr is 2, so the last 3 characters "250" go into TextBox4. Without "=",
    ''' InStr is 0 and only the first character is dropped.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedIndex < 0 Then Exit Sub
        Dim str As String = ComboBox1.SelectedItem.ToString
        TextBox4.Text = Format(Val(Strings.Right(str, Len(str) - InStr(str, "=") - 1)), "0")
    End Sub

    ''' <summary>
    ''' Writes to the same TextBox4 as ComboBox1, so whichever list changed last sets the value.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        If ComboBox2.SelectedIndex < 0 Then Exit Sub
        Dim str As String = ComboBox2.SelectedItem.ToString
        TextBox4.Text = Format(Val(Strings.Right(str, Len(str) - InStr(str, "=") - 1)), "0")
    End Sub

    ''' <summary>
    ''' Identical checks to button 21; the only difference is mode "5" written to balka.TextBox38.
    ''' </summary>
    Private Sub ToolStripButton22_Click(sender As Object, e As EventArgs) Handles ToolStripButton22.Click
        If Not b_pole Then
            MsgBox("Выполните расчет усилий.", MsgBoxStyle.Exclamation, "Расчет")
            Exit Sub
        End If

        Dim A1r As Double = 0

        If balka.kl.Visible = True Then
            MsgBox("Расчет армирования плиты в деморежиме недоступен !", MsgBoxStyle.Information, "Расчет плиты")
            Exit Sub
        End If

        If Combo22.SelectedIndex > 0 Then
            If Combo22.SelectedIndex > 0 And Val(TextBox2.Text) = 0 Then
                MsgBox("Не задан шаг верхней сетки.", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
            If Combo2.SelectedIndex < 0 And Combo22.SelectedIndex > 0 Then
                MsgBox("Не задан класс арматуры верхней сетки.", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
            If Val(_Text1_2.Text) <= Val(Combo22.Text) Then
                MsgBox("Некорректное значение расстояния от края плиты до оси стержней верхней сетки.", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
        End If

        If Combo33.SelectedIndex > 0 Then
            If Combo33.SelectedIndex > 0 And Val(TextBox3.Text) = 0 Then
                MsgBox("Не задан шаг нижней сетки.", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
            If Combo3.SelectedIndex < 0 And Combo33.SelectedIndex > 0 Then
                MsgBox("Не задан класс арматуры нижней сетки.", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
            If Val(_Text1_3.Text) <= Val(Combo33.Text) Then
                MsgBox("Некорректное значение расстояния от края плиты до оси стержней нижней сетки.", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
        End If

        If Val(TextBox1.Text) <= 0 Then
            MsgBox("Задайте толщину плиты.", MsgBoxStyle.Exclamation, "Исходные данные")
            Exit Sub
        End If

        balka.www.Checked = False
        balka.qqq.Checked = True
        balka.TextBox38.Text = "5"
        balka.Timer15.Enabled = True
        Close()
    End Sub

    Private Sub ToolStripButton23_Click(sender As Object, e As EventArgs) Handles ToolStripButton23.Click
        If Not b_pole Then
            MsgBox("Выполните расчет усилий.", MsgBoxStyle.Exclamation, "Расчет")
            Exit Sub
        End If

        ' Commits any cell still being edited, so RowCount and the values are current before the
        ' check.
        dg1.EndEdit()
        Dim otv As String = InputBox("Укажите номер загружения для расчета на продавливание (0 - расчет на все нагрузки):", "Продавливание", "")

        ' Numbers above the count of loads are rejected: RowCount less the grid's new-row line.
        If Val(otv) > dg1.RowCount - 1 Then
            MsgBox("Заданное число превышает количество заданных нагрузок!", MsgBoxStyle.Exclamation, "Продавливание")
            Exit Sub
        End If

        ' Cancel or blank input gives Val 0, which passes the range check, so the empty case is
        ' caught here.
        If otv = "" Then Exit Sub
        ' The input is stored one lower and clamped at 0: 3 becomes 2, while both 0 and 1 become
        ' 0.
        i_pole_n = CShort(Val(otv) - 1)
        If i_pole_n < 0 Then i_pole_n = 0

        ' prodav is started by enabling its Timer1 and is brought to the front; i_pole_n must
        ' already be set.
        prodav.Timer1.Enabled = True
        prodav.Activate()
    End Sub

End Class
End Namespace
