Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms
Imports System.Net

Namespace TALDELIX
''' <summary>
''' Splash form that runs one job picked by the shared i_keyform: 0 downloads licence text from the
''' address stored in key.key, 1 fetches the update list and 4 downloads the listed files. Load
''' prepares folders and state, Activated does the network work, and the timers animate progress and
''' finish the job. On leaving update modes it sets the outcome 2, 3 or 5 and re-enables balka.
''' </summary>
Friend Class keyhttp
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Direction of the Timer2 bar: 0 grows Label2 and 1 shrinks it.
    ''' </summary>
    Dim itr As Short
	''' <summary>
	''' Address being downloaded: the decoded key address in key mode, or each file's address in
	''' download mode.
	''' </summary>
	Dim s55_ As String
	''' <summary>
	''' Load sets this to 1 once the form has work to do; while it is 0, Activated only stops the
	''' timers and hides the form.
	''' </summary>
	Dim frm_start As Integer
	
	''' <summary>
	''' Set when the user chooses to continue after a failed key download; after that, Activated
	''' returns at once and Timer1_Tick skips the key-not-found prompt.
	''' </summary>
	Dim b_dem_xx As Boolean = False '30 дней - демонстрационная версия
	
	''' <summary>
	''' Raw text from the key download, parsed later by Timer1_Tick.
	''' </summary>
	Dim s_key As String = ""
	''' <summary>
	''' Keeps the key-not-found prompt to a single showing.
	''' </summary>
	Dim b_msg_kl As Boolean = False
	
	''' <summary>
	''' Cancel action. In update modes it records outcome 2 and gives control back to balka; in key
	''' mode it deletes key1.key and ends the program.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		If i_keyform > 0 Then
            i_keyform = 2
            balka.Enabled = True
        Else
			' The err_ label directly follows Kill, so both a missing file and a successful delete
			' reach End.
			On Error GoTo err_
			Kill(stempdir_ & "key1.key")
