''' <summary>
''' Test helper: runs a built program of the test folder as a child process under Mono, with
''' HOME (the user profile) and the working folder in a fresh temporary folder, and Driver acting
''' for its user; returns what it printed once it has ended.
''' </summary>
Public Class ProgramRun
    Implements IDisposable

    Public ReadOnly Home As String = IO.Path.Combine(IO.Path.GetTempPath(), "run" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Settings As String = IO.Path.Combine(Home, "welbenorSettings")

    Public Sub New()
        IO.Directory.CreateDirectory(Settings)
    End Sub

    Public Function Run(program As String, args As String, steps As String, Optional environment As Dictionary(Of String, String) = Nothing) As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim driver As String = IO.Directory.GetFiles(folder, "*.Tests.exe").Single()
        Dim info As New ProcessStartInfo("mono", """" & driver & """ " & args) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8, .WorkingDirectory = Home}
        info.EnvironmentVariables("HOME") = Home
        info.EnvironmentVariables("USERPROFILE") = Home
        info.EnvironmentVariables("LANG") = "he_IL.UTF-8"
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("DRIVE_PROGRAM") = IO.Path.Combine(folder, program)
        info.EnvironmentVariables("DRIVE_STEPS") = steps
        If environment IsNot Nothing Then
            For Each pair In environment
                info.EnvironmentVariables(pair.Key) = pair.Value
            Next
        End If
        Using child As Process = Process.Start(info)
            Dim output As Task(Of String) = child.StandardOutput.ReadToEndAsync()
            Dim ended As Boolean = child.WaitForExit(60000)
            If Not ended Then child.Kill()
            Assert.True(ended, "the program did not end: " & output.Result)
            Return output.Result
        End Using
    End Function

    ''' <summary>Writes an INI file of the user's settings folder, in code page 1255.</summary>
    Public Sub WriteIni(name As String, ParamArray lines As String())
        IO.File.WriteAllLines(IO.Path.Combine(Settings, name), lines, Text.Encoding.GetEncoding(1255))
    End Sub

    Public Function ReadIni(name As String) As String
        Return IO.File.ReadAllText(IO.Path.Combine(Settings, name), Text.Encoding.GetEncoding(1255))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(Home, True)
    End Sub
End Class
