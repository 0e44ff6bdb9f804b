' Defines the data shapes for calling an SMS web service asynchronously: a serializable record for
' one received message, one AsyncCompletedEventArgs subclass per service operation, and a matching
' handler delegate for each. A completed call hands over an Object array whose first element is
' the operation's return value. Each event-args class keeps that array as given and exposes it
' through a typed Result property. Reading Result first rethrows any stored error or cancellation,
' so a handler should check Error or Cancelled, or catch, before using the value. The message
' record is filled by XmlSerializer through its public read-write properties.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
Partial Public Class reciveInfo
    
    ''' <summary>
    ''' Backing store for senderNumber. It is a plain string, so no format, length or null check
    ''' happens on assignment, and whatever the XML carried is kept as is.
    ''' </summary>
    Private senderNumberField As String
    
    ''' <summary>
    ''' Backing store for reciverNumber. Like the sender field, it is unchecked text.
    ''' </summary>
    Private reciverNumberField As String
    
    ''' <summary>
    ''' Message body as received. It may be Nothing when the XML has no matching element, so callers
    ''' should guard before calling string methods on it.
    ''' </summary>
    Private textField As String
    
    ''' <summary>
    ''' Numeric message identifier. When XmlSerializer reads a record with no element for it, the
    ''' field keeps its default of 0, so 0 cannot be told apart from a missing id.
    ''' </summary>
    Private reciveIDField As Long
    
    ''' <summary>
    ''' Date is kept as text, not DateTime, so nothing is parsed or validated here. Any comparison
    ''' or ordering on it is textual unless the caller converts it.
    ''' </summary>
    Private dateField As String
    
    ''' <summary>
    ''' Time of day is stored apart from the date field, also as text. Building a full timestamp
    ''' means joining and parsing both strings outside this class.
    ''' </summary>
    Private timeField As String
    
    ''' <summary>
    ''' XmlSerializer uses this public read-write property to map the sender element by name.
    ''' Renaming the property would change the element name it reads and writes.
    ''' </summary>
    Public Property senderNumber() As String
        Get
            Return Me.senderNumberField
        End Get
        Set
            Me.senderNumberField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The property name, spelling included, is the XML element name, so it must match the
    ''' service's schema exactly or the value deserializes as Nothing.
    ''' </summary>
    Public Property reciverNumber() As String
        Get
            Return Me.reciverNumberField
        End Get
        Set
            Me.reciverNumberField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Holds the message body. The setter stores the reference without trimming or copying logic.
    ''' </summary>
    Public Property text() As String
        Get
            Return Me.textField
        End Get
        Set
            Me.textField = value
        End Set
    End Property
    
    ''' <summary>
    ''' As a non-nullable Long, this property serializes 0 whenever no id was assigned.
    ''' </summary>
    Public Property reciveID() As Long
        Get
            Return Me.reciveIDField
        End Get
        Set
            Me.reciveIDField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Brackets are needed because Date is a Visual Basic keyword. The member name, and so the XML
    ''' element name, is still plain date.
    ''' </summary>
    Public Property [date]() As String
        Get
            Return Me.dateField
        End Get
        Set
            Me.dateField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Time is paired with the date property above. Neither property validates that the other is
    ''' present.
    ''' </summary>
    Public Property time() As String
        Get
            Return Me.timeField
        End Get
        Set
            Me.timeField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class sendSMSEnqueeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the array passed in at completion by reference, without copying. Only element 0 is
    ''' ever read, as the operation's single return value.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend limits construction to code in the same assembly. The base class stores the
    ''' exception, the cancelled flag and the caller's userState that Error, Cancelled and UserState
    ''' later return.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Typed view of the result array for a call whose return value is an array of Long.
    ''' </summary>
    Public ReadOnly Property Result() As Long()
        Get
            ' Must run before the cast. It throws InvalidOperationException if the call was
            ' cancelled, or TargetInvocationException wrapping Error if the call failed, so a
            ' failed call never yields a misleading value.
            Me.RaiseExceptionIfNecessary
            ' The array cast yields Nothing when element 0 is Nothing and throws
            ' InvalidCastException if element 0 holds some other type.
            Return CType(Me.results(0),Long())
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class sendSingleSMSCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same single-slot result array as the other event-args classes. It is not copied and not
    ''' checked for length.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' The base constructor keeps the error and cancellation state that Result consults later.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Returns the Long array the operation produced. This has the same shape as the enqueue
    ''' variant above, so handlers for the two calls read results the same way.
    ''' </summary>
    Public ReadOnly Property Result() As Long()
        Get
            ' If a handler reads Result on a failed call, it gets an exception here rather than
            ' stale data.
            Me.RaiseExceptionIfNecessary
            ' An empty array and Nothing are both possible outcomes, so iterate with a null check.
            Return CType(Me.results(0),Long())
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class getMessageStatusCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Single Integer result. Under Option Strict Off, CType from Object converts rather than only
    ''' unboxing, so element 0 holding, for example, a boxed Short 3 still reads as Integer 3.
    ''' </summary>
    Public ReadOnly Property Result() As Integer
        Get
            ' Throws first on cancellation or error, as in every Result getter here.
            Me.RaiseExceptionIfNecessary
            ' CType of Nothing to Integer gives 0, so a missing value reads as 0 instead of
            ' failing.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class getMessageStatusesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Integer array result. Unlike the scalar Integer case, Nothing here stays Nothing and is not
    ''' turned into an empty array.
    ''' </summary>
    Public ReadOnly Property Result() As Integer()
        Get
            Me.RaiseExceptionIfNecessary
            ' An array cast cannot convert element types, so a Long array in element 0 would throw
            ' InvalidCastException rather than narrowing.
            Return CType(Me.results(0),Integer())
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class getReciveSMSWithNumberOnDateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Returns received-message records deserialized into reciveInfo. A handler can then read
    ''' sender, receiver, text, id, date and time from each element.
    ''' </summary>
    Public ReadOnly Property Result() As reciveInfo()
        Get
            Me.RaiseExceptionIfNecessary
            ' A zero-length array and Nothing are both possible when no messages match, so check
            ' both before indexing.
            Return CType(Me.results(0),reciveInfo())
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class getAllReciveSMSWithNumberCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Same reciveInfo array shape as the other message queries. One handler routine can serve
    ''' several of these events.
    ''' </summary>
    Public ReadOnly Property Result() As reciveInfo()
        Get
            Me.RaiseExceptionIfNecessary
            ' Index 0 of results holds the whole array, not the first message.
            Return CType(Me.results(0),reciveInfo())
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class getAllReciveSMSCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Reads the message array after the error and cancellation checks.
    ''' </summary>
    Public ReadOnly Property Result() As reciveInfo()
        Get
            Me.RaiseExceptionIfNecessary
            ' Cast only; the records are not sorted or filtered here, so any order comes from the
            ' service.
            Return CType(Me.results(0),reciveInfo())
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class getAllReciveSMSOnDateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Message-list result typed as reciveInfo array.
    ''' </summary>
    Public ReadOnly Property Result() As reciveInfo()
        Get
            Me.RaiseExceptionIfNecessary
            ' Each element shares the fields described on reciveInfo, so date filtering beyond
            ' what the service did must compare those date strings.
            Return CType(Me.results(0),reciveInfo())
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class getReciveSMSOnReciveIDCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Even a lookup by id is typed as an array, so expect zero or more records rather than a
    ''' single object.
    ''' </summary>
    Public ReadOnly Property Result() As reciveInfo()
        Get
            Me.RaiseExceptionIfNecessary
            ' If element 0 is Nothing, Result returns Nothing. Indexing element 0 of the returned
            ' array without a check can then throw.
            Return CType(Me.results(0),reciveInfo())
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class getLastReciveSMSCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Also an array despite the name suggesting one latest message. The shape is shared with the
    ''' other reciveInfo results.
    ''' </summary>
    Public ReadOnly Property Result() As reciveInfo()
        Get
            Me.RaiseExceptionIfNecessary
            ' Throws InvalidCastException only if element 0 is neither Nothing nor a reciveInfo
            ' array.
            Return CType(Me.results(0),reciveInfo())
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class getLastReciveSMSWithNumberCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Array of reciveInfo, as with the other per-number queries.
    ''' </summary>
    Public ReadOnly Property Result() As reciveInfo()
        Get
            Me.RaiseExceptionIfNecessary
            ' The cast runs after RaiseExceptionIfNecessary, so it never sees the results of a
            ' failed call.
            Return CType(Me.results(0),reciveInfo())
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class setSendSMSOnDateTimeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Single Long result. CType from Object converts numeric types, so a boxed Integer 42 reads as
    ''' 42L, and Nothing reads as 0.
    ''' </summary>
    Public ReadOnly Property Result() As Long
        Get
            Me.RaiseExceptionIfNecessary
            ' A non-numeric string in element 0 would throw InvalidCastException during
            ' conversion.
            Return CType(Me.results(0),Long)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class changeActiveOfSendSMSOnDateTimeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Boolean outcome of the call.
    ''' </summary>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' CType of Nothing to Boolean gives False, so an absent value looks the same as an
            ' explicit False.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class getResultOfSendSMSOnDateTimeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' String result. Nothing passes through as Nothing, while a boxed number would be converted to
    ''' its text form.
    ''' </summary>
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Conversion from Object to String happens here. For example, a boxed Integer 5 would
            ' become "5".
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class removeSendSMSOnDateTimeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Boolean result with the same False-on-Nothing behaviour as the other Boolean getter.
    ''' </summary>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Read only after the check above; on a cancelled call this line is never reached.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class getCreditCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Decimal keeps the amount free of binary floating-point rounding once converted. A boxed
    ''' Double 12.5 becomes 12.5D, and Nothing becomes 0D.
    ''' </summary>
    Public ReadOnly Property Result() As Decimal
        Get
            Me.RaiseExceptionIfNecessary
            ' Conversion from a string uses the current culture under the language's conversion
            ' rules. Text with a different decimal separator may therefore throw or read another
            ' value.
            Return CType(Me.results(0),Decimal)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class GetTotalUnreadSMSCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Count returned as Integer; 0 covers both none and an absent value.
    ''' </summary>
    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' Throws InvalidCastException if element 0 cannot be converted to Integer.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class GetTotalUnreadSMSWithNumberCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Integer count, read the same way as the total above.
    ''' </summary>
    Public ReadOnly Property Result() As Integer
        Get
            Me.RaiseExceptionIfNecessary
            ' CType of Nothing gives 0 here as well.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class GetUnreadSMSCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Array of reciveInfo for the unread-messages call.
    ''' </summary>
    Public ReadOnly Property Result() As reciveInfo()
        Get
            Me.RaiseExceptionIfNecessary
            ' Nothing or empty are both possible when nothing is unread.
            Return CType(Me.results(0),reciveInfo())
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class GetUnreadSMSWithNumberCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Array of reciveInfo for the per-number unread call.
    ''' </summary>
    Public ReadOnly Property Result() As reciveInfo()
        Get
            Me.RaiseExceptionIfNecessary
            ' The last Result getter follows the same check-then-cast order as all the others.
            Return CType(Me.results(0),reciveInfo())
        End Get
    End Property
End Class

''' <summary>
''' Handler shape for the enqueue call's completion. sender is whatever raised the event, and e
''' carries the Long array result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub sendSMSEnqueeCompletedEventHandler(ByVal sender As Object, ByVal e As sendSMSEnqueeCompletedEventArgs)