err_: 
            End   'при неправильном коде выходим  - так правильно
        End If
    End Sub
	
	''' <summary>
	''' Does the network work for the current mode; Timer1_Tick also calls it directly to try again.
	''' </summary>
	Private Sub keyhttp_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		If b_dem_xx Then Exit Sub
		If i_keyform = 1 Or i_keyform = 4 Then
			If i_keyform = 1 Then Label1.Text = "GIPRO...Подключение к интернет....проверка обновлений...."
			If i_keyform = 4 Then Label1.Text = "GIPRO...Подключение к интернет....загрузка обновлений...."
			Image1.Visible = True
			Image3.Visible = False
		End If
		Me.Refresh()
		' Modes 1 and 4 jump past the key download; in any other mode, a frm_start of 0 just hides
		' the form.
		If i_keyform = 1 Then GoTo Else4 ' если проверка обновлений, то пропускаем проверку ключа
		If i_keyform = 4 Then GoTo Else5 'если загрузка обновления
		If frm_start = 0 Then
			Timer1.Stop()
			Timer2.Enabled = False
			Visible = False
			Exit Sub
		End If
		On Error GoTo Err_keyact9
		' A failed delete is resumed past by Err_keyact9.
		Kill(stempdir_ & "key1.key")
		On Error GoTo Err_keyact1 'при основном запуске если ошибка подключения к интернету - спросим продолжать использовать программу или нет
		' skey is the address that Load decoded from key.key.
		s55_ = skey
		Dim i_srok1, i_srok2 As Short 'проверка на окончание действия лицензии
		Using WC As New WebClient()
			' Proxy settings come from proxy.prx read in Load; a direct connection only adds a
			' User-Agent header.
			If b_proxy = True Then 'если ПРОКСИ
				Dim p_port As Short
				p_port = CShort(Val(s_proxy_port))
				Dim wp As New System.Net.WebProxy(s_proxy_adress, p_port)
				wp.BypassProxyOnLocal = False
				wp.UseDefaultCredentials = False
				wp.Credentials = New NetworkCredential(s_proxy_logo, s_proxy_pass)
				WC.Proxy = wp
			Else ' если прямое подключение
				WC.Headers.Add("User-Agent", "MyApp")
			End If
			' Any failure from here on, including a CDate that cannot parse, goes to Err_keyact1.
			s_key = WC.DownloadString(s55_)
			s_s55_ = s55_
			Dim s_srok As String
			Dim d1 As Date
			i_srok1 = 0
			i_srok2 = 0
			i_srok1 = InStr(s_key, "@@@111srok")
			i_srok2 = InStr(s_key, "@@@222srok")
			' The expiry text lies after a 10-character start marker; e.g. markers at positions 5
			' and 25 give Mid(s_key, 15, 10).
			If i_srok1 > 0 And i_srok2 > 0 Then 'нашли
				s_srok = Mid(s_key, i_srok1 + 10, i_srok2 - i_srok1 - 10)
				If s_srok <> "Бессрочная" Then
					d1 = CDate(s_srok)
					' Fewer than 30 days left, including an expiry already past (a negative
					' difference), turns on the licence reminder.
					If DateDiff(DateInterval.Day, Now, d1) < 30 Then 'запускаем напоминание что не горит лицензия
						b_licenz_napomin1 = True
						d_licenz_napomin = d1
					End If
				End If
			End If
		End Using
Else1: 
		' Timer1_Tick then parses s_key.
		Timer1.Enabled = True
		Timer2.Enabled = True
		Exit Sub
		
Err_keyact1: 
		' 6 is MsgBoxResult.Yes. Yes turns on demo mode and resumes at Else1 so the timers still
		' start; s_key keeps its earlier value (empty on a first failure), which Timer1_Tick
		' treats as no key.
		i_srok1 = MsgBox("Ошибка подключения к интернету ! Продолжить запуск программы ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Проверка ключа")
		If i_srok1 = MsgBoxResult.No Then End
		If i_srok1 = 6 Then b_dem_xx = True : Resume Else1
Err_keyact9: 
		Resume Next

Else4: 
		On Error GoTo Err_keyact2
		' File1 lists the new folder, and each listed file is deleted so old update files are not
		' mixed with new ones; a failure aborts with outcome 2.
		File1.Path = stempdir_ & "new"
		Dim i_fl_cnt As Short
		i_fl_cnt = CShort(File1.Items.Count)
		For i_srok1 = 1 To i_fl_cnt
			Kill(stempdir_ & "new\" & File1.Items.Item(i_srok1 - 1))
		Next i_srok1
		On Error GoTo Err_keyact3
		' A missing list file is skipped by Err_keyact3.
		Kill(stempdir_ & "gipro_new.txt")
		On Error GoTo Err_keyact4
		Using WCS As New WebClient()
			If b_proxy = True Then 'если ПРОКСИ
				Dim p_port As Short
				p_port = CShort(Val(s_proxy_port))
				Dim wp As New System.Net.WebProxy(s_proxy_adress, p_port)
				wp.BypassProxyOnLocal = False
				wp.UseDefaultCredentials = False
				wp.Credentials = New NetworkCredential(s_proxy_logo, s_proxy_pass)
				WCS.Proxy = wp
			Else ' если прямое подключение
				WCS.Headers.Add("User-Agent", "MyApp")
			End If
			' A failure here goes to Err_keyact4, which offers a retry.
			WCS.DownloadFile("http://updates.example/files/new_list.txt", stempdir_ & "gipro_new.txt")
		End Using
		
		' Timer1_Tick (Upd1) then checks that the list is complete.
		Timer1.Start()
		Timer2.Start()
		Label2.Text = "_"
		Exit Sub
		
Err_keyact4: 
		i_srok1 = MsgBox("Ошибка подключения к интернету. Повторить попытку ?", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Проверка обновлений")
		If i_srok1 = MsgBoxResult.No Then
            balka.Enabled = True
            i_keyform = 2
            Visible = False
            Exit Sub
        End If
		' Yes restarts the whole cleanup and download at Else4.
		If i_srok1 = 6 Then Resume Else4
Err_keyact3: 
		Resume Next
		
Err_keyact2: 
		MsgBox("Ошибка удаления предыдущих файлов обновления из папки NEW.", MsgBoxStyle.Exclamation, "Проверка обновлений")
        i_keyform = 2
        balka.Enabled = True
        Visible = False
        Exit Sub

Else5: 
		' The bar animation stops so Label2 can show file names.
		Timer2.Enabled = False
		
		'если загрузка обновления
		
		On Error GoTo Err_keyact5
		Dim s_mass As String
		s_mass = ""
		
		' File number 1 is shared with the FileClose calls in the error labels below.
		FileOpen(1, stempdir_ & "gipro_new.txt", OpenMode.Input)
		
		On Error GoTo Err_keyact6
		' Each record is seven Input fields: fields 2 to 4 form a version, 5 is the expected size,
		' 6 the address and 7 the file name. A first field equal to "end" ends the list.
		Do 
			Dim str5, str6, str7, str8, str9, str10, str11 As String
			str5 = ""
			str6 = ""
			str7 = ""
			str8 = ""
			str9 = ""
			str10 = ""
			str11 = ""
			Input(1, str5)
			If str5 = "end" Then Exit Do
			Input(1, str6)
			Input(1, str7)
			Input(1, str8)
			Input(1, str9)
			Input(1, str10)
			Input(1, str11)
			
			' E.g. s_newver "4410" matches fields "4", "4", "10". Records that do not match are
			' still read, so the file position stays aligned.
			If s_newver = str6 & str7 & str8 Then
				'обновляем
				On Error GoTo Err_keyact7
				s55_ = str10
				' A name that would leave the new folder is handled like a size mismatch, so the
				' folder is emptied.
				If Not PathInFolder(stempdir_ & "new\", str11) Then GoTo Err_keyact10
				
				Label2.Text = "Загрузка файла " & str11
				Label2.Refresh()
				Using WC1 As New WebClient()
					If b_proxy = True Then 'если ПРОКСИ
						Dim p_port As Short
						p_port = CShort(Val(s_proxy_port))
						Dim wp As New System.Net.WebProxy(s_proxy_adress, p_port)
						wp.BypassProxyOnLocal = False
						wp.UseDefaultCredentials = False
						wp.Credentials = New NetworkCredential(s_proxy_logo, s_proxy_pass)
						WC1.Proxy = wp
					Else ' если прямое подключение
						WC1.Headers.Add("User-Agent", "MyApp")
					End If
					' A failure goes to err_keyact7, where Yes runs Resume to retry this same
					' download.
					WC1.DownloadFile(s55_, stempdir_ & "new\" & str11)
				End Using
				On Error GoTo Err_keyact10
				' A size that differs from field 5 sends control to the cleanup in Err_keyact10.
				If FileLen(stempdir_ & "new\" & str11) <> Val(str9) Then GoTo Err_keyact10
			End If
		Loop 
		
		' Reached only after the "end" record; outcome 5 with a success message.
		FileClose(1)
		MsgBox("Обновление успешно загружено и вступит в силу после перезагрузки программы.", MsgBoxStyle.Information, "Загрузка обновлений")
        balka.Enabled = True
        i_keyform = 5
        Visible = False 'правильно только так
        Exit Sub

' No closes the form instead of hiding it, still with outcome 5.
err_keyact7: 
		i_srok1 = MsgBox("Ошибка подключения к интернету. Повторить попытку ?", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Проверка обновлений")
		If i_srok1 = MsgBoxResult.No Then
            balka.Enabled = True
            i_keyform = 5
            FileClose(1)
            Me.Close()
            Exit Sub
        End If
		If i_srok1 = 6 Then Resume
		Exit Sub
' Also reached when the file ends before an "end" record, since Input past the end raises an
' error.
Err_keyact6: 
		FileClose(1)
		MsgBox("Ошибка чтения файла gipro_new.txt.", MsgBoxStyle.Critical, "Загрузка обновлений")
        balka.Enabled = True
        i_keyform = 5
        Me.Close()
        Exit Sub
Err_keyact5: 
		MsgBox("Ошибка открытия файла gipro_new.txt.", MsgBoxStyle.Critical, "Загрузка обновлений")
        balka.Enabled = True
        i_keyform = 5
        Me.Close()
        Exit Sub
' Entered by GoTo, not by a raised error. A delete error here goes through Err_keyact11, which
' resumes at Err_keyact13 so the file is still closed and control is handed back.
Err_keyact10: 
		MsgBox("Ошибка загрузки обновлений - несоответствие длины файла.", MsgBoxStyle.Critical, "Загрузка обновлений")
		On Error GoTo Err_keyact11
		File1.Path = stempdir_ & "new"
		i_fl_cnt = CShort(File1.Items.Count)
		For i_srok1 = 1 To i_fl_cnt
			Kill(stempdir_ & "new\" & File1.Items.Item(i_srok1 - 1))
		Next i_srok1
Err_keyact13: 
		FileClose(1)
        balka.Enabled = True
        i_keyform = 5
        Visible = False
        Exit Sub

Err_keyact11: 
		Resume Err_keyact13
	End Sub
	
	''' <summary>
	''' Builds a working folder under common application data, loads proxy settings and decodes the
	''' key address. The folder and key steps run only without command-line arguments and when the
	''' assembly is not named balka.
	''' </summary>
	Private Sub keyhttp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        b_key = False
        If Command() = "" And LCase(My.Application.Info.AssemblyName) <> "balka" Then
            stempdir = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            If Strings.Right(stempdir, 1) <> "\" Then stempdir = stempdir & "\"

            Dim s_mm As String
            ' Trims from the right up to the last dot: "BL_4.4.10" becomes "BL_4.4.1", then
            ' "BL_4.4.", and finally "BL_4.4", giving one folder per major.minor.
            s_mm = "BL_4.4.10"
            Do
                s_mm = Strings.Left(s_mm, Len(s_mm) - 1)
                If Strings.Right(s_mm, 1) = "." Then s_mm = Strings.Left(s_mm, Len(s_mm) - 1) : Exit Do
            Loop

            ' err_ resumes at the next line, so folders that already exist do not stop setup.
            On Error GoTo err_
            stempdir = stempdir & "GIPRO\" & s_mm
            MkDir(stempdir)
            stempdir_ = stempdir & "\"
            MkDir(stempdir_ & "new")
            stempdir_common = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            If Strings.Right(stempdir_common, 1) <> "\" Then stempdir_common = stempdir_common & "\"
            If Not System.IO.Directory.Exists(stempdir_common & "GIPRO") Then MkDir(stempdir_common & "GIPRO")
            If Not System.IO.Directory.Exists(stempdir_common & "GIPRO\GIPRO Common") Then MkDir(stempdir_common & "GIPRO\GIPRO Common")
            stempdir_common = stempdir_common & "GIPRO\GIPRO Common\"

            ' proxy.prx holds address, port, login and an encoded password; a read error shows the
            ' reason, turns the proxy off and resumes at Else1.
            If System.IO.File.Exists(stempdir_common & "proxy.prx") Then 'если есть сохраненные настройки прокси-сервера
                On Error GoTo err_proxy
                FileOpen(1, stempdir_common & "proxy.prx", OpenMode.Input)
                Input(1, s_proxy_adress)
                Input(1, s_proxy_port)
                Input(1, s_proxy_logo)
                Input(1, s_proxy_pass)
                s_proxy_pass = proxy_out_code(s_proxy_pass)
                FileClose(1)
                b_proxy = True
                On Error GoTo 0
            End If
