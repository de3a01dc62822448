Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ezMatchService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Service1Soap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Sets the endpoint from the application settings each time a proxy is created, so
        ''' changing that setting affects only proxies built afterwards; Url can still be reassigned
        ''' on an instance before a call.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.WelbenorEzMatch.My.MySettings.Default.WelbenorEzMatch_ezMatchService_Service1
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetWelbenorDataXML", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWelbenorDataXML(ByVal customerNo As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal customerNoSpecified As Boolean) As String
            ' Invoke sends the SOAP request synchronously and blocks until the reply arrives or a
            ' fault is thrown. The arguments go in parameter order. Under the XmlSerializer
            ' "Specified" convention, passing False for customerNoSpecified leaves customerNo out
            ' of the request.
            Dim results() As Object = Me.Invoke("GetWelbenorDataXML", New Object() {customerNo, customerNoSpecified})
            ' The reply's return value is the only element of the results array; a missing value
            ' converts to Nothing rather than throwing.
            Return CType(results(0),String)
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetWelbenorDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values returned by the completed asynchronous call; Result reads only index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Error, cancellation and user state go to the base class, which Result relies on before
        ''' it touches the stored array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws an InvalidOperationException if the call was cancelled, or wraps the
                ' stored error in a TargetInvocationException, so a failed call never reaches the
                ' array read below.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous GetWelbenorDataXML call to a
    ''' GetWelbenorDataXMLCompletedEventHandler, exposing the XML string through Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetWelbenorDataXMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as in GetWelbenorDataCompletedEventArgs: the string result sits at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only this assembly creates these arguments; the array reference is stored as
        ''' given.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call failed or was cancelled, so a handler should check Error and
                ' Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' The XML text is the first return value of the call.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetWelbenorDataCompletedEventHandler(ByVal sender As Object, ByVal e As GetWelbenorDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetWelbenorDataXMLCompletedEventHandler(ByVal sender As Object, ByVal e As GetWelbenorDataXMLCompletedEventArgs)
    
End Namespace
