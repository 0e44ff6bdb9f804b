' Wraps a remote SOAP messaging service as a client object that sends text messages, schedules and
' manages timed sends, and queries delivery status, received messages, unread counts and account
' credit. Each remote operation is exposed three ways: a blocking function that calls Invoke and
' casts the first result, a pair of Async overloads that start InvokeAsync with a cached
' completion callback, and a private handler that turns the completion data into a typed event.
' The shadowed Url and UseDefaultCredentials properties share the
' useDefaultCredentialsSetExplicitly flag. Together they decide whether default credentials stay
' on when the endpoint moves off a local high port.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' The binding attribute names the SOAP binding every operation below belongs to, and
''' DebuggerStepThrough makes the debugger step over these members rather than into them.
''' DesignerCategory "code" keeps the class from opening in a visual designer.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="smsWebServiceSoap", [Namespace]:="http://tempuri.org/")>  _
Public Class smsWebService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' One SendOrPostCallback per remote operation, each created the first time its Async overload
    ''' runs and reused afterwards. InvokeAsync calls it when the reply, fault or cancellation
    ''' arrives, and it points at the matching private On...OperationCompleted handler.
    ''' </summary>
    Private sendSMSEnqueeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private sendSingleSMSOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getMessageStatusOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getMessageStatusesOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The receive-query callbacks follow the same lazy pattern as the send ones; a field stays
    ''' Nothing until its operation is first started asynchronously.
    ''' </summary>
    Private getReciveSMSWithNumberOnDateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getAllReciveSMSWithNumberOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getAllReciveSMSOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getAllReciveSMSOnDateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getReciveSMSOnReciveIDOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getLastReciveSMSOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getLastReciveSMSWithNumberOperationCompleted As System.Threading.SendOrPostCallback
    
    Private setSendSMSOnDateTimeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private changeActiveOfSendSMSOnDateTimeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getResultOfSendSMSOnDateTimeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private removeSendSMSOnDateTimeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private getCreditOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetTotalUnreadSMSOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetTotalUnreadSMSWithNumberOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetUnreadSMSOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetUnreadSMSWithNumberOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Records whether the caller chose the credential mode. It is False only when the constructor
    ''' turned default credentials on for a local endpoint by itself. While it is False, moving Url
    ''' to a non-local address turns default credentials back off; once any caller sets
    ''' UseDefaultCredentials, the Url setter leaves the credential mode alone.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    ''' <summary>
    ''' Reads the endpoint address from application settings and picks the initial credential mode
    ''' from it. New Uri inside IsLocalFileSystemWebService throws for a malformed or relative
    ''' settings value, so such a value makes construction fail.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' Assignment goes through the shadowed Url setter below, not straight to the base, so the
        ' credential reset rule applies even here.
        Me.Url = Global.SMSWebService.com.telberen.services.My.MySettings.Default.SMSWebService_com_telberen_services_smsWebService
        ' A localhost address on a port of 1024 or higher, such as a local development host, gets
        ' the process's default credentials automatically.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' This assignment runs through the shadowed UseDefaultCredentials setter, which marks
            ' the flag True. The next line must come after it to mark the choice as automatic
            ' again; swapping the two lines would leave the flag True and stop the Url setter from
            ' ever undoing this default.
            Me.UseDefaultCredentials = true
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' For any other endpoint the credential mode counts as caller-owned from the start, so
            ' later Url changes never touch it.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows the base Url so that moving from a local endpoint to a remote one can undo the
    ''' automatic credential choice made in the constructor. The getter simply returns the base
    ''' value.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' All three conditions must hold: the current address is local, the credential mode
            ' was chosen automatically, and the new address is not local. Example: the constructor
            ' loads a localhost address on port 8080 and turns credentials on with the flag False.
            ' Setting Url to a remote host on port 443 then switches credentials off. If the new
            ' address were another localhost address on port 5000, credentials would stay on.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes MyBase directly so the flag stays False; going through the shadowed
                ' property would mark the mode as explicitly chosen.
                MyBase.UseDefaultCredentials = false
            End If
            ' Stored after the check, because the check compares the old address held in
            ' MyBase.Url against the incoming value.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base property so every external assignment, True or False, is recorded as an
    ''' explicit choice that the Url setter must respect.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' Once True, the flag is never set False again except by the constructor, so an
            ' explicit choice persists for the life of the object.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    ''' <summary>
    ''' One completion event per remote operation, raised by the matching On...OperationCompleted
    ''' handler after an Async call finishes. Handlers receive the typed args built from the call's
    ''' results, error, cancellation state and userState. When no handler is attached, the
    ''' completion is dropped silently.
    ''' </summary>
    Public Event sendSMSEnqueeCompleted As sendSMSEnqueeCompletedEventHandler
    
    Public Event sendSingleSMSCompleted As sendSingleSMSCompletedEventHandler
    
    Public Event getMessageStatusCompleted As getMessageStatusCompletedEventHandler
    
    Public Event getMessageStatusesCompleted As getMessageStatusesCompletedEventHandler
    
    Public Event getReciveSMSWithNumberOnDateCompleted As getReciveSMSWithNumberOnDateCompletedEventHandler
    
    Public Event getAllReciveSMSWithNumberCompleted As getAllReciveSMSWithNumberCompletedEventHandler
    
    Public Event getAllReciveSMSCompleted As getAllReciveSMSCompletedEventHandler
    
    Public Event getAllReciveSMSOnDateCompleted As getAllReciveSMSOnDateCompletedEventHandler
    
    Public Event getReciveSMSOnReciveIDCompleted As getReciveSMSOnReciveIDCompletedEventHandler
    
    Public Event getLastReciveSMSCompleted As getLastReciveSMSCompletedEventHandler
    
    Public Event getLastReciveSMSWithNumberCompleted As getLastReciveSMSWithNumberCompletedEventHandler
    
    Public Event setSendSMSOnDateTimeCompleted As setSendSMSOnDateTimeCompletedEventHandler
    
    Public Event changeActiveOfSendSMSOnDateTimeCompleted As changeActiveOfSendSMSOnDateTimeCompletedEventHandler
    
    Public Event getResultOfSendSMSOnDateTimeCompleted As getResultOfSendSMSOnDateTimeCompletedEventHandler
    
    Public Event removeSendSMSOnDateTimeCompleted As removeSendSMSOnDateTimeCompletedEventHandler
    
    Public Event getCreditCompleted As getCreditCompletedEventHandler
    
    Public Event GetTotalUnreadSMSCompleted As GetTotalUnreadSMSCompletedEventHandler
    
    Public Event GetTotalUnreadSMSWithNumberCompleted As GetTotalUnreadSMSWithNumberCompletedEventHandler
    
    Public Event GetUnreadSMSCompleted As GetUnreadSMSCompletedEventHandler
    
    Public Event GetUnreadSMSWithNumberCompleted As GetUnreadSMSWithNumberCompletedEventHandler
    
    ''' <summary>
    ''' Document/literal wrapped style: the request is one element named after the operation, with
    ''' the parameters as child elements in the order of this signature, and the reply wraps one
    ''' return element. The first string is the SOAPAction value sent with the request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/sendSMSEnquee", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function sendSMSEnquee(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal messageBodies() As String, ByVal recipientNumbers() As String, ByVal senderNumbers() As String, ByVal encodings() As Integer, ByVal udhs() As String, ByVal messageClasses() As Integer, ByVal priorities() As Integer) As Long()
        ' Invoke finds this method's metadata by the name string and serializes the Object array
        ' by position against the parameters. Both the name and the argument order must therefore
        ' match the signature exactly. The parallel arrays are sent as separate elements; any
        ' pairing between them by index is decided by the service. The call blocks until the reply
        ' arrives, and a SOAP fault surfaces as an exception here.
        Dim results() As Object = Me.Invoke("sendSMSEnquee", New Object() {username, password, domain, messageBodies, recipientNumbers, senderNumbers, encodings, udhs, messageClasses, priorities})
        ' The wrapped reply holds a single return value at index 0. A reply deserialized to
        ' Nothing yields a Nothing array rather than an empty one, so callers should check before
        ' reading its length.
        Return CType(results(0),Long())
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState. A caller using it cannot tell
    ''' overlapping calls apart in the completed event or target one of them with CancelAsync.
    ''' </summary>
    Public Overloads Sub sendSMSEnqueeAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal messageBodies() As String, ByVal recipientNumbers() As String, ByVal senderNumbers() As String, ByVal encodings() As Integer, ByVal udhs() As String, ByVal messageClasses() As Integer, ByVal priorities() As Integer)
        Me.sendSMSEnqueeAsync(username, password, domain, messageBodies, recipientNumbers, senderNumbers, encodings, udhs, messageClasses, priorities, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the request without blocking. The result arrives only through the
    ''' sendSMSEnqueeCompleted event, never as a return value.
    ''' </summary>
    Public Overloads Sub sendSMSEnqueeAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal messageBodies() As String, ByVal recipientNumbers() As String, ByVal senderNumbers() As String, ByVal encodings() As Integer, ByVal udhs() As String, ByVal messageClasses() As Integer, ByVal priorities() As Integer, ByVal userState As Object)
        ' Creates the delegate on first use and keeps it, so repeated calls reuse one callback
        ' instead of allocating a new one each time.
        If (Me.sendSMSEnqueeOperationCompleted Is Nothing) Then
            Me.sendSMSEnqueeOperationCompleted = AddressOf Me.OnsendSMSEnqueeOperationCompleted
        End If
        ' Uses the same operation name as the blocking version, so the request is built from the
        ' blocking method's SOAP attribute and signature. Renaming or reordering that method
        ' changes what the Async call sends. userState travels with the request and comes back
        ' unchanged in the event args.
        Me.InvokeAsync("sendSMSEnquee", New Object() {username, password, domain, messageBodies, recipientNumbers, senderNumbers, encodings, udhs, messageClasses, priorities}, Me.sendSMSEnqueeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when InvokeAsync completes. It is posted through the synchronization context captured
    ''' when the call started, so in a UI application it runs on that UI thread.
    ''' </summary>
    Private Sub OnsendSMSEnqueeOperationCompleted(ByVal arg As Object)
        ' sendSMSEnqueeCompletedEvent is the hidden delegate field Visual Basic creates for the
        ' event; it is Nothing when no handler is attached, and the completion is then discarded.
        If (Not (Me.sendSMSEnqueeCompletedEvent) Is Nothing) Then
            ' InvokeAsync always hands its callback an InvokeCompletedEventArgs, which carries the
            ' raw result array, any exception, the cancelled flag and the caller's userState.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The four pieces are passed on unchanged. On a fault or cancellation, Results may not
            ' hold a usable value, so handlers should check Error and Cancelled first.
            RaiseEvent sendSMSEnqueeCompleted(Me, New sendSMSEnqueeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends one message body from one sender number to one recipient number. The reply is still an
    ''' array of Long, the same shape as the batch send returns.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/sendSingleSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function sendSingleSMS(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal messageBody As String, ByVal recipientNumber As String, ByVal senderNumber As String) As Long()
        ' Six arguments in signature order; the message body is sent as a plain string with no
        ' encoding, header or priority settings, unlike the batch operation.
        Dim results() As Object = Me.Invoke("sendSingleSMS", New Object() {username, password, domain, messageBody, recipientNumber, senderNumber})
        ' Cast to Long(); a reply whose payload does not deserialize to that array type raises
        ' InvalidCastException here.
        Return CType(results(0),Long())
    End Function
    
    Public Overloads Sub sendSingleSMSAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal messageBody As String, ByVal recipientNumber As String, ByVal senderNumber As String)
        Me.sendSingleSMSAsync(username, password, domain, messageBody, recipientNumber, senderNumber, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy-callback pattern as the batch send; the result is delivered only through
    ''' sendSingleSMSCompleted.
    ''' </summary>
    Public Overloads Sub sendSingleSMSAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal messageBody As String, ByVal recipientNumber As String, ByVal senderNumber As String, ByVal userState As Object)
        If (Me.sendSingleSMSOperationCompleted Is Nothing) Then
            Me.sendSingleSMSOperationCompleted = AddressOf Me.OnsendSingleSMSOperationCompleted
        End If
        Me.InvokeAsync("sendSingleSMS", New Object() {username, password, domain, messageBody, recipientNumber, senderNumber}, Me.sendSingleSMSOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises sendSingleSMSCompleted with the wrapped completion data, or does nothing when no
    ''' handler is attached.
    ''' </summary>
    Private Sub OnsendSingleSMSOperationCompleted(ByVal arg As Object)
        If (Not (Me.sendSingleSMSCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent sendSingleSMSCompleted(Me, New sendSingleSMSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up the status of one message by its Long identifier and returns it as an Integer code.
    ''' Its meaning is defined by the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getMessageStatus", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function getMessageStatus(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal messageId As Long) As Integer
        ' The Long messageId is boxed into the Object array, and the serializer writes it as a
        ' long element.
        Dim results() As Object = Me.Invoke("getMessageStatus", New Object() {username, password, domain, messageId})
        ' CType on a boxed Integer unboxes it. A reply with no value converts Nothing to 0 under
        ' Visual Basic conversion rules, so 0 can mean either an empty reply or a real status code
        ' of 0.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub getMessageStatusAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal messageId As Long)
        Me.getMessageStatusAsync(username, password, domain, messageId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Completion is reported through getMessageStatusCompleted, with userState echoed back for
    ''' matching the request.
    ''' </summary>
    Public Overloads Sub getMessageStatusAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal messageId As Long, ByVal userState As Object)
        If (Me.getMessageStatusOperationCompleted Is Nothing) Then
            Me.getMessageStatusOperationCompleted = AddressOf Me.OngetMessageStatusOperationCompleted
        End If
        Me.InvokeAsync("getMessageStatus", New Object() {username, password, domain, messageId}, Me.getMessageStatusOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Same handler shape as the others: it checks for subscribers, casts the completion args and
    ''' raises the typed event.
    ''' </summary>
    Private Sub OngetMessageStatusOperationCompleted(ByVal arg As Object)
        If (Not (Me.getMessageStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getMessageStatusCompleted(Me, New getMessageStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Batch form of the status lookup. It takes an array of identifiers and returns an array of
    ''' Integer codes; any correspondence by index between the two is up to the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getMessageStatuses", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function getMessageStatuses(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal messageId() As Long) As Integer()
        ' The whole messageId array is one argument, serialized as a single array element.
        Dim results() As Object = Me.Invoke("getMessageStatuses", New Object() {username, password, domain, messageId})
        Return CType(results(0),Integer())
    End Function
    
    Public Overloads Sub getMessageStatusesAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal messageId() As Long)
        Me.getMessageStatusesAsync(username, password, domain, messageId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the batch status lookup; the result array arrives through
    ''' getMessageStatusesCompleted.
    ''' </summary>
    Public Overloads Sub getMessageStatusesAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal messageId() As Long, ByVal userState As Object)
        If (Me.getMessageStatusesOperationCompleted Is Nothing) Then
            Me.getMessageStatusesOperationCompleted = AddressOf Me.OngetMessageStatusesOperationCompleted
        End If
        Me.InvokeAsync("getMessageStatuses", New Object() {username, password, domain, messageId}, Me.getMessageStatusesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Forwards batch status completion data to subscribers of getMessageStatusesCompleted.
    ''' </summary>
    Private Sub OngetMessageStatusesOperationCompleted(ByVal arg As Object)
        If (Not (Me.getMessageStatusesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getMessageStatusesCompleted(Me, New getMessageStatusesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Fetches received messages for one number within a date and time window. All four bounds are
    ''' plain strings passed through unparsed, so their format must be whatever the service expects.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getReciveSMSWithNumberOnDate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function getReciveSMSWithNumberOnDate(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal number As String, ByVal startDate As String, ByVal startTime As String, ByVal endDate As String, ByVal endTime As String) As reciveInfo()
        ' Eight arguments in signature order; swapping startTime and endDate, both strings, would
        ' compile and still send a wrong query.
        Dim results() As Object = Me.Invoke("getReciveSMSWithNumberOnDate", New Object() {username, password, domain, number, startDate, startTime, endDate, endTime})
        ' Cast to an array of reciveInfo, the record type this client uses for received messages.
        Return CType(results(0),reciveInfo())
    End Function
    
    Public Overloads Sub getReciveSMSWithNumberOnDateAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal number As String, ByVal startDate As String, ByVal startTime As String, ByVal endDate As String, ByVal endTime As String)
        Me.getReciveSMSWithNumberOnDateAsync(username, password, domain, number, startDate, startTime, endDate, endTime, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of the dated per-number query; results arrive through
    ''' getReciveSMSWithNumberOnDateCompleted.
    ''' </summary>
    Public Overloads Sub getReciveSMSWithNumberOnDateAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal number As String, ByVal startDate As String, ByVal startTime As String, ByVal endDate As String, ByVal endTime As String, ByVal userState As Object)
        If (Me.getReciveSMSWithNumberOnDateOperationCompleted Is Nothing) Then
            Me.getReciveSMSWithNumberOnDateOperationCompleted = AddressOf Me.OngetReciveSMSWithNumberOnDateOperationCompleted
        End If
        Me.InvokeAsync("getReciveSMSWithNumberOnDate", New Object() {username, password, domain, number, startDate, startTime, endDate, endTime}, Me.getReciveSMSWithNumberOnDateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the dated per-number query event when a handler is attached.
    ''' </summary>
    Private Sub OngetReciveSMSWithNumberOnDateOperationCompleted(ByVal arg As Object)
        If (Not (Me.getReciveSMSWithNumberOnDateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getReciveSMSWithNumberOnDateCompleted(Me, New getReciveSMSWithNumberOnDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same per-number receive query without a date window, returning the service's full list for
    ''' that number.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getAllReciveSMSWithNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function getAllReciveSMSWithNumber(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal number As String) As reciveInfo()
        Dim results() As Object = Me.Invoke("getAllReciveSMSWithNumber", New Object() {username, password, domain, number})
        Return CType(results(0),reciveInfo())
    End Function
    
    Public Overloads Sub getAllReciveSMSWithNumberAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal number As String)
        Me.getAllReciveSMSWithNumberAsync(username, password, domain, number, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the undated per-number query; completion is reported through
    ''' getAllReciveSMSWithNumberCompleted.
    ''' </summary>
    Public Overloads Sub getAllReciveSMSWithNumberAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal number As String, ByVal userState As Object)
        If (Me.getAllReciveSMSWithNumberOperationCompleted Is Nothing) Then
            Me.getAllReciveSMSWithNumberOperationCompleted = AddressOf Me.OngetAllReciveSMSWithNumberOperationCompleted
        End If
        Me.InvokeAsync("getAllReciveSMSWithNumber", New Object() {username, password, domain, number}, Me.getAllReciveSMSWithNumberOperationCompleted, userState)
    End Sub
    
    Private Sub OngetAllReciveSMSWithNumberOperationCompleted(ByVal arg As Object)
        If (Not (Me.getAllReciveSMSWithNumberCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getAllReciveSMSWithNumberCompleted(Me, New getAllReciveSMSWithNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Receive query that takes only the three account arguments shared by every operation here and
    ''' returns the account's received messages as an array.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getAllReciveSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function getAllReciveSMS(ByVal username As String, ByVal password As String, ByVal domain As String) As reciveInfo()
        ' Only username, password and domain are sent; every other operation in this class also
        ' starts with these three, in this order.
        Dim results() As Object = Me.Invoke("getAllReciveSMS", New Object() {username, password, domain})
        Return CType(results(0),reciveInfo())
    End Function
    
    Public Overloads Sub getAllReciveSMSAsync(ByVal username As String, ByVal password As String, ByVal domain As String)
        Me.getAllReciveSMSAsync(username, password, domain, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the account-wide receive query; the result arrives through getAllReciveSMSCompleted.
    ''' </summary>
    Public Overloads Sub getAllReciveSMSAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal userState As Object)
        If (Me.getAllReciveSMSOperationCompleted Is Nothing) Then
            Me.getAllReciveSMSOperationCompleted = AddressOf Me.OngetAllReciveSMSOperationCompleted
        End If
        Me.InvokeAsync("getAllReciveSMS", New Object() {username, password, domain}, Me.getAllReciveSMSOperationCompleted, userState)
    End Sub
    
    Private Sub OngetAllReciveSMSOperationCompleted(ByVal arg As Object)
        If (Not (Me.getAllReciveSMSCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getAllReciveSMSCompleted(Me, New getAllReciveSMSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Account-wide receive query limited by a date and time window, with the same unparsed string
    ''' bounds as the per-number dated query.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getAllReciveSMSOnDate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function getAllReciveSMSOnDate(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal startDate As String, ByVal startTime As String, ByVal endDate As String, ByVal endTime As String) As reciveInfo()
        Dim results() As Object = Me.Invoke("getAllReciveSMSOnDate", New Object() {username, password, domain, startDate, startTime, endDate, endTime})
        Return CType(results(0),reciveInfo())
    End Function
    
    Public Overloads Sub getAllReciveSMSOnDateAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal startDate As String, ByVal startTime As String, ByVal endDate As String, ByVal endTime As String)
        Me.getAllReciveSMSOnDateAsync(username, password, domain, startDate, startTime, endDate, endTime, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of the account-wide dated query; completion arrives through
    ''' getAllReciveSMSOnDateCompleted.
    ''' </summary>
    Public Overloads Sub getAllReciveSMSOnDateAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal startDate As String, ByVal startTime As String, ByVal endDate As String, ByVal endTime As String, ByVal userState As Object)
        If (Me.getAllReciveSMSOnDateOperationCompleted Is Nothing) Then
            Me.getAllReciveSMSOnDateOperationCompleted = AddressOf Me.OngetAllReciveSMSOnDateOperationCompleted
        End If
        Me.InvokeAsync("getAllReciveSMSOnDate", New Object() {username, password, domain, startDate, startTime, endDate, endTime}, Me.getAllReciveSMSOnDateOperationCompleted, userState)
    End Sub
    
    Private Sub OngetAllReciveSMSOnDateOperationCompleted(ByVal arg As Object)
        If (Not (Me.getAllReciveSMSOnDateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getAllReciveSMSOnDateCompleted(Me, New getAllReciveSMSOnDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Retrieves received messages by a Long receive identifier. The return type is still an array,
    ''' so callers must handle zero, one or several entries.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getReciveSMSOnReciveID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function getReciveSMSOnReciveID(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal reciveID As Long) As reciveInfo()
        Dim results() As Object = Me.Invoke("getReciveSMSOnReciveID", New Object() {username, password, domain, reciveID})
        Return CType(results(0),reciveInfo())
    End Function
    
    Public Overloads Sub getReciveSMSOnReciveIDAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal reciveID As Long)
        Me.getReciveSMSOnReciveIDAsync(username, password, domain, reciveID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the lookup by receive identifier; completion arrives through
    ''' getReciveSMSOnReciveIDCompleted.
    ''' </summary>
    Public Overloads Sub getReciveSMSOnReciveIDAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal reciveID As Long, ByVal userState As Object)
        If (Me.getReciveSMSOnReciveIDOperationCompleted Is Nothing) Then
            Me.getReciveSMSOnReciveIDOperationCompleted = AddressOf Me.OngetReciveSMSOnReciveIDOperationCompleted
        End If
        Me.InvokeAsync("getReciveSMSOnReciveID", New Object() {username, password, domain, reciveID}, Me.getReciveSMSOnReciveIDOperationCompleted, userState)
    End Sub
    
    Private Sub OngetReciveSMSOnReciveIDOperationCompleted(ByVal arg As Object)
        If (Not (Me.getReciveSMSOnReciveIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getReciveSMSOnReciveIDCompleted(Me, New getReciveSMSOnReciveIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Requests the most recent received messages, with numberOfRecive giving how many to ask for;
    ''' how the service treats zero or negative values is not checked here.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getLastReciveSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function getLastReciveSMS(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal numberOfRecive As Integer) As reciveInfo()
        Dim results() As Object = Me.Invoke("getLastReciveSMS", New Object() {username, password, domain, numberOfRecive})
        Return CType(results(0),reciveInfo())
    End Function
    
    Public Overloads Sub getLastReciveSMSAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal numberOfRecive As Integer)
        Me.getLastReciveSMSAsync(username, password, domain, numberOfRecive, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the latest-messages query; completion arrives through getLastReciveSMSCompleted.
    ''' </summary>
    Public Overloads Sub getLastReciveSMSAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal numberOfRecive As Integer, ByVal userState As Object)
        If (Me.getLastReciveSMSOperationCompleted Is Nothing) Then
            Me.getLastReciveSMSOperationCompleted = AddressOf Me.OngetLastReciveSMSOperationCompleted
        End If
        Me.InvokeAsync("getLastReciveSMS", New Object() {username, password, domain, numberOfRecive}, Me.getLastReciveSMSOperationCompleted, userState)
    End Sub
    
    Private Sub OngetLastReciveSMSOperationCompleted(ByVal arg As Object)
        If (Not (Me.getLastReciveSMSCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getLastReciveSMSCompleted(Me, New getLastReciveSMSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Per-number variant of the latest-messages query; the number comes before the count in the
    ''' request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getLastReciveSMSWithNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function getLastReciveSMSWithNumber(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal number As String, ByVal numberOfRecive As Integer) As reciveInfo()
        Dim results() As Object = Me.Invoke("getLastReciveSMSWithNumber", New Object() {username, password, domain, number, numberOfRecive})
        Return CType(results(0),reciveInfo())
    End Function
    
    Public Overloads Sub getLastReciveSMSWithNumberAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal number As String, ByVal numberOfRecive As Integer)
        Me.getLastReciveSMSWithNumberAsync(username, password, domain, number, numberOfRecive, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of the per-number latest query; results arrive through
    ''' getLastReciveSMSWithNumberCompleted.
    ''' </summary>
    Public Overloads Sub getLastReciveSMSWithNumberAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal number As String, ByVal numberOfRecive As Integer, ByVal userState As Object)
        If (Me.getLastReciveSMSWithNumberOperationCompleted Is Nothing) Then
            Me.getLastReciveSMSWithNumberOperationCompleted = AddressOf Me.OngetLastReciveSMSWithNumberOperationCompleted
        End If
        Me.InvokeAsync("getLastReciveSMSWithNumber", New Object() {username, password, domain, number, numberOfRecive}, Me.getLastReciveSMSWithNumberOperationCompleted, userState)
    End Sub
    
    Private Sub OngetLastReciveSMSWithNumberOperationCompleted(ByVal arg As Object)
        If (Not (Me.getLastReciveSMSWithNumberCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getLastReciveSMSWithNumberCompleted(Me, New getLastReciveSMSWithNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Schedules a send for a given date and time to several recipients from one sender. It returns
    ''' a single Long, which the other scheduling operations take as sendID. The active flag is sent
    ''' with the schedule, and changeActiveOfSendSMSOnDateTime changes it later.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/setSendSMSOnDateTime", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function setSendSMSOnDateTime(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal senderNumber As String, ByVal messageBody As String, ByVal recipientNumbers() As String, ByVal sendDate As String, ByVal sendTime As String, ByVal active As Boolean) As Long
        ' Note the order here differs from sendSingleSMS: senderNumber comes before messageBody,
        ' and the recipients are an array. Date and time are passed as unparsed strings.
        Dim results() As Object = Me.Invoke("setSendSMSOnDateTime", New Object() {username, password, domain, senderNumber, messageBody, recipientNumbers, sendDate, sendTime, active})
        ' Unboxes the returned identifier. An empty reply converts to 0, so 0 is not a dependable
        ' sign of a created schedule.
        Return CType(results(0),Long)
    End Function
    
    Public Overloads Sub setSendSMSOnDateTimeAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal senderNumber As String, ByVal messageBody As String, ByVal recipientNumbers() As String, ByVal sendDate As String, ByVal sendTime As String, ByVal active As Boolean)
        Me.setSendSMSOnDateTimeAsync(username, password, domain, senderNumber, messageBody, recipientNumbers, sendDate, sendTime, active, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts scheduling without blocking; the new identifier arrives in
    ''' setSendSMSOnDateTimeCompleted.
    ''' </summary>
    Public Overloads Sub setSendSMSOnDateTimeAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal senderNumber As String, ByVal messageBody As String, ByVal recipientNumbers() As String, ByVal sendDate As String, ByVal sendTime As String, ByVal active As Boolean, ByVal userState As Object)
        If (Me.setSendSMSOnDateTimeOperationCompleted Is Nothing) Then
            Me.setSendSMSOnDateTimeOperationCompleted = AddressOf Me.OnsetSendSMSOnDateTimeOperationCompleted
        End If
        Me.InvokeAsync("setSendSMSOnDateTime", New Object() {username, password, domain, senderNumber, messageBody, recipientNumbers, sendDate, sendTime, active}, Me.setSendSMSOnDateTimeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises setSendSMSOnDateTimeCompleted for subscribers, carrying the scheduled send's
    ''' identifier in the wrapped results.
    ''' </summary>
    Private Sub OnsetSendSMSOnDateTimeOperationCompleted(ByVal arg As Object)
        If (Not (Me.setSendSMSOnDateTimeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent setSendSMSOnDateTimeCompleted(Me, New setSendSMSOnDateTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sets the active flag of a scheduled send identified by the sendID from setSendSMSOnDateTime,
    ''' and returns the service's Boolean answer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/changeActiveOfSendSMSOnDateTime", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function changeActiveOfSendSMSOnDateTime(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal sendID As Long, ByVal active As Boolean) As Boolean
        Dim results() As Object = Me.Invoke("changeActiveOfSendSMSOnDateTime", New Object() {username, password, domain, sendID, active})
        ' A missing value converts to False, which callers cannot tell apart from a False answer
        ' from the service.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub changeActiveOfSendSMSOnDateTimeAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal sendID As Long, ByVal active As Boolean)
        Me.changeActiveOfSendSMSOnDateTimeAsync(username, password, domain, sendID, active, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of the activation change; the Boolean answer arrives through
    ''' changeActiveOfSendSMSOnDateTimeCompleted.
    ''' </summary>
    Public Overloads Sub changeActiveOfSendSMSOnDateTimeAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal sendID As Long, ByVal active As Boolean, ByVal userState As Object)
        If (Me.changeActiveOfSendSMSOnDateTimeOperationCompleted Is Nothing) Then
            Me.changeActiveOfSendSMSOnDateTimeOperationCompleted = AddressOf Me.OnchangeActiveOfSendSMSOnDateTimeOperationCompleted
        End If
        Me.InvokeAsync("changeActiveOfSendSMSOnDateTime", New Object() {username, password, domain, sendID, active}, Me.changeActiveOfSendSMSOnDateTimeOperationCompleted, userState)
    End Sub
    
    Private Sub OnchangeActiveOfSendSMSOnDateTimeOperationCompleted(ByVal arg As Object)
        If (Not (Me.changeActiveOfSendSMSOnDateTimeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent changeActiveOfSendSMSOnDateTimeCompleted(Me, New changeActiveOfSendSMSOnDateTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Fetches the outcome of a scheduled send as a String whose format is defined by the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getResultOfSendSMSOnDateTime", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function getResultOfSendSMSOnDateTime(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal sendID As Long) As String
        Dim results() As Object = Me.Invoke("getResultOfSendSMSOnDateTime", New Object() {username, password, domain, sendID})
        ' CType to String returns Nothing for an empty reply, so callers should guard before using
        ' string members.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub getResultOfSendSMSOnDateTimeAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal sendID As Long)
        Me.getResultOfSendSMSOnDateTimeAsync(username, password, domain, sendID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the outcome query for a scheduled send; completion arrives through
    ''' getResultOfSendSMSOnDateTimeCompleted.
    ''' </summary>
    Public Overloads Sub getResultOfSendSMSOnDateTimeAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal sendID As Long, ByVal userState As Object)
        If (Me.getResultOfSendSMSOnDateTimeOperationCompleted Is Nothing) Then
            Me.getResultOfSendSMSOnDateTimeOperationCompleted = AddressOf Me.OngetResultOfSendSMSOnDateTimeOperationCompleted
        End If
        Me.InvokeAsync("getResultOfSendSMSOnDateTime", New Object() {username, password, domain, sendID}, Me.getResultOfSendSMSOnDateTimeOperationCompleted, userState)
    End Sub
    
    Private Sub OngetResultOfSendSMSOnDateTimeOperationCompleted(ByVal arg As Object)
        If (Not (Me.getResultOfSendSMSOnDateTimeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getResultOfSendSMSOnDateTimeCompleted(Me, New getResultOfSendSMSOnDateTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Deletes a scheduled send by its sendID and returns the service's Boolean answer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/removeSendSMSOnDateTime", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function removeSendSMSOnDateTime(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal sendID As Long) As Boolean
        Dim results() As Object = Me.Invoke("removeSendSMSOnDateTime", New Object() {username, password, domain, sendID})
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub removeSendSMSOnDateTimeAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal sendID As Long)
        Me.removeSendSMSOnDateTimeAsync(username, password, domain, sendID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous removal; the answer arrives through removeSendSMSOnDateTimeCompleted.
    ''' </summary>
    Public Overloads Sub removeSendSMSOnDateTimeAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal sendID As Long, ByVal userState As Object)
        If (Me.removeSendSMSOnDateTimeOperationCompleted Is Nothing) Then
            Me.removeSendSMSOnDateTimeOperationCompleted = AddressOf Me.OnremoveSendSMSOnDateTimeOperationCompleted
        End If
        Me.InvokeAsync("removeSendSMSOnDateTime", New Object() {username, password, domain, sendID}, Me.removeSendSMSOnDateTimeOperationCompleted, userState)
    End Sub
    
    Private Sub OnremoveSendSMSOnDateTimeOperationCompleted(ByVal arg As Object)
        If (Not (Me.removeSendSMSOnDateTimeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent removeSendSMSOnDateTimeCompleted(Me, New removeSendSMSOnDateTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the account balance as Decimal, so fractional amounts come through without
    ''' floating-point rounding.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getCredit", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function getCredit(ByVal username As String, ByVal password As String, ByVal domain As String) As Decimal
        Dim results() As Object = Me.Invoke("getCredit", New Object() {username, password, domain})
        Return CType(results(0),Decimal)
    End Function
    
    Public Overloads Sub getCreditAsync(ByVal username As String, ByVal password As String, ByVal domain As String)
        Me.getCreditAsync(username, password, domain, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the balance query; the Decimal arrives through getCreditCompleted.
    ''' </summary>
    Public Overloads Sub getCreditAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal userState As Object)
        If (Me.getCreditOperationCompleted Is Nothing) Then
            Me.getCreditOperationCompleted = AddressOf Me.OngetCreditOperationCompleted
        End If
        Me.InvokeAsync("getCredit", New Object() {username, password, domain}, Me.getCreditOperationCompleted, userState)
    End Sub
    
    Private Sub OngetCreditOperationCompleted(ByVal arg As Object)
        If (Not (Me.getCreditCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent getCreditCompleted(Me, New getCreditCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the number of unread received messages for the account as an Integer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTotalUnreadSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetTotalUnreadSMS(ByVal username As String, ByVal password As String, ByVal domain As String) As Integer
        Dim results() As Object = Me.Invoke("GetTotalUnreadSMS", New Object() {username, password, domain})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub GetTotalUnreadSMSAsync(ByVal username As String, ByVal password As String, ByVal domain As String)
        Me.GetTotalUnreadSMSAsync(username, password, domain, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous unread count; completion arrives through GetTotalUnreadSMSCompleted.
    ''' </summary>
    Public Overloads Sub GetTotalUnreadSMSAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal userState As Object)
        If (Me.GetTotalUnreadSMSOperationCompleted Is Nothing) Then
            Me.GetTotalUnreadSMSOperationCompleted = AddressOf Me.OnGetTotalUnreadSMSOperationCompleted
        End If
        Me.InvokeAsync("GetTotalUnreadSMS", New Object() {username, password, domain}, Me.GetTotalUnreadSMSOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetTotalUnreadSMSOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetTotalUnreadSMSCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetTotalUnreadSMSCompleted(Me, New GetTotalUnreadSMSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unread count limited to one receiving number, which is sent as a string after the account
    ''' arguments.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTotalUnreadSMSWithNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetTotalUnreadSMSWithNumber(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal ReceiveNumber As String) As Integer
        Dim results() As Object = Me.Invoke("GetTotalUnreadSMSWithNumber", New Object() {username, password, domain, ReceiveNumber})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub GetTotalUnreadSMSWithNumberAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal ReceiveNumber As String)
        Me.GetTotalUnreadSMSWithNumberAsync(username, password, domain, ReceiveNumber, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous per-number unread count; completion arrives through
    ''' GetTotalUnreadSMSWithNumberCompleted.
    ''' </summary>
    Public Overloads Sub GetTotalUnreadSMSWithNumberAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal ReceiveNumber As String, ByVal userState As Object)
        If (Me.GetTotalUnreadSMSWithNumberOperationCompleted Is Nothing) Then
            Me.GetTotalUnreadSMSWithNumberOperationCompleted = AddressOf Me.OnGetTotalUnreadSMSWithNumberOperationCompleted
        End If
        Me.InvokeAsync("GetTotalUnreadSMSWithNumber", New Object() {username, password, domain, ReceiveNumber}, Me.GetTotalUnreadSMSWithNumberOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetTotalUnreadSMSWithNumberOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetTotalUnreadSMSWithNumberCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetTotalUnreadSMSWithNumberCompleted(Me, New GetTotalUnreadSMSWithNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Retrieves unread messages as an array, with Count giving how many to request. Whether
    ''' reading marks them as read is up to the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetUnreadSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetUnreadSMS(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal Count As Integer) As reciveInfo()
        Dim results() As Object = Me.Invoke("GetUnreadSMS", New Object() {username, password, domain, Count})
        Return CType(results(0),reciveInfo())
    End Function
    
    Public Overloads Sub GetUnreadSMSAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal Count As Integer)
        Me.GetUnreadSMSAsync(username, password, domain, Count, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the unread-message fetch; results arrive through GetUnreadSMSCompleted.
    ''' </summary>
    Public Overloads Sub GetUnreadSMSAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal Count As Integer, ByVal userState As Object)
        If (Me.GetUnreadSMSOperationCompleted Is Nothing) Then
            Me.GetUnreadSMSOperationCompleted = AddressOf Me.OnGetUnreadSMSOperationCompleted
        End If
        Me.InvokeAsync("GetUnreadSMS", New Object() {username, password, domain, Count}, Me.GetUnreadSMSOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetUnreadSMSOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetUnreadSMSCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetUnreadSMSCompleted(Me, New GetUnreadSMSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Per-number unread fetch: ReceiveNumber selects the number, and Count limits how many to
    ''' request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetUnreadSMSWithNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetUnreadSMSWithNumber(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal ReceiveNumber As String, ByVal Count As Integer) As reciveInfo()
        Dim results() As Object = Me.Invoke("GetUnreadSMSWithNumber", New Object() {username, password, domain, ReceiveNumber, Count})
        Return CType(results(0),reciveInfo())
    End Function
    
    Public Overloads Sub GetUnreadSMSWithNumberAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal ReceiveNumber As String, ByVal Count As Integer)
        Me.GetUnreadSMSWithNumberAsync(username, password, domain, ReceiveNumber, Count, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous per-number unread fetch; completion arrives through
    ''' GetUnreadSMSWithNumberCompleted.
    ''' </summary>
    Public Overloads Sub GetUnreadSMSWithNumberAsync(ByVal username As String, ByVal password As String, ByVal domain As String, ByVal ReceiveNumber As String, ByVal Count As Integer, ByVal userState As Object)
        If (Me.GetUnreadSMSWithNumberOperationCompleted Is Nothing) Then
            Me.GetUnreadSMSWithNumberOperationCompleted = AddressOf Me.OnGetUnreadSMSWithNumberOperationCompleted
        End If
        Me.InvokeAsync("GetUnreadSMSWithNumber", New Object() {username, password, domain, ReceiveNumber, Count}, Me.GetUnreadSMSWithNumberOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetUnreadSMSWithNumberCompleted when a handler is attached, and otherwise discards
    ''' the completion.
    ''' </summary>
    Private Sub OnGetUnreadSMSWithNumberOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetUnreadSMSWithNumberCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetUnreadSMSWithNumberCompleted(Me, New GetUnreadSMSWithNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Cancels the pending Async call that was started with this same userState object. A cancelled
    ''' call still completes, and its event args report Cancelled as True. Calls started through the
    ''' overloads without userState have no object of their own to pass here.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Decides whether an address counts as a local endpoint for the automatic credential rule:
    ''' host localhost, compared without regard to case, on port 1024 or above.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal serviceUrl As String) As Boolean
        ' Nothing, or the empty string, is treated as not local, so neither reaches the Uri
        ' constructor.
        If ((serviceUrl Is Nothing)  _
                    OrElse (serviceUrl Is String.Empty)) Then
            Return false
        End If
        ' The Uri constructor throws UriFormatException for a relative or malformed address, so a
        ' bad Url value fails here, in the constructor or in the Url setter.
        Dim wsUri As System.Uri = New System.Uri(serviceUrl)
        ' When no port is written, Uri supplies the scheme default, so a localhost address with no
        ' port uses 80 for http and is not local. With port 8080 it is local, and a loopback IP
        ' address instead of the name localhost is not local.
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class
