Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports System.Threading.Tasks
Imports TALDELIX

' Помощь -> "Проверить наличие обновлений" against stubs/update-server.py, which serves a
' folder of this test's and is reached through the program's own proxy window. The list
' holds the records keyhttp and m_spravk15_Click read: BL, major, minor, build, length, address,
' file name; "end".
Public Class UpdateTests
    Implements IDisposable

    Private ReadOnly b As balka
    Private ReadOnly site As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly server As Process

    Public Sub New()
        Program.Start()
        WaitFor(Function() My.MyProject.Forms.balka.Frame5.Enabled, 90)
        b = Ui(Function() My.MyProject.Forms.balka)
        Directory.CreateDirectory(Path.Combine(site, "files"))
        server = Process.Start(New ProcessStartInfo("python3", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/update-server.py") & """ """ & site & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Dim port = server.StandardOutput.ReadLine()
        Ui(Sub()
               b.m_proxy.PerformClick()
               Dim p = My.MyProject.Forms.proxy
               p.TextBox1.Text = "127.0.0.1" : p.TextBox2.Text = port : p.TextBox3.Text = "" : p.TextBox4.Text = ""
               p.CheckBox1.Checked = True
               p.Close()
           End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not server.HasExited Then server.Kill()
        Directory.Delete(site, True)
    End Sub

    ' The list offers BL_4.4.<build> with the given length for a 5-byte file.
    Private Sub Publish(build As String, length As String)
        File.WriteAllText(Path.Combine(site, "files/new_list.txt"), """BL"",4,4," & build & "," & length &
                          ",""http://updates.example/files/bl.bin"",""bl.bin""" & vbCrLf & """end""" & vbCrLf)
        File.WriteAllText(Path.Combine(site, "files/bl.bin"), "12345")
    End Sub

    ' The check as a user starts it. Mono does not always raise keyhttp's Activated when the form is
    ' shown (a user then clicks away and back on it): the test raises it once in a stage (i_keyform 1
    ' the list, 4 the files) that has not had it, while no box is open.
    Private Function Check() As String()
        Said.Clear()
        Dim k = Ui(Function() My.MyProject.Forms.keyhttp)
        Dim had As New List(Of Short)
        Dim seen As EventHandler = Sub() had.Add(Module1.i_keyform)
        Ui(Sub() AddHandler k.Activated, seen)
        Dim job = Task.Run(Sub() Ui(Sub() b.m_spravk15.PerformClick()))
        Dim till = DateTime.Now.AddSeconds(60)
        Do Until job.Wait(2000)
            If DateTime.Now > till Then Throw New TimeoutException()
            Ui(Sub()
                   Dim st = Module1.i_keyform
                   If (st <> 1 And st <> 4) Or had.Contains(st) Or Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Modal) Then Exit Sub
                   had.Add(st)
                   GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(k, {EventArgs.Empty})
               End Sub)
        Loop
        Ui(Sub() RemoveHandler k.Activated, seen)
        Return Said.ToArray()
    End Function

    ' A higher build is offered; Yes downloads its file into new\ and checks its length.
    <Fact>
    Public Sub CheckFindsAHigherBuildAndDownloadsIt()
        Publish("11", "5")
        Reply(DialogResult.OK) : Reply(DialogResult.Yes)
        Assert.Equal({"Будет выполнена проверка наличия обновлений. Требуется работающее соединение с интернет.",
                      "Текущая версия программы: BL_4.4.10" & vbCrLf & "Доступно бесплатное обновление: BL_4.4.11" & vbCrLf &
                      "Загрузить файлы новой версии программы ?",
                      "Обновление успешно загружено и вступит в силу после перезагрузки программы."}, Check())
        Assert.Equal("12345", File.ReadAllText(Ui(Function() Module1.stempdir_) & "new\bl.bin"))
        Assert.True(Ui(Function() b.Enabled))
    End Sub

    ' A length the file does not have empties new\; a list with no higher build offers nothing.
    <Fact>
    Public Sub CheckRefusesAWrongLengthAndFindsNothingNewer()
        Publish("11", "6")
        Reply(DialogResult.OK) : Reply(DialogResult.Yes)
        Assert.Equal("Ошибка загрузки обновлений - несоответствие длины файла.", Check().Last())
        Assert.Empty(Directory.GetFiles(Ui(Function() Module1.stempdir_) & "new"))
        Publish("10", "5")
        Reply(DialogResult.OK)
        Assert.Equal("Текущая версия программы является самой последней.", Check().Last())
        Assert.True(Ui(Function() b.Enabled))
    End Sub

    ' With the server down, Yes asks again and No gives up.
    <Fact>
    Public Sub CheckAsksAgainWhileTheServerIsDown()
        server.Kill() : server.WaitForExit()
        Reply(DialogResult.OK) : Reply(DialogResult.Yes) : Reply(DialogResult.No)
        Assert.Equal({"Будет выполнена проверка наличия обновлений. Требуется работающее соединение с интернет.",
                      "Ошибка подключения к интернету. Повторить попытку ?", "Ошибка подключения к интернету. Повторить попытку ?",
                      "Не получен список обновлений."}, Check())
        Assert.True(Ui(Function() b.Enabled))
    End Sub
End Class
