Imports System.Diagnostics.Process
Imports System.Globalization.CultureInfo
Imports VB = Microsoft.VisualBasic

Namespace balka
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    Public WithEvents Timer8 As System.Windows.Forms.Timer
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Combo5 As System.Windows.Forms.ComboBox
    Public WithEvents Text22 As System.Windows.Forms.TextBox
    Public WithEvents Text21 As System.Windows.Forms.TextBox
    Public WithEvents Text20 As System.Windows.Forms.TextBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents hdurr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mksewji1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mksewji As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents kprklkf1 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Reads the batch file 1.rms from stempdir_, calculates meshes S1 to S6 in file order, writes
    ''' their tables to 1.rmo, and then terminates the application through the End under label 5.
    ''' </summary>
    Sub ton()
        mn_progib(0).Checked = False
        efr.Checked = False
        hdurr.Checked = True
        Timer8.Enabled = False
        ' Both handlers run before any field is read, so values read from the file below override
        ' anything these handlers set on the same controls.
        Call Command1_Click(Command1, New System.EventArgs())
        Call Command4_Click(Command4, New System.EventArgs())
        ' Until the handler changes further down, any error jumps to label 5 and ends the program
        ' with no report. This covers a missing 1.rms, running out of fields, or a field that
        ' cannot be converted, such as the Boolean for mnvrprt.
        On Error GoTo 5
        FileOpen(5, stempdir_ & "1.rms", OpenMode.Input)
        s_protokol = "Старт чтения " & stempdir_ & "1.rms"
        Call protokol()

        Dim sqw As Object
        ' The header holds eight fields in a fixed order. Each mesh then holds ten: name, count,
        ' Combo2, Text1(20), Text1(5), Text1(6), diameter, Text1(1), percent and step. Adding or
        ' dropping a read shifts every later field.
        Input(5, sqw) : mksewji1.Text = sqw 'Длина А,м
        Input(5, sqw) : mksewji.Text = sqw 'Длина b,м
        Input(5, sqw) : kprklkf1.Text = sqw 'Кол-во арматурных каркасов,шт.
        Input(5, sqw) : mnvrprt.Checked = sqw
        Input(5, sqw) : Text20.Text = sqw 'Величина захватки1 (м)
        Input(5, sqw) : Combo5.Text = sqw 'Величина захватки2 (м)
        Input(5, sqw) : Text22.Text = sqw 'Величина захватки3 (м)
        Input(5, sqw) : Text21.Text = sqw 'Величина захватки4 (м)


        Dim tk As String
        '============Поток выводит инфо по сетке арматуры С1 и заносит ее в град_ком=======
        Form1.Label2.Text = ""
        Form1.Label2.Refresh()
        Form1.Label1.Text = "ZENMETRO - Тоннель"
        ' The progress bar holds one step per mesh, and each mesh sets it to its own number, 1
        ' through 6.
        Form1.PB1.Maximum = 6
        Form1.Show()
        Form1.Refresh()

        ' kton and ssoob hold the number and label of the mesh being calculated.
        kton = 1
        Form1.PB1.Value = 1
        Form1.Label2.Text = "Расчет сетки S1"
        Form1.Label2.Refresh()
        Input(5, sqw) : Text1.Item(28).Text = sqw ' название элемента
        ' This count is read into a String so that Val can test it for zero. When it is zero, the
        ' mesh is not calculated and "none" is written in place of its first table.
        Input(5, tk) : Text1.Item(17).Text = tk 'количество тройных квадратных скобок
        Text1.Item(16).Text = "1" 'количество продольной арматуры
        Text1.Item(26).Text = sqw ' Расчетная нагрузка на ростверк 
        ' k16 holds the element name, because sqw still holds the name at this point.
        Dim k16 As String = sqw
        Input(5, sqw) : Combo2.Text = sqw 'Количество арматуры в поперечном сечении строка 16-19
        Combo3.Text = sqw 'Стандарт арматуры
        sys9 = sys8
        Input(5, sqw) : Text1.Item(20).Text = sqw 'Длина скважины до заглбления в ростверк
        Text1.Item(25).Text = sqw 'Величина защитного слоя
        Dim k6 As String = sqw
        Input(5, sqw) : Text1.Item(5).Text = sqw 'Высота ростверка
        Input(5, sqw) : Text1.Item(6).Text = sqw 'Ширина ростверка
        Input(5, sqw) : Text1.Item(0).Text = sqw 'Диаметр скважины
        ' Example: a diameter of 0.8 and a Text1(20) value of 5 give (80 - 5) * 3 = 225, so the
        ' text is "225/" followed by the element name.
        Text1.Item(27).Text = Format(((Val(sqw) * 100 - Val(k6)) * 3), "0") & "/" & k16
        Input(5, sqw) : Text1.Item(1).Text = sqw 'Расстояние между ростверками
        ssoob = "Сетка S1"
        Input(5, sqw)
        m_pr63.Checked = False
        pra.Enabled = True
        ' The file value is kept as the leading part of the caption.
        pra.Text = sqw & " Процент армирования (0-не учитывать)"
        Input(5, sqw)
        shp.Text = sqw & " Шаг продольной арматуры,мм (0-произвольно)"
        shp1.Text = sqw & " Шаг продольной арматуры,мм (0-произвольно)"
        If Val(tk) <> 0 Then  'если не заданы тройные квадратные скобочки то макрос не делает их
            Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
        Else
            'На случай если была введена только нижняя продольная арматура, а верхняя отсутствует 
            'куда то посщает ошибка (вылетает) при записи файла отчета необходимо пресечь возможность попасть сюда
            GoTo 4845
        End If
