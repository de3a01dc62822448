Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Quadaza
    
    ''' <summary>
    ''' This is the client for one SOAP binding. Every operation has a blocking method, two Async
    ''' overloads, a private completion callback and a public Completed event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IWelmeviaWelbenorService", [Namespace]:="http://tempuri.org/")>  _
    Public Class WelmeviaWelbenorService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one completion delegate per operation, and each stays Nothing until that
        ''' operation's Async method first runs.
        ''' </summary>
        Private SayHelloWelmeviaWelbenorOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the callback that WelmeviaCustomerDocumentsAsync passes to InvokeAsync. Once it is
        ''' set, it points at OnWelmeviaCustomerDocumentsOperationCompleted for the life of this
        ''' client.
        ''' </summary>
        Private WelmeviaCustomerDocumentsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the completion delegate for WelmeviaCustomerDocuments2. A separate field per
        ''' operation routes each finished call to its own callback and event.
        ''' </summary>
        Private WelmeviaCustomerDocuments2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the completion delegate for the typed document query. Its callback raises
        ''' WelmeviaCustomerDocumentsByTypeCompleted and no other event.
        ''' </summary>
        Private WelmeviaCustomerDocumentsByTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set by the first WelmeviaSuppliersOpenJournalsAsync call and reused afterwards, so
        ''' repeated calls create no new delegate.
        ''' </summary>
        Private WelmeviaSuppliersOpenJournalsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Routes finished WelmeviaCustomersOpenJournals calls to their callback. If two fields
        ''' were crossed, the wrong event would fire with an args type its handlers do not expect.
        ''' </summary>
        Private WelmeviaCustomersOpenJournalsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the completion delegate for WelmeviaBankOpenJournals.
        ''' </summary>
        Private WelmeviaBankOpenJournalsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the completion delegate for WelmeviaBankOpenJournals2. It stays apart from the
        ''' first bank variant even though both take the same parameters.
        ''' </summary>
        Private WelmeviaBankOpenJournals2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the completion delegate for WelmeviaCheckOpenJournals.
        ''' </summary>
        Private WelmeviaCheckOpenJournalsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the completion delegate for WelmeviaCashBoxReport.
        ''' </summary>
        Private WelmeviaCashBoxReportOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the completion delegate for WelmeviaCashBoxReport2, kept separate so that its
        ''' completions never reach the WelmeviaCashBoxReport event.
        ''' </summary>
        Private WelmeviaCashBoxReport2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the completion delegate for WelmeviaDepositCashBoxReport.
        ''' </summary>
        Private WelmeviaDepositCashBoxReportOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the completion delegate for WelmeviaDepositCashBoxReport2.
        ''' </summary>
        Private WelmeviaDepositCashBoxReport2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials came from the caller rather than being inferred
        ''' from a local URL.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the configured endpoint and chooses the starting credential mode in one step. The
        ''' Url assignment has to come first because the local test reads Me.Url. For example, a
        ''' setting that names localhost on port 8080 leaves default credentials on with the flag
        ''' False. A setting that names any other host leaves UseDefaultCredentials untouched and
        ''' sets the flag True.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs before anything else, so the base Url and credential
            ' properties exist when the shadowed setters below write to them.
            MyBase.New
            ' The endpoint is read from application settings on every construction, so it can
            ' differ between installations without code changes.
            Me.Url = My.MySettings.Default.WindowsApplication1_Quadaza_QuadazaWebAPIService
            ' This is the same local test the Url setter uses; only a local starting URL turns
            ' default credentials on.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed setter, which also sets the explicit
                ' flag to True. The next statement has to run after it to put the flag back to
                ' False.
                Me.UseDefaultCredentials = true
                ' Leaving the flag False lets the Url setter undo these default credentials if the
                ' client is later pointed away from the local host.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting URL counts as an explicit choice, so for such instances the
                ' Url setter never touches UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base Url only for references typed as this class. A set made through a
        ''' SoapHttpClientProtocol reference skips the credential handling above.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Nothing is cached in this class, so reading through this class or through a
                ' base-class reference gives the same value.
                Return MyBase.Url
            End Get
            Set
                ' The old URL has to be read from MyBase before the assignment below, or the test
                ' would see the new value twice. Default credentials are switched off only when
                ' moving from a local endpoint to a non-local one and no caller has set them, so
                ' an explicit choice survives any later URL change.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writing the base property directly keeps the explicit flag False. Trace:
                    ' start on localhost port 8080 with the flag False, then set a remote URL. All
                    ' three tests are True, so credentials are turned off. Setting localhost again
                    ' afterwards fails the first test, because the old URL is now remote, so
                    ' credentials stay off.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored last, after the credential decision that depends on the
                ' old one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is shadowed like Url: a set through a base-class reference does not mark the choice
        ''' as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Reading has no side effect; only the setter changes the explicit flag.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The value goes to the base before the flag changes. Setting the same value
                ' again, such as True over True, still counts as an explicit choice and pins the
                ' mode.
                MyBase.UseDefaultCredentials = value
                ' This marks the choice as explicit, so a later Url change never turns default
                ' credentials back off.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised only by the callback of its own operation, after the
        ''' matching Async call.
        ''' </summary>
        Public Event SayHelloWelmeviaWelbenorCompleted As SayHelloWelmeviaWelbenorCompletedEventHandler
        
        ''' <summary>
        ''' Handlers receive this client as sender and a WelmeviaCustomerDocumentsCompletedEventArgs
        ''' whose Result is an XmlElement. An unhandled call's outcome is lost.
        ''' </summary>
        Public Event WelmeviaCustomerDocumentsCompleted As WelmeviaCustomerDocumentsCompletedEventHandler
        
        ''' <summary>
        ''' Raised only from OnWelmeviaCustomerDocuments2OperationCompleted, on the context that was
        ''' current when WelmeviaCustomerDocuments2Async was called.
        ''' </summary>
        Public Event WelmeviaCustomerDocuments2Completed As WelmeviaCustomerDocuments2CompletedEventHandler
        
        ''' <summary>
        ''' Delivers the typed document query's outcome. Its args give no access to the documentType
        ''' that was sent, so pass it as userState if the handler needs it.
        ''' </summary>
        Public Event WelmeviaCustomerDocumentsByTypeCompleted As WelmeviaCustomerDocumentsByTypeCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for the supplier open-entries request. Attach handlers before starting
        ''' the call, or its outcome is dropped.
        ''' </summary>
        Public Event WelmeviaSuppliersOpenJournalsCompleted As WelmeviaSuppliersOpenJournalsCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for the customer open-entries request, raised once for each
        ''' WelmeviaCustomersOpenJournalsAsync call that had a handler attached at completion.
        ''' </summary>
        Public Event WelmeviaCustomersOpenJournalsCompleted As WelmeviaCustomersOpenJournalsCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for WelmeviaBankOpenJournals. The handler gets the account id back only
        ''' if it was put into userState.
        ''' </summary>
        Public Event WelmeviaBankOpenJournalsCompleted As WelmeviaBankOpenJournalsCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for WelmeviaBankOpenJournals2. It is independent of the first bank
        ''' event, so a handler on one never sees the other's results.
        ''' </summary>
        Public Event WelmeviaBankOpenJournals2Completed As WelmeviaBankOpenJournals2CompletedEventHandler
        
        ''' <summary>
        ''' Completion event for WelmeviaCheckOpenJournals.
        ''' </summary>
        Public Event WelmeviaCheckOpenJournalsCompleted As WelmeviaCheckOpenJournalsCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for WelmeviaCashBoxReport.
        ''' </summary>
        Public Event WelmeviaCashBoxReportCompleted As WelmeviaCashBoxReportCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for WelmeviaCashBoxReport2.
        ''' </summary>
        Public Event WelmeviaCashBoxReport2Completed As WelmeviaCashBoxReport2CompletedEventHandler
        
        ''' <summary>
        ''' Completion event for WelmeviaDepositCashBoxReport.
        ''' </summary>
        Public Event WelmeviaDepositCashBoxReportCompleted As WelmeviaDepositCashBoxReportCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for WelmeviaDepositCashBoxReport2, the last of the per-operation events
        ''' this client raises.
        ''' </summary>
        Public Event WelmeviaDepositCashBoxReport2Completed As WelmeviaDepositCashBoxReport2CompletedEventHandler
        
        ''' <summary>
        ''' The action and both namespaces must match the service contract exactly. With
        ''' document/literal wrapped style, the parameter name becomes the element name in the
        ''' request, so renaming a parameter changes what the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaWelbenorService/SayHelloWelmeviaWelbenor", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SayHelloWelmeviaWelbenor(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal name As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' Invoke blocks until the response arrives. A SOAP fault is thrown as SoapException
            ' and a transport failure as a WebException.
            Dim results() As Object = Me.Invoke("SayHelloWelmeviaWelbenor", New Object() {name})
            ' The wrapped response carries one return value at index 0. A nil element comes back
            ' as Nothing, which CType passes through.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState, so the call cannot be told apart from others
        ''' in the Completed handler or picked out by CancelAsync.
        ''' </summary>
        Public Overloads Sub SayHelloWelmeviaWelbenorAsync(ByVal name As String)
            ' Forwards to the two-argument overload, so the completion delegate is set up in one
            ' place only.
            Me.SayHelloWelmeviaWelbenorAsync(name, Nothing)
        End Sub
        
        ''' <summary>
        ''' Give each concurrent call its own userState so its completion can be matched and it can
        ''' be cancelled on its own.
        ''' </summary>
        Public Overloads Sub SayHelloWelmeviaWelbenorAsync(ByVal name As String, ByVal userState As Object)
            ' The completion delegate is created on first use and reused for every later call of
            ' this operation.
            If (Me.SayHelloWelmeviaWelbenorOperationCompleted Is Nothing) Then
                ' AddressOf binds the delegate to this instance, so the callback raises the events
                ' of the client that started the call.
                Me.SayHelloWelmeviaWelbenorOperationCompleted = AddressOf Me.OnSayHelloWelmeviaWelbenorOperationCompleted
            End If
            ' InvokeAsync returns at once. Completion is posted through the SynchronizationContext
            ' current when the call started, so a call started on a Windows Forms UI thread raises
            ' its Completed event on that thread.
            Me.InvokeAsync("SayHelloWelmeviaWelbenor", New Object() {name}, Me.SayHelloWelmeviaWelbenorOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The parameter is typed Object because SendOrPostCallback requires it. The value posted
        ''' here is the InvokeCompletedEventArgs that the base class builds.
        ''' </summary>
        Private Sub OnSayHelloWelmeviaWelbenorOperationCompleted(ByVal arg As Object)
            ' The event's hidden backing field is Nothing when no handler is attached. In that
            ' case the outcome is dropped without notice, and that includes any error.
            If (Not (Me.SayHelloWelmeviaWelbenorCompletedEvent) Is Nothing) Then
                ' Only InvokeAsync posts to this callback, so the cast always meets an
                ' InvokeCompletedEventArgs. Results is Nothing when the call failed.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState pass through unchanged. A fault or cancellation
                ' reaches the handler inside the args instead of being thrown here.
                RaiseEvent SayHelloWelmeviaWelbenorCompleted(Me, New SayHelloWelmeviaWelbenorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Requests all customer documents for the token; the parameter and result rules are the
        ''' same as for the other token-only operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaWelbenorService/WelmeviaCustomerDocuments", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WelmeviaCustomerDocuments(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
            ' Invoke looks up this class's method with the given name to find its SOAP metadata.
            ' The string must therefore match the method name exactly, and renaming one without
            ' the other breaks the call at run time.
            Dim results() As Object = Me.Invoke("WelmeviaCustomerDocuments", New Object() {token})
            ' The payload comes back as a raw XmlElement and is Nothing when the service returns a
            ' nil element, so callers must check before reading it.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' Starts the request without a userState, which leaves no way to tell this call apart or
        ''' cancel it on its own.
        ''' </summary>
        Public Overloads Sub WelmeviaCustomerDocumentsAsync(ByVal token As String)
            ' Passing Nothing explicitly sends every userState-less call through the same code as
            ' the tracked overload.
            Me.WelmeviaCustomerDocumentsAsync(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The XmlElement result reaches the handler through the Completed event's
        ''' Result property, not a return value.
        ''' </summary>
        Public Overloads Sub WelmeviaCustomerDocumentsAsync(ByVal token As String, ByVal userState As Object)
            ' Run once per client instance for this operation. After the first call the existing
            ' delegate is reused.
            If (Me.WelmeviaCustomerDocumentsOperationCompleted Is Nothing) Then
                ' Binds the completion to this operation's callback and no other, so its results
                ' cannot reach another event.
                Me.WelmeviaCustomerDocumentsOperationCompleted = AddressOf Me.OnWelmeviaCustomerDocumentsOperationCompleted
            End If
            ' The base class rejects a second pending call that reuses the same non-Nothing
            ' userState object, so give each concurrent call a distinct state object.
            Me.InvokeAsync("WelmeviaCustomerDocuments", New Object() {token}, Me.WelmeviaCustomerDocumentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous call finishes and converts the generic arguments into this
        ''' operation's own event args.
        ''' </summary>
        Private Sub OnWelmeviaCustomerDocumentsOperationCompleted(ByVal arg As Object)
            ' Testing the backing field first avoids building args that nobody would read.
            ' RaiseEvent would also do nothing without handlers.
            If (Not (Me.WelmeviaCustomerDocumentsCompletedEvent) Is Nothing) Then
                ' Unpacks the generic completion data so that its four parts can be handed to the
                ' typed args class.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers run synchronously inside this callback, so an exception thrown by a
                ' handler propagates out of the posted callback.
                RaiseEvent WelmeviaCustomerDocumentsCompleted(Me, New WelmeviaCustomerDocumentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This has the same request and result shape as WelmeviaCustomerDocuments; only the
        ''' operation name sent to the service differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaWelbenorService/WelmeviaCustomerDocuments2", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WelmeviaCustomerDocuments2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
            ' Uses the same one-element parameter array as WelmeviaCustomerDocuments. Only the
            ' operation string, which selects this method's metadata, differs.
            Dim results() As Object = Me.Invoke("WelmeviaCustomerDocuments2", New Object() {token})
            ' Returns Nothing when the response element is nil, so check before navigating the
            ' XML.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' Convenience overload that starts WelmeviaCustomerDocuments2 with no userState.
        ''' </summary>
        Public Overloads Sub WelmeviaCustomerDocuments2Async(ByVal token As String)
            ' Forwards to the full overload so that the delegate setup is shared.
            Me.WelmeviaCustomerDocuments2Async(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts WelmeviaCustomerDocuments2 without blocking. Completion arrives through
        ''' WelmeviaCustomerDocuments2Completed.
        ''' </summary>
        Public Overloads Sub WelmeviaCustomerDocuments2Async(ByVal token As String, ByVal userState As Object)
            ' Lazily creates the completion delegate on the first asynchronous call of this
            ' operation.
            If (Me.WelmeviaCustomerDocuments2OperationCompleted Is Nothing) Then
                ' Binds this operation's callback to the field reused by later calls.
                Me.WelmeviaCustomerDocuments2OperationCompleted = AddressOf Me.OnWelmeviaCustomerDocuments2OperationCompleted
            End If
            ' The token is the only value sent. userState travels alongside the call and comes
            ' back unchanged in the args.
            Me.InvokeAsync("WelmeviaCustomerDocuments2", New Object() {token}, Me.WelmeviaCustomerDocuments2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Invoked on the captured context when the WelmeviaCustomerDocuments2 request ends,
        ''' whether it succeeded, failed or was cancelled.
        ''' </summary>
        Private Sub OnWelmeviaCustomerDocuments2OperationCompleted(ByVal arg As Object)
            ' Without subscribers the completion is discarded and nothing is thrown.
            If (Not (Me.WelmeviaCustomerDocuments2CompletedEvent) Is Nothing) Then
                ' Casts the posted state to its concrete type so that its Results, Error,
                ' Cancelled and UserState can be read.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the outcome in WelmeviaCustomerDocuments2CompletedEventArgs, whose Result
                ' rethrows any stored error.
                RaiseEvent WelmeviaCustomerDocuments2Completed(Me, New WelmeviaCustomerDocuments2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes a document type alongside the token; see the note on
        ''' documentTypeSpecified below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaWelbenorService/WelmeviaCustomerDocumentsByType", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WelmeviaCustomerDocumentsByType(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, ByVal documentType As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal documentTypeSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
            ' The documentTypeSpecified flag is never sent itself because it carries XmlIgnore.
            ' When it is False, the serializer leaves documentType out of the request, so the
            ' service gets no type at all rather than 0. Pass True whenever documentType is meant
            ' to count.
            Dim results() As Object = Me.Invoke("WelmeviaCustomerDocumentsByType", New Object() {token, documentType, documentTypeSpecified})
            ' The response is read from index 0 whatever documentType was sent.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' The overloads without userState pass Nothing, so the Specified flag still has to be
        ''' given here.
        ''' </summary>
        Public Overloads Sub WelmeviaCustomerDocumentsByTypeAsync(ByVal token As String, ByVal documentType As Integer, ByVal documentTypeSpecified As Boolean)
            ' Forwards all three values unchanged, so the Specified rule of the blocking method
            ' holds here as well.
            Me.WelmeviaCustomerDocumentsByTypeAsync(token, documentType, documentTypeSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' The array sent to InvokeAsync below lists the parameters in the blocking method's order.
        ''' The serializer maps them by position, so reordering either list breaks the request.
        ''' </summary>
        Public Overloads Sub WelmeviaCustomerDocumentsByTypeAsync(ByVal token As String, ByVal documentType As Integer, ByVal documentTypeSpecified As Boolean, ByVal userState As Object)
            ' Creates this operation's delegate on first use.
            If (Me.WelmeviaCustomerDocumentsByTypeOperationCompleted Is Nothing) Then
                ' Binds the typed document callback to the field.
                Me.WelmeviaCustomerDocumentsByTypeOperationCompleted = AddressOf Me.OnWelmeviaCustomerDocumentsByTypeOperationCompleted
            End If
            ' All three values go in the array even though the flag itself is never written to the
            ' request. The serializer reads it at its position to decide whether documentType is
            ' sent.
            Me.InvokeAsync("WelmeviaCustomerDocumentsByType", New Object() {token, documentType, documentTypeSpecified}, Me.WelmeviaCustomerDocumentsByTypeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the same pattern as the other callbacks; the results array is handed over as-is
        ''' for the args class to read.
        ''' </summary>
        Private Sub OnWelmeviaCustomerDocumentsByTypeOperationCompleted(ByVal arg As Object)
            ' Skips building args when no handler is subscribed.
            If (Not (Me.WelmeviaCustomerDocumentsByTypeCompletedEvent) Is Nothing) Then
                ' The cast cannot fail for states posted by InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the typed args. Reading Result after a failure throws
                ' instead of returning Nothing.
                RaiseEvent WelmeviaCustomerDocumentsByTypeCompleted(Me, New WelmeviaCustomerDocumentsByTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Token-only operation that returns open supplier entries as an XmlElement, which may be
        ''' Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaWelbenorService/WelmeviaSuppliersOpenJournals", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WelmeviaSuppliersOpenJournals(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
            ' Sends the token as the only request element and blocks until the response or an
            ' exception arrives.
            Dim results() As Object = Me.Invoke("WelmeviaSuppliersOpenJournals", New Object() {token})
            ' An XmlElement result may be Nothing if the service sends a nil element.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' Starts the supplier request without a userState, so cancelling it individually is not
        ''' possible.
        ''' </summary>
        Public Overloads Sub WelmeviaSuppliersOpenJournalsAsync(ByVal token As String)
            ' Delegates to the overload that takes a userState.
            Me.WelmeviaSuppliersOpenJournalsAsync(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns immediately; the outcome arrives through WelmeviaSuppliersOpenJournalsCompleted.
        ''' </summary>
        Public Overloads Sub WelmeviaSuppliersOpenJournalsAsync(ByVal token As String, ByVal userState As Object)
            ' Lazily creates the completion delegate.
            If (Me.WelmeviaSuppliersOpenJournalsOperationCompleted Is Nothing) Then
                ' Binds the supplier callback so that later calls reuse it.
                Me.WelmeviaSuppliersOpenJournalsOperationCompleted = AddressOf Me.OnWelmeviaSuppliersOpenJournalsOperationCompleted
            End If
            ' The operation name string here must match the blocking method's name, just as it
            ' does for Invoke.
            Me.InvokeAsync("WelmeviaSuppliersOpenJournals", New Object() {token}, Me.WelmeviaSuppliersOpenJournalsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the supplier request ends, on the context captured when it started.
        ''' </summary>
        Private Sub OnWelmeviaSuppliersOpenJournalsOperationCompleted(ByVal arg As Object)
            ' With no handler attached, even a failure goes unreported.
            If (Not (Me.WelmeviaSuppliersOpenJournalsCompletedEvent) Is Nothing) Then
                ' Takes Results, Error, Cancelled and UserState from the generic completion.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Creates the supplier-specific args and raises the event synchronously.
                RaiseEvent WelmeviaSuppliersOpenJournalsCompleted(Me, New WelmeviaSuppliersOpenJournalsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Token-only operation that returns open customer entries as an XmlElement, which may be
        ''' Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaWelbenorService/WelmeviaCustomersOpenJournals", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WelmeviaCustomersOpenJournals(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
            ' Sends the token and waits for the customer open-entries response.
            Dim results() As Object = Me.Invoke("WelmeviaCustomersOpenJournals", New Object() {token})
            ' Returns the raw element or Nothing. No parsing of its content happens here.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' Starts the customer request without a userState.
        ''' </summary>
        Public Overloads Sub WelmeviaCustomersOpenJournalsAsync(ByVal token As String)
            ' Passes Nothing through to the full overload.
            Me.WelmeviaCustomersOpenJournalsAsync(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of WelmeviaCustomersOpenJournals.
        ''' </summary>
        Public Overloads Sub WelmeviaCustomersOpenJournalsAsync(ByVal token As String, ByVal userState As Object)
            ' Sets up the completion delegate on the first call only.
            If (Me.WelmeviaCustomersOpenJournalsOperationCompleted Is Nothing) Then
                ' Binds OnWelmeviaCustomersOpenJournalsOperationCompleted to the field.
                Me.WelmeviaCustomersOpenJournalsOperationCompleted = AddressOf Me.OnWelmeviaCustomersOpenJournalsOperationCompleted
            End If
            ' Queues the request; a failure shows up later in the args' Error, not here.
            Me.InvokeAsync("WelmeviaCustomersOpenJournals", New Object() {token}, Me.WelmeviaCustomersOpenJournalsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the customer open-entries request.
        ''' </summary>
        Private Sub OnWelmeviaCustomersOpenJournalsOperationCompleted(ByVal arg As Object)
            ' Drops the result silently when nothing is subscribed.
            If (Not (Me.WelmeviaCustomersOpenJournalsCompletedEvent) Is Nothing) Then
                ' Converts the posted object back to InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises WelmeviaCustomersOpenJournalsCompleted with the typed args.
                RaiseEvent WelmeviaCustomersOpenJournalsCompleted(Me, New WelmeviaCustomersOpenJournalsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The bank account id is optional on the wire and is controlled by its Specified flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaWelbenorService/WelmeviaBankOpenJournals", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WelmeviaBankOpenJournals(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, ByVal BankAccountId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal BankAccountIdSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
            ' BankAccountIdSpecified works the same way: if it is False, no account id goes on the
            ' wire, whatever value BankAccountId holds.
            Dim results() As Object = Me.Invoke("WelmeviaBankOpenJournals", New Object() {token, BankAccountId, BankAccountIdSpecified})
            ' The result is taken from index 0 of the response array.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' Keeps the Specified flag as a required argument, so callers decide whether the account
        ''' id is sent.
        ''' </summary>
        Public Overloads Sub WelmeviaBankOpenJournalsAsync(ByVal token As String, ByVal BankAccountId As Integer, ByVal BankAccountIdSpecified As Boolean)
            ' Forwards with a Nothing userState.
            Me.WelmeviaBankOpenJournalsAsync(token, BankAccountId, BankAccountIdSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' The array order (token, id, flag) must match the blocking method's parameters, as for
        ''' the typed document request.
        ''' </summary>
        Public Overloads Sub WelmeviaBankOpenJournalsAsync(ByVal token As String, ByVal BankAccountId As Integer, ByVal BankAccountIdSpecified As Boolean, ByVal userState As Object)
            ' Creates the delegate on first use.
            If (Me.WelmeviaBankOpenJournalsOperationCompleted Is Nothing) Then
                ' Binds the bank callback.
                Me.WelmeviaBankOpenJournalsOperationCompleted = AddressOf Me.OnWelmeviaBankOpenJournalsOperationCompleted
            End If
            ' If the flag is False, the id in the array is ignored by the serializer and nothing
            ' for it is sent.
            Me.InvokeAsync("WelmeviaBankOpenJournals", New Object() {token, BankAccountId, BankAccountIdSpecified}, Me.WelmeviaBankOpenJournalsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the WelmeviaBankOpenJournals request finishes.
        ''' </summary>
        Private Sub OnWelmeviaBankOpenJournalsOperationCompleted(ByVal arg As Object)
            ' No handler means no notification, including for errors.
            If (Not (Me.WelmeviaBankOpenJournalsCompletedEvent) Is Nothing) Then
                ' Recovers the generic completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the bank event with the typed args.
                RaiseEvent WelmeviaBankOpenJournalsCompleted(Me, New WelmeviaBankOpenJournalsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This has the same parameters and Specified rule as WelmeviaBankOpenJournals under a
        ''' different operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaWelbenorService/WelmeviaBankOpenJournals2", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WelmeviaBankOpenJournals2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, ByVal BankAccountId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal BankAccountIdSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
            ' Sends the same three values in the same order as WelmeviaBankOpenJournals, but under
            ' this operation name.
            Dim results() As Object = Me.Invoke("WelmeviaBankOpenJournals2", New Object() {token, BankAccountId, BankAccountIdSpecified})
            ' Returns the element or Nothing.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' Starts WelmeviaBankOpenJournals2 with no userState.
        ''' </summary>
        Public Overloads Sub WelmeviaBankOpenJournals2Async(ByVal token As String, ByVal BankAccountId As Integer, ByVal BankAccountIdSpecified As Boolean)
            ' Forwards to the four-argument overload.
            Me.WelmeviaBankOpenJournals2Async(token, BankAccountId, BankAccountIdSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of WelmeviaBankOpenJournals2.
        ''' </summary>
        Public Overloads Sub WelmeviaBankOpenJournals2Async(ByVal token As String, ByVal BankAccountId As Integer, ByVal BankAccountIdSpecified As Boolean, ByVal userState As Object)
            ' Creates the delegate on the first asynchronous call.
            If (Me.WelmeviaBankOpenJournals2OperationCompleted Is Nothing) Then
                ' Binds the second bank callback.
                Me.WelmeviaBankOpenJournals2OperationCompleted = AddressOf Me.OnWelmeviaBankOpenJournals2OperationCompleted
            End If
            ' The flag still travels in the array so that the serializer can honour it.
            Me.InvokeAsync("WelmeviaBankOpenJournals2", New Object() {token, BankAccountId, BankAccountIdSpecified}, Me.WelmeviaBankOpenJournals2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for WelmeviaBankOpenJournals2.
        ''' </summary>
        Private Sub OnWelmeviaBankOpenJournals2OperationCompleted(ByVal arg As Object)
            ' Skips the work when no handler is attached.
            If (Not (Me.WelmeviaBankOpenJournals2CompletedEvent) Is Nothing) Then
                ' Casts the posted state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises WelmeviaBankOpenJournals2Completed.
                RaiseEvent WelmeviaBankOpenJournals2Completed(Me, New WelmeviaBankOpenJournals2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The check account id is optional on the wire and is controlled by its Specified flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaWelbenorService/WelmeviaCheckOpenJournals", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WelmeviaCheckOpenJournals(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, ByVal CheckAccountId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal CheckAccountIdSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
            ' If CheckAccountIdSpecified is False, CheckAccountId is left out of the request
            ' entirely.
            Dim results() As Object = Me.Invoke("WelmeviaCheckOpenJournals", New Object() {token, CheckAccountId, CheckAccountIdSpecified})
            ' Returns the XmlElement at index 0, which may be Nothing.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' Starts the check-account request without a userState.
        ''' </summary>
        Public Overloads Sub WelmeviaCheckOpenJournalsAsync(ByVal token As String, ByVal CheckAccountId As Integer, ByVal CheckAccountIdSpecified As Boolean)
            ' Forwards to the full overload.
            Me.WelmeviaCheckOpenJournalsAsync(token, CheckAccountId, CheckAccountIdSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of WelmeviaCheckOpenJournals.
        ''' </summary>
        Public Overloads Sub WelmeviaCheckOpenJournalsAsync(ByVal token As String, ByVal CheckAccountId As Integer, ByVal CheckAccountIdSpecified As Boolean, ByVal userState As Object)
            ' Sets up the delegate once.
            If (Me.WelmeviaCheckOpenJournalsOperationCompleted Is Nothing) Then
                ' Binds the check-account callback.
                Me.WelmeviaCheckOpenJournalsOperationCompleted = AddressOf Me.OnWelmeviaCheckOpenJournalsOperationCompleted
            End If
            ' The array keeps the order of the blocking method's parameters, with the flag at
            ' index 2.
            Me.InvokeAsync("WelmeviaCheckOpenJournals", New Object() {token, CheckAccountId, CheckAccountIdSpecified}, Me.WelmeviaCheckOpenJournalsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the check-account request ends.
        ''' </summary>
        Private Sub OnWelmeviaCheckOpenJournalsOperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no handler is attached.
            If (Not (Me.WelmeviaCheckOpenJournalsCompletedEvent) Is Nothing) Then
                ' Recovers the generic completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises WelmeviaCheckOpenJournalsCompleted with the typed args.
                RaiseEvent WelmeviaCheckOpenJournalsCompleted(Me, New WelmeviaCheckOpenJournalsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Token-only report. The second variant below has an identical shape and differs only in
        ''' the operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaWelbenorService/WelmeviaCashBoxReport", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WelmeviaCashBoxReport(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
            ' Sends only the token and blocks for the report.
            Dim results() As Object = Me.Invoke("WelmeviaCashBoxReport", New Object() {token})
            ' The report comes back as a raw XmlElement or Nothing.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' Starts the report request without a userState.
        ''' </summary>
        Public Overloads Sub WelmeviaCashBoxReportAsync(ByVal token As String)
            ' Forwards with Nothing as userState.
            Me.WelmeviaCashBoxReportAsync(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of WelmeviaCashBoxReport.
        ''' </summary>
        Public Overloads Sub WelmeviaCashBoxReportAsync(ByVal token As String, ByVal userState As Object)
            ' Creates the delegate lazily.
            If (Me.WelmeviaCashBoxReportOperationCompleted Is Nothing) Then
                ' Binds the report callback.
                Me.WelmeviaCashBoxReportOperationCompleted = AddressOf Me.OnWelmeviaCashBoxReportOperationCompleted
            End If
            ' Queues the report request.
            Me.InvokeAsync("WelmeviaCashBoxReport", New Object() {token}, Me.WelmeviaCashBoxReportOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for WelmeviaCashBoxReport.
        ''' </summary>
        Private Sub OnWelmeviaCashBoxReportOperationCompleted(ByVal arg As Object)
            ' Nothing happens if no handler is attached.
            If (Not (Me.WelmeviaCashBoxReportCompletedEvent) Is Nothing) Then
                ' Casts the posted state to its concrete args type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the report event with typed args.
                RaiseEvent WelmeviaCashBoxReportCompleted(Me, New WelmeviaCashBoxReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Second report variant: it takes the token alone, and a nil response becomes Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaWelbenorService/WelmeviaCashBoxReport2", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WelmeviaCashBoxReport2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
            ' Only the operation name differs from WelmeviaCashBoxReport.
            Dim results() As Object = Me.Invoke("WelmeviaCashBoxReport2", New Object() {token})
            ' Returns the element at index 0.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' Starts WelmeviaCashBoxReport2 without a userState.
        ''' </summary>
        Public Overloads Sub WelmeviaCashBoxReport2Async(ByVal token As String)
            ' Forwards to the full overload.
            Me.WelmeviaCashBoxReport2Async(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of WelmeviaCashBoxReport2.
        ''' </summary>
        Public Overloads Sub WelmeviaCashBoxReport2Async(ByVal token As String, ByVal userState As Object)
            ' Creates the delegate on first use.
            If (Me.WelmeviaCashBoxReport2OperationCompleted Is Nothing) Then
                ' Binds the second report callback.
                Me.WelmeviaCashBoxReport2OperationCompleted = AddressOf Me.OnWelmeviaCashBoxReport2OperationCompleted
            End If
            ' Queues the request under the WelmeviaCashBoxReport2 operation name.
            Me.InvokeAsync("WelmeviaCashBoxReport2", New Object() {token}, Me.WelmeviaCashBoxReport2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for WelmeviaCashBoxReport2.
        ''' </summary>
        Private Sub OnWelmeviaCashBoxReport2OperationCompleted(ByVal arg As Object)
            ' Skips work without subscribers.
            If (Not (Me.WelmeviaCashBoxReport2CompletedEvent) Is Nothing) Then
                ' Recovers the generic completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises WelmeviaCashBoxReport2Completed.
                RaiseEvent WelmeviaCashBoxReport2Completed(Me, New WelmeviaCashBoxReport2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Token-only deposit report. Its second variant likewise differs only in the operation
        ''' name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaWelbenorService/WelmeviaDepositCashBoxReport", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WelmeviaDepositCashBoxReport(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
            ' Sends the token and blocks for the deposit report.
            Dim results() As Object = Me.Invoke("WelmeviaDepositCashBoxReport", New Object() {token})
            ' Returns the element or Nothing.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' Starts the deposit report without a userState.
        ''' </summary>
        Public Overloads Sub WelmeviaDepositCashBoxReportAsync(ByVal token As String)
            ' Forwards with a Nothing userState.
            Me.WelmeviaDepositCashBoxReportAsync(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of WelmeviaDepositCashBoxReport.
        ''' </summary>
        Public Overloads Sub WelmeviaDepositCashBoxReportAsync(ByVal token As String, ByVal userState As Object)
            ' Creates the delegate once.
            If (Me.WelmeviaDepositCashBoxReportOperationCompleted Is Nothing) Then
                ' Binds the deposit report callback.
                Me.WelmeviaDepositCashBoxReportOperationCompleted = AddressOf Me.OnWelmeviaDepositCashBoxReportOperationCompleted
            End If
            ' Queues the deposit report request.
            Me.InvokeAsync("WelmeviaDepositCashBoxReport", New Object() {token}, Me.WelmeviaDepositCashBoxReportOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for WelmeviaDepositCashBoxReport.
        ''' </summary>
        Private Sub OnWelmeviaDepositCashBoxReportOperationCompleted(ByVal arg As Object)
            ' Drops the outcome if no handler is attached.
            If (Not (Me.WelmeviaDepositCashBoxReportCompletedEvent) Is Nothing) Then
                ' Casts the posted state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises WelmeviaDepositCashBoxReportCompleted.
                RaiseEvent WelmeviaDepositCashBoxReportCompleted(Me, New WelmeviaDepositCashBoxReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Second deposit report variant with the same token-only request and XmlElement result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaWelbenorService/WelmeviaDepositCashBoxReport2", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WelmeviaDepositCashBoxReport2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
            ' Sends the token under the WelmeviaDepositCashBoxReport2 operation name.
            Dim results() As Object = Me.Invoke("WelmeviaDepositCashBoxReport2", New Object() {token})
            ' Returns index 0 of the response.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' Starts the second deposit report without a userState.
        ''' </summary>
        Public Overloads Sub WelmeviaDepositCashBoxReport2Async(ByVal token As String)
            ' Forwards to the full overload.
            Me.WelmeviaDepositCashBoxReport2Async(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of WelmeviaDepositCashBoxReport2.
        ''' </summary>
        Public Overloads Sub WelmeviaDepositCashBoxReport2Async(ByVal token As String, ByVal userState As Object)
            ' Creates the delegate on first use.
            If (Me.WelmeviaDepositCashBoxReport2OperationCompleted Is Nothing) Then
                ' Binds the callback for the second deposit report.
                Me.WelmeviaDepositCashBoxReport2OperationCompleted = AddressOf Me.OnWelmeviaDepositCashBoxReport2OperationCompleted
            End If
            ' Queues the request; the result arrives through
            ' WelmeviaDepositCashBoxReport2Completed.
            Me.InvokeAsync("WelmeviaDepositCashBoxReport2", New Object() {token}, Me.WelmeviaDepositCashBoxReport2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for WelmeviaDepositCashBoxReport2.
        ''' </summary>
        Private Sub OnWelmeviaDepositCashBoxReport2OperationCompleted(ByVal arg As Object)
            ' Without subscribers the result is discarded.
            If (Not (Me.WelmeviaDepositCashBoxReport2CompletedEvent) Is Nothing) Then
                ' Recovers the generic completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the last of this client's completion events.
                RaiseEvent WelmeviaDepositCashBoxReport2Completed(Me, New WelmeviaDepositCashBoxReport2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This cancels the pending call that was started with this userState. Its handler then
        ''' sees Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' The base class finds the pending call by the userState object passed here, so the
            ' caller must hand back the same instance it used to start the call.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Despite its name, this tests for a localhost URL on a high port. It never looks at a
        ''' file path.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A value of Nothing or the String.Empty instance returns False before any parsing is
            ' tried.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' An empty or missing URL counts as non-local, so the constructor then treats
                ' credentials as explicitly set.
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw UriFormatException. That
            ' exception then surfaces from the constructor or from the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold. The host match ignores case and the port must be 1024 or
            ' higher. For example, localhost on port 8080 passes, localhost on port 80 fails, and
            ' a remote host on 8080 fails.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Only this branch reports a local endpoint.
                Return true
            End If
            ' Every other parsed URL, including localhost on a port below 1024, is treated as
            ' non-local.
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0")>  _
    Public Delegate Sub SayHelloWelmeviaWelbenorCompletedEventHandler(ByVal sender As Object, ByVal e As SayHelloWelmeviaWelbenorCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SayHelloWelmeviaWelbenorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the response array from the finished call. It is Nothing when the call failed or
        ''' was cancelled.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly creates these args. The three base values set
        ''' Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base stores the exception, the cancelled flag and the userState that
            ' RaiseExceptionIfNecessary and handlers read.
            MyBase.New(exception, cancelled, userState)
            ' The array is stored as given, with no copy or check.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws a TargetInvocationException wrapping Error if the call failed, or an
                ' InvalidOperationException if it was cancelled. Check Error and Cancelled first
                ' to avoid this.
                Me.RaiseExceptionIfNecessary
                ' On success the greeting is at index 0. A nil response gives Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0")>  _
    Public Delegate Sub WelmeviaCustomerDocumentsCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaCustomerDocumentsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WelmeviaCustomerDocumentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array for WelmeviaCustomerDocuments. It is read only through Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built only by the client's completion callback.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passes the failure, cancellation and userState to the base.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference for Result to read later.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Guards Result so that a failed or cancelled call throws instead of returning
                ' stale data.
                Me.RaiseExceptionIfNecessary
                ' Index 0 holds the XmlElement, which may be Nothing.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0")>  _
    Public Delegate Sub WelmeviaCustomerDocuments2CompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaCustomerDocuments2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WelmeviaCustomerDocuments2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array for WelmeviaCustomerDocuments2.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only this assembly creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the base completion state.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the results for Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Returns the XmlElement at index 0, which may be Nothing.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0")>  _
    Public Delegate Sub WelmeviaCustomerDocumentsByTypeCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaCustomerDocumentsByTypeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WelmeviaCustomerDocumentsByTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array for the typed document query.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Constructed by OnWelmeviaCustomerDocumentsByTypeOperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores Error, Cancelled and UserState in the base.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the results array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Rethrows a stored failure or reports a cancellation before any data is read.
                Me.RaiseExceptionIfNecessary
                ' Returns the XmlElement at index 0.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0")>  _
    Public Delegate Sub WelmeviaSuppliersOpenJournalsCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaSuppliersOpenJournalsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WelmeviaSuppliersOpenJournalsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array for the supplier request.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only the supplier completion callback builds these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Base completion state.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array for Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws when the call did not succeed.
                Me.RaiseExceptionIfNecessary
                ' Returns the element or Nothing.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0")>  _
    Public Delegate Sub WelmeviaCustomersOpenJournalsCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaCustomersOpenJournalsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WelmeviaCustomersOpenJournalsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array for the customer open-entries request.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built by the customer completion callback.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the base completion state.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Returns the element at index 0.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0")>  _
    Public Delegate Sub WelmeviaBankOpenJournalsCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaBankOpenJournalsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WelmeviaBankOpenJournalsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array for WelmeviaBankOpenJournals.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built by the bank completion callback.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the base completion state.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Guards against reading after a failure or cancellation.
                Me.RaiseExceptionIfNecessary
                ' Returns the element at index 0, which may be Nothing.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0")>  _
    Public Delegate Sub WelmeviaBankOpenJournals2CompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaBankOpenJournals2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WelmeviaBankOpenJournals2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array for WelmeviaBankOpenJournals2.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built by the second bank callback.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the base completion state.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws for an unsuccessful call.
                Me.RaiseExceptionIfNecessary
                ' Returns the element at index 0.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0")>  _
    Public Delegate Sub WelmeviaCheckOpenJournalsCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaCheckOpenJournalsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WelmeviaCheckOpenJournalsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array for WelmeviaCheckOpenJournals.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built by the check-account callback.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the base completion state.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Returns the element or Nothing.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0")>  _
    Public Delegate Sub WelmeviaCashBoxReportCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaCashBoxReportCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WelmeviaCashBoxReportCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array for WelmeviaCashBoxReport.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built by the report callback.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the base completion state.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws for an unsuccessful call.
                Me.RaiseExceptionIfNecessary
                ' Returns the report element at index 0.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0")>  _
    Public Delegate Sub WelmeviaCashBoxReport2CompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaCashBoxReport2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WelmeviaCashBoxReport2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array for WelmeviaCashBoxReport2.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built by the second report callback.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the base completion state.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Returns the element or Nothing.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0")>  _
    Public Delegate Sub WelmeviaDepositCashBoxReportCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaDepositCashBoxReportCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WelmeviaDepositCashBoxReportCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array for WelmeviaDepositCashBoxReport.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built by the deposit report callback.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the base completion state.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws for an unsuccessful call.
                Me.RaiseExceptionIfNecessary
                ' Returns the deposit report element at index 0.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0")>  _
    Public Delegate Sub WelmeviaDepositCashBoxReport2CompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaDepositCashBoxReport2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2053.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WelmeviaDepositCashBoxReport2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array for WelmeviaDepositCashBoxReport2.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built by the second deposit report callback.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Stores the base completion state.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws for a failed or cancelled call before any result is read.
                Me.RaiseExceptionIfNecessary
                ' Returns the element at index 0, which may be Nothing.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
End Namespace