Else1:
            ' key.key is copied into the working folder only when it is not already there.
            If System.IO.File.Exists(sdir_ & "key.key") And Not System.IO.File.Exists(stempdir_ & "key.key") Then FileCopy(sdir_ & "key.key", stempdir_ & "key.key")

            ' If the folder cannot be written to, the program shows a message and ends.
            On Error GoTo err_keyload1
            MkDir(stempdir_ & "test") 'пробуем создать папку с именем версии программы - если удачно - то удаляем ее
            RmDir(stempdir_ & "test")
            On Error GoTo 0

        End If
        ' Default address for update modes; key mode replaces it with skey in Activated.
        s55_ = "http://updates.example/files/new_list.txt"

        If i_keyform = 0 Then
            Label1.Text = "GIPRO....Подключение к интернет......проверка ключа......"
            Image3.Visible = True
            Image1.Visible = False
        Else
            If i_keyform = 1 Then Label1.Text = "GIPRO...Подключение к интернет....проверка обновлений...."
            If i_keyform = 4 Then Label1.Text = "GIPRO...Подключение к интернет....загрузка обновлений...."
            Image1.Visible = True
            Image3.Visible = False
        End If

        ' Update modes stop here with frm_start set to 1.
        If i_keyform > 0 Then frm_start = 1 : Exit Sub 'это проверка обновления - тогда не надо этот код - покажем форму, у нее Activate скажет, что показывать

        If Command() = "" And LCase(My.Application.Info.AssemblyName) <> "balka" Then 'если надо проверять ключ
            On Error GoTo err_key1
            ' If key.key cannot be opened, control jumps to err_key1 inside the Else branch, which
            ' opens balka without a key check and leaves b_key False.
            FileOpen(1, stempdir_ & "key.key", OpenMode.Input)
            b_key = True
            Input(1, skey1)
            FileClose(1)
            skey = ""
            Dim i_key_len As Short
            Dim s_chr As String
            Dim i_chr As Short

            i_key_len = CShort(Len(skey1))

            ' Each three-digit group is a character code, so 9 digits give 3 characters; a shorter
            ' last group is converted as it is.
            For i_chr = 1 To i_key_len Step 3
                s_chr = Mid(skey1, i_chr, 3)
                skey = skey & Chr(CInt(s_chr))
            Next

            frm_start = 1
        Else 'если не надо проверять ключ