4845:

        '==========Так как этот поток отвечает за ввод в отчет то,предварительно очищаем его
        On Error GoTo 6
        ' Output mode truncates the previous report. The file is opened once, after S1 is
        ' calculated, and all six meshes write through this same handle.
        FileOpen(6, stempdir_ & "1.rmo", OpenMode.Output)
        On Error GoTo 5
        s_protokol = "Старт записи " & stempdir_ & "1.rmo"
        Call protokol()
        If Val(tk) <> 0 Then
            ' Every mesh writes exactly three lines, 18 in all, so each table keeps a fixed
            ' position in the report even when a mesh is skipped.
            WriteLine(6, Text3.Text)    'таблица 1-й сетки
        Else
            WriteLine(6, "none")    'таблица 1-й сетки
        End If
        WriteLine(6, Text4.Text)    'таблица 2-й сетки
        WriteLine(6, Text5.Text)    'таблица 3-й сетки
        '==========после записи очищаем поля вывода результатов расчетов
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        s_protokol = "Расчет сетки С1 выполнен"
        Call protokol()
        '============Поток выводит инфо по сетке арматуры С2 и заносит ее в град_ком=======
        kton = 2

        Form1.PB1.Value = 2
        Form1.Label2.Text = "Расчет сетки S2"
        Form1.Label2.Refresh()
        Input(5, sqw) : Text1.Item(28).Text = sqw ' название элемента
        Input(5, tk) : Text1.Item(17).Text = tk 'количество тройных квадратных скобок
        Text1.Item(16).Text = "1" 'количество продольной арматуры
        ' From S2 on, Combo3 and Text1(25) are not reread, so they keep the values set for S1.
        k16 = sqw
        Input(5, sqw) : Combo2.Text = sqw 'Количество арматуры в поперечном сечении строка 16-19
        Input(5, sqw) : Text1.Item(20).Text = sqw 'Длина скважины до заглбления в ростверк
        k6 = sqw
        Input(5, sqw) : Text1.Item(5).Text = sqw 'Высота ростверка
        Input(5, sqw) : Text1.Item(6).Text = sqw 'Ширина ростверка
        Input(5, sqw) : Text1.Item(0).Text = sqw 'Диаметр скважины
        Text1.Item(27).Text = Format(((Val(sqw) * 100 - Val(k6)) * 3), "0") & "/" & k16
        Input(5, sqw) : Text1.Item(1).Text = sqw 'Расстояние между ростверками
        ssoob = "Сетка S2"
        Input(5, sqw)
        m_pr63.Checked = False
        pra.Enabled = True : pra.Text = sqw & " Процент армирования (0-не учитывать)"
        Input(5, sqw) : shp.Text = sqw & " Шаг продольной арматуры,мм (0-произвольно)"
        If Val(tk) <> 0 Then  'если не заданы тройные квадратные скобочки то макрос не делает их
            Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
        End If
