''' <summary>The stand-in server on the port that the program's App.config names.</summary>
Public Class EzMatchStub
    Inherits StubServer
    ''' <summary>
    ''' The port is fixed rather than free because it must match the address the program connects
    ''' to; if nothing answers there, the base constructor stops polling after about ten seconds and
    ''' the tests go on regardless.
    ''' </summary>
    Public Sub New()
        MyBase.New(8731)
    End Sub
End Class

''' <summary>
''' xUnit shares one stub among all the tests of the class but builds a new instance, and so a fresh
''' HOME, for each test, and disposes it afterwards.
''' </summary>
Public Class DownloadTests
    Implements IClassFixture(Of EzMatchStub), IDisposable

    Private ReadOnly program As New ProgramRun()
    Private ReadOnly folder As String = IO.Path.Combine(program.Home, "downloads")
    ' As the program names its INI: after the running executable, which under Mono is mono itself.
    Private ReadOnly iniName As String = IO.Path.GetFileName(Process.GetCurrentProcess().MainModule.FileName).Replace(".exe", "") & ".ini"

    Public Sub Dispose() Implements IDisposable.Dispose
        program.Dispose()
    End Sub

    ''' <summary>
    ''' Builds steps that fill the three boxes and press btnSaveImport. For example, Typed("1001")
    ''' sets the customer to 1001, the folder to downloads under HOME and the file name to out.
    ''' Callers append btnCancel so that the program ends.
    ''' </summary>
    Private Function Typed(customer As String) As String
        Return "set:txtCustomerNo=" & customer & "|set:txtDownloadedFilesPath=" & folder & "|set:txtFilename=out|btnSaveImport"
    End Function

    Private Function Written() As String
        Return IO.File.ReadAllText(IO.Path.Combine(folder, "out.txt"), Text.Encoding.GetEncoding(1255))
    End Function

    ''' <summary>
    ''' This is what the stub sends for customer 1001, as the program must write it: tab-separated
    ''' with a header row, with each empty Reference keeping its trailing tab. The tests swap vbCrLf
    ''' for the platform's line ending before comparing.
    ''' </summary>
    Private Const Records As String =
        "MatchDate" & vbTab & "Amount" & vbTab & "Description" & vbTab & "Reference" & vbCrLf &
        "30/11/2026" & vbTab & "150.25" & vbTab & "העברה בנקאית" & vbTab & vbCrLf &
        "01/12/2026" & vbTab & "80" & vbTab & "שיק" & vbTab & "7731" & vbCrLf &
        "02/12/2026" & vbTab & "12" & vbTab & "מזומן" & vbTab & "7740" & vbCrLf &
        "03/12/2026" & vbTab & "5" & vbTab & "עמלה" & vbTab & vbCrLf

    <Fact>
    Public Sub SaveAndImport_WritesTheRecords_AndTheSettingsComeBackAtTheNextStart()
        Dim output As String = program.Run("WelbenorEzMatch.exe", "", Typed("1001") & "|btnCancel")

        Assert.Contains("message: פעולה הסתיימה", output)
        Assert.Equal(Records.Replace(vbCrLf, Environment.NewLine), Written())
        ' A second run with the same HOME must find the values that the first run saved.
        output = program.Run("WelbenorEzMatch.exe", "", "dump|btnCancel")
        Assert.Contains("text: txtCustomerNo=1001", output)
        Assert.Contains("text: txtDownloadedFilesPath=" & folder, output)
        Assert.Contains("text: txtFilename=out", output)
    End Sub

    <Fact>
    Public Sub SaveAndImport_WithAnEmptyField_AsksForEveryField()
        Dim output As String = program.Run("WelbenorEzMatch.exe", "", "set:txtCustomerNo=1001|btnSaveImport|btnCancel")

        Assert.Contains("message: אנא מלא את כל הפרטים", output)
        ' Nothing is saved when a field is empty.
        Assert.False(IO.File.Exists(program.Settings & "/" & iniName))
    End Sub

    <Theory>
    <InlineData("5555", "wait:לא נמצאו נתונים בשרת ל", "message: פעולה הסתיימה", "EMPTY")>
    <InlineData("77", "", "message: Server was unable to process request.", Nothing)>
    <InlineData("9999", "", "message: WRONG TOKEN", Nothing)>
    <InlineData("13", "", "message: שגיאה בהתחברות לשרת - אנא בדוק סיסמא", Nothing)>
    Public Sub SaveAndImport_AnswersEachServerFailure(customer As String, wait As String, message As String, file As String)
        Dim output As String = program.Run("WelbenorEzMatch.exe", "", Typed(customer) & "|" & wait & "|btnCancel")

        Assert.Contains(message, output)
        ' Compares the file's text, or Nothing when no file was written, so only customer 5555
        ' leaves an out.txt, and it holds EMPTY.
        Assert.Equal(file, If(IO.File.Exists(IO.Path.Combine(folder, "out.txt")), Written(), Nothing))
        Assert.Equal(file IsNot Nothing, output.Contains("message: פעולה הסתיימה"))
    End Sub

    <Fact>
    Public Sub Unattended_ImportsWithTheSettingsOfTheIniBesideTheExe_AndEnds()
        Dim besideExe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, iniName)
        ' Removing the empty settings folder leaves the INI beside the executable as the only
        ' source of settings. Afterwards the program must have removed that INI and written its
        ' settings to the user's folder.
        IO.Directory.Delete(program.Settings)
        IO.File.WriteAllLines(besideExe, {"[CONFIG]", "Downloadedfilespath=" & folder, "savedFile=out", "customerNo=1001"})

        Dim output As String = program.Run("WelbenorEzMatch.exe", "a", "")

        Assert.Equal(Records.Replace(vbCrLf, Environment.NewLine), Written())
        Assert.DoesNotContain("message:", output)
        Assert.False(IO.File.Exists(besideExe))
        Assert.Contains("savedFile=out", program.ReadIni(iniName))
    End Sub

    <Fact>
    Public Sub FolderButton_FillsTheFolderBox()
        Dim output As String = program.Run("WelbenorEzMatch.exe", "", "btnSelectDirectory|folder:" & folder & "|dump|btnCancel")

        Assert.Contains("text: txtDownloadedFilesPath=" & folder, output)
    End Sub

End Class
