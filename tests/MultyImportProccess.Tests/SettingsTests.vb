''' <summary>
''' Drives MultyImportProccess.exe in its setting mode with scripted clicks, using a fresh
''' ProgramRun for each test and INI files written beforehand. The tests check the rows and check
''' boxes it dumps, and how it rewrites both INI files; the status view rebuilds its rows from the
''' saved [status] and [NumKeys] sections.
''' </summary>
Public Class SettingsTests
    Implements IDisposable

    Private ReadOnly program As New ProgramRun()

    Public Sub Dispose() Implements IDisposable.Dispose
        program.Dispose()
    End Sub

    Private Sub WriteSettings()
        ' Writes two entries, one flagged True and one False, plus a default folder.
        program.WriteIni("MultyImportProccess.ini", "[ImportProccess]", "fileImport0=/x/a.amrx;True", "fileImport1=/x/b.amrx;False", "runFileConverter=True", "StopActionAterFailure=False")
        program.WriteIni("welbenor.ini", "[misc]", "mustMultyImportOnLoad=1", "dfltFolder=" & program.Home)
    End Sub

    <Fact>
    Public Sub Setting_ShowsTheRowsAndCheckBoxes_BehindAnInvisibleStatusWindow_AndExitEnds()
        WriteSettings()

        Dim output As String = program.Run("MultyImportProccess.exe", "setting", "dump|ButtonExit")

        Assert.Contains("form: FormStatus opacity 0", output)
        Assert.Contains("row: /x/a.amrx;True" & vbLf & "row: /x/b.amrx;False" & vbLf, output)
        Assert.Contains("check: CheckBoxMustMultiImportOnLoad=True", output)
        ' The box shows StopActionAterFailure as stored, so False stays False whatever the names
        ' suggest.
        Assert.Contains("check: CheckBoxContinueAfterError=False", output)
        Assert.Contains("check: CheckBoxFileConverter=True", output)
    End Sub

    <Fact>
    Public Sub AddingFlowFiles_AddsARowFlaggedTrueForEach()
        program.WriteIni("welbenor.ini", "[misc]", "dfltFolder=" & program.Home)
        IO.File.WriteAllText(IO.Path.Combine(program.Home, "a.amrx"), "")
        IO.File.WriteAllText(IO.Path.Combine(program.Home, "b.amrx"), "")

        ' The files step names two files relative to dfltFolder, and each becomes a row with its
        ' full path.
        Dim output As String = program.Run("MultyImportProccess.exe", "setting", "ButtonAdd|files:""a.amrx"" ""b.amrx""|dump|ButtonExit")

        Assert.Contains("row: " & IO.Path.Combine(program.Home, "a.amrx") & ";True", output)
        Assert.Contains("row: " & IO.Path.Combine(program.Home, "b.amrx") & ";True", output)
    End Sub

    <Fact>
    Public Sub SaveAndClose_WritesTheIniAnew_WithoutTheDeletedRow()
        WriteSettings()

        ' The first row is the one deleted, and the check box turns mustMultyImportOnLoad from 1
        ' to 0.
        Dim output As String = program.Run("MultyImportProccess.exe", "setting", "CheckBoxMustMultiImportOnLoad|ButtonDelete|ButtonOK")

        Assert.Contains("message: ההגדרות נקלטו בהצלחה", output)
        ' The section is rewritten in full, so b.amrx moves up to fileImport0.
        Assert.Equal("[ImportProccess]|fileImport0=/x/b.amrx;False|runFileConverter=True|StopActionAterFailure=False|", program.ReadIni("MultyImportProccess.ini").Replace(Environment.NewLine, "|"))
        Assert.Contains("mustMultyImportOnLoad=0", program.ReadIni("welbenor.ini"))
    End Sub

    <Fact>
    Public Sub ShowLastStatus_RebuildsTheRowsInTheOrderOfNumKeys_AndExitEnds()
        ' The first digit of each NumKeys entry picks a fileImport entry, so 01 shows a.amrx and
        ' 11 and 12 show b.amrx twice; OK shows as the success text, and any other value shows
        ' behind the failure prefix.
        program.WriteIni("MultyImportProccess.ini", "[ImportProccess]", "fileImport0=/x/a.amrx;True", "fileImport1=/x/b.amrx;True",
                         "[status]", "dateImport=16/12/2026 10:00:00", "fileImport01=OK", "fileImport11=קובץ התזרים לא נמצא", "fileImport12=OK",
                         "[NumKeys]", "NumKeys=01,11,12")

        Dim output As String = program.Run("MultyImportProccess.exe", "setting", "Buttonstatus|dump|ButtonOK")

        Assert.Contains("row: /x/a.amrx;הסתיים בהצלחה" & vbLf & "row: /x/b.amrx;נכשל: קובץ התזרים לא נמצא" & vbLf & "row: /x/b.amrx;הסתיים בהצלחה" & vbLf, output)
    End Sub

End Class
