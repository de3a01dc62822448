Imports System.Xml.Linq

''' <summary>
''' Stand-in for the Quadaza web service: answers its 13 operations from quadaza.xml, where each
''' token holds its records by kind. An operation's kind is its name without "Welmevia" and without
''' a trailing "ByType" or "2"; the records are filtered by documentType, BankAccountId or
''' CheckAccountId when the request carries them.
''' </summary>
Module Quadaza

    Private ReadOnly Filters As String() = {"documentType", "BankAccountId", "CheckAccountId"}

    Function Answer(request As String) As String
        Dim operation As XElement = Soap.Operation(request)
        Dim name As String = operation.Name.LocalName
        If name = "SayHelloWelmeviaWelbenor" Then Return Soap.Answer(operation, "Hello " & Soap.Parameter(operation, "name"))

        Dim token As String = Soap.Parameter(operation, "token")
        Dim customer As XElement = Soap.Data("quadaza.xml").Elements("token").FirstOrDefault(Function(t) CStr(t.Attribute("id")) = token)
        If customer Is Nothing Then Throw New SoapFault("unknown token")
        Dim kind As String = name.Replace("Welmevia", "")
        If kind.EndsWith("ByType") Then kind = kind.Substring(0, kind.Length - 6)
        kind = kind.TrimEnd("2"c)

        Dim records As IEnumerable(Of XElement) = customer.Elements(kind).Elements()
        For Each filter As String In Filters
            Dim value As String = Soap.Parameter(operation, filter)
            If value IsNot Nothing Then records = records.Where(Function(r) CStr(r.Element(filter)) = value).ToList()
        Next
        Return Soap.Answer(operation, New XElement(kind, records))
    End Function

End Module