4846:
        If Val(tk) <> 0 Then
            WriteLine(6, Text3.Text)    'таблица 1-й сетки
        Else
            WriteLine(6, "none")    'таблица 1-й сетки
        End If
        WriteLine(6, Text4.Text)    'таблица 2-й сетки
        WriteLine(6, Text5.Text)    'таблица 3-й сетки
        '==========после записи очищаем поля вывода результатов расчетов
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        s_protokol = "Расчет сетки С2 выполнен"
        Call protokol()
        kton = 3

        Form1.PB1.Value = 3
        Form1.Label2.Text = "Расчет сетки S3"
        Form1.Label2.Refresh()
        Input(5, sqw) : Text1.Item(28).Text = sqw ' название элемента
        Input(5, tk) : Text1.Item(17).Text = tk 'количество тройных квадратных скобок
        Text1.Item(16).Text = "1" 'количество продольной арматуры
        k16 = sqw
        Input(5, sqw) : Combo2.Text = sqw 'Количество арматуры в поперечном сечении строка 16-19
        Input(5, sqw) : Text1.Item(20).Text = sqw 'Длина скважины до заглбления в ростверк
        k6 = sqw
        Input(5, sqw) : Text1.Item(5).Text = sqw 'Высота ростверка
        Input(5, sqw) : Text1.Item(6).Text = sqw 'Ширина ростверка
        Input(5, sqw) : Text1.Item(0).Text = sqw 'Диаметр скважины
        Text1.Item(27).Text = Format(((Val(sqw) * 100 - Val(k6)) * 3), "0") & "/" & k16
        Input(5, sqw) : Text1.Item(1).Text = sqw 'Расстояние между ростверками
        ssoob = "Сетка S3"
        ' This field is the reinforcement percentage for S3 and is applied to pra.
        Input(5, sqw)
        m_pr63.Checked = False
        pra.Enabled = True : pra.Text = sqw & " Процент армирования (0-не учитывать)"
        shp.Text = "0 Шаг продольной арматуры,мм (0-произвольно)"
        Input(5, sqw) : shp.Text = sqw & " Шаг продольной арматуры,мм (0-произвольно)"
        If Val(tk) <> 0 Then  'если не заданы тройные квадратные скобочки то макрос не делает их
            Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
        End If
4847:
        If Val(tk) <> 0 Then
            WriteLine(6, Text3.Text)    'таблица 1-й сетки
        Else
            WriteLine(6, "none")    'таблица 1-й сетки
        End If
        WriteLine(6, Text4.Text)    'таблица 2-й сетки
        WriteLine(6, Text5.Text)    'таблица 3-й сетки
        '==========после записи очищаем поля вывода результатов расчетов
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        s_protokol = "Расчет сетки С3 выполнен"
        Call protokol()
        kton = 4
        Form1.PB1.Value = 4
        Form1.Label2.Text = "Расчет сетки S4"
        Form1.Label2.Refresh()
        Input(5, sqw) : Text1.Item(28).Text = sqw ' название элемента
        Input(5, tk) : Text1.Item(17).Text = tk 'количество тройных квадратных скобок
        Text1.Item(16).Text = "1" 'количество продольной арматуры
        k16 = sqw
        Input(5, sqw) : Combo2.Text = sqw 'Количество арматуры в поперечном сечении строка 16-19
        Input(5, sqw) : Text1.Item(20).Text = sqw 'Длина скважины до заглбления в ростверк
        k6 = sqw
        Input(5, sqw) : Text1.Item(5).Text = sqw 'Высота ростверка
        Input(5, sqw) : Text1.Item(6).Text = sqw 'Ширина ростверка
        Input(5, sqw) : Text1.Item(0).Text = sqw 'Диаметр скважины
        Text1.Item(27).Text = Format(((Val(sqw) * 100 - Val(k6)) * 3), "0") & "/" & k16
        Input(5, sqw) : Text1.Item(1).Text = sqw 'Расстояние между ростверками
        ssoob = "Сетка S4"
        Input(5, sqw)
        m_pr63.Checked = False
        pra.Enabled = True : pra.Text = sqw & " Процент армирования (0-не учитывать)"
        Input(5, sqw) : shp.Text = sqw & " Шаг продольной арматуры,мм (0-произвольно)"
        If Val(tk) <> 0 Then  'если не заданы тройные квадратные скобочки то макрос не делает их
            Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
        End If
