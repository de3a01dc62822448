''' <summary>
''' Checks two program helpers in process: the button caption of frmMsgBox counts from three to zero
''' while its modal dialog closes itself within three to ten seconds, and FixDir ends paths with
''' exactly one backslash.
''' </summary>
Public Class FormsTests

    <Fact>
    Public Sub MsgBox_CountsDownFromThree_AndClosesItself()
        Using box As New frmMsgBox()
            Assert.Equal("(3) סגור", box.cmdOk.Text)
            Dim watch = Stopwatch.StartNew()
            box.ShowDialog()
            Assert.InRange(watch.Elapsed.TotalSeconds, 3.0, 10.0)
            Assert.Equal("(0) סגור", box.cmdOk.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FixDir_AddsTheBackslashOnlyWhenMissing()
        Assert.Equal("C:\Data\", FixDir("C:\Data"))
        Assert.Equal("C:\Data\", FixDir("C:\Data\"))
        Assert.Equal("\", FixDir(""))
    End Sub

End Class
