' Declares the state of a designer-generated Windows Forms form: its controls and menu items,
' Win32 registry and disk-query constants with matching Declare entry points, and a long list of
' calculation fields. Controls declared WithEvents let handler methods bind to their events with
' Handles clauses. The Declare functions call advapi32 and kernel32 directly, passing handles and
' raw addresses as Integer or Long values. Every plain Dim field is private to the form instance
' and keeps its value between event calls. Importing the Registry class brings its shared root-key
' members into scope unqualified.
Imports Scripting
Imports Microsoft.Win32.Registry
Namespace balka
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Standard designer container; components created against it, such as timers and tooltips, are
    ''' disposed together with it when the form is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared Public and without WithEvents, so code outside the form can reach it, but no
    ''' Handles clause can bind to its events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so a Tick handler can touch these controls
    ''' directly; WithEvents is what lets a Handles clause attach to Tick.
    ''' </summary>
    Friend WithEvents Timer9 As System.Windows.Forms.Timer
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Each suffixed name such as _Text8_4 is a separate field; no array or collection is declared
    ''' here, so grouping by suffix has to be written out in code.
    ''' </summary>
    Friend WithEvents _Text8_4 As System.Windows.Forms.TextBox
    Friend WithEvents _Text8_2 As System.Windows.Forms.TextBox
    Friend WithEvents _Text8_3 As System.Windows.Forms.TextBox
    Friend WithEvents _Text8_0 As System.Windows.Forms.TextBox
    Friend WithEvents _Text8_1 As System.Windows.Forms.TextBox
    Friend WithEvents _Frame6_0 As System.Windows.Forms.GroupBox
    Friend WithEvents _Command9_13 As System.Windows.Forms.Button
    Friend WithEvents _Command9_2 As System.Windows.Forms.Button
    Friend WithEvents _Text1_30 As System.Windows.Forms.TextBox
    Friend WithEvents _Text1_35 As System.Windows.Forms.TextBox
    Friend WithEvents _Text1_20 As System.Windows.Forms.TextBox
    Friend WithEvents _Text1_25 As System.Windows.Forms.TextBox
    Friend WithEvents _Text1_18 As System.Windows.Forms.TextBox
    Friend WithEvents _Text1_19 As System.Windows.Forms.TextBox
    Friend WithEvents _Text1_5 As System.Windows.Forms.TextBox
    Friend WithEvents _Text1_6 As System.Windows.Forms.TextBox
    Friend WithEvents _Label1_3 As System.Windows.Forms.Label
    Friend WithEvents _Label1_2 As System.Windows.Forms.Label
    Friend WithEvents _Label1_1 As System.Windows.Forms.Label
    Friend WithEvents _Label3_9 As System.Windows.Forms.Label
    Friend WithEvents Image5 As System.Windows.Forms.PictureBox
    Friend WithEvents _Label3_31 As System.Windows.Forms.Label
    Friend WithEvents _Label3_30 As System.Windows.Forms.Label
    Friend WithEvents _Label6_2 As System.Windows.Forms.Label
    Friend WithEvents _Label3_27 As System.Windows.Forms.Label
    Friend WithEvents _Label3_26 As System.Windows.Forms.Label
    Friend WithEvents _Label3_25 As System.Windows.Forms.Label
    Friend WithEvents _Label3_15 As System.Windows.Forms.Label
    Friend WithEvents _Label3_22 As System.Windows.Forms.Label
    Friend WithEvents _Label3_1 As System.Windows.Forms.Label
    Friend WithEvents _Label6_1 As System.Windows.Forms.Label
    Friend WithEvents _Label3_13 As System.Windows.Forms.Label
    Friend WithEvents _Label3_14 As System.Windows.Forms.Label
    Friend WithEvents _Label1_0 As System.Windows.Forms.Label
    Friend WithEvents _Label2_0 As System.Windows.Forms.Label
    Friend WithEvents _Label3_0 As System.Windows.Forms.Label
    Friend WithEvents _Label6_0 As System.Windows.Forms.Label
    Friend WithEvents _Label3_6 As System.Windows.Forms.Label
    Friend WithEvents _Label3_5 As System.Windows.Forms.Label
    Friend WithEvents _Text7_32 As System.Windows.Forms.TextBox
    Friend WithEvents _Text7_31 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Public and not WithEvents, these dialogs can be shown from outside the form, but they offer
    ''' no Handles binding for events such as FileOk.
    ''' </summary>
    Public getfileOpen As System.Windows.Forms.OpenFileDialog
    Public getfileSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents P1 As System.Windows.Forms.PictureBox
    Friend WithEvents p2 As System.Windows.Forms.PictureBox
    Friend WithEvents g1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents p4 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer13 As System.Windows.Forms.Timer
    Friend WithEvents m_spravk15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Identifiers may use any Unicode letters, so this Cyrillic field name is a valid member name
    ''' and must be referenced exactly as spelled.
    ''' </summary>
    Friend WithEvents ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer14 As System.Windows.Forms.Timer
    Friend WithEvents Timer15 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer33 As System.Windows.Forms.Timer
    Friend WithEvents m_kl_ish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_kl_reg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_kl_dir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_kl_loc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_papka As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_pr63 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_astra_ros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_proxy As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Predefined root-key handles; as hex Integer literals they wrap to negative values, e.g.
    ''' &amp;H80000000 is -2147483648 and &amp;H80000002 is -2147483646, which fits the signed hKey
    ''' parameter of RegOpenKeyEx.
    ''' </summary>
    Const HKEY_CLASSES_ROOT As Integer = &H80000000
    Const HKEY_CURRENT_CONFIG As Integer = &H80000005
    Const HKEY_CURRENT_USER As Integer = &H80000001
    Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Const HKEY_USERS As Integer = &H80000003
    ''' <summary>
    ''' Win32 registry calls return 0 on success and a nonzero error code otherwise, so their
    ''' results are compared with this constant.
    ''' </summary>
    Const ERROR_SUCCESS As Short = 0
    Const STANDARD_RIGHTS_ALL As Integer = &H1F0000
    ''' <summary>
    ''' The S suffix makes these Short literals; each KEY_ flag is a single bit to be combined with
    ''' Or into samDesired, e.g. KEY_QUERY_VALUE Or KEY_ENUMERATE_SUB_KEYS gives &amp;H9.
    ''' </summary>
    Const KEY_QUERY_VALUE As Short = &H1S
    Const KEY_SET_VALUE As Short = &H2S
    Const KEY_CREATE_SUB_KEY As Short = &H4S
    Const KEY_ENUMERATE_SUB_KEYS As Short = &H8S
    Const KEY_NOTIFY As Short = &H10S
    Const KEY_CREATE_LINK As Short = &H20S
    Const KEY_ALL_ACCESS As Boolean = True
    ''' <summary>
    ''' Ansi variant: a ByVal String in a Declare is marshalled as an ANSI copy, and the opened key
    ''' handle comes back through phkResult, which must later be released with RegCloseKey.
    ''' </summary>
    Private Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    Private Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Long, ByVal lpValueName As String, ByVal lpReserved As Long, ByVal lpType As Long, ByVal lpData As Long, ByVal lpcbData As Long) As Long
    ''' <summary>
    ''' Closes a handle obtained from RegOpenKeyEx; each successful open needs exactly one close, or
    ''' the handle stays allocated until the process ends.
    ''' </summary>
    Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer
    ''' <summary>
    ''' Share-mode bits for CreateFile, combined with Or so other handles may keep reading and
    ''' writing the same file or device; OPEN_EXISTING makes CreateFile fail instead of creating
    ''' anything when the path is absent.
    ''' </summary>
    Const FILE_SHARE_READ As Integer = &H1
    Const FILE_SHARE_WRITE As Integer = &H2
    Const OPEN_EXISTING As Integer = 3

    ''' <summary>
    ''' Control codes for DeviceIoControl: the first returns the disks and extents behind a volume,
    ''' the second queries a storage property; the two zero constants fill the PropertyId and
    ''' QueryType of the query input, selecting the device descriptor and a standard query.
    ''' </summary>
    Const IOCTL_VOLUME_GET_VOLUME_DISK_EXTENTS As Integer = &H560000
    Const IOCTL_STORAGE_QUERY_PROPERTY As Integer = &H2D1400
    Const StorageDeviceProperty As Integer = 0
    Const PropertyStandardQuery As Integer = 0

    ''' <summary>
    ''' Wide variant: fills the buffer with the root path of each logical drive, each
    ''' null-terminated with one extra null after the last, and returns the character count;
    ''' lpBuffer is a raw address, so the caller supplies memory it allocated.
    ''' </summary>
    Private Declare Function GetLogicalDriveStrings Lib "kernel32" Alias "GetLogicalDriveStringsW" (ByVal nBufferLength As Integer, ByVal lpBuffer As Integer) As Integer
    ''' <summary>
    ''' Returns nonzero when the control code succeeds and sets lpBytesReturned to the number of
    ''' output bytes written; the buffers are passed by reference starting at the Long variables
    ''' supplied, so the stated sizes must not exceed what those variables hold.
    ''' </summary>
    Private Declare Function DeviceIoControl Lib "kernel32" (ByVal hDevice As Integer, ByVal dwIoControlCode As Integer, ByRef lpInBuffer As Long, ByVal nInBufferSize As Integer, ByRef lpOutBuffer As Long, ByVal nOutBufferSize As Integer, ByRef lpBytesReturned As Integer, ByRef lpOverlapped As Long) As Integer
    ''' <summary>
    ''' lpFileName is likewise a raw address, which CreateFileW reads as a null-terminated UTF-16
    ''' path; the returned handle stays open until the caller closes it.
    ''' </summary>
    Private Declare Function CreateFile Lib "kernel32" Alias "CreateFileW" (ByVal lpFileName As Integer, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByRef lpSecurityAttributes As Long, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
    ''' <summary>
    ''' RtlMoveMemory copies Length bytes from Source to Destination and tolerates overlapping
    ''' ranges; with ByRef Long parameters the copy starts at the variables passed, so Length must
    ''' fit inside them.
    ''' </summary>
    Private Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef Destination As Long, ByRef Source As Long, ByVal Length As Integer)

    Dim il As Short
    Dim b_podst_bez_verhn_setki As Boolean
    ''' <summary>
    ''' String fields start as Nothing, so calling an instance method such as Trim on one before
    ''' assignment throws NullReferenceException, while VB functions like Len accept it.
    ''' </summary>
    Dim s_protokol As String
    ''' <summary>
    ''' Short fields hold -32768 to 32767; assigning a larger value, e.g. 40000, raises
    ''' OverflowException because VB checks integer overflow by default.
    ''' </summary>
    Dim i_status As Short
    Dim tbmen As Short
    Dim isluch As Integer
    Dim i1_trans As Short
    Dim i_tpr As Short
    ''' <summary>
    ''' Single keeps about 7 significant digits against about 15 for Double, so copying a Double
    ''' result into a Single field rounds it, e.g. 1.23456789 becomes about 1.234568.
    ''' </summary>
    Dim qzslr As Single
    Dim qtpr As Single
    Dim iogne As Short
    Dim ich34 As Short
    Dim ist28 As Short
    Dim ixm As Short
    ''' <summary>
    ''' In VB.NET one As clause applies to every name before it, so nysb_ and nf_ are both Single;
    ''' the same holds for each multi-name Dim below.
    ''' </summary>
    Dim nysb_, nf_ As Single
    Dim qrbt_kopmpozit As Double

    Dim bsosr As Boolean
    Dim skskw1 As String
    Dim sqsw As String
    Dim sqsws As String
    Dim skskw As String
    Dim stxt_ As String
    Dim stxt1_ As String
    Dim jkskw, jb, jh1, jh0, jb_, jhf, jkskw1, jb_pr, jb_pr_ As Single
    Dim jh0_pr, jh1_pr, jhf_pr As Single

    Dim qswh0, qmpre, qsred1 As Double
    Dim ivzt As Short
    Dim jkit As Single
    Dim kvz As Short
    Dim qrx1, qa0, qma0_, qma10_, qar, qrx3 As Double
    Dim irq, itrm, imntop, itrans_ms, iop9, iop7, iop10 As Short
    Dim siredd, siredd1 As String
    Dim iredd As Short
    Dim qsw2_trans As Double
    Dim iqsw_trans, iqsw As Short
    Dim sqsws_trans As String
    ''' <summary>
    ''' Integer rather than Double, so assigning a fractional value rounds to even, e.g. 2.5 becomes
    ''' 2 and 3.5 becomes 4.
    ''' </summary>
    Dim qsosr, qsosr1, qsosr2 As Integer
    Dim ikons As Short
    Dim s80, s80_, s81_, s81 As String
    Dim qmsle, qmspr, qmz1_all, qmz1, qmz2, qmz2_all As Double
    Dim irisq As Short
    Dim sqrtqf As String
    Dim qsc1y, qrtmmax, qrtq As Double
    Dim qmtrans_t As Double
    Dim qrtx1, qrtqsv As Double
    Dim qprip, qrtx, qpril As Double

    Dim qrtqf As Double
    Dim qsc, qsc1x, qsc1z As Double
    Dim itrpro, itrpro1 As Short
    Dim kraspr, kraspr1 As Short
    Dim izpq As Short
    Dim isq As Short
    Dim jpri, jpri_all As Single
    Dim qplm, qplm_all As Double
    Dim jpri_m, jpri_all_m As Single
    Dim qplm_m, qplm_all_m As Double
    Dim ipodp As Short
    Dim ijjdd, ichhkkk As Short
    Dim qlob As Double
    Dim iris1uu, iris1uu1 As Short
    Dim jmaxn As Single
    Dim qls As Double
    Dim is2, ijj45 As Short
    Dim qfn22, qfn1, qfn2 As Double
    Dim qpril45 As Double
    Dim sfn1, sfn2 As String
    Dim isv_d, isv_k As Short
    Dim qea0_cos2, qea0_cos1, qeax_cos1 As Double
    ''' <summary>
    ''' Declared Single while the three names on the line above are Double, so values stored here
    ''' carry less precision than theirs.
    ''' </summary>
    Dim qeax_cos2 As Single
    Dim nsvmx, nsvmy As Single
    Dim i_ndmx As Short
    Dim ib_otchet As Short
    Dim jndm_mx0, jndm_mx, jndm_p As Single
    Dim jndm_my, jndm_mx1 As Single
    Dim irkv_ndm, irkn_ndm As Short
    Dim jrdv_ndm, jrdn_ndm As Single
    Dim ssvaya15_s As String
    Dim imd As Short
    Dim kton, ivn, ivn1, ishag_1, k1_1 As Short
    Dim ikolst_1 As Short
    Dim s1_proc1 As String
    Dim kwall, kwall1 As Short
    Dim sarz3, sarz1, sarz2, sarz4 As String
    Dim ikonvnec As Short
    Dim izgib As Short
    Dim isharnir As Short
    Dim kkolsva As Short
    Dim qsfactqsw1, qsfactqsw2 As Double
    Dim qired, qyt, qyt1 As Double
    Dim qalf As Double
    Dim ikot4 As Short
    Dim qmcrc1, qared1 As Double

    ''' <summary>
    ''' Numeric fields in a class start at zero, so reading one before any assignment yields 0
    ''' rather than an error; a division by such a Double gives Infinity or NaN instead of throwing.
    ''' </summary>
    Dim qm_1, qalf1, qasprn1, qasprv1, qared2 As Double

    Dim qncrc As Double
    Dim s1_1 As String
    Dim notn As Single

    Dim sarmogolov As String
    Dim qsvon As Double
    Dim isttt As Short
    Dim ktipras As Short
    Dim i105 As Short
    Dim qmcrcf1, qmcrcf As Double
    Dim qmaxleft, qmaxright, qmaxleftall, qmaxrightall As Double
    Dim kesza As Short
    Dim sprogib As String
    Dim qasprnf, qfm4, qfm2, qfm1, qfm3, qfm5 As Double
    Dim qasprvf, qasprnff, qfm44, qfm22, qfm11, qfm33, qfm55 As Double
    Dim qasprvff As Double
    Dim qkdsvn As Single
    Dim itext5 As Short
    Dim krpvn As Short
    Dim qmvn, qasvn, qrdn1, qrkn1, qdsvzs, qdsvn, qdsvl As Double
    Dim s13 As String
    Dim ikkv As Short
    Dim ksvplv, ksvpln, ksvog, ksvpl, ksvpl1, ksvpl_, ksvpl1_ As Short
    Dim ldvplfac As Short
    Dim kkvv, kkvv1 As Short
    Dim kzagru As Short
    Dim ks77 As Short
    Dim spop As String
    Dim qmmx1, qmmx, qmmx11 As Double
    Dim qkitr, qkitr1 As Double
    Dim sqmm As String
    Dim kerrtg As Short
    Dim sfrm3 As String
    Dim kpapvn, kpaptr, kpaptr1 As Short
    Dim kkonzs As Short
    Dim smx1, smx2 As String
    Dim keeer As Short
    Dim lrpodsdp As Short
    Dim krplnam As Short
    Dim qpril1 As Double
    Dim irejrpl As Short
    Dim stoze As String
    Dim kazk As Short
    Dim ifz As Short
    ''' <summary>
    ''' Boolean fields such as bsosr start as False, and Short fields such as these start at 0,
    ''' until code assigns them.
    ''' </summary>
    Dim krs, kta, ktr, kbet, krpsh, ktipr, ktipr1 As Short

    Dim qpri2, qpri1, qpri3 As Double
    Dim sf_, sf As String
    Dim qm, qtrans, qtrans1, qtranst, qtranst1 As Double
    Dim qhh1 As Double
    Dim kchzs As Short
    Dim krnss As Short
    Dim qcmb1, qsw1 As Double
    Dim qrmmax3, qrmmax1, qrmmax2, qrmmax4, qrmmaxcrc2, qrmmaxcrc1, qrmmaxcrc3 As Double
    Dim qrmmaxcrc1_, qrmmaxcrc2_, qrmmaxcrc4 As Double
    Dim qrmaxv1, qrmaxn1, qrmaxv2, qrmaxn2, qrmaxvh1, qrmaxnh1, qrmaxvh2, qrmaxnh2 As Double
    Dim qrmaxvhh1, qrmaxnhh1, qrmaxvhh2, qrmaxnhh2, qrmaxvhhh1, qrmaxnhhh1, qrmaxvhhh2, qrmaxnhhh2 As Double
    Dim kmlr, ktip, kmas, ktid As Short
    Dim spo2 As String
    Dim sra1 As String
    Dim sra3 As String
    Dim ssj2 As String
    Dim ssj1 As String
    Dim ssj3 As String
    Dim sra2, spo1, spo3 As String
    Dim ssoob As String

    Dim qrx, qrkv, qrshn1, qrshv1, qrdv, qrdn, qrkn, qrkp, qrx10 As Double
    Dim krzv As Short
    Dim qc, qfaf As Double
    Dim qmax, q4, q2, qxop, qfs As Double
    Dim qrsw As Double
    Dim qrb As Double

    Dim q, qb, qh0, qh, ql As Double
    Dim q55 As Double
    Dim qrbt As Double
    Dim qx As Double
    Dim qs, q1, q3, q5, qfavf As Double
    Dim q11, qras As Double

    Dim krss As Short

    Dim kot As Short
    Dim qra As Double
    Dim qsr As Double
    Dim serr As String
    Dim kop3 As Short
    Dim sarz As String

    Dim scaption As String
    Dim kpod, konstr, ktr1, kprov As Short
    Dim kfw As Short
    ''' <summary>
    ''' Drive object from the Scripting Runtime COM library; it starts as Nothing, so reading a
    ''' property before a Drive is assigned throws, and reading properties of a drive whose IsReady
    ''' is False can also raise errors.
    ''' </summary>
    Dim fdrv As Scripting.Drive
End Class
End Namespace
