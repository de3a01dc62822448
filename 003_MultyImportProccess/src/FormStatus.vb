' Runs a batch of configured import jobs one after another and shows each outcome in a two-column
' grid of file and status. The jobs come from an INI file in the user's settings folder. Each
' ImportProccess entry holds a file path and, after a semicolon, a key. For every import type
' registered for that file, an external executable is started and awaited, and its result is read
' back from the same INI. Each result is stored under a key made of the entry index and a type
' counter, and the key is appended to NumKeys so fillAllGrid can rebuild the grid later. Rows are
' added by fillRowToGrid and finished by UpdateStatusToLastRowGrid, which only touches the last
' row.
Imports System.IO

Public Class FormStatus
    ''' <summary>
    ''' Created again for each run or grid fill over the same MultyImportProccess.ini. UpdateStatus
    ''' writes through it, so it must be set before UpdateStatus is called.
    ''' </summary>
    Dim myIni As clsIni
    ''' <summary>
    ''' Ends in a backslash so INI file names can be appended directly.
    ''' </summary>
    Dim iniPath As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\welbenorSettings\"
    ''' <summary>
    ''' When set before the form loads, Load only rebuilds the last run's results and skips reading
    ''' the command line.
    ''' </summary>
    Private _FromSETTING As Boolean = False
    Private StopProccess As Boolean = False
    Public Property FromSETTING As Boolean
        Get
            Return _FromSETTING
        End Get
        Set(ByVal value As Boolean)
            _FromSETTING = value
        End Set
    End Property
    Private _runProccessFromSetting As Boolean
    Public Property runProccessFromSetting4 As Boolean
        Get
            Return _runProccessFromSetting
        End Get
        Set(ByVal value As Boolean)
            _runProccessFromSetting = value
        End Set
    End Property

    ''' <summary>
    ''' Turns False once any row gets a failure status. When the loop reaches the first empty entry,
    ''' a False value skips the completion message and the application does not end there, so the
    ''' form stays open showing the results.
    ''' </summary>
    Dim FlOK_status = True

    ''' <summary>
    ''' End stops the whole process, so closing this window ends the program even when it was opened
    ''' from the settings form.
    ''' </summary>
    Private Sub FormStatus_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub

    Private Sub FormStatus_Load(sender As Object, e As EventArgs) Handles Me.Load
        If _FromSETTING = True Then
            fillAllGrid()
            Exit Sub
        End If
        ' args(0) is the executable path, so the mode, "setting" or "run", is args(1). Without it
        ' the form just opens.
        Dim args As String() = Environment.GetCommandLineArgs()
        ' Any other argument leaves the form open with an empty grid.
        Select Case If(args.Length > 1, args(1), "")
            Case "setting"
                Dim frm As New FormSetting
                frm.Show()
                ' The form stays loaded but invisible behind the settings form; closing it would
                ' end the application.
                Me.Opacity = 0
            Case "run"
                ' The form is shown and painted before the import loop, which runs synchronously
                ' on the UI thread and blocks repainting.
                Me.Show()
                Application.DoEvents()
                runProccessImport()
        End Select

    End Sub
    ''' <summary>
    ''' Lets an already loaded instance start the batch without going through the command line.
    ''' </summary>
    Public Sub runProccessFromSetting()
        runProccessImport()
    End Sub

    ''' <summary>
    ''' Rebuilds rows from the status section in NumKeys order. For NumKeys "01,02,11", entry 0
    ''' yields rows for keys 01 and 02, because the next key "11" does not start with "0", and entry
    ''' 1 yields 11. At the last key the lookahead index runs past the list, and the empty Catch
    ''' ends the fill with the rows already added.
    ''' </summary>
    Private Sub fillAllGrid()

        Try
            myIni = New clsIni(iniPath & "MultyImportProccess.ini")
            Dim FlContinueTypeKey As Boolean = True
            Dim fileImportCOM As String = myIni.GetString("NumKeys", "NumKeys", "")
            Dim i As Integer = 0
            ' Entries fileImport0 to fileImport50 are read in order, and the first empty one ends
            ' the list.
            For ii As Integer = 0 To 50

                Dim fileImport = myIni.GetString("ImportProccess", "fileImport" & ii.ToString, "")
                If fileImport = "" Then
                    Exit For
                End If
                lblDateImport.Text = myIni.GetString("status", "dateImport", "")

                FlContinueTypeKey = True
                While FlContinueTypeKey
                    ' Only the path before the semicolon is shown.
                    Dim curFileNameImport As String = fileImport.Split(";"c)(0)
                    Dim curStatus As String = myIni.GetString("status", "fileImport" & fileImportCOM.Split(","c)(i), "")
                    ' Only a stored value of exactly "OK" counts as success here; anything else is
                    ' shown as failed, followed by its text.
                    If curStatus <> "OK" Then
                        curStatus = "נכשל: " & curStatus
                    Else
                        curStatus = "הסתיים בהצלחה"
                    End If
                    Dim row = New String() {curFileNameImport, curStatus}

                    DataGridView1.Rows.Add(row)

                    ' The loop stays on the same file while the next key begins with this entry's
                    ' index.
                    If fileImportCOM.Split(","c)(i + 1).StartsWith(ii.ToString) = False Then
                        FlContinueTypeKey = False
                    End If
                    i = i + 1
                End While
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds an in-progress row, selects it and scrolls to it so the current job stays visible. An
    ''' empty name adds nothing.
    ''' </summary>
    Private Sub fillRowToGrid(ByVal FileName As String)
        Try
            If FileName <> "" Then

                lblDateImport.Text = System.DateTime.Now.ToString
                Dim row = New String() {FileName, "בפעולה..."}

                DataGridView1.Rows.Add(row)
                DataGridView1.ClearSelection()
                DataGridView1.Rows(DataGridView1.RowCount - 1).Selected = True
                DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.RowCount - 1
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Changes only the last row, and only when its file cell equals FileName; otherwise nothing
    ''' happens. A status containing "OK" anywhere counts as success. For "Name -- OK", "OK" is
    ''' removed and the success text is appended. A failure turns the cell pink, refreshes the date
    ''' label and clears FlOK_status.
    ''' </summary>
    Private Sub UpdateStatusToLastRowGrid(ByVal Status As String, ByVal FileName As String)

        Try
            If DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0).Value = FileName Then
                If Status.Contains("OK") = False Then
                    lblDateImport.Text = System.DateTime.Now.ToString
                    DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(1).Value = "נכשל: " & Status
                    DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(1).Style.BackColor = Color.MistyRose

                    FlOK_status = False
                Else
                    DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(1).Value = Status.Replace("OK", "") & " הסתיים בהצלחה"
                    DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(1).Style.BackColor = Color.PaleGreen

                End If

            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        End
    End Sub

    Private Sub runProccessImport()
        Try
            Dim OUTPUT_Status As String

            myIni = New clsIni(iniPath & "MultyImportProccess.ini")
            ' The status and NumKeys sections are rebuilt by this run through UpdateStatus, so
            ' their earlier contents are reset first.
            myIni.WriteString("status", Nothing, Nothing)
            myIni.WriteString("NumKeys", Nothing, Nothing)
            DataGridView1.Rows.Clear()

            ' The converter step runs only when the flag is exactly "True", and it runs before any
            ' import. A missing config file or an empty target folder shows a message and ends the
            ' application.
            Dim FlRunFileConverter As String = myIni.GetString("ImportProccess", "runFileConverter", "")
            If FlRunFileConverter = "True" Then

                Dim iniFileConverter As New clsIni(iniPath & "fileconverter.ini")
                Dim targetFolder As String
                Dim fullPath As String = System.IO.Directory.GetCurrentDirectory() & "\fileconverter.exe"

                If File.Exists(iniPath & "fileconverter.ini") Then
                    targetFolder = iniFileConverter.GetString("misc", "targetFolder", "")
                    If targetFolder <> "" Then
                        fillRowToGrid("ממיר קבצים..")
                        ' The converter row is marked OK as soon as the process exits; its exit
                        ' code is not read.
                        RunProccess(fullPath, "a")
                        UpdateStatusToLastRowGrid("OK", "ממיר קבצים..")
                    Else
                        MsgBox("הפעולה הופסקה, לא הוגדרה תיקית יעד להמרת קבצים", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "תזרים מזומנים - הודעת מערכת")
                        End
                    End If
                Else
                    MsgBox("הפעולה הופסקה, לא הוגדר קובץ תצורה להמרת קבצים", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "תזרים מזומנים - הודעת מערכת")
                    End
                End If

            End If

            Dim WelbenorCopyFileName As String = "welbenor.exe"

            Try
                ' Runs a copy under its own name so it can be found and killed by that name. If
                ' the copy fails, WelbenorCopyFileName stays "welbenor.exe" and the imports run the
                ' original.
                File.Copy(System.IO.Directory.GetCurrentDirectory() & "\welbenor.exe", System.IO.Directory.GetCurrentDirectory() & "\welbenorImportProccess.exe", True)
                WelbenorCopyFileName = "welbenorImportProccess.exe"

            Catch ex As Exception
                frmMsgBox.Text = "שגיאה"
                frmMsgBox.Label1.Text = "מנסה להפעיל תוכנית חלופית welbenorImportProccess לא הצליח להעתיק "
                frmMsgBox.ShowDialog()
            End Try

            ' Each non-empty entry is processed in index order. The first empty entry leads to the
            ' completion handling in the Else branch.
            For ii As Integer = 0 To 50

                Dim curNameFile = myIni.GetString("ImportProccess", "fileImport" & ii.ToString, "")
                If curNameFile <> "" Then
                    Dim fileImport = curNameFile.Split(";"c)(0)
                    fillRowToGrid(fileImport)
                    ' Counts import types within one entry, starting at 1. Together with ii it
                    ' forms the status key: the second type of entry 3 is stored as "32".
                    Dim j As Integer = 1
                    ' A file that is locked or missing gets a status row and no import is run for
                    ' it.
                    If FileInUse(fileImport) = True Then
                        UpdateStatus("קובץ בשימוש", fileImport, ii.ToString & j.ToString)
                    Else
                        If File.Exists(fileImport) = False Then
                            UpdateStatus("קובץ התזרים לא נמצא", fileImport, ii.ToString & j.ToString)
                        Else
                            ' The import date is written only for entries whose file exists and is
                            ' free.
                            myIni.WriteString("status", "dateImport", DateAndTime.Now.ToString)
                            ' An entry with no semicolon makes this index fail, which sends
                            ' control to the outer Catch and ends the batch.
                            Dim typeKey As String = curNameFile.Split(";"c)(1)
                            Dim DBGet As New clsAppType
                            DBGet.InternetCheckNO = 0
                            DBGet.CurFileImport = fileImport
                            DBGet.GetInterfaceToCustomer()

                            Dim fTypeImport As DataTable = DBGet.ChekFilesInHHHFiles()
                            ' With no rows, the status is recorded and the loop below runs zero
                            ' times.
                            If fTypeImport.Rows.Count = 0 Then
                                UpdateStatus("אין הגדרות יבוא בקובץ", fileImport, ii.ToString & j.ToString)

                            End If
                            Dim drTypeImport As DataRow

                            For i = 0 To fTypeImport.Rows.Count - 1
                                drTypeImport = fTypeImport.Rows(i)

                                ' The first type reuses the row added above; each further type
                                ' adds its own row for the same file, so UpdateStatusToLastRowGrid
                                ' finds a matching last row.
                                If i > 0 Then
                                    fillRowToGrid(fileImport)
                                End If
                                ' The first column holds a type number. Numbers outside 1 to 15
                                ' give Nothing from both lookups.
                                Dim CurTypeImportName = GetTypeImportName(drTypeImport(0).ToString)
                                If DBGet.ChekInterfaceInHHHFiles(drTypeImport(0).ToString) = False Then
                                    UpdateStatus("אינך רשום לממשק המשתמש : " & CurTypeImportName, fileImport, ii.ToString & j.ToString)
                                Else

                                    Dim TypeImportName As String = GetTypeImport(drTypeImport(0).ToString)

                                    ' The child receives the import name, the key and the file
                                    ' path prefixed with "@". RunProccess returns only after the
                                    ' child exits.
                                    RunProccess(System.IO.Directory.GetCurrentDirectory() & "\" & WelbenorCopyFileName, "0 1" & " ImportProccess " & TypeImportName & " 000917BE " & typeKey & " @" & fileImport)
                                    ' The child reports through status_ImportProccess/err in this
                                    ' same INI. The value is read and then blanked so the next
                                    ' child's result starts empty.
                                    OUTPUT_Status = myIni.GetString("status_ImportProccess", "err", "")
                                    myIni.WriteString("status_ImportProccess", "err", "")
                                    myIni.WriteString("status", "fileImport" & ii.ToString & j.ToString, OUTPUT_Status)
                                    UpdateStatus(OUTPUT_Status, fileImport, ii.ToString & j.ToString)
                                    ' UpdateStatus has already marked the row and stored the raw
                                    ' status; this call overwrites the cell text with the type's
                                    ' display name in front.
                                    UpdateStatusToLastRowGrid(CurTypeImportName & " -- " & OUTPUT_Status, fileImport)
                                    ' Stopping on failure happens only when the setting is exactly
                                    ' "True". Exit Sub leaves the form open with the red message.
                                    If OUTPUT_Status.Contains("OK") = False AndAlso myIni.GetString("ImportProccess", "StopActionAterFailure", "") = "True" Then
                                        LabelStatus.Text = "הפעולה הופסקה עקב כישלון ביבוא . להמשך גם לאחר כישלון סמן בהגדרות יבוא מרובה. "
                                        LabelStatus.ForeColor = Color.Red
                                        Exit Sub
                                    End If

                                    OUTPUT_Status = TypeImportName & " -- " & OUTPUT_Status

                                End If
                                j = j + 1
                            Next
                        End If

                    End If
                Else
                    ' Reached at the first empty entry. After any failure the loop exits and the
                    ' form stays open; otherwise the completion dialog is shown and the
                    ' application ends.
                    If FlOK_status = False Then
                        Exit For
                    End If

                    frmMsgBox.Text = ""
                    frmMsgBox.cmdOk.Text = "(10) סגור"
                    frmMsgBox.Label1.Text = "יבוא מרובה הסתיים"
                    frmMsgBox.ShowDialog()
                    End
                    Exit Sub
                End If
            Next

        Catch ex As Exception
            ' On any exception, the first running process named welbenorImportProccess, if one
            ' exists, is killed before the message is shown.
            Process.GetProcessesByName("welbenorImportProccess").FirstOrDefault()?.Kill()
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "תזרים מזומנים - הודעת מערכת")
        End Try
    End Sub
    ''' <summary>
    ''' Starts a process with the given arguments and blocks until it exits. Exceptions are passed
    ''' on to the caller.
    ''' </summary>
    Private Sub RunProccess(ByVal filename As String, ByVal args As String)

        Try
            'Var to hold start info:
            Dim start_info As ProcessStartInfo =
                New ProcessStartInfo(filename)
            start_info.Arguments = args

            ' Use information to set up output redirection.
            start_info.RedirectStandardError = True
            start_info.RedirectStandardOutput = True
            start_info.CreateNoWindow = False
            start_info.WindowStyle = ProcessWindowStyle.Hidden
            start_info.UseShellExecute = False


            ' Start the process.
            Dim proc As Process = Process.Start(start_info)
            ' The redirected output is read and dropped, so a child that writes much never waits
            ' on a full pipe.
            proc.BeginOutputReadLine()
            proc.BeginErrorReadLine()

            ' Blocks the UI thread for the child's whole run time.
            proc.WaitForExit()
            proc.Dispose()

        Catch ex As Exception
            ' A process that can't start stops the batch; runProccessImport shows the error.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Marks the last row, stores the status under fileImport plus the key, and appends the key to
    ''' NumKeys. For example, NumKeys "01" becomes "01,11" after entry 1's first type is recorded.
    ''' </summary>
    Private Sub UpdateStatus(ByVal status As String, ByVal file_name As String, ByVal iIndexFile As String)
        Try
            UpdateStatusToLastRowGrid(status, file_name)


            myIni.WriteString("status", "fileImport" & iIndexFile, status)
            Dim fileImportCOM As String = myIni.GetString("NumKeys", "NumKeys", "")
            If fileImportCOM <> "" Then
                fileImportCOM = fileImportCOM & "," & iIndexFile
            Else
                fileImportCOM = iIndexFile
            End If
            myIni.WriteString("NumKeys", "NumKeys", fileImportCOM)


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Tries an exclusive read-write open. Any failure counts as in use, including denied access or
    ''' a read-only file. A missing file returns False, which is why the caller checks existence
    ''' separately.
    ''' </summary>
    Public Function FileInUse(ByVal sFile As String) As Boolean

        FileInUse = False

        If System.IO.File.Exists(sFile) Then

            Try

                Using F As New System.IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
                End Using

            Catch
                FileInUse = True

            End Try

        End If

    End Function

    Private Sub ButtonEndProssecc_Click(sender As Object, e As EventArgs) Handles ButtonEndProssecc.Click
        ' Every process whose name contains the copy's name is killed, not only the first one.
        For Each CurProccess In Diagnostics.Process.GetProcesses
            If CurProccess.ProcessName.Contains("welbenorImportProccess") = True Then
                CurProccess.Kill()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Maps a type number from 1 to 15 to the import name passed to the child. Any other number
    ''' returns Nothing.
    ''' </summary>
    Private Function GetTypeImport(ByVal TypeImport As Integer) As String

        Try
            Select Case TypeImport
                Case 1
                    Return "btnImportsExcelImport"
                Case 3
                    Return "btnImportsSapImport"
                Case 2
                    Return "btnImportsHashavshevetImport"
                Case 4
                    Return "btnImportsPriorityImport"
                Case 5
                    Return "btnImportsZoomBusinessImport"
                Case 6
                    Return "btnImportsQuadazaOnlineImport"
                Case 7
                    Return "btnImportsYeshKisuiImport"
                Case 8
                    Return "btnImportsKaspitImport"
                Case 9
                    Return "btnImportsManagerImport"
                Case 10
                    Return "btnImportsMaalehImport"
                Case 11
                    Return "btnImportsEshkolImport"
                Case 12
                    Return "btnImportsHardomImport"
                Case 13
                    Return "btnImportsEzMatchImport"
                Case 14
                    Return "btnImportsNesherImport"
                Case 15
                    Return "btnImportsKitaronImport"
            End Select

        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Uses the same numbers as GetTypeImport, mapped to the display names shown in the grid and in
    ''' messages.
    ''' </summary>
    Private Function GetTypeImportName(ByVal TypeImport As Integer) As String

        Try
            Select Case TypeImport
                Case 1
                    Return "אקסל"
                Case 3
                    Return "סאפ"
                Case 2
                    Return "חשבשבת"
                Case 4
                    Return "פריוריטי"
                Case 5
                    Return "זום לעסקים"
                Case 6
                    Return "ריווחית און ליין"
                Case 7
                    Return "יש כיסוי"
                Case 8
                    Return "כספית"
                Case 9
                    Return "מנג'ר"
                Case 10
                    Return "מעלה"
                Case 11
                    Return "אשכול"
                Case 12
                    Return "ערדום"
                Case 13
                    Return "איזימאצ"
                Case 14
                    Return "נשר"
                Case 15
                    Return "קיטרון"
            End Select

        Catch ex As Exception

        End Try

    End Function

End Class
