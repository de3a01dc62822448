Imports System.Xml.Linq

''' <summary>
''' Stand-in for the ezMatch web service: GetWelbenorDataXML answers, as XML text, the records
''' that ezmatch.xml holds for the customer number. A customer marked with a fault gets that
''' fault; one that the file doesn't hold gets "-2 : NO_DATA_FOUND".
''' </summary>
Module EzMatch

    Function Answer(request As String) As String
        Dim operation As XElement = Soap.Operation(request)
        Dim customerNo As String = Soap.Parameter(operation, "customerNo")
        Dim customer As XElement = Soap.Data("ezmatch.xml").Elements("customer").FirstOrDefault(Function(c) CStr(c.Attribute("no")) = customerNo)
        If customer Is Nothing Then Throw New SoapFault("-2 : NO_DATA_FOUND")
        If customer.Attribute("fault") IsNot Nothing Then Throw New SoapFault(CStr(customer.Attribute("fault")))
        Return Soap.Answer(operation, New XElement("Records", customer.Elements()).ToString(SaveOptions.DisableFormatting))
    End Function

End Module
