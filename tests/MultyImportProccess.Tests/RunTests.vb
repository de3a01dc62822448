Imports Mono.Data.Sqlite

''' <summary>
''' Runs MultyImportProccess.exe end to end through ProgramRun: flow files are made as SQLite files
''' and the INI list is written first, then the tests check the rows and messages it dumps and the
''' INI it saves.
''' </summary>
Public Class RunTests
    Implements IClassFixture(Of StubServer), IDisposable

    Private ReadOnly program As New ProgramRun()
    ''' <summary>
    ''' Passed to Run as an environment variable, so the program's web requests go through the local
    ''' server, which accepts no customer licence.
    ''' </summary>
    Private ReadOnly proxy As Dictionary(Of String, String)

    Public Sub New(stub As StubServer)
        proxy = New Dictionary(Of String, String) From {{"http_proxy", "http://127.0.0.1:" & stub.Port}}
        ' Copies both executables into this run's home, so a test can delete or overwrite them
        ' there.
        For Each name As String In {"welbenor.exe", "fileconverter.exe"}
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), IO.Path.Combine(program.Home, name))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        program.Dispose()
    End Sub

    ''' <summary>A flow file: a SQLite file whose HHHFiles holds the given import types.</summary>
    Private Function FlowFile(name As String, ParamArray types As Integer()) As String
        Dim path As String = IO.Path.Combine(program.Home, name)
        Using connection As New SqliteConnection("Data Source=" & path)
            connection.Open()
            Using command As New SqliteCommand("CREATE TABLE HHHFiles (AppTypeNum INTEGER)", connection)
                command.ExecuteNonQuery()
            End Using
            ' With no types the table stays empty, and the run reports that with its own failure
            ' row.
            For Each type As Integer In types
                Using command As New SqliteCommand("INSERT INTO HHHFiles (AppTypeNum) VALUES (@type)", connection)
                    command.Parameters.AddWithValue("@type", type)
                    command.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return path
    End Function

    Private Sub WriteList(converter As Boolean, ParamArray files As String())
        ' Entries are numbered from 0 and all flagged True; for example, WriteList(False, "a")
        ' gives [ImportProccess], fileImport0=a;True, runFileConverter=False,
        ' StopActionAterFailure=True.
        program.WriteIni("MultyImportProccess.ini", {"[ImportProccess]"}.Concat(files.Select(Function(f, i) "fileImport" & i & "=" & f & ";True")).Concat({"runFileConverter=" & converter, "StopActionAterFailure=True"}).ToArray())
    End Sub

    <Fact>
    Public Sub Run_ShowsAndSavesEveryStatus_AndShowLastStatusShowsThemAgain()
        ' types.amrx yields one row per import type, none.amrx is never created, and empty.amrx
        ' holds no types.
        WriteList(False, FlowFile("types.amrx", 1, 3), IO.Path.Combine(program.Home, "none.amrx"), FlowFile("empty.amrx"))
        Dim rows As String = "row: " & program.Home & "/types.amrx;נכשל: אינך רשום לממשק המשתמש : אקסל" & vbLf &
                             "row: " & program.Home & "/types.amrx;נכשל: אינך רשום לממשק המשתמש : סאפ" & vbLf &
                             "row: " & program.Home & "/none.amrx;נכשל: קובץ התזרים לא נמצא" & vbLf &
                             "row: " & program.Home & "/empty.amrx;נכשל: אין הגדרות יבוא בקובץ" & vbLf

        Assert.Contains(rows, program.Run("MultyImportProccess.exe", "run", "wait:אין הגדרות יבוא|dump|ButtonOK", proxy))

        Dim ini As New clsIni(IO.Path.Combine(program.Settings, "MultyImportProccess.ini"))
        ' 01 and 02 are the two rows of fileImport0; 11 and 21 are the single rows of fileImport1
        ' and fileImport2.
        Assert.Equal("01,02,11,21", ini.GetString("NumKeys", "NumKeys", ""))
        ' The saved status lacks the failure prefix that the shown row carries.
        Assert.Equal("אינך רשום לממשק המשתמש : סאפ", ini.GetString("status", "fileImport02", ""))
        Assert.NotEqual("", ini.GetString("status", "dateImport", ""))
        ' Run without the proxy, the settings mode's status view gives back the same rows from the
        ' saved INI.
        Assert.Contains(rows, program.Run("MultyImportProccess.exe", "setting", "Buttonstatus|dump|ButtonOK"))
    End Sub

    <Fact>
    Public Sub Run_WithTheConverter_FirstMarksTheConverterDone()
        program.WriteIni("fileconverter.ini", "[misc]", "targetFolder=" & program.Home)
        WriteList(True, IO.Path.Combine(program.Home, "none.amrx"))
        ' A converter that writes more than a pipe holds, on its output and its error stream.
        IO.File.WriteAllText(IO.Path.Combine(program.Home, "fileconverter.exe"), "#!/bin/sh" & vbLf & "seq 100000; seq 100000 >&2" & vbLf)

        Dim output As String = program.Run("MultyImportProccess.exe", "run", "wait:לא נמצא|dump|ButtonOK", proxy)

        ' The converter's row comes before the flow file's row.
        Assert.Contains("row: ממיר קבצים..; הסתיים בהצלחה" & vbLf & "row: " & program.Home & "/none.amrx;נכשל: קובץ התזרים לא נמצא", output)
    End Sub

    <Theory>
    <InlineData("an entry without its flag", "message: Index was outside the bounds of the array.")>
    <InlineData("no converter", "fileconverter.exe")>
    Public Sub Run_WhenTheBatchFails_ShowsTheError_AndStops(which As String, message As String)
        program.WriteIni("fileconverter.ini", "[misc]", "targetFolder=" & program.Home)
        If which = "no converter" Then
            IO.File.Delete(IO.Path.Combine(program.Home, "fileconverter.exe"))
            WriteList(True, FlowFile("types.amrx", 1))
        Else
            ' fileImport0 has no ';' flag, and there is no runFileConverter or
            ' StopActionAterFailure key.
            program.WriteIni("MultyImportProccess.ini", "[ImportProccess]", "fileImport0=" & FlowFile("types.amrx", 1))
        End If

        Dim output As String = program.Run("MultyImportProccess.exe", "run", "wait:בפעולה|dump|ButtonOK", proxy)

        Assert.Contains(message, output)
        ' The last row keeps its in-progress status, which shows that the batch stopped there.
        Assert.EndsWith(";בפעולה...", output.Split(vbLf).Last(Function(line) line.StartsWith("row: ")))
    End Sub

    <Fact>
    Public Sub Run_WithTheConverterButNoConverterSettings_StopsWithItsMessage()
        WriteList(True, FlowFile("empty.amrx"))

        ' No steps are scripted here; runFileConverter is True, but no fileconverter.ini was
        ' written.
        Dim output As String = program.Run("MultyImportProccess.exe", "run", "", proxy)

        Assert.Contains("message: הפעולה הופסקה, לא הוגדר קובץ תצורה להמרת קבצים", output)
    End Sub

    <Fact>
    Public Sub Run_OfAnEmptyList_EndsWithItsMessage()
        WriteList(False)

        program.Run("MultyImportProccess.exe", "run", "wait:יבוא מרובה הסתיים|cmdOk", proxy)
    End Sub

    <Fact>
    Public Sub SaveAndRun_SavesClosesTheSettingsAndRunsTheImport()
        WriteList(False, FlowFile("empty.amrx"))
        program.WriteIni("welbenor.ini", "[misc]", "mustMultyImportOnLoad=0")

        ' StopActionAterFailure starts as True, so one click on CheckBoxContinueAfterError saves
        ' it as False before ButtonRun starts the import.
        Dim output As String = program.Run("MultyImportProccess.exe", "setting", "CheckBoxContinueAfterError|ButtonRun|wait:אין הגדרות יבוא|dump|ButtonOK", proxy)

        Assert.Contains("row: " & program.Home & "/empty.amrx;נכשל: אין הגדרות יבוא בקובץ", output)
        ' The settings form is gone from the dump, so ButtonRun closed it.
        Assert.DoesNotContain("form: FormSetting", output)
        Assert.Contains("StopActionAterFailure=False", program.ReadIni("MultyImportProccess.ini"))
    End Sub

End Class
