Imports System.Web.Services.Protocols
Imports System.Xml
Imports WindowsApplication1.Quadaza

''' <summary>
''' One StubServer on a free port serves every test of the class, while each test gets its own
''' client, built by the constructor.
''' </summary>
Public Class QuadazaTests
    Implements IClassFixture(Of StubServer)

    Private ReadOnly client As WelmeviaWelbenorService

    Private ReadOnly url As String

    ''' <summary>
    ''' The setting is written before the client is constructed because the client takes its Url
    ''' from that setting at that point, as the endpoint test checks.
    ''' </summary>
    Public Sub New(stub As StubServer)
        url = "http://localhost:" & stub.Port & "/quadaza"
        Global.WindowsApplication1.My.MySettings.Default("WindowsApplication1_Quadaza_QuadazaWebAPIService") = url
        client = New WelmeviaWelbenorService()
    End Sub

    ''' <summary>The values of one field of the records in an answer, joined by commas.</summary>
    Private Shared Function Values(result As XmlElement, field As String) As String
        ' Each child element of the answer is a record, and its child named field gives the value,
        ' so an answer with no records yields an empty string.
        Return String.Join(",", result.ChildNodes.Cast(Of XmlElement)().Select(Function(r) r(field).InnerText))
    End Function

    <Fact>
    Public Sub EveryOperation_AnswersTheTokensRecordsOfItsKind_Filtered()
        Assert.Equal("Hello דנה", client.SayHelloWelmeviaWelbenor("דנה"))
        Assert.Equal("11,12,13", Values(client.WelmeviaCustomerDocuments("T100"), "DocumentId"))
        Assert.Equal("21", Values(client.WelmeviaCustomerDocuments2("T200"), "DocumentId"))
        ' The stub filters by token and by the extra arguments. Type 305 with True keeps documents
        ' 11 and 13, and 320 keeps 12. Bank account 2 with True keeps only -40, and with False it
        ' also keeps 500. Check argument 8 gives check 1002, and 7 gives 1001.
        Assert.Equal("11,13", Values(client.WelmeviaCustomerDocumentsByType("T100", 305, True), "DocumentId"))
        Assert.Equal("ספק א", Values(client.WelmeviaSuppliersOpenJournals("T100"), "Supplier"))
        Assert.Equal("950,120", Values(client.WelmeviaCustomersOpenJournals("T100"), "Amount"))
        Assert.Equal("-40", Values(client.WelmeviaBankOpenJournals("T100", 2, True), "Amount"))
        Assert.Equal("500,-40", Values(client.WelmeviaBankOpenJournals2("T100", 2, False), "Amount"))
        Assert.Equal("1002", Values(client.WelmeviaCheckOpenJournals("T100", 8, True), "CheckNo"))
        Assert.Equal("3000", Values(client.WelmeviaCashBoxReport("T100"), "Balance"))
        Assert.Equal("", Values(client.WelmeviaCashBoxReport2("T200"), "Balance"))
        Assert.Equal("250", Values(client.WelmeviaDepositCashBoxReport("T100"), "Deposit"))
        Assert.Equal("250", Values(client.WelmeviaDepositCashBoxReport2("T100"), "Deposit"))
        ' An unknown token comes back as a SoapException that carries the server's text.
        Assert.Equal("unknown token", Assert.Throws(Of SoapException)(Sub() client.WelmeviaCashBoxReport("nobody")).Message)
    End Sub

    <Fact>
    Public Async Function EveryAsyncOperation_RaisesItsOwnCompletedEvent() As Task
        ' There is one TaskCompletionSource per UserState. GetOrAdd lets either the completed
        ' handler or the awaiting code create it first, so the order in which calls complete
        ' doesn't matter.
        Dim results As New Concurrent.ConcurrentDictionary(Of String, TaskCompletionSource(Of Object))
        Dim done = Function(name As String) results.GetOrAdd(name, Function(k) New TaskCompletionSource(Of Object))
        AddHandler client.SayHelloWelmeviaWelbenorCompleted, Sub(s, e) done(CStr(e.UserState)).SetResult(e.Result)
        ' The unknown-token call ends with e.Error set, and reading e.Result then would throw, so
        ' the error itself is recorded as the result.
        AddHandler client.WelmeviaCustomerDocumentsCompleted, Sub(s, e) done(CStr(e.UserState)).SetResult(If(e.Error, CObj(e.Result)))
        AddHandler client.WelmeviaCustomerDocuments2Completed, Sub(s, e) done(CStr(e.UserState)).SetResult(e.Result)
        AddHandler client.WelmeviaCustomerDocumentsByTypeCompleted, Sub(s, e) done(CStr(e.UserState)).SetResult(e.Result)
        AddHandler client.WelmeviaSuppliersOpenJournalsCompleted, Sub(s, e) done(CStr(e.UserState)).SetResult(e.Result)
        AddHandler client.WelmeviaCustomersOpenJournalsCompleted, Sub(s, e) done(CStr(e.UserState)).SetResult(e.Result)
        AddHandler client.WelmeviaBankOpenJournalsCompleted, Sub(s, e) done(CStr(e.UserState)).SetResult(e.Result)
        AddHandler client.WelmeviaBankOpenJournals2Completed, Sub(s, e) done(CStr(e.UserState)).SetResult(e.Result)
        AddHandler client.WelmeviaCheckOpenJournalsCompleted, Sub(s, e) done(CStr(e.UserState)).SetResult(e.Result)
        AddHandler client.WelmeviaCashBoxReportCompleted, Sub(s, e) done(CStr(e.UserState)).SetResult(e.Result)
        AddHandler client.WelmeviaCashBoxReport2Completed, Sub(s, e) done(CStr(e.UserState)).SetResult(e.Result)
        AddHandler client.WelmeviaDepositCashBoxReportCompleted, Sub(s, e) done(CStr(e.UserState)).SetResult(e.Result)
        ' A cancelled call has no result to read, so the string cancelled is recorded instead.
        AddHandler client.WelmeviaDepositCashBoxReport2Completed, Sub(s, e) done(CStr(e.UserState)).SetResult(If(e.Cancelled, "cancelled", CObj(e.Result)))

        client.SayHelloWelmeviaWelbenorAsync("Dana", "hello")
        client.WelmeviaCustomerDocumentsAsync("T100", "documents")
        client.WelmeviaCustomerDocumentsAsync("nobody", "unknown")
        client.WelmeviaCustomerDocuments2Async("T200", "documents2")
        client.WelmeviaCustomerDocumentsByTypeAsync("T100", 320, True, "byType")
        client.WelmeviaSuppliersOpenJournalsAsync("T100", "suppliers")
        client.WelmeviaCustomersOpenJournalsAsync("T100", "customers")
        client.WelmeviaBankOpenJournalsAsync("T100", 1, True, "bank")
        client.WelmeviaBankOpenJournals2Async("T100", 2, True, "bank2")
        client.WelmeviaCheckOpenJournalsAsync("T100", 7, True, "check")
        client.WelmeviaCashBoxReportAsync("T100", "cashBox")
        client.WelmeviaCashBoxReport2Async("T100", "cashBox2")
        client.WelmeviaDepositCashBoxReportAsync("T100", "deposit")
        client.WelmeviaDepositCashBoxReport2Async("T100", "deposit2")
        ' These two calls share an operation but not a UserState. CancelAsync cancels only the one
        ' started with the state cancel, which leaves deposit2 to complete.
        client.WelmeviaDepositCashBoxReport2Async("T100", "cancel")
        client.CancelAsync("cancel")

        ' Waits up to twenty seconds for one named result; if the delay wins, Assert.Same fails
        ' instead of the test hanging.
        Dim answer = Async Function(name As String) As Task(Of Object)
                         Dim pending = done(name).Task
                         Assert.Same(pending, Await Task.WhenAny(pending, Task.Delay(20000)))
                         Return pending.Result
                     End Function
        Assert.Equal("Hello Dana", Await answer("hello"))
        Assert.Equal("11,12,13", Values(Await answer("documents"), "DocumentId"))
        Assert.IsType(Of SoapException)(Await answer("unknown"))
        Assert.Equal("21", Values(Await answer("documents2"), "DocumentId"))
        Assert.Equal("12", Values(Await answer("byType"), "DocumentId"))
        Assert.Equal("-300", Values(Await answer("suppliers"), "Amount"))
        Assert.Equal("950,120", Values(Await answer("customers"), "Amount"))
        Assert.Equal("500", Values(Await answer("bank"), "Amount"))
        Assert.Equal("-40", Values(Await answer("bank2"), "Amount"))
        Assert.Equal("1001", Values(Await answer("check"), "CheckNo"))
        Assert.Equal("3000", Values(Await answer("cashBox"), "Balance"))
        Assert.Equal("3000", Values(Await answer("cashBox2"), "Balance"))
        Assert.Equal("250", Values(Await answer("deposit"), "Deposit"))
        Assert.Equal("250", Values(Await answer("deposit2"), "Deposit"))
        Assert.Equal("cancelled", Await answer("cancel"))
    End Function

    <Fact>
    Public Sub Endpoint_ComesFromTheSetting_AndTheLocalhostRuleHolds()
        Assert.Equal(url, client.Url)
        Assert.True(client.UseDefaultCredentials)
        client.Url = "http://localhost:80/quadaza"
        Assert.False(client.UseDefaultCredentials)

        Dim chosen As New WelmeviaWelbenorService() With {.UseDefaultCredentials = True}
        chosen.Url = "http://127.0.0.1:1/quadaza"
        Assert.True(chosen.UseDefaultCredentials)
    End Sub

End Class
