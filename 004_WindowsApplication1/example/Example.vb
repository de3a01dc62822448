Imports WindowsApplication1
Imports WindowsApplication1.Quadaza

''' <summary>
''' Uses the library as a caller would: asks the Quadaza service (the endpoint comes from
''' App.config) for a greeting and token T100's documents, then its bank journals asynchronously,
''' and shows frmMsgBox, which closes itself.
''' </summary>
Module Example

    Sub Main()
        Dim client As New WelmeviaWelbenorService()
        Console.WriteLine(client.SayHelloWelmeviaWelbenor("Welbenor"))
        Console.WriteLine(client.WelmeviaCustomerDocuments("T100").OuterXml)

        Dim done As New Threading.ManualResetEvent(False)
        AddHandler client.WelmeviaBankOpenJournalsCompleted,
            Sub(sender, e)
                Console.WriteLine(If(e.Error IsNot Nothing, e.Error.Message, e.Result.OuterXml))
                done.Set()
            End Sub
        client.WelmeviaBankOpenJournalsAsync("T100", 1, True)
        done.WaitOne()

        Dim box As New frmMsgBox()
        box.ShowDialog()
    End Sub

End Module
