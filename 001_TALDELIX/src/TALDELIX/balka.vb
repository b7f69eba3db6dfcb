' Declares one part of the partial form class balka: the controls of the form (picture boxes, a
' splitter, a status label, menu items, timers, file dialogs and a tooltip) and a large set of
' private fields. Every method of the class can read and write these fields, so a value one method
' leaves in a field is what the next one finds, and the order of calls decides the result.
' Alongside them sit registry root-key and access-right constants, kernel32 declarations for
' listing drives, opening devices, sending device control codes and copying memory, and a
' Scripting file system object with one drive. Option Strict Off lets the mixed Short, Single,
' Double and String fields be assigned to each other with implicit narrowing conversions and late
' binding.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic  'для Instr
Imports Microsoft.Win32

Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class balka
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' The tooltip and the two file dialogs are public and not WithEvents, so no Handles clause in
	''' the class can attach to their events.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public getfileOpen As System.Windows.Forms.OpenFileDialog
	Public getfileSave As System.Windows.Forms.SaveFileDialog
	''' <summary>
	''' Fields declared WithEvents can be named in Handles clauses; assigning a new object to one of
	''' them moves those handlers to the new instance.
	''' </summary>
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
	''' <summary>
	''' A Windows Forms Timer raises Tick on the form's UI thread, so its handlers run between other
	''' UI messages and never overlap with them.
	''' </summary>
	Friend WithEvents Timer13 As System.Windows.Forms.Timer
	Friend WithEvents m_spravk15 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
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
	Friend WithEvents m_info_lic As System.Windows.Forms.ToolStripMenuItem
#End Region
	
    ''' <summary>
    ''' Fields without an initializer start at their type's default: String fields are Nothing,
    ''' numeric fields are 0 and Boolean fields are False until some method sets them.
    ''' </summary>
    Private s_status As String
	
    Dim il As Short
	
    ''' <summary>
    ''' One Dim line can mix types: b_podst_bez_verhn_setki is Boolean and i_podst_bez_verhn_setki
    ''' is Short.
    ''' </summary>
    Dim b_podst_bez_verhn_setki As Boolean, i_podst_bez_verhn_setki As Short
	
    Dim b_rtr As Boolean
	
	Dim s_protokol As String
	
	Dim b_cmd1 As Boolean
	
	Dim b_admin As Boolean
	Dim i_status As Short
	
	''' <summary>
	''' Arrays declared without bounds are Nothing until a ReDim gives them a size, and indexing one
	''' before that raises a NullReferenceException.
	''' </summary>
	Dim inyst1(,,) As Short
	
	Dim tbmen As Short
	''' <summary>
	''' A Pen wraps a GDI+ object and implements IDisposable.
	''' </summary>
	Dim pen1 As System.Drawing.Pen
	
	Dim isluch As Integer
	
	Dim i1_trans As Short
	
	Dim i_tpr As Short
	''' <summary>
	''' In a list such as "qzslr, qtpr As Single", the As clause applies to every name, so both
	''' fields are Single.
	''' </summary>
	Dim qzslr, qtpr As Single
	Dim iogne, ich34, ist28, ixm As Short
	
	Dim nysb_, nf_ As Single
	
	''' <summary>
	''' These are the predefined registry root handle values; as Integer they are negative, for
	''' example &amp;H80000000 is -2147483648 and &amp;H80000002 is -2147483646.
	''' </summary>
	Const HKEY_CLASSES_ROOT As Integer = &H80000000
	Const HKEY_CURRENT_CONFIG As Integer = &H80000005
	Const HKEY_CURRENT_USER As Integer = &H80000001
	Const HKEY_LOCAL_MACHINE As Integer = &H80000002
	Const HKEY_USERS As Integer = &H80000003
	''' <summary>
	''' Registry API calls return 0 on success and a nonzero error code otherwise.
	''' </summary>
	Const ERROR_SUCCESS As Short = 0
	Const STANDARD_RIGHTS_ALL As Integer = &H1F0000
	''' <summary>
	''' The access rights are bit flags that combine with Or, for example KEY_QUERY_VALUE Or
	''' KEY_ENUMERATE_SUB_KEYS gives 9; the s suffix makes each literal a Short.
	''' </summary>
	Const KEY_QUERY_VALUE As Short = &H1s
	Const KEY_SET_VALUE As Short = &H2s
	Const KEY_CREATE_SUB_KEY As Short = &H4s
	Const KEY_ENUMERATE_SUB_KEYS As Short = &H8s
	Const KEY_NOTIFY As Short = &H10s
	Const KEY_CREATE_LINK As Short = &H20s
	Const KEY_ALL_ACCESS As Boolean = True
	
	
	
	''' <summary>
	''' The W alias calls the Unicode entry point, which fills the buffer with null-separated drive
	''' root paths and returns the number of characters written.
	''' </summary>
	Private Declare Function GetLogicalDriveStrings Lib "kernel32" Alias "GetLogicalDriveStringsW"(ByVal nBufferLength As Integer, ByVal lpBuffer As Integer) As Integer
	''' <summary>
	''' Sends a control code to an open device handle and returns nonzero on success, with
	''' lpBytesReturned receiving how many output bytes were written.
	''' </summary>
	Private Declare Function DeviceIoControl Lib "kernel32" (ByVal hDevice As Integer, ByVal dwIoControlCode As Integer, ByRef lpInBuffer As Long, ByVal nInBufferSize As Integer, ByRef lpOutBuffer As Long, ByVal nOutBufferSize As Integer, ByRef lpBytesReturned As Integer, ByRef lpOverlapped As Long) As Integer
	
	
	''' <summary>
	''' With OPEN_EXISTING, CreateFile fails when the device or file does not exist and returns an
	''' invalid handle value instead of a usable handle.
	''' </summary>
	Private Declare Function CreateFile Lib "kernel32" Alias "CreateFileW"(ByVal lpFileName As Integer, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByRef lpSecurityAttributes As Long, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
	''' <summary>
	''' Combined with Or, the two share flags give 3, which lets other handles keep reading and
	''' writing the same device while this one is open.
	''' </summary>
	Private Const FILE_SHARE_READ As Integer = &H1
	Private Const FILE_SHARE_WRITE As Integer = &H2
	
	Private Const OPEN_EXISTING As Integer = 3
	''' <summary>
	''' This control code asks a volume for the physical disks and extents it occupies.
	''' </summary>
	Private Const IOCTL_VOLUME_GET_VOLUME_DISK_EXTENTS As Integer = &H560000
	
	''' <summary>
	''' RtlMoveMemory copies Length bytes from Source to Destination and also handles buffers that
	''' overlap.
	''' </summary>
	Private Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory"(ByRef Destination As Long, ByRef Source As Long, ByVal Length As Integer)
	''' <summary>
	''' Sending this code with StorageDeviceProperty and PropertyStandardQuery, both 0, requests the
	''' standard storage device descriptor of a disk.
	''' </summary>
	Private Const IOCTL_STORAGE_QUERY_PROPERTY As Integer = &H2D1400
	Private Const StorageDeviceProperty As Integer = 0
	Private Const PropertyStandardQuery As Integer = 0
	
	Dim bsosr As Boolean
	Dim skskw1, sqsw, sqsws As String
	
	Dim skskw, stxt_, stxt1_ As String
	Dim jkskw, jb, jh1, jh0, jb_, jhf As Single
	Dim jkskw1 As Single
	
	Dim jb_pr, jb_pr_, jh0_pr, jh1_pr, jhf_pr As Single
	Dim qswh0, qmpre, qsred1 As Double
	Dim ivzt As Short
	Dim jkit As Single
	Dim kvz As Short
	Dim qrx1, qa0, qma0_, qma10_, qar, qrx3 As Double
	
	Dim irq As Short
	
	Dim itrm, imntop, itrans_ms, iop9, iop7, iop10 As Short
	Dim siredd, siredd1 As String
	Dim iredd As Short
	Dim qsw2_trans As Double
	
	Dim iqsw_trans, iqsw As Short
	Dim sqsws_trans As String
	Dim qsosr, qsosr1, qsosr2 As Integer
	Dim ipsv As Short
	Dim npsv As Single
	''' <summary>
	''' Like the other unbounded arrays, jqjx must be given a size with ReDim before any element is
	''' read or written.
	''' </summary>
	Dim jqjx() As Single
	Dim ikons As Short
	Dim s80, s80_, s81_, s81 As String
	Dim qmsle, qmspr As Double
	Dim qmz1_all, qmz1, qmz2, qmz2_all As Double
	Dim irisq As Short
	Dim sqrtqf As String
	Dim qsc1y, qrtmmax, qrtq, qmtrans_t, qrtx1, qrtqsv, qprip, qrtx, qpril, qrtqf, qsc, qsc1x, qsc1z As Double
	Dim itrpro, itrpro1, kraspr, kraspr1, izpq, isq As Short
	Dim jm(,) As Single
	Dim jmm(), jmm_() As Single
	Dim jpri, jpri_all As Single
	
	Dim qplm, qplm_all As Double
	
	Dim jpri_m, jpri_all_m As Single
	Dim qplm_m, qplm_all_m As Double
	Dim ipodp, ijjdd As Short
	Dim ichhkkk As Short
	Dim qlob As Double
	Dim iris1uu, iris1uu1 As Short
	Dim jmaxn As Single
	'UPGRADE_WARNING: Lower bound of array st13 was changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AC18-4B05-8B51-14BB17207E7A"'
	Dim st13(,) As String
	Dim qls As Double
	Dim is2 As Short
	Dim ijj45 As Short
	Dim qfn22, qfn1, qfn2, qpril45 As Double
	Dim sfn1, sfn2 As String
	Dim b_obmendvut As Boolean
	
	Dim isv_d, isv_k As Short
	''' <summary>
	''' On this line the first three names are Double and qeax_cos2 alone is Single, so assigning a
	''' Double result to it rounds the value to single precision.
	''' </summary>
	Dim qea0_cos2, qea0_cos1, qeax_cos1 As Double, qeax_cos2 As Single
	Dim nsvmx, nsvmy As Single
	Dim i_ndmx As Short
	Dim ib_otchet As Short
	Dim jndm_mx0, jndm_mx, jndm_p, jndm_my, jndm_mx1 As Single
	Dim irkv_ndm, irkn_ndm As Short
	Dim jrdv_ndm, jrdn_ndm As Single
	
	
	Dim ssvaya15_s As String
	Dim imd As Short
	
	Dim kton As Short
	
	Dim ivn, ivn1, ishag_1, k1_1, ikolst_1 As Short
	Dim s1_proc1 As String
	
	Dim kwall, kwall1 As Short
	Dim sarz3, sarz1, sarz2, sarz4 As String
	Dim ikonvnec, izgib, isharnir, kkolsva As Short
	
	Dim qsfactqsw1, qsfactqsw2, qired, qyt, qyt1, qalf As Double
	Dim ikot4 As Short
	
	Dim qmcrc1, qared1, qm_1, qalf1, qasprn1, qasprv1, qared2, qncrc As Double
	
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
	Dim qkpb(,) As Double
	Dim sprogib As String
	Dim qasprnf, qfm4, qfm2, qfm1, qfm3, qfm5, qasprvf, qasprnff, qfm44, qfm22, qfm11, qfm33, qfm55, qasprvff As Double
	Dim qkdsvn As Single
	Dim itext5 As Short
	Dim krpvn As Short
	Dim qeh0(,) As Double
	Dim qmvn, qasvn, qrdn1, qrkn1, qdsvzs, qdsvn, qdsvl As Double
	Dim s13 As String
	
	Dim ikkv As Short
	
	
	''' <summary>
	''' IsInitializing starts as False, like every Boolean field here.
	''' </summary>
	Dim IsInitializing As Boolean
	Dim ksvplv As Short
	Dim ksvpln As Short
	Dim ksvog As Short
	Dim ksvpl As Short
	Dim ksvpl1 As Short
	Dim ksvpl_ As Short
	Dim ksvpl1_ As Short
	Dim ldvplfac As Short
	Dim kkvv, kkvv1 As Short
	Dim kzagru As Short
	Dim ks77 As Short
	Dim spop As String
	Dim qmmx1, qmmx, qmmx11, qkitr, qkitr1 As Double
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
	''' sreg is a two-dimensional String array whose bounds are set only when it is dimensioned.
	''' </summary>
	Dim sreg(,) As String
	
	Dim krs, kta, ktr, kbet, krpsh, ktipr, ktipr1 As Short
	
	Dim qpri2, qpri1, qpri3 As Double
	
	Dim sf_, sf As String
	
	Dim qm, qtrans, qtrans1, qtranst, qtranst1, qhh1 As Double
	
	Dim kchzs, krnss As Short
	
	Dim qcmb1, qsw1 As Double
	Dim qrmmax3, qrmmax1, qrmmax2, qrmmax4, qrmmaxcrc2, qrmmaxcrc1, qrmmaxcrc3 As Double
	
	Dim qrmmaxcrc1_, qrmmaxcrc2_, qrmmaxcrc4 As Double
	
	
	Dim qrmaxv1, qrmaxn1, qrmaxv2, qrmaxn2, qrmaxvh1, qrmaxnh1, qrmaxvh2, qrmaxnh2, qrmaxvhh1, qrmaxnhh1, qrmaxvhh2, qrmaxnhh2, qrmaxvhhh1, qrmaxnhhh1, qrmaxvhhh2, qrmaxnhhh2 As Double
	Dim kmlr, ktip, kmas, ktid As Short
	Dim spo2, sra1, sra3, ssj2, ssj1, ssj3, sra2, spo1, spo3 As String
	Dim ssoob As String
	
	
	Dim qrx, qrkv, qrshn1, qrshv1, qrdv, qrdn, qrkn, qrkp, qrx10 As Double
	
	Dim krzv As Short
	Dim serr As String
	''' <summary>
	''' All fifteen names on this line share the single As Double clause.
	''' </summary>
	Dim qc, qfaf, qmax, q4, q2, qxop, qfs, qrsw, qrb, q, qb, qh0, qh, ql, q55 As Double
	
	Dim qrbt As Double
	
	Dim qrbt_kopmpozit As Double
	
	
	Dim qx, qs, q1, q3, q5, qfavf, q11 As Double
	
	
	Dim qras As Double
	Dim krss, kot As Short
	Dim qra, qsr As Double
	
	Dim kop3 As Short
	Dim sarz As String
	Dim scaption As String
	Dim kpod As Short
	
	Dim konstr As Short
	Dim ktr1 As Short
	Dim kprov As Short
	Dim ssvaya, ssvayaf As String
	Dim kfw As Short
	
	
	
	''' <summary>
	''' FileSystemObject and Drive come from the Scripting runtime COM library; a Drive exposes the
	''' properties of one drive, such as its letter, type and serial number.
	''' </summary>
	Dim fso As Scripting.FileSystemObject
	Dim fdrv As Scripting.Drive
	
End Class
End Namespace
