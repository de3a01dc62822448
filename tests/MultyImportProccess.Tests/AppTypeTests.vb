Imports Mono.Data.Sqlite

''' <summary>
''' The StubServer fixture is made once for the class by xUnit and handed to each constructor; it
''' gives the port of the local server that answers the web requests.
''' </summary>
Public Class AppTypeTests
    Implements IClassFixture(Of StubServer)

    ''' <summary>
    ''' xUnit builds a new test object for each test, so each test gets its own clsAppType;
    ''' NumInterface, read without appType, is not part of that per-test state.
    ''' </summary>
    Private ReadOnly appType As New clsAppType()

    Public Sub New(stub As StubServer)
        ' The program is written for Hebrew Windows: dates are dd/MM/yyyy.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("he-IL")
        ' Routes appType's web requests through that server, used as the proxy.
        appType.webClient.Proxy = New Net.WebProxy("http://127.0.0.1:" & stub.Port)
    End Sub

    <Fact>
    Public Sub SafeUrlRequestString_IsUndoneByItsDecrypt()
        ' Here "a", "1" and "=" each appear as @S@ followed by its character code: 97, 49 and 61.
        Assert.Equal("@S@97@S@49@S@61", appType.safeUrlRequestString("a1="))
        Assert.Equal("a1=", appType.decryptsafeUrlRequestString("@S@97@S@49@S@61"))
    End Sub

    <Fact>
    Public Sub EncryptDecryptText_AppliedTwiceGivesBackItsInput_InEveryForm()
        Dim text As String = "C0FE-12AB:x"
        For Each forIni As Boolean In {False, True}
            ' Every variant must be its own inverse: by server date, with the defaults, and with a
            ' date given as text; the server-date variant must also change the text.
            Dim byServerDate As String = appType.EncryptDecryptText(text, forIni, True)
            Assert.NotEqual(text, byServerDate)
            Assert.Equal(text, appType.EncryptDecryptText(byServerDate, forIni, True))
            Assert.Equal(text, appType.EncryptDecryptText(appType.EncryptDecryptText(text, forIni), forIni))
            Assert.Equal(text, appType.EncryptDecryptText(appType.EncryptDecryptText(text, forIni, False, "03/05/2026"), forIni, False, "03/05/2026"))
        Next
        ' The INI form masks what an INI file cannot hold: "d" encrypts to "=".
        Assert.Equal("=", appType.EncryptDecryptText("d"))
        Assert.Equal("@sh", appType.EncryptDecryptText("d", True))
    End Sub

    <Fact>
    Public Sub TranslateInterfaces_MapsWebInterfacesToLocalTypes()
        appType.translateInterfaces("47,8,42,1")

        Assert.True(appType.ChekInterfaceInHHHFiles(3))
        Assert.True(appType.ChekInterfaceInHHHFiles(1))
        Assert.True(appType.ChekInterfaceInHHHFiles(6))
        Assert.False(appType.ChekInterfaceInHHHFiles(2))
        ' NumInterface holds the value left by the calls above in this test.
        Assert.Equal(2, NumInterface)
    End Sub

    <Fact>
    Public Sub FlowFileChecks_ReadTheImportTypesOfHHHFiles()
        ' GetTempFileName creates the file, which SQLite then opens as a new database; the reader
        ' used here needs the file to exist.
        Dim path As String = IO.Path.GetTempFileName()
        Using connection As New SqliteConnection("Data Source=" & path)
            connection.Open()
            Using command As New SqliteCommand("CREATE TABLE HHHFiles (AppTypeNum INTEGER); INSERT INTO HHHFiles VALUES (3); INSERT INTO HHHFiles VALUES (1); INSERT INTO HHHFiles VALUES (3);", connection)
                command.ExecuteNonQuery()
            End Using
        End Using
        appType.CurFileImport = path
        appType.translateInterfaces("8,11")

        ' The table holds 3, 1, 3, and the types come back once each, in first-seen order.
        Assert.Equal({"3", "1"}, appType.ChekFilesInHHHFiles().Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
        Assert.Equal("1", appType.ChekFilesInHHHFiles_old())
        Assert.False(appType.ChekInterfaceInHHHFiles())
        Assert.Equal(3, NumInterface)
        ' A SELECT whose text holds "into" inside a name still reads.
        Assert.Equal(3, New clsConn With {.CurFilePath = path}.Execute("select AppTypeNum as PointOfEntry from HHHFiles").Tables(0).Rows.Count)
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub GetDriveSerialNumber_GivesTwoHexWords_FromItsWords()
        Assert.Matches("^[0-9A-F]{1,4}-[0-9A-F]{1,4}$", appType.GetDriveSerialNumber("c:\"))
        Assert.Equal(&H1234S, appType.HiWord(&H12345678))
        ' &H8765 is 34661, which is above Short's range, so the low word comes back as 34661 −
        ' 65536 = −30875.
        Assert.Equal(-30875S, appType.LoWord(&H12348765))
        Assert.Equal(&H5678S, appType.LoWord(&H12345678))
    End Sub

End Class
