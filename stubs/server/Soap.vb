Imports System.Xml.Linq

''' <summary>A SOAP fault to answer with; its message is the faultstring.</summary>
Public Class SoapFault
    Inherits Exception
    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
End Class

''' <summary>SOAP 1.1 document/literal wrapped requests and answers.</summary>
Module Soap

    Private ReadOnly Envelope As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    ''' <summary>The operation element of a request's body.</summary>
    Function Operation(request As String) As XElement
        Return XDocument.Parse(request).Root.Element(Envelope + "Body").Elements().First()
    End Function

    ''' <summary>The value of a parameter of the operation, or Nothing when it is not sent.</summary>
    Function Parameter(operation As XElement, name As String) As String
        Dim element As XElement = operation.Elements().FirstOrDefault(Function(e) e.Name.LocalName = name)
        Return If(element Is Nothing, Nothing, element.Value)
    End Function

    ''' <summary>The answer to an operation: its Response element holding its Result.</summary>
    Function Answer(operation As XElement, result As Object) As String
        Dim ns As XNamespace = operation.Name.Namespace
        Dim body As New XElement(ns + (operation.Name.LocalName & "Response"), New XElement(ns + (operation.Name.LocalName & "Result"), result))
        Return Wrap(body)
    End Function

    Function Fault(message As String) As String
        Return Wrap(New XElement(Envelope + "Fault", New XElement("faultcode", "soap:Server"), New XElement("faultstring", message), New XElement("detail")))
    End Function

    Private Function Wrap(content As XElement) As String
        Dim document As New XDocument(New XDeclaration("1.0", "utf-8", Nothing),
            New XElement(Envelope + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Envelope), New XElement(Envelope + "Body", content)))
        Return document.Declaration.ToString() & document.ToString(SaveOptions.DisableFormatting)
    End Function

    ''' <summary>A data file beside the program, read anew for every request.</summary>
    Function Data(name As String) As XElement
        Return XElement.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name))
    End Function

End Module
