''' <summary>
''' Edits a list of .amrx files for a batch import and saves it, with two option flags, to
''' MultyImportProccess.ini in the user profile's welbenorSettings folder, while the run-on-load
''' flag goes into welbenor.ini. Load fills the grid from the saved keys, and OK and Run rewrite the
''' file from scratch, storing each row as "path;checked" under fileImport plus the row index.
''' CloseTotal decides whether closing the form ends the whole program. Load sets it True, and the
''' Status and Run buttons clear it before closing so that FormStatus keeps running.
''' </summary>
Public Class FormSetting

  Private myIni As clsIni
  ''' <summary>
  ''' Ends with a backslash so file names can be appended directly.
  ''' </summary>
  Private iniPath As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) + "\welbenorSettings\"

  Public Property CloseTotal As Boolean

  Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

    ' Deleting first drops keys of removed rows, and rows are then written as fileImport0 to n-1,
    ' so the keys have no gaps, as Load needs. For example, with three rows and the middle one
    ' deleted, only fileImport0 and fileImport1 are saved.
    If IO.File.Exists(iniPath & "MultyImportProccess.ini") Then IO.File.Delete(iniPath & "MultyImportProccess.ini")

    If Me.DataGridView1.RowCount > 0 Then

      myIni = New clsIni(iniPath & "MultyImportProccess.ini")

      For Each row As DataGridViewRow In Me.DataGridView1.Rows
        ' A saved value looks like "C:\a.amrx;True", where the second cell is the check state
        ' turned to text.
        myIni.WriteString("ImportProccess", "fileImport" & row.Index.ToString, row.Cells(0).Value.ToString & ";" & row.Cells(1).Value.ToString)
      Next

      myIni.WriteString("ImportProccess", "runFileConverter", Me.CheckBoxFileConverter.Checked.ToString)
      ' The ContinueAfterError checkbox is stored under the StopActionAterFailure key, and Load
      ' reads that key back into the same checkbox.
      myIni.WriteString("ImportProccess", "StopActionAterFailure", Me.CheckBoxContinueAfterError.Checked.ToString)

      If Me.CheckBoxMustMultiImportOnLoad.Checked Then
        UpdatMustWelbenorINI("1")
      Else
        UpdatMustWelbenorINI("0")
      End If

    Else
      ' With no rows, the on-load flag is set to "0" whatever the checkbox shows.
      UpdatMustWelbenorINI("0")

    End If

    ' After the message, End stops the whole application, not just this form.
    MsgBox("ההגדרות נקלטו בהצלחה", MsgBoxStyle.OkOnly, "יבוא מרובה")
    End

  End Sub

  Private Sub ButtonAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click

    Try

      Dim strDfltFolder As String
      myIni = New clsIni(iniPath & "welbenor.ini")

      ' Overwritten on the next line; if misc/dfltFolder is missing, the initial directory is
      ' empty.
      strDfltFolder = "c:\"

      strDfltFolder = myIni.GetString("misc", "dfltFolder", "")

      Dim ofd As New OpenFileDialog
      With ofd
        .Filter = "Amrx Files|*.amrx;"
        .Multiselect = True
        .InitialDirectory = strDfltFolder
      End With

      If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then

        For Each file As String In ofd.FileNames
          ' New rows start checked, and True is stored as the text "True".
          Dim row As String() = New String() {file, True}
          Me.DataGridView1.Rows.Add(row)
        Next

        ButtonDelete.Enabled = True
      End If

    Catch ex As Exception

    End Try
  End Sub

  Private Sub DeleteRow()
    Try
      If Me.DataGridView1.SelectedCells.Count > 0 Then

        ' Only the row of the first selected cell is removed, one row per click.
        Me.DataGridView1.Rows.RemoveAt(Me.DataGridView1.SelectedCells(0).RowIndex)

        If DataGridView1.RowCount = 0 Then ButtonDelete.Enabled = False

      End If

    Catch ex As Exception
    End Try
  End Sub

  Private Sub ButtonDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
    DeleteRow()
  End Sub

  Private Sub FormSetting_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    ' Ends the program when the form is closed in any way other than through Status or Run.
    If Me.CloseTotal Then End

  End Sub

  Private Sub FormSetting_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    Try

      ' Set first so that a plain close ends the program unless a button clears it.
      Me.CloseTotal = True
      Dim fileShifufPath As String
      Dim myIniWelbenor As clsIni = New clsIni(iniPath & "welbenor.ini")

      myIni = New clsIni(iniPath & "MultyImportProccess.ini")

      ' fileImport0 to fileImport50 are read, as many as the batch runs. It stops at the first
      ' empty key, so the saved indexes must have no gaps.
      For i As Integer = 0 To 50
        fileShifufPath = myIni.GetString("ImportProccess", "fileImport" & i.ToString, "")

        If fileShifufPath = "" Then Exit For

        Dim FileImport As String = fileShifufPath.Split(";")(0)
        ' Only the exact text "True" marks the row checked, and any other second field leaves it
        ' unchecked.
        Dim CheckedFile As Boolean = IIf(fileShifufPath.Split(";")(1) = "True", True, False)
        Dim row As String() = New String() {FileImport, CheckedFile}
        Me.DataGridView1.Rows.Add(row)

      Next

      ' The "1" or "0" written by UpdatMustWelbenorINI converts to a Boolean. An empty value fails
      ' the conversion, and the Catch then skips the remaining steps.
      CheckBoxMustMultiImportOnLoad.Checked = myIniWelbenor.GetString("misc", "mustMultyImportOnLoad", "")

      CheckBoxContinueAfterError.Checked = CBool(myIni.GetString("ImportProccess", "StopActionAterFailure", ""))

      CheckBoxFileConverter.Checked = CBool(myIni.GetString("ImportProccess", "runFileConverter", ""))

      If DataGridView1.RowCount > 0 Then ButtonDelete.Enabled = True

    Catch ex As Exception

    End Try

  End Sub

  Private Sub BtnStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonstatus.Click
    Dim myForm As New FormStatus
    myForm.FromSETTING = True
    myForm.Show()
    ' Cleared before Close so the FormClosing handler does not end the program while FormStatus is
    ' open.
    Me.CloseTotal = False
    Me.Close()
  End Sub

  Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    ButtonDelete.Enabled = True
  End Sub

  Private Sub UpdatMustWelbenorINI(Must As String)
    Try

      Dim myIniWelbenor As clsIni = New clsIni(iniPath & "welbenor.ini")
      myIniWelbenor.WriteString("misc", "mustMultyImportOnLoad", Must)

    Catch ex As Exception
    End Try
  End Sub

  Private Sub ButtonExit_Click(sender As System.Object, e As System.EventArgs) Handles ButtonExit.Click
    End
  End Sub

  Private Sub ButtonRun_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRun.Click
    ' Saves exactly as ButtonOK does, but hands over to FormStatus instead of ending the program.
    If IO.File.Exists(iniPath & "MultyImportProccess.ini") Then IO.File.Delete(iniPath & "MultyImportProccess.ini")

    If Me.DataGridView1.RowCount > 0 Then

      myIni = New clsIni(iniPath & "MultyImportProccess.ini")

      For Each row As DataGridViewRow In Me.DataGridView1.Rows
        myIni.WriteString("ImportProccess", "fileImport" & row.Index.ToString, row.Cells(0).Value.ToString & ";" & row.Cells(1).Value.ToString)
      Next

      myIni.WriteString("ImportProccess", "runFileConverter", Me.CheckBoxFileConverter.Checked.ToString)
      myIni.WriteString("ImportProccess", "StopActionAterFailure", Me.CheckBoxContinueAfterError.Checked.ToString)

      If Me.CheckBoxMustMultiImportOnLoad.Checked Then
        UpdatMustWelbenorINI("1")
      Else
        UpdatMustWelbenorINI("0")
      End If

    Else
      UpdatMustWelbenorINI("0")

    End If

    Me.CloseTotal = False

    Me.Close()
    ' Uses the default FormStatus instance, shows it, and starts the import from the settings just
    ' saved.
    FormStatus.Opacity = 1
    FormStatus.runProccessFromSetting()
  End Sub

  Private Sub CheckBoxFileConverter_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxFileConverter.CheckedChanged

  End Sub
End Class
