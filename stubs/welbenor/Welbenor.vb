''' <summary>
''' Stand-in for welbenor.exe, the main program, which 003 runs (as welbenorImportProccess.exe)
''' for one import: it records the result "OK" where 003 reads it back.
''' </summary>
Module Welbenor

    Sub Main()
        Dim ini As New clsIni(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "welbenorSettings", "MultyImportProccess.ini"))
        ini.WriteString("status_ImportProccess", "err", "OK")
    End Sub

End Module
