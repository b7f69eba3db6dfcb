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
    Private ReadOnly handled As New HashSet(Of Form)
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
    End Sub

    ' Next answer: a MsgBoxResult for a message box, a String for an input box.
    Public Sub Reply(a As Object)
        SyncLock answers
            answers.Enqueue(a)
        End SyncLock
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If Not f.Modal OrElse handled.Contains(f) Then Continue For
            handled.Add(f)
            Dim a As Object = Nothing
            SyncLock answers
                If answers.Count > 0 Then a = answers.Dequeue()
            End SyncLock
            Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim buttons = f.Controls.OfType(Of Button)().ToList()
            If fld IsNot Nothing Then
                Said.Add(CStr(fld.GetValue(f)))
            Else
                Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                If box IsNot Nothing Then box.Text = If(CStr(a), "")
                Said.Add(f.Text)
                a = DialogResult.OK
            End If
            Dim b = buttons.FirstOrDefault(Function(x) a IsNot Nothing AndAlso x.DialogResult = CType(a, DialogResult))
            If b Is Nothing Then b = buttons.FirstOrDefault()
            b.PerformClick()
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
