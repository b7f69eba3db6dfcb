''' <summary>
''' On load, deletes files chosen by what the command line contains from the program's folder, or
''' from its parent when that folder is named bin, and then ends the process. Each delete group
''' switches the active error label first, so a failed delete jumps to a handler that shows an error
''' box and ends.
''' </summary>
Public Class Form1
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Dir As String
        If (Strings.Right(My.Application.Info.DirectoryPath, 1) = "\") Then
            Dir = My.Application.Info.DirectoryPath
        Else
            Dir = My.Application.Info.DirectoryPath + "\"
        End If

        ' The step above ensures Dir ends in a backslash, so dropping four characters removes
        ' exactly "bin\".
        If (LCase(Strings.Right(Dir, 4)) = "bin\") Then
            Dir = Strings.Left(Dir, Len(Dir) - 4)
        End If

        If InStr(1, Command(), "os_tr_xxx") >= 1 Then
            On Error GoTo ERR_Kill_file
            Kill(Dir + "os_tr_xxx")
            On Error GoTo ERR_Kill_file1
            Kill(Dir + "datasys$$$.$$$")
        End If

        On Error GoTo ERR_Kill_file2
        If InStr(1, Command(), ".txt") >= 1 Then
            ' The whole command line is appended, so any text around ".txt" becomes part of the
            ' path.
            Kill(Dir + Command())
        End If

        On Error GoTo ERR_Kill_file3
        If InStr(1, Command(), ".rms") >= 1 Then
            Kill(Dir + "1.rms")
            Kill(Dir + "1.rmo")
            Kill(Dir + "2.rmo")
            Kill(Dir + "bl_tr_xxx")
        End If
        End

ERR_Kill_file:
        If InStr(1, Command(), "os_tr_xxx") >= 1 Then
            MsgBox("Ошибка удаления файла " + Dir + "os_tr_xxx.", vbCritical, "Ошибка")
        End If
        End

ERR_Kill_file1:
        If InStr(1, Command(), "os_tr_xxx") >= 1 Then
            MsgBox("Ошибка удаления файла " + Dir + "datasys$$$.$$$.", vbCritical, "Ошибка")
        End If
        End

ERR_Kill_file2:
        If InStr(1, Command(), ".txt") >= 1 Then
            MsgBox("Ошибка удаления файла " + Dir + Command() + ".", vbCritical, "Ошибка")
        End If

ERR_Kill_file3:
        ' When a delete in the .rms group fails, execution resumes after that Kill, so the
        ' remaining files are still tried.
        Resume Next
    End Sub
End Class