4848:
        If Val(tk) <> 0 Then
            WriteLine(6, Text3.Text)    'таблица 1-й сетки
        Else
            WriteLine(6, "none")    'таблица 1-й сетки
        End If
        WriteLine(6, Text4.Text)    'таблица 2-й сетки
        WriteLine(6, Text5.Text)    'таблица 3-й сетки
        '==========после записи очищаем поля вывода результатов расчетов
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        s_protokol = "Расчет сетки С4 выполнен"
        Call protokol()
        kton = 5
        Form1.PB1.Value = 5
        Form1.Label2.Text = "Расчет сетки S5"
        Form1.Label2.Refresh()
        Input(5, sqw) : Text1.Item(28).Text = sqw ' название элемента
        Input(5, tk) : Text1.Item(17).Text = tk 'количество тройных квадратных скобок
        Text1.Item(16).Text = "1" 'количество продольной арматуры
        k16 = sqw
        Input(5, sqw) : Combo2.Text = sqw 'Количество арматуры в поперечном сечении строка 16-19
        Input(5, sqw) : Text1.Item(20).Text = sqw 'Длина скважины до заглбления в ростверк
        k6 = sqw
        Input(5, sqw) : Text1.Item(5).Text = sqw 'Высота ростверка
        Input(5, sqw) : Text1.Item(6).Text = sqw 'Ширина ростверка
        ' From S5 on, the diameter is kept separately, and a zero diameter also skips the
        ' calculation.
        Dim ctk5 As String : Input(5, ctk5) : Text1.Item(0).Text = ctk5 'Диаметр скважины
        Text1.Item(27).Text = Format(((Val(ctk5) * 100 - Val(k6)) * 3), "0") & "/" & k16
        Input(5, sqw) : Text1.Item(1).Text = sqw 'Расстояние между ростверками
        ssoob = "Сетка S5"
        Input(5, sqw)
        m_pr63.Checked = False
        pra.Enabled = True : pra.Text = sqw & " Процент армирования (0-не учитывать)"
        Input(5, sqw) : shp.Text = sqw & " Шаг продольной арматуры,мм (0-произвольно)"
        If Val(tk) <> 0 Then  'если не заданы тройные квадратные скобочки то макрос не делает их
            If Val(ctk5) <> 0 Then Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
        End If
4849:
        ' This condition must match the one that guards the calculation above. Otherwise Text3,
        ' which was cleared after the previous mesh, would be written as an empty table.
        If Val(tk) <> 0 And Val(ctk5) <> 0 Then
            WriteLine(6, Text3.Text)    'таблица 1-й сетки
        Else
            WriteLine(6, "none")    'таблица 1-й сетки
        End If
        WriteLine(6, Text4.Text)    'таблица 2-й сетки
        WriteLine(6, Text5.Text)    'таблица 3-й сетки

        '==========после записи очищаем поля вывода результатов расчетов
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        s_protokol = "Расчет сетки С5 выполнен"
        Call protokol()
        kton = 6
        Form1.PB1.Value = 6
        Form1.Label2.Text = "Расчет сетки S6"
        Form1.Label2.Refresh()
        Input(5, sqw) : Text1.Item(28).Text = sqw ' название элемента
        Input(5, tk) : Text1.Item(17).Text = tk 'количество тройных квадратных скобок
        Text1.Item(16).Text = "1" 'количество продольной арматуры
        k16 = sqw
        Input(5, sqw) : Combo2.Text = sqw 'Количество арматуры в поперечном сечении строка 16-19
        Input(5, sqw) : Text1.Item(20).Text = sqw 'Длина скважины до заглбления в ростверк
        k6 = sqw
        Input(5, sqw) : Text1.Item(5).Text = sqw 'Высота ростверка
        Input(5, sqw) : Text1.Item(6).Text = sqw 'Ширина ростверка
        Input(5, ctk5) : Text1.Item(0).Text = ctk5 'Диаметр скважины
        Text1.Item(27).Text = Format(((Val(ctk5) * 100 - Val(k6)) * 3), "0") & "/" & k16
        Input(5, sqw) : Text1.Item(1).Text = sqw 'Расстояние между ростверками
        ssoob = "Сетка S6"
        Input(5, sqw)
        m_pr63.Checked = False
        pra.Enabled = True : pra.Text = sqw & " Процент армирования (0-не учитывать)"
        Input(5, sqw) : shp.Text = sqw & " Шаг продольной арматуры,мм (0-произвольно)"
        If Val(tk) <> 0 Then  'если не заданы тройные квадратные скобочки то макрос не делает их
            If Val(ctk5) <> 0 Then Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
        End If
4850:
        If Val(tk) <> 0 And Val(ctk5) <> 0 Then
            WriteLine(6, Text3.Text)    'таблица 1-й сетки
        Else
            WriteLine(6, "none")    'таблица 1-й сетки
        End If
        WriteLine(6, Text4.Text)    'таблица 2-й сетки
        WriteLine(6, Text5.Text)    'таблица 3-й сетки
        '==========после записи очищаем поля вывода результатов расчетов
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        s_protokol = "Расчет сетки С6 выполнен"
        Call protokol()
        FileClose(6)
        FileClose(5)

        s_protokol = "Завершение записи " & stempdir_ & "1.rmo"
        Call protokol()

        ' After this, execution falls through into label 5, whose End terminates the whole
        ' application even on success.
        Form4.Close()
        Form1.Close()

5:
        End
6:      MsgBox("Не могу удалить предыдущий отчет", MsgBoxStyle.Critical, "Расчет армирования ростверка")
        ' The message is shown for an error while the report is being opened, and execution continues
        ' at the statement after the one that failed.
        Resume Next
    End Sub
End Class
End Namespace
