Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Drawing.Imaging
Imports System
Imports Microsoft.Win32

Namespace balka
''' <summary>
''' Module-level fields initialize once, when the module is first used. The drawing bitmaps below
''' take their sizes from form controls at that moment.
''' </summary>
Module Module1
    Public img33_ As Bitmap 'признак ASTRA контральна
    Public img44_ As Bitmap 'признак ASTRA  Docading
    Public img55_ As Bitmap

    Public Const svershion = "BL_4.4.1"
    Public ktra As Short
    Public les As Integer
    Public iqtrans As Short
    Public qrmmaxcrc3_ As Double
    Public qrmax1 As Double
    Public qrmax2 As Double
    Public s_os As String
    Public tmrtmr As Short
    Public qmtrans_t As Double
    Public qmtrans_t1 As Single
    Public qmtrans_tt As Double
    Public qmtrans_tm As Double
    Public qmtrans_tq As Single
    Public qrmaxtt1 As Double
    Public qrmaxtt2 As Double
    Public kchs As Short
    Public kchr As Short
    Public kchp As Short
    Public i_ndm_otch As Short
    Public nkfn As Single
    Public nkfm As Single
    Public i_bur_kol_ndm As Short
    Public i_bur_diam_ndm As Short
    Public i_bur_d_ndm As Short
    Public jugol As Single
    Public iarm_sva As Short
    Public kcom As Short
    Public b_ndm_por As Boolean
    Public b_rezult_ndm As Boolean
    Public b_rezult_ndm1 As Boolean
    Public b_rezult_ndm2 As Boolean

    Public i_kvbur As Short
    Public i_ndm As Short
    Public ipod_g As Short
    Public s_newver As String
    Public Const AppVer As String = "balka_2_0"
    ''' <summary>
    ''' CreateMutexA takes the name as an ANSI string and returns a handle that CloseHandle must
    ''' release.
    ''' </summary>
    Public Declare Function CreateMutex Lib "kernel32" Alias "CreateMutexA" (ByVal lpMutexAttributes As Integer, ByVal bInitialOwner As Integer, ByVal lpName As String) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    ''' <summary>
    ''' 183 is the Win32 error GetLastError reports when CreateMutex opened a named mutex that
    ''' already existed.
    ''' </summary>
    Public Const ERROR_ALREADY_EXISTS As Short = 183

    Public i_keyform As Short
    Public dvv As Double
    Public dsys9 As Double
    Public dsys5 As Double
    Public dsys3 As Double
    Public dsys1 As Double
    Public dsys As Double
    Public dsys2 As Double
    Public dsys4 As Double
    Public dsys6 As Double
    Public dsys7 As Double
    Public dott As Double
    Public dsyss As Double
    Public sys8 As String
    Public sys6 As String
    Public sys4 As String
    Public sys2 As String
    Public sys As String
    Public sys1 As String
    Public sys3 As String
    Public sys5 As String
    Public sys7 As String
    Public sys9 As String
    Public sys66 As String
    Public sys99 As String
    Public ss As String

    Public ttime As Date
    Public isyssoob As Short
    Public isyssoob1 As Short
    Public b_rostv_otch As Boolean
    Public s_rostv_otch As String
    Public k_bufer As Short
    Public n_podstil_G_srednee As Single
    Public t_astra As Date
    Public s_proxy_adress As String = "00.000.000.000"
    Public s_proxy_port As String = "0000"
    Public s_proxy_logo As String = ""
    Public s_proxy_pass As String = ""
    Public b_proxy As Boolean = False

    Public mutexvalue As Integer

    Public kaktiv As Short

    Public dsys77 As Double
    Public dsys55 As Double
    Public dsys44 As Double
    Public dsys66 As Double
    Public sys999 As Double
    Public dsysss As Double
    Public syscheck As String
    Public sys33 As String
    Public sys11 As String
    Public sys22 As String
    Public sys44 As String
    Public s11sys As String
    Public s11sys1 As String
    Public b_pole As Boolean = False

    ''' <summary>
    ''' Array bounds are upper indices, so sortd holds 14 flags (0 to 13) and qd holds 17 values.
    ''' </summary>
    Public sortd(13) As Boolean

    Public st14(42, 12) As String
    Public st12(2, 12) As String

    '***********************************************

    Public qrmaxt(12, 2) As Double


    Public qrmax(12, 4) As Double
    Public qrmaxi(12, 20) As Double
    Public qrmaxi_copy(12, 20) As Double
    Public qrmmaxi(12, 12) As Double


    Public qd(16) As Double
    Public qe(16) As Double
    Public kd(16) As Short
    Public sdir_ As String = ""

    Public stempdir As String = ""
    Public stempdir_ As String = ""
    Public stempdir_common As String = ""

    Public i_start_fm4 As Short = 0


    ''' <summary>
    ''' Bitmap sizes are captured once here. Resizing the picture boxes later does not resize these
    ''' images or their Graphics.
    ''' </summary>
    Public img23 As New Bitmap(prodav.P3.Width, prodav.P3.Height)
    Public Graf23 As Graphics = Graphics.FromImage(img23)

    Public img1 As New Bitmap(balka.P1.Width, balka.P1.Height)
    Public Graf1 As Graphics = Graphics.FromImage(img1)

    Public img3 As New Bitmap(F4.P1.Width, F4.P1.Height)
    Public Graf3 As Graphics = Graphics.FromImage(img3)

    Public img4 As New Bitmap(F4.P1.Width, F4.P1.Height)
    Public Graf4 As Graphics = Graphics.FromImage(img4)

    Public img5 As New Bitmap(F4.P1.Width, F4.P1.Height)
    Public Graf5 As Graphics = Graphics.FromImage(img5)

    '================================================================


    Public b_soglash As Boolean = True

    Public izaplent As Short = 0
    Public skey1 As String = ""
    Public skey As String = ""
    Public shf55 As String = ""


    Public i_pole_combo2_select As Short = -1
    Public i_pole_combo3_select As Short = -1
    Public i_pole_combo22_select As Short = -1
    Public i_pole_combo33_select As Short = -1

    Public b_astra As Boolean = False
    Public b_astra_work As Boolean = False

    Public Sub bufer()

        k_bufer = MsgBox("Сбой при копировании информации в буфер обмена. " _
            & "Повторить попытку копирования ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, _
            "Буфер обмена")

        ' No is stored as 5 and Yes as 0, so callers test k_bufer rather than the raw MsgBox
        ' result.
        If k_bufer = MsgBoxResult.No Then
            k_bufer = 5
        Else
            k_bufer = 0
        End If

    End Sub


    '************************************************************************


    Function proxy_to_code(ByVal s As String) As String
        ' Encodes s as four-digit groups: a key offset, the length, then each character shifted by
        ' the key and its position. With key 100 and "ab" this gives 0433 0102 0198 0200, followed
        ' by padding groups.
        Dim i As Short
        Dim ss_ As String
        ' Randomize seeds Rnd from the system timer, so each call picks a different key.
        Randomize()

        Dim ss As String
        Dim i_txt As Short
        ' The key ranges from 0 to 1000, so the header group key + 333 runs from 333 to 1333 and
        ' stays four digits.
        i_txt = CShort(Rnd() * 1000)
        ss = s

        ' Input up to 250 characters is padded to 250, giving 8 + 250 * 4 = 1008 digits. Longer
        ' input is kept whole and not padded.
        If Len(s) < 250 Then
            For i = Len(s) + 1 To 250
                ss = ss & Chr(65 + CShort(Rnd(50)))
            Next i
        End If

        ss_ = Format(i_txt + 333, "0000")
        ss_ = ss_ & Format(Len(s) + i_txt, "0000")
        For i = 1 To Len(ss)
            ' Each group stays four digits while Asc + key + position is at most 9999. Asc works
            ' in the ANSI code page, so Chr in the decoder restores the same character only under
            ' the same code page.
            ss_ = ss_ & Format(Asc(Mid(ss, i, 1)) + i_txt + i, "0000")
        Next i
        proxy_to_code = ss_
    End Function

    Function proxy_out_code(ByVal s As String) As String

        ' Reverses proxy_to_code. Group 1 gives the key and group 2 the length, then exactly that
        ' many character groups are decoded. Empty input returns an empty string.
        Dim i, i_ As Short
        Dim i_proc As Short = 0
        Dim s_ As String = ""
        Dim i_txt As Short
        Dim i_len_s As Short
        Dim i_txt_hbk As Short

        Dim i_kbd As Short = 1
        Dim s_i_txt As String = ""

        For i = 1 To Len(s)
            If i_proc <= 4 Then
                s_ = s_ & Mid(s, i, 1)
                i_proc = i_proc + 1
            End If


            If i_proc = 4 Then
                If i = 4 Then
                    i_txt = CShort(Val(s_) - 333)
                    s_ = ""
                    i_proc = 0
                End If

                If i = 8 Then
                    i_len_s = CShort(Val(s_) - i_txt)
                    s_ = ""
                    i_proc = 0
                End If

                If i > 8 And i_kbd <= i_len_s Then
                    ' A non-numeric group reads as 0 through Val, giving a negative code that Chr
                    ' rejects with an exception.
                    i_txt_hbk = CShort(Val(s_) - i_txt - i_kbd)
                    s_ = ""
                    i_proc = 0
                    i_kbd = CShort(i_kbd + 1)
                    s_i_txt = s_i_txt & Chr(i_txt_hbk)
                    i_proc = 0

                End If

            End If

            ' Stops after the last real character, so padding groups are never read. A decoded
            ' length of 0 returns an empty string.
            If i > 8 And i_kbd > i_len_s Then Exit For
        Next i
        proxy_out_code = s_i_txt

    End Function


    '**********************************************************************************************

    Public FXBitArray(7) As Short

    'True color values for array

    Public Box_Highlight As Integer
    Public Box_BackGround As Integer
    Public Box_Dimmed As Integer

    'General constants

    Public Const BOX_RAISED As Short = 0
    Public Const BOX_SUNKEN As Short = 1
    Public Const BOX_SUNKENLINE As Short = 2
    Public Const BOX_RAISEDLINE As Short = 3
    Public Const BOX_SHADOWED As Short = 4
    Public Const BOX_CLEARBACKGROUND As Short = 5
    Public Const BOX_BEVELED As Short = 6


    'Label constants

    Public Const LBL_STANDARD As Short = 0
    Public Const LBL_RAISED As Short = 1
    Public Const LBL_SUNKEN As Short = 2

    Public Const LBL_LEFT As Short = 0
    Public Const LBL_CENTER As Short = 1
    Public Const LBL_RIGHT As Short = 2


    'Color constants

    Public Const BOX_WHITE As Integer = 16777215
    ''' <summary>
    ''' 12632256 is &amp;HC0C0C0 and 8421504 is &amp;H808080. Equal bytes make these grays
    ''' independent of RGB byte order.
    ''' </summary>
    Public Const BOX_LIGHTGRAY As Integer = 12632256
    Public Const BOX_DARKGRAY As Integer = 8421504
    Public Const BOX_BLACK As Integer = 0


    Public Const PAT_ZIGZAG As Short = 1
    Public Const PAT_BRICKS As Short = 2
    Public Const PAT_LIGHTGRAY As Short = 3
    Public Const PAT_DIAMONDS As Short = 4
    Public Const PAT_CIRCLES As Short = 5
    Public Const PAT_BRUSHED As Short = 6
    Public Const PAT_SOLID As Short = 7
    Public Const PAT_CUSTOM As Short = 99


    '**********************************************************************************************
    ':::                                                                         :::
    ':::  This routine declares some constants used by various controls.         :::
    '**********************************************************************************************

    'Checkbox constants

    Public Const CHK_PICWIDTH As Short = 24
    Public Const CHK_PICHEIGHT As Short = 20
    Public Const CHK_XWIDTH As Short = 10
    Public Const CHK_XHEIGHT As Short = 10
    Public Const CHK_CHECKWIDTH As Short = 8
    Public Const CHK_CHECKHEIGHT As Short = 8
    Public Const CHK_BOXSUNKEN As Short = 1
    Public Const CHK_BOXRAISED As Short = 25
    Public Const CHK_DIAMONDSUNKEN As Short = 49
    Public Const CHK_DIAMONDRAISED As Short = 73
    Public Const CHK_BLUECHECK As Short = 97
    Public Const CHK_REDCHECK As Short = 121
    Public Const CHK_SMALLX As Short = 145
    Public Const CHK_LARGEX As Short = 167

    'Option Button constants

    Public Const OPT_OFF_3D As Short = 193
    Public Const OPT_ON_3D As Short = 217
    Public Const OPT_OFF_DIAMOND As Short = 241
    Public Const OPT_ON_DIAMOND As Short = 265
    Public Const OPT_3D As Short = 1
    Public Const OPT_DIAMOND As Short = 2


    Public FXTPPX As Short  'TWIPS Per Pixel X
    Public FXTPPY As Short   'TWIPS Per Pixel Y
    Public ScaledFXTPPX As Short 'Globally Scaled TWIPS Per Pixel X
    Public ScaledFXTPPY As Short 'Globally Scaled TWIPS Per Pixel Y


    '**********************************************************************************************
    ':::                                                                         :::
    ':::  This routine manages aspects of screen appearance.                     :::
    '**********************************************************************************************
    Sub Initialize3DFX()

        'Check to see if color has already been set. This way
        'a color change can done by simply resetting it anywhere in code...
        'but before calling this sub.

        If (Box_Highlight = 0) Then
            ' A Box_Highlight of 0 counts as unset, so presetting it to BOX_BLACK is overwritten
            ' with these defaults.
            Box_Highlight = BOX_WHITE
            Box_BackGround = BOX_LIGHTGRAY
            Box_Dimmed = BOX_DARKGRAY
        End If

        ' Standard 96 DPI gives 15 twips per pixel, and Large Fonts at 120 DPI gives 12.
        FXTPPX = CShort(VB6.TwipsPerPixelX) 'Find out how many Twips in one pixel
        FXTPPY = CShort(VB6.TwipsPerPixelY) 'Find out how many Twips in one pixel

        'Finds 1.25x equivalent in TWIPS per Pixel
        'Only for Large Fonts mode (125%) at this time.
        If FXTPPX = 12 Then
            ' 12 * 1.25 = 15, so Large Fonts mode scales back to the 96 DPI value. All other
            ' values pass through unchanged.
            ScaledFXTPPX = CShort(FXTPPX * 1.25)
        Else
            ScaledFXTPPX = FXTPPX
        End If

        'Finds 1.25x equivalent in TWIPS per Pixel
        'Only for Large Fonts mode (125%) at this time.
        If FXTPPY = 12 Then
            ScaledFXTPPY = CShort(FXTPPY * 1.25)
        Else
            ScaledFXTPPY = FXTPPY
        End If

    End Sub

End Module
End Namespace