''' <summary>
''' A method subscribed through this delegate must accept exactly this event-args type. A handler
''' for another operation's args will not bind.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub sendSingleSMSCompletedEventHandler(ByVal sender As Object, ByVal e As sendSingleSMSCompletedEventArgs)

''' <summary>
''' Callback for the single-status query. e.Result is an Integer whose meaning is set by the
''' service.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub getMessageStatusCompletedEventHandler(ByVal sender As Object, ByVal e As getMessageStatusCompletedEventArgs)

''' <summary>
''' Callback for the multi-status query, where e.Result is an Integer array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub getMessageStatusesCompletedEventHandler(ByVal sender As Object, ByVal e As getMessageStatusesCompletedEventArgs)

''' <summary>
''' Each message-list delegate differs only in its event-args type, which fixes what e.Result
''' returns.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub getReciveSMSWithNumberOnDateCompletedEventHandler(ByVal sender As Object, ByVal e As getReciveSMSWithNumberOnDateCompletedEventArgs)

''' <summary>
''' Callback receiving the reciveInfo array for the all-by-number query.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub getAllReciveSMSWithNumberCompletedEventHandler(ByVal sender As Object, ByVal e As getAllReciveSMSWithNumberCompletedEventArgs)

''' <summary>
''' Callback for the unfiltered message-list query.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub getAllReciveSMSCompletedEventHandler(ByVal sender As Object, ByVal e As getAllReciveSMSCompletedEventArgs)

''' <summary>
''' Callback for the by-date message-list query.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub getAllReciveSMSOnDateCompletedEventHandler(ByVal sender As Object, ByVal e As getAllReciveSMSOnDateCompletedEventArgs)

''' <summary>
''' Callback for the lookup by id, which still yields an array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub getReciveSMSOnReciveIDCompletedEventHandler(ByVal sender As Object, ByVal e As getReciveSMSOnReciveIDCompletedEventArgs)

''' <summary>
''' Callback for the latest-messages query.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub getLastReciveSMSCompletedEventHandler(ByVal sender As Object, ByVal e As getLastReciveSMSCompletedEventArgs)

''' <summary>
''' Callback for the latest-messages-by-number query.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub getLastReciveSMSWithNumberCompletedEventHandler(ByVal sender As Object, ByVal e As getLastReciveSMSWithNumberCompletedEventArgs)

''' <summary>
''' Callback whose e.Result is the Long returned when scheduling a send.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub setSendSMSOnDateTimeCompletedEventHandler(ByVal sender As Object, ByVal e As setSendSMSOnDateTimeCompletedEventArgs)

''' <summary>
''' Callback whose e.Result is the Boolean outcome of toggling a scheduled send.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub changeActiveOfSendSMSOnDateTimeCompletedEventHandler(ByVal sender As Object, ByVal e As changeActiveOfSendSMSOnDateTimeCompletedEventArgs)

''' <summary>
''' Callback whose e.Result is the string outcome for a scheduled send.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub getResultOfSendSMSOnDateTimeCompletedEventHandler(ByVal sender As Object, ByVal e As getResultOfSendSMSOnDateTimeCompletedEventArgs)

''' <summary>
''' Callback whose e.Result is the Boolean outcome of removing a scheduled send.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub removeSendSMSOnDateTimeCompletedEventHandler(ByVal sender As Object, ByVal e As removeSendSMSOnDateTimeCompletedEventArgs)

''' <summary>
''' Callback whose e.Result is a Decimal balance.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub getCreditCompletedEventHandler(ByVal sender As Object, ByVal e As getCreditCompletedEventArgs)

''' <summary>
''' Callback whose e.Result is the Integer unread total.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub GetTotalUnreadSMSCompletedEventHandler(ByVal sender As Object, ByVal e As GetTotalUnreadSMSCompletedEventArgs)

''' <summary>
''' Callback whose e.Result is the Integer unread total for one number.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub GetTotalUnreadSMSWithNumberCompletedEventHandler(ByVal sender As Object, ByVal e As GetTotalUnreadSMSWithNumberCompletedEventArgs)

''' <summary>
''' Callback whose e.Result is the array of unread reciveInfo records.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub GetUnreadSMSCompletedEventHandler(ByVal sender As Object, ByVal e As GetUnreadSMSCompletedEventArgs)

''' <summary>
''' Callback whose e.Result is the array of unread reciveInfo records for one number.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub GetUnreadSMSWithNumberCompletedEventHandler(ByVal sender As Object, ByVal e As GetUnreadSMSWithNumberCompletedEventArgs)
