Namespace My

    ''' <summary>
    ''' The application framework's start: FormStatus, through its default instance, is the main
    ''' form, so that FormSetting's call back reaches the same window.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MultyImportProccess.FormStatus
        End Sub

    End Class

End Namespace
