Imports System.Collections.Generic
Imports System.Threading
Imports System.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The design program as its start joins it, on one UI thread shared by every test: keyhttp is
' shown as My.Application shows it, it shows balka and closes itself. Message and input boxes are
' answered from a queue (default: the first button, an empty input) and their texts are kept.
Public Module Program
    Private host As Control
    Private ReadOnly answers As New Queue(Of Object)
    Public ReadOnly Said As New List(Of String)
    Private ReadOnly given As New Dictionary(Of Form, Object)
    Private started As Boolean

    Public Sub Start()
        If started Then Exit Sub
        started = True
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                host = New Control()
                                host.CreateControl()
                                Dim h = host.Handle
                                Dim w As New System.Windows.Forms.Timer With {.Interval = 100}
                                AddHandler w.Tick, AddressOf Answer
                                w.Start()
                                ready.Set()
                                My.MyProject.Forms.keyhttp.Show()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
        WaitFor(Function() My.MyProject.Forms.balka.Visible, 60)
        ' A user's first click on the main window activates it: its first Activated sets the forces
        ' mode and lets the input handlers run. Mono under Xvfb does not always raise it by itself.
        Dim f = My.MyProject.Forms.balka
        Dim init = GetType(TALDELIX.balka).GetField("IsInitializing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Thread.Sleep(2000)
        Ui(Sub()
               If Not CBool(init.GetValue(f)) Then GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
           End Sub)
    End Sub

    ' Next answer: a DialogResult for a message box (the button of that name), a String for an input box.
    Public Sub Reply(a As Object)
        SyncLock answers
            answers.Enqueue(a)
        End SyncLock
    End Sub

    ' A box keeps its answer until it closes, and is pressed again while it stays open (a box that
    ' another box covered ignores the first press).
    Private Sub Answer(sender As Object, e As EventArgs)
        For Each k In given.Keys.Where(Function(x) Not x.Visible).ToList() : given.Remove(k) : Next
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If Not f.Modal OrElse Not f.Enabled Then Continue For
            Dim a As Object = Nothing
            Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If Not given.TryGetValue(f, a) Then
                SyncLock answers
                    If answers.Count > 0 Then a = answers.Dequeue()
                End SyncLock
                Said.Add(If(fld IsNot Nothing, CStr(fld.GetValue(f)), f.Text))
                given(f) = a
            End If
            If fld Is Nothing Then
                Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                If box IsNot Nothing Then box.Text = If(CStr(a), "")
                a = DialogResult.OK
            End If
            Dim buttons = f.Controls.OfType(Of Button)().ToList()
            Dim b = buttons.FirstOrDefault(Function(x) a IsNot Nothing AndAlso x.Text.Replace("&", "") = a.ToString())
            If b Is Nothing AndAlso fld Is Nothing AndAlso Equals(given(f), DialogResult.OK) Then b = TryCast(f.AcceptButton, Button)
            If b Is Nothing Then b = buttons.FirstOrDefault()
            If b IsNot Nothing Then b.PerformClick()
        Next
    End Sub

    ' Runs code on the UI thread; modal boxes it opens are answered meanwhile.
    Public Function Ui(Of T)(f As Func(Of T)) As T
        Return CType(host.Invoke(f), T)
    End Function

    Public Sub Ui(a As Action)
        host.Invoke(a)
    End Sub

    Public Sub WaitFor(cond As Func(Of Boolean), seconds As Integer)
        Dim till = DateTime.Now.AddSeconds(seconds)
        Do Until Ui(cond)
            If DateTime.Now > till Then Throw New TimeoutException()
            Thread.Sleep(100)
        Loop
    End Sub
End Module
