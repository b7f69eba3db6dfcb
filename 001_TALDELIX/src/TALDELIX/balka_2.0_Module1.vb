Option Strict Off
Option Explicit On

Namespace TALDELIX
Module Module1

    Public img33_ As Bitmap
    Public img44_ As Bitmap
    Public img55_ As Bitmap
    Public lbl1_color As System.Drawing.Color
    Public itimer15 As Short
    Public b_contr_skvaj As Boolean
    Public s_s55_ As String
    Public d_licenz_napomin As Date
    Public Const svershion As String = "BL_4.4.10"

    Public ktra As Short        'kartinka identif

    Public les As Integer
    Public iqtrans As Short
    Public qrmmaxcrc3_ As Double
    Public qrmax1 As Double
    Public qrmax2 As Double
    Public s_os As String
    Public tmrtmr As Short
    Public qmtrans_t As Double
    Public qmtrans_t1 As Single 'defrmeid
    Public qmtrans_tt As Double
    Public qmtrans_tm As Double 'max time LI
    Public qmtrans_tq As Single
    Public qrmaxtt1 As Double
    Public qrmaxtt2 As Double
    Public kchs As Short
    Public kchr As Short
    Public i_pole_n As Short 'nom pole
    Public kchp As Short
    Public i_ndm_otch As Short
    Public nkfn As Single
    Public nkfm As Single
    Public i_bur_kol_ndm As Short 'nom skvaj kol
    Public i_bur_diam_ndm As Short 'd skvaj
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
    Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer

    ''' <summary>
    ''' VB array bounds are inclusive upper indices, so this holds 1001 x 129 strings; the same
    ''' applies to the arrays below, e.g. qd(16) has 17 elements.
    ''' </summary>
    Public sros(1000, 128) As String
    Public mutexvalue As Integer
    Public b_proxy As Boolean = False
    Public s_proxy_adress As String = "00.000.000.000"
    Public s_proxy_port As String = "0000"
    Public s_proxy_logo As String = ""
    Public s_proxy_pass As String = ""
    Public Const AppVer As String = "balka_2_0"
    ''' <summary>
    ''' 183 is the Win32 ERROR_ALREADY_EXISTS code, reported after CreateMutex opens a named mutex
    ''' that already exists.
    ''' </summary>
    Public Const ERROR_ALREADY_EXISTS As Short = 183
    Public b_pole As Boolean = False
    Public kaktiv As Short

    Public b_otchet As Boolean = True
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


    Public spassmail As String = "<mail-password>"
    Public spassmail1 As String = "<mail-password-1>"

    Public b_key As Boolean = False
    Public b_licenz_napomin As Boolean = True
    Public b_licenz_napomin1 As Boolean = False
    Public sdir_ As String = ""
    Public stempdir As String = ""
    Public stempdir_ As String = ""
    Public stempdir_common As String = ""
    Public b_soglash As Boolean = True
    Public sortd(13) As Boolean
    Public st14(42, 12) As String
    Public st12(2, 12) As String
    Public qrmaxt(12, 2) As Double
    Public qrmax(12, 4) As Double
    Public qrmaxi(12, 20) As Double
    Public qrmaxi_copy(12, 20) As Double
    Public qrmmaxi(12, 12) As Double
    Public qd(16) As Double
    Public qe(16) As Double
    Public kd(16) As Short

    Public i_start_fm4 As Short = 0

    ''' <summary>
    ''' These initializers run when Module1 is first touched and create the forms' default instances
    ''' if needed. Bitmap sizes are fixed from the panel sizes at that moment and do not follow
    ''' later resizing.
    ''' </summary>
    Public img23 As New Bitmap(My.Forms.prodav.P3.Width, My.Forms.prodav.P3.Height)
    Public Graf23 As Graphics = Graphics.FromImage(img23)
    Public img1 As New Bitmap(My.Forms.balka.P1.Width, My.Forms.balka.P1.Height)
    Public Graf1 As Graphics = Graphics.FromImage(img1)
    Public img3 As New Bitmap(My.Forms.F4.P1.Width, My.Forms.F4.P1.Height)
    Public Graf3 As Graphics = Graphics.FromImage(img3)
    Public img4 As New Bitmap(My.Forms.F4.P1.Width, My.Forms.F4.P1.Height)
    Public Graf4 As Graphics = Graphics.FromImage(img4)
    Public img5 As New Bitmap(My.Forms.F4.P1.Width, My.Forms.F4.P1.Height)
    Public Graf5 As Graphics = Graphics.FromImage(img5)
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

    Public Const BOX_RAISED As Short = 0 ' Raised box
    Public Const BOX_SUNKEN As Short = 1 ' Sunken box
    Public Const BOX_SUNKENLINE As Short = 2 ' Sunken line (vertical or horizontal)
    Public Const BOX_RAISEDLINE As Short = 3 ' Raised line (vertical or horizontal)
    Public Const BOX_SHADOWED As Short = 4 ' Shadowed box
    Public Const BOX_CLEARBACKGROUND As Short = 5 ' Clear background box
    Public Const BOX_BEVELED As Short = 6 ' Beveled box
    '
    ' Label constants
    '
    Public Const LBL_STANDARD As Short = 0 ' Standard font (also known as regular font)
    Public Const LBL_RAISED As Short = 1 ' Raised font
    Public Const LBL_SUNKEN As Short = 2 ' Sunken font
    '
    ' Label text alignment constants
    '
    Public Const LBL_LEFT As Short = 0 ' Left-aligned label text
    Public Const LBL_CENTER As Short = 1 ' Centered label text
    Public Const LBL_RIGHT As Short = 2 ' Right-aligned label text
    '
    ' Color constants (p-code use only)
    '
    Public Const BOX_WHITE As Integer = &HFFFFFF ' White - &HFFFFFF
    Public Const BOX_LIGHTGRAY As Integer = &HC0C0C0 ' Light gray - &HC0C0C0
    Public Const BOX_DARKGRAY As Integer = &H808080 ' Dark gray - &H808080
    Public Const BOX_BLACK As Integer = &H0 ' Black - &H0
    ' VB6 colour constants (OLE colours for ColorTranslator.FromOle)
    Public Const vbRed As Integer = &HFF
    Public Const vbGreen As Integer = &HFF00
    Public Const vbYellow As Integer = &HFFFF
    Public Const vbButtonFace As Integer = &H8000000F
    '
    ' Panel background pattern constants
    '
    Public Const PAT_ZIGZAG As Short = 1 ' Zig-zag
    Public Const PAT_BRICKS As Short = 2 ' Bricks
    Public Const PAT_LIGHTGRAY As Short = 3 ' Light gray
    Public Const PAT_DIAMONDS As Short = 4 ' Diamonds
    Public Const PAT_CIRCLES As Short = 5 ' Circles
    Public Const PAT_BRUSHED As Short = 6 ' Brushed
    Public Const PAT_SOLID As Short = 7 ' Solid color
    Public Const PAT_CUSTOM As Short = 99 ' Custom (Picture property)
    '
    ' Checkbox constants
    '
    Public Const CHK_PICWIDTH As Short = 24 ' MS Sans Serif font
    Public Const CHK_PICHEIGHT As Short = 20
    Public Const CHK_XWIDTH As Short = 10 ' Combination (checkbox+picture) width
    Public Const CHK_XHEIGHT As Short = 10 ' Combination height
    Public Const CHK_CHECKWIDTH As Short = 8 ' Width of checkbox image only
    Public Const CHK_CHECKHEIGHT As Short = 8 ' Height of checkbox image only
    '
    ' Checkbox image offsets, per color constant
    '
    Public Const CHK_BOXSUNKEN As Short = 1 ' Sunken box, one pixel from upper left corner
    Public Const CHK_BOXRAISED As Short = 25 ' Raised box
    Public Const CHK_DIAMONDSUNKEN As Short = 49 ' Sunken diamond
    Public Const CHK_DIAMONDRAISED As Short = 73 ' Raised diamond
    Public Const CHK_BLUECHECK As Short = 97 ' Blue check
    Public Const CHK_REDCHECK As Short = 121 ' Red check
    Public Const CHK_SMALLX As Short = 145 ' Small, 'x'-styled check
    Public Const CHK_LARGEX As Short = 167 ' Large, 'x'-styled check
    '
    ' Option button image offsets
    '
    Public Const OPT_OFF_3D As Short = 193 ' 3-D unselected option button
    Public Const OPT_ON_3D As Short = 217 ' 3-D selected option button
    Public Const OPT_OFF_DIAMOND As Short = 241 ' Diamond unselected option button
    Public Const OPT_ON_DIAMOND As Short = 265 ' Diamond selected option button
    '
    ' Option button style constants (same as checkbox constants)
    '
    Public Const OPT_3D As Short = 1
    Public Const OPT_DIAMOND As Short = 2

    Public Box_Highlight As Integer ' Shadowed box highlight gray
    Public Box_BackGround As Integer ' Shadowed box background gray
    Public Box_Dimmed As Integer ' Shadowed box light gray
    Public FXTPPX As Short ' Twips-per-pixel constant, X coordinate
    Public FXTPPY As Short ' Twips-per-pixel constant, Y coordinate
    Public ScaledFXTPPX As Short ' Scaled twips-per-pixel constant, X coordinate
    Public ScaledFXTPPY As Short ' Scaled twips-per-pixel constant, Y coordinate

    Public FXBitArray(7) As Short


    Public Sub bufer()
        ' MsgBox returns 6 for Yes and 7 for No, so k_bufer ends as 5 when the user declines a
        ' retry and 0 when a retry is wanted.
        k_bufer = MsgBox("Сбой при копировании информации в буфер обмена. Повторить попытку копирования ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Буфер обмена")

        If k_bufer = 7 Then k_bufer = 5 Else k_bufer = 0
    End Sub
    Public Sub Initialize3DFX()
        ' On an Integer, Nothing compares as 0, so the default grays are applied only while
        ' Box_Highlight is still zero; colors set earlier are kept.
        If Box_Highlight = Nothing Then ' Ensure colors are set
            Box_Highlight = BOX_WHITE
            Box_BackGround = BOX_LIGHTGRAY
            Box_Dimmed = BOX_DARKGRAY
        End If

        ' At 96 DPI there are 15 twips per pixel, and at 120 DPI (Large Fonts) there are 12.
        FXTPPX = CShort(Compatibility.VB6.Support.TwipsPerPixelX()) ' Obtain a copy of the twips-per-pixel
        FXTPPY = CShort(Compatibility.VB6.Support.TwipsPerPixelY()) ' ...constants for use in other procedures
        If FXTPPX = 12 Then
            ' Example: 12 * 1.25 = 15, so on a 120 DPI display the scaled value matches the 96 DPI
            ' figure.
            ScaledFXTPPX = CShort(FXTPPX * 1.25) ' Compensate for the Large Fonts setting in Display
            ' user preferences/properties/settings.
        Else
            ScaledFXTPPX = FXTPPX
        End If
        '///
        If FXTPPY = 12 Then
            ScaledFXTPPY = CShort(FXTPPY * 1.25) ' Should compensate for the Large Fonts setting but
            ' produces large objects.
        Else
            ScaledFXTPPY = FXTPPY
        End If
    End Sub

    ''' <summary>
    ''' Output is a run of 4-digit decimal groups: krand + 333, then Len(s) + krand, then one group
    ''' per character of the padded text. Example: krand = 100 and s = "1.2" start as "0433" "0103"
    ''' "0150", where "0150" is Asc("1") 49 + 100 + 1.
    ''' </summary>
    Function proxy_to_code(ByVal s As String) As String
        Dim i As Short
        Dim lcd As String
        Randomize()
        Dim krand As Short
        ' krand lies in 0..1000, so the header group stays within 333..1333 and keeps four digits.
        krand = CShort(Rnd() * 1000)
        Dim codeproxy As String
        codeproxy = s
        ' Padding hides the real length in the output size. Input of 250 characters or more is
        ' encoded without padding.
        If Len(s) < 250 Then
            For i = Len(s) + 1 To 250
                ' A positive argument makes Rnd return a value in [0, 1), and CShort rounds it to
                ' 0 or 1, so every pad character is "A" or "B". The decoder drops them because the
                ' true length is stored in the second group.
                codeproxy = codeproxy & Chr(65 + CShort(Rnd(50)))
            Next i
        End If


        lcd = Format(krand + 333, "0000")
        lcd = lcd & Format(Len(s) + krand, "0000")

        For i = 1 To Len(codeproxy)
            ' Each group must stay below 10000 to keep the fixed 4-digit width that proxy_out_code
            ' relies on.
            lcd = lcd & Format(Asc(Mid(codeproxy, i, 1)) + krand + i, "0000")
        Next i

        proxy_to_code = lcd
    End Function

    ''' <summary>
    ''' Reverses proxy_to_code by reading 4-digit groups. An empty input returns "".
    ''' </summary>
    Function proxy_out_code(ByVal s As String) As String
        Dim i As Short
        Dim kod1 As Short
        Dim n As Short
        Dim kod2 As Short
        Dim kod3 As Short
        Dim k As Short
        Dim skod As String = ""
        Dim sres As String = ""
        n = 0
        k = 1
        For i = 1 To Len(s)
            If n <= 4 Then
                skod = skod & Mid(s, i, 1)
                n = n + 1
            End If
            ' A complete group is handled only when n reaches 4, after which n is reset so the
            ' next 4 characters form a new group.
            If n = 4 Then

                If i = 4 Then
                    ' The first group gives krand.
                    kod1 = Val(skod) - 333
                    skod = ""
                    n = 0
                End If

                If i = 8 Then
                    ' The second group gives the original length. With a length of 0, the loop
                    ' exits right after the header and the result is "".
                    kod2 = Val(skod) - kod1
                    skod = ""
                    n = 0
                End If

                If i > 8 And k <= kod2 Then
                    ' Subtracting k undoes the "+ i" added at the same position in the encoder,
                    ' since k counts decoded characters starting from 1.
                    kod3 = Val(skod) - kod1 - k : skod = ""
                    n = 0 : k = k + 1
                    sres = sres & Chr(kod3)
                    n = 0
                End If
            End If
            ' Stops once kod2 characters are decoded, so pad groups are never turned into text.
            If i > 8 And k > kod2 Then Exit For
        Next i

        proxy_out_code = sres
    End Function

End Module
End Namespace
