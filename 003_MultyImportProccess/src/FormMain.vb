' Reads a mode from the command line and, in run mode, imports a list of files one at a time by
' launching a copy of an external program for each. INI entries fileImport0 to fileImport20 each
' hold a file path and a second value, separated by a semicolon. Each file is checked for locks,
' passed to the program, and its result is stored back under the status section.
Imports System.IO

Public Class FormMain

    ''' <summary>
    ''' arg(0) is the program path, so the mode comes from arg(1). With no argument, the form just
    ''' opens.
    ''' </summary>
    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim arg As String()
        arg = Environment.GetCommandLineArgs

        Select Case If(arg.Length > 1, arg(1), "")
            Case "setting"
                FormSetting.Show()
            Case "run"
                runProccessImport()
            Case "ststus"
        End Select

    End Sub

    Private Sub runProccessImport()
        Dim _IniSettingsFolder As String
        Try
            _IniSettingsFolder = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\welbenorSettings\"
            Dim _IniSettings As New clsIni(_IniSettingsFolder & "MultyImportProccess.ini")

            ' The True argument overwrites the copy on every run, so each launch uses a file
            ' matching the current one.
            File.Copy(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\WelmeviaCashFlow\welbenor.exe", My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\WelmeviaCashFlow\welbenorImportProccess.exe", True)
            Dim status As String
            Dim tash As Integer
            Dim celtash As String
            ' The loop covers 21 slots, 0 to 20. The first empty slot ends the whole program, so
            ' no later slot is read.
            For tash = 0 To 20
                celtash = _IniSettings.GetString("ImportProccess", "fileImport" & tash.ToString, "")
                If celtash <> "" Then
                    ' Field 0 is the file path and field 1 goes into the command line ahead of it.
                    ' A locked file is not imported but still gets a status.
                    If FileInUse(celtash.Split(";")(0)) = False Then
                        _IniSettings.WriteString("status", "dateImport", Now.ToString)
                        Application.DoEvents()
                        Dim lineProg As String = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\WelmeviaCashFlow\welbenorImportProccess.exe 0 1 ImportProccess btnImportsExcelImport 000917BE " & celtash.Split(";")(1) & " @" & celtash.Split(";")(0)
                        ' With Wait set to True, Shell returns once the import has finished and
                        ' written its status.
                        Shell(lineProg, , True)
                        status = _IniSettings.GetString("status_ImportProccess", "err", "")
                        Application.DoEvents()
                    Else
                        status = "קובץ בשימוש"
                        Application.DoEvents()
                    End If
                    _IniSettings.WriteString("status", "fileImport" & tash.ToString, status)
                    ' Any status other than OK, the locked-file text included, ends the program
                    ' when StopActionAterFailure reads exactly "False". Otherwise the loop goes
                    ' on.
                    If status <> "OK" Then
                        If _IniSettings.GetString("ImportProccess", "StopActionAterFailure", "") = "False" Then
                            End
                        End If
                    End If
                Else
                    End
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "תזרים מזומנים - הודעת מערכת")
        End Try
    End Sub

    Public Function FileInUse(ByVal sFile As String) As Boolean

        FileInUse = False

        If System.IO.File.Exists(sFile) = True Then

            Try
                ' Opening for read-write with no sharing throws if another process holds the file,
                ' which marks it in use. A missing file counts as not in use.
                Using f As New System.IO.FileStream(sFile, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite, System.IO.FileShare.None)
                End Using

            Catch
                FileInUse = True
            End Try

        End If

    End Function

End Class