err_key1:
            Timer2.Enabled = False
            balka.Show()
            Me.Close() 'у зарегистрированной программы не проверяем обновления, ключ, интернет
        End If
        Exit Sub 'если нет ошибки работы - выходим
err_:
        Resume Next
err_keyload1:
        MsgBox("Ошибка доступа к рабочей папке программы " & stempdir, MsgBoxStyle.Critical, "Критическое сообщение")
        End
err_proxy:
        MsgBox("Ошибка чтения данных для прокси-сервера. " & Err.Description, MsgBoxStyle.Critical, "Критическое сообщение")
        On Error GoTo 0
        b_proxy = False
        Resume Else1
    End Sub
	
	''' <summary>
	''' Restores the status text that Label1_MouseMove replaces with the cancel hint; the Image1 and
	''' Label2 handlers do the same.
	''' </summary>
	Private Sub keyhttp_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        If i_keyform = 0 Then
            Label1.Text = "GIPRO....Подключение к интернет......проверка ключа......"
        Else
            If i_keyform = 1 Then Label1.Text = "GIPRO...Подключение к интернет....проверка обновлений...."
            If i_keyform = 4 Then Label1.Text = "GIPRO...Подключение к интернет....загрузка обновлений...."
        End If
    End Sub

    ''' <summary>
    ''' Only key mode removes key1.key; a missing file is ignored.
    ''' </summary>
    Private Sub keyhttp_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If i_keyform > 0 Then Exit Sub ''это проверка обновления - тогда не надо этот код
        On Error GoTo err_
        Kill(stempdir_ & "key1.key")
err_:
    End Sub

    Private Sub Frame1_MouseMove(ByRef Button As Short, ByRef Shift As Short, ByRef X As Single, ByRef Y As Single)

        If i_keyform = 0 Then
            Label1.Text = "GIPRO....Подключение к интернет......проверка ключа......"
        Else
            If i_keyform = 1 Then Label1.Text = "GIPRO...Подключение к интернет....проверка обновлений...."
            If i_keyform = 4 Then Label1.Text = "GIPRO...Подключение к интернет....загрузка обновлений...."
        End If
    End Sub


    Private Sub Image1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Image1.MouseMove
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        If i_keyform = 0 Then
            Label1.Text = "GIPRO....Подключение к интернет......проверка ключа......"
        Else
            If i_keyform = 1 Then Label1.Text = "GIPRO...Подключение к интернет....проверка обновлений...."
            If i_keyform = 4 Then Label1.Text = "GIPRO...Подключение к интернет....загрузка обновлений...."
        End If
    End Sub

    ''' <summary>
    ''' Lets the label act as the cancel button.
    ''' </summary>
    Private Sub Label1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label1.Click
        Command1_Click(Command1, New System.EventArgs())
    End Sub

    Private Sub Label1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Label1.Text = "Отменить подключение......"
    End Sub


    Private Sub Label2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseMove
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        If i_keyform = 0 Then
            Label1.Text = "GIPRO....Подключение к интернет......проверка ключа......"
        Else
            If i_keyform = 1 Then Label1.Text = "GIPRO...Подключение к интернет....проверка обновлений...."
            If i_keyform = 4 Then Label1.Text = "GIPRO...Подключение к интернет....загрузка обновлений...."
        End If
    End Sub

    ''' <summary>
    ''' Resolves both paths and requires the result to lie strictly inside baseDir. E.g. a base of
    ''' C:\w\new\ with the name ..\x.dll resolves to C:\w\x.dll and fails. An empty name, a name
    ''' that resolves to the folder itself, or any exception from an invalid path all return False.
    ''' </summary>
    Private Function PathInFolder(ByVal baseDir As String, ByVal fileName As String) As Boolean
        Try
            If String.IsNullOrEmpty(fileName) Then Return False
            Dim s_base As String = System.IO.Path.GetFullPath(baseDir)
            If Not s_base.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then s_base = s_base & System.IO.Path.DirectorySeparatorChar
            Dim s_full As String = System.IO.Path.GetFullPath(baseDir & fileName)
            Return s_full.StartsWith(s_base, StringComparison.OrdinalIgnoreCase) AndAlso s_full.Length > s_base.Length
        Catch
            Return False
        End Try
    End Function

    Private Sub keyhttp_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Finishes each job after its download: key mode parses s_key, and update-check mode checks
    ''' gipro_new.txt.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If i_keyform > 0 Then GoTo Upd1 'это проверка обновления 
        Timer1.Enabled = False
        Timer2.Enabled = False

        skey1 = s_key

        If InStr(1, skey1, "BL") > 0 Then
            Dim s55_ As String
            s55_ = ""
            Dim i As Short
            ' Scanning starts three characters after the start of "BL" and copies characters until
            ' a space that is not the first one, or the last character. E.g. "xBL_12 y" gives "12
            ' ", with the space kept because it is added before the test. And binds tighter than
            ' Or.
            For i = InStr(1, skey1, "BL") + 3 To Len(skey1)
                s55_ = s55_ & Mid(skey1, i, 1)
                If Mid(skey1, i, 1) = " " And i <> InStr(1, skey1, "BL") + 3 Or i = Len(skey1) Then 'проверка на конец ключа
                    skey1 = s55_
                    balka.Show()
                    Me.Visible = False
                    Exit Sub
                End If
            Next i
        Else
            ' Demo mode and an earlier prompt both suppress this question.
            If Not b_dem_xx And Not b_msg_kl Then
                Dim i_srok1 As Short
                i_srok1 = MsgBox("Ключ не обнаружен. Продолжить запуск программы ?", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Проверка ключа")
                b_licenz_napomin1 = False
                b_msg_kl = True
                If i_srok1 = MsgBoxResult.No Then End
            End If

            skey1 = ""
            balka.Show()
            Me.Visible = False
            Exit Sub
        End If

        ' Reached only when the scan loop has no characters to read, e.g. s_key ends with "BL";
        ' Activated then downloads again.
        FileClose(1)

        keyhttp_Activated(Me, New System.EventArgs())
        Exit Sub

' The list counts as complete when an "end" field appears, giving outcome 3. A read error (running
' past the end) closes the file at Upd_err1, and an open failure goes straight to Upd_err2; both
' rerun Activated, which downloads the list again.
Upd1:
        Timer1.Enabled = False
        Timer2.Enabled = False
        On Error GoTo Upd_err2
        FileOpen(1, stempdir_ & "gipro_new.txt", OpenMode.Input)
        On Error GoTo Upd_err1
        Dim s_str As String
Upd2:
        s_str = ""
        Input(1, s_str)
        If s_str <> "end" Then GoTo Upd2
        FileClose(1)
        i_keyform = 3
        balka.Enabled = True
        Me.Visible = False
        Exit Sub
Upd_err1:
        FileClose(1)
Upd_err2:
        keyhttp_Activated(Me, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Moves the bar by two characters per tick. E.g. with a 60-character Label1 it grows from 1 to
    ''' 39 characters, since 39 + 2 &gt; 40, then shrinks back to 1 and grows again.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If itr = 1 Then
            If Len(Label2.Text) > 1 Then Label2.Text = Strings.Left(Label2.Text, Len(Label2.Text) - 2)
        Else
            Label2.Text = Label2.Text & "__"
        End If
        If Len(Label2.Text) + 2 > Len(Label1.Text) - 20 Then itr = 1
        If Len(Label2.Text) < 3 Then itr = 0
    End Sub

End Class
End Namespace
