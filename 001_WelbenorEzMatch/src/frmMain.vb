' Downloads one customer's records from the ezMatch web service and saves them as a tab-separated
' text file. Settings are kept in a per-user INI file. On load the form moves a first-run INI from
' the program folder to %USERPROFILE%\welbenorSettings and fills the customer number, folder and
' file name from it; when started with the argument "a" it raises the import button's click itself
' and exits. The import handler validates and saves those three settings, then calls XmlDownload,
' which flattens the returned XML into columns named after the widest record. The shared
' DownloadedFilesPath must be set before XmlDownload runs, because the output path is built from
' it.
Imports SqlBulkCopyLibrary
Imports System.Xml
Imports System
Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Public Class frmMain
    Public myDb As New database
    Public sINIpath As String
    Public DownloadedFilesPath As String
    Public savedFile As String
    Public txtIniRead As String
    Public i As Integer
    Public IniDataTable As DataTable
    Public txtLastindex As String
    Public strCustomerNo As String
    ''' <summary>
    ''' A run with any argument counts as unattended: the import handler then ends the program
    ''' instead of showing the completion message.
    ''' </summary>
    Public CommandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Application.CommandLineArgs
    ''' <summary>
    ''' XmlDownload uses noData only internally; it writes the EMPTY marker and turns it into ok, so
    ''' callers see only ok or userName.
    ''' </summary>
    Public Enum ServerResult
        ok = 0
        userName = -1
        noData = -2

    End Enum
    ''' <summary>
    ''' Writes the records as a Windows-1255 tab-separated file. Returns 0 on success or when there
    ''' is no data, and -1 (userName) for UNAUTHORIZED, GENERAL_DB_ERROR and any other failure.
    ''' </summary>
    Private Function XmlDownload(ByVal CustomerNo As String, ByVal FILE_NAME As String) As Integer

        Dim welbenor As WelbenorEzMatch.ezMatchService.Service1 = New WelbenorEzMatch.ezMatchService.Service1
        Dim node As XmlElement
        Dim ret As ServerResult
        Try
            ' A non-numeric or out-of-range customer number makes CInt throw here, inside the Try,
            ' so it falls to Case Else and is shown and returned as userName. The service's error
            ' codes arrive as exception messages and are matched below by their exact text.
            node = xmlElementFromStringXml(welbenor.GetWelbenorDataXML(CInt(CustomerNo), True))
        Catch ex As Exception
            Select Case ex.Message
                Case "-9999 : UNAUTHORIZED"
                    MsgBox("WRONG TOKEN", MsgBoxStyle.Exclamation, "שגיאה")
                    ret = ServerResult.userName
                Case "-2 : NO_DATA_FOUND"
                    frmMsgBox.Label1.Text = "לא נמצאו נתונים בשרת ל"
                    frmMsgBox.ShowDialog()
                    ret = ServerResult.noData

                Case "-1 : GENERAL_DB_ERROR"
                    MsgBox("שגיאה בהתחברות לשרת - אנא בדוק סיסמא", MsgBoxStyle.Exclamation, "שגיאה")
                    ret = ServerResult.userName
                Case Else
                    ' Only an empty response means no data; any other error is shown and returned
                    ' as a failure.
                    If InStr(ex.Message, "The request failed with an empty response.", CompareMethod.Binary) <> 0 Then
                        frmMsgBox.Label1.Text = "לא נמצאו נתונים בשרת"
                        frmMsgBox.ShowDialog()
                        ret = ServerResult.noData
                    Else
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, "שגיאה")
                        ret = ServerResult.userName
                    End If

            End Select

            If ret = ServerResult.noData Then
                ' The file is overwritten with the marker word EMPTY so that a file from an
                ' earlier run cannot be mistaken for current data.
                dim fileWriter = New StreamWriter(DownloadedFilesPath + "\" + FILE_NAME + ".txt", false, System.Text.Encoding.GetEncoding(1255))

                fileWriter.Write("EMPTY")
                fileWriter.close()
                Return ServerResult.ok


            End If
            Return ret
        End Try
       
        Dim sb As New StringBuilder(1000) ' where I will store my xml records
        Dim sbTitles As New StringBuilder(1000) 'where I will save the titles
        Dim maxRows As Int16 = 0
        Dim maxRowsInd As Int16 = 0

        'find the top row
        Dim i As Integer = 0

        ' Picks the record with the most fields. The comparison is strict, so on a tie the first
        ' such record wins: for children with 3, 5 and 5 fields, maxRows is 5 and maxRowsInd is 1.
        For Each nodechild As XmlElement In node.ChildNodes
            If nodechild.ChildNodes.Count > maxRows Then
                maxRows = nodechild.ChildNodes.Count
                maxRowsInd = i
            End If
            i += 1
        Next
        ' Both arrays hold one slot per column of the widest record. getNodeArrayNamesIndex
        ' searches InnerNodeArrayNames, so that array must be filled before the record loop.
        ReDim InnerNodeArrayNames(maxRows - 1)

        ReDim InnerNodeArray(maxRows - 1)
        'find out what are the titles
        i = 0

        ' With no records, End stops the whole program, in interactive mode too, and no file is
        ' written, unlike the no-data error path that writes EMPTY.
        If (node.ChildNodes.Count = 0) Then
            frmMsgBox.Label1.Text = "לא נמצאו נתונים בשרת"
            frmMsgBox.ShowDialog()
            End
        End If
        ' Column titles come from the widest record's element names in that record's order. For
        ' elements ID, Name and Date, the header becomes ID<tab>Name<tab>Date once the trailing
        ' tab is removed.
        For Each end_name_node As XmlElement In node.ChildNodes(maxRowsInd)
            sbTitles.AppendFormat("{0}" + vbTab, end_name_node.Name)
            InnerNodeArrayNames(i) = end_name_node.Name
            i += 1
        Next
        sbTitles.Remove(sbTitles.Length - 1, 1)
        sbTitles.AppendLine()
        'go over the xml
        For Each sub_node As XmlElement In node.ChildNodes
            ' Cleared for each record, so a field that the record lacks stays empty.
            ReDim InnerNodeArray(maxRows - 1)
            For Each end_node As XmlElement In sub_node.ChildNodes
                ' A field that the widest record lacks has no column, so it is left out.
                If getNodeArrayNamesIndex(end_node.Name) = -1 Then Continue For
                ' An element with no child node becomes an empty cell. A value that IsDate accepts
                ' under the current culture is rewritten as dd/MM/yyyy, and other text is copied
                ' as it is.
                If IsNothing(end_node.LastChild) Then
                    InnerNodeArray(getNodeArrayNamesIndex(end_node.Name)) = ""
                ElseIf IsDate(end_node.LastChild.Value) Then
                    InnerNodeArray(getNodeArrayNamesIndex(end_node.Name)) = Format(CDate(end_node.LastChild.Value), "dd/MM/yyyy")
                Else
                    InnerNodeArray(getNodeArrayNamesIndex(end_node.Name)) = end_node.LastChild.Value
                End If
            Next
            ' Cells are written in column order rather than in the record's own order, so a record
            ' that lists Date before ID still lines up under the header.
            For i = 0 To maxRows - 1
                sb.AppendFormat("{0}" + vbTab, InnerNodeArray(i))
            Next
            sb.Remove(sb.Length - 1, 1)
            sb.AppendLine()
        Next

        ' Code page 1255 is the Windows Hebrew encoding. Append is False, so each run replaces the
        ' previous file.
        Dim myStreamWriter As New StreamWriter(DownloadedFilesPath + "\" + FILE_NAME + ".txt", false, System.Text.Encoding.GetEncoding(1255))
        myStreamWriter.Write(sbTitles.ToString() + sb.ToString())
        myStreamWriter.Close()
        Return ServerResult.ok

    End Function
    ''' <summary>
    ''' If no name matches, this returns -1.
    ''' </summary>
    Public Function getNodeArrayNamesIndex(ByVal nodename As String) As Int16
        ' Linear search by name; with duplicate names the first index wins. XmlDownload calls it
        ' up to twice per field.
        For i As Int16 = 0 To UBound(InnerNodeArrayNames)
            If (InnerNodeArrayNames(i) = nodename) Then
                Return i
            End If
        Next
        Return -1
    End Function

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        IniDataTable = New DataTable
        ' C:\App\ezMatch.exe gives %USERPROFILE%\welbenorSettings\ezMatch.ini. Replace is
        ' case-sensitive, so ".EXE" is kept.
        Dim myfilename As String = System.IO.Path.GetFileName(Replace(Process.GetCurrentProcess().MainModule.FileName, ".exe", ""))
        sINIpath = Environ("USERPROFILE") + "\welbenorSettings\" & myfilename & ".ini"
        ' Only on first run, when the per-user INI is missing, the settings folder is created and
        ' an INI beside the executable is moved there by copying it and then deleting the source.
        If Dir(sINIpath) = "" Then
            If Dir(Environ("USERPROFILE") + "\welbenorSettings", FileAttribute.Directory) = "" Then
                MkDir(Environ("USERPROFILE") + "\welbenorSettings")
            End If

            If Dir(FixDir(System.AppDomain.CurrentDomain.BaseDirectory) & myfilename & ".ini") <> "" Then
                FileCopy(FixDir(System.AppDomain.CurrentDomain.BaseDirectory) & myfilename & ".ini", sINIpath)
                Kill(FixDir(System.AppDomain.CurrentDomain.BaseDirectory) & myfilename & ".ini")

            End If


        End If

        ' Each setting fills its text box only when non-empty; otherwise the box keeps the text it
        ' already has.
        DownloadedFilesPath = INIRead(sINIpath, "CONFIG", "Downloadedfilespath")

        If DownloadedFilesPath <> "" Then
            txtDownloadedFilesPath.Text = DownloadedFilesPath
        End If


        savedFile = INIRead(sINIpath, "CONFIG", "savedFile")

        If savedFile <> "" Then
            txtFilename.Text = savedFile
        End If


        strCustomerNo = INIRead(sINIpath, "CONFIG", "Customerno")
        If strCustomerNo <> "" Then
            txtCustomerNo.Text = strCustomerNo
        End If

        ' Any argument equal to "a" runs the import during Load, before the form is shown. After a
        ' download the import handler ends the program itself, so the End here is reached only
        ' when its validation exits early.
        For i As Integer = 0 To CommandLineArgs.Count - 1
            If CommandLineArgs.Item(i) = "a" Then
                btnSaveImport.PerformClick()

                End

            End If
        Next

    End Sub


    ''' <summary>
    ''' Updates the shared path at once, although the import handler reads the text box again
    ''' anyway.
    ''' </summary>
    Private Sub btnSelectDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDirectory.Click
        Dim result As DialogResult = FolderBrowserDialog1.ShowDialog() ' Show the dialog.
        If (result = Windows.Forms.DialogResult.OK) Then ' Test result.
            txtDownloadedFilesPath.Text = FolderBrowserDialog1.SelectedPath
            DownloadedFilesPath = txtDownloadedFilesPath.Text
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnCancel.Click
        End
    End Sub

    Private Sub btnSaveImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveImport.Click

        ' The text boxes are the source of truth. Their values replace the shared fields and are
        ' saved to the INI before any download, so the settings persist even if the download
        ' fails.
        strCustomerNo = txtCustomerNo.Text
        savedFile = txtFilename.Text
        DownloadedFilesPath = txtDownloadedFilesPath.Text
        If (strCustomerNo <> "") And (txtDownloadedFilesPath.Text <> "") And (txtFilename.Text <> "") Then 'calling the functions to save the files 
            INIWrite(sINIpath, "CONFIG", "customerNo", strCustomerNo)
            INIWrite(sINIpath, "CONFIG", "Downloadedfilespath", DownloadedFilesPath)
            INIWrite(sINIpath, "CONFIG", "savedFile", savedFile)

            ' The output folder is created if missing, because XmlDownload opens its file there
            ' without checking.
            If Not System.IO.Directory.Exists(DownloadedFilesPath) Then
                System.IO.Directory.CreateDirectory(DownloadedFilesPath)
            End If

        Else
            MsgBox("אנא מלא את כל הפרטים", MsgBoxStyle.Exclamation, "שגיאה")
            Exit Sub
        End If


        Dim result As Integer = 0


        If strCustomerNo = "" Then
            MsgBox("לא קיימים פרטי התחברות", MsgBoxStyle.Exclamation, "שגיאה")
            Exit Sub
        End If

        If DownloadedFilesPath = "" Then
            MsgBox("לא קיימת תיקייה ליבוא", MsgBoxStyle.Exclamation, "שגיאה")
            Exit Sub
        End If


        result = XmlDownload(strCustomerNo, savedFile)

        ' Interactively, success or the no-data case shows a completion message, while a failure
        ' stays silent because XmlDownload already reported it. With command-line arguments the
        ' program ends whatever the result.
        If CommandLineArgs.Count = 0 And result <> ServerResult.userName Then
            MsgBox("פעולה הסתיימה", MsgBoxStyle.Information, "")
        ElseIf CommandLineArgs.Count = 0 And result = ServerResult.userName Then
            Exit Sub
        Else
            End
        End If


    End Sub

End Class
