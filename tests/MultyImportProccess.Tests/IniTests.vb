''' <summary>
''' Checks clsIni against a temporary file: names match without regard to case, anything missing
''' gives the default, keys and sections are edited in place, and Hebrew text survives through code
''' page 1255.
''' </summary>
Public Class IniTests
    Implements IDisposable

    ''' <summary>
    ''' GetTempFileName creates the file empty, and Dispose deletes it after each test.
    ''' </summary>
    Private ReadOnly path As String = IO.Path.GetTempFileName()

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub NamesMatchWithoutCase_AndWhatIsMissingGivesTheDefault()
        ' The file is deleted first, so the first read meets a missing file.
        IO.File.Delete(path)
        Dim ini As New clsIni(path)
        Assert.Equal("none", ini.GetString("misc", "key", "none"))
        ini.WriteString("Misc", "Key", "1")
        Assert.Equal("1", ini.GetString("MISC", "key", "none"))
        Assert.Equal("none", ini.GetString("misc", "other", "none"))
        Assert.Equal("none", ini.GetString("other", "key", "none"))
    End Sub

    <Fact>
    Public Sub WriteString_ReplacesAddsAndRemoves()
        Dim ini As New clsIni(path)
        IO.File.WriteAllLines(path, {"[a]", "x=1", "y=2", "", "[b]", "z=3"})
        ini.WriteString("a", "X", "10")
        ini.WriteString("a", "w", "4")
        ini.WriteString("a", "y", Nothing)
        ini.WriteString("b", Nothing, Nothing)
        ini.WriteString("c", "v", "5")
        ' X=10 replaces x=1 in place and takes the new key's case, w=4 goes in before the blank
        ' line, and [b] is removed together with its header.
        Assert.Equal({"[a]", "X=10", "w=4", "", "[c]", "v=5"}, IO.File.ReadAllLines(path))
    End Sub

    <Fact>
    Public Sub HebrewValues_SurviveAWriteAndARead()
        Dim ini As New clsIni(path)
        ini.WriteString("status", "fileImport01", "נכשל: קובץ התזרים לא נמצא")
        Assert.Equal("נכשל: קובץ התזרים לא נמצא", New clsIni(path).GetString("status", "fileImport01", ""))
        Assert.Contains(CByte(&HF0), IO.File.ReadAllBytes(path))
    End Sub

End Class
