Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports Scripting
Imports System.Math
Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class prodav
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		' The base constructor must run before InitializeComponent, and every control field stays
		' Nothing until InitializeComponent has run.
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' The disposing check keeps finalizer-time cleanup from touching managed components, which
		' may already be collected; MyBase.Dispose runs on both paths.
		If Disposing Then
			' components stays Nothing when the form holds no component that needs it, so this
			' check avoids a NullReferenceException.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets Handles clauses attach to the field; putting another control into the field
	''' moves those handlers to it.
	''' </summary>
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	''' <summary>
	''' A Windows Forms timer raises Tick on the UI thread, so its handler can touch controls
	''' directly, but a long-running handler freezes the form.
	''' </summary>
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
#End Region
	
	''' <summary>
	''' Fields declared with Dim here are private to the form and keep their values between event
	''' handlers for as long as the form lives.
	''' </summary>
	Dim b_ng As Boolean = False
	Dim i_bizi As Short ' палка при nomen=bizi
	Dim pen1 As New Pen(Color.Black) ' перо черное тонкое
	Dim spole As String = "" ' строка поля для документа
	Dim qeex, qeey As Single
	Dim iprodt, iprodt1 As Short
	Dim iuol As Short
	Dim icalu_ As Short
	Dim qun As Single ' расчетное количество в стоках расчета
	Dim s_otch As String ' строка печати заключения
	Dim lx_, lx, ly, ly_, il1, il, il2, il_pod As Integer ' координаты подвижные
	Dim icontr As Short ' количество прочности в контрактах
	Dim qum1, qub1, qub, quh0 As Single
	Dim qurbt As Single ' относительное удлинение при пробивке
	''' <summary>
	''' Single keeps about seven significant digits, so a load of 123456.78 reads back as 123456.8
	''' when shown.
	''' </summary>
	Dim qua As Single ' разрывная нагрузка
	Dim qua1 As Single
	Dim qum As Single ' удлинение при максимальной нагрузке
	Dim qs_d As Single
	Dim qscy, qscx, qsc As Single ' координаты точек на поверхности стали
	Dim qmdopa, qmdopb As Single ' допустимая масса тары
	Dim ipv As Short ' проверка выбора стана прокатки
	Dim ipod_p As Short
	Dim qdoplx, qdoply As Single
	Dim istop As Short
	Dim ierrp As Short
	
	Dim i_mdg As Short ' выбор сплава для диаграмм
	Dim i_pole As Short
	Dim i_pole1 As Short
	Dim lxx, lyy, lxkr, lykr As Integer
	Dim kerri As Integer ' количество записей в массиве ошибок
	''' <summary>
	''' kerri1 is Short while kerri is Integer, so copying a kerri value above 32767 into it throws
	''' OverflowException.
	''' </summary>
	Dim kerri1 As Short
	Dim ilh6 As Short
	Dim qu11, qu22 As Single
	Dim b_timer As Boolean = False
	
End Class
End Namespace
