Imports System.ComponentModel
Imports System.Web.Services.Protocols

''' <summary>
''' Jobs 21 and 22: every operation called without blocking, with its Completed event, and
''' CancelAsync; then a refused login, blocking and not.
''' </summary>
Public Class AsyncTests
    
    ''' <summary>
    ''' xUnit creates a new instance of the test class for each test, so each test starts with its
    ''' own proxy and an empty record of completions. The service behind the proxy is shared, so
    ''' counts taken from it can include messages left by other tests.
    ''' </summary>
    Private ReadOnly service As New smsWebService()
    ''' <summary>
    ''' Completions are keyed by the userState given to each Async call, so every call in a test
    ''' needs a distinct state. Completed events may be raised on threads other than the test's,
    ''' which is why the dictionary is a concurrent one.
    ''' </summary>
    Private ReadOnly completed As New Concurrent.ConcurrentDictionary(Of Object, AsyncCompletedEventArgs)
    
    Private Sub Record(e As AsyncCompletedEventArgs)
        ' The indexer overwrites, so a second completion with the same userState replaces the
        ' first and does not raise the count.
        completed(e.UserState) = e
    End Sub
    
    Private Sub AwaitCompleted(count As Integer)
        ' SpinUntil gives False once 30000 ms pass without exactly count completions recorded, and
        ' the assert then fails the test.
        Assert.True(Threading.SpinWait.SpinUntil(Function() completed.Count = count, 30000))
    End Sub
    
    ''' <summary>
    ''' The Result of the call started with userState operation, after checking that it
    ''' neither failed nor was cancelled.
    ''' </summary>
    Private Function Result(Of T)(operation As String) As T
        ' Typed as Object so that Result is bound late: AsyncCompletedEventArgs has no Result
        ' property, and each operation's own CompletedEventArgs class adds one.
        Dim e As Object = completed(operation)
        ' These checks come first because reading Result raises an exception when Error is set or
        ' the call was cancelled; checking first gives a plain assertion failure instead.
        Assert.Null(e.Error)
        Assert.False(e.Cancelled)
        Return CType(e.Result, T)
    End Function
    
    <Fact>
    Public Sub EveryAsyncCallRaisesItsCompletedEventWithResultAndUserState()
        ' Every handler is attached before any Async call starts, so no completion can be raised
        ' before it is recorded.
        AddHandler service.sendSMSEnqueeCompleted, Sub(s, e) Record(e)
        AddHandler service.sendSingleSMSCompleted, Sub(s, e) Record(e)
        AddHandler service.getMessageStatusCompleted, Sub(s, e) Record(e)
        AddHandler service.getMessageStatusesCompleted, Sub(s, e) Record(e)
        AddHandler service.getReciveSMSWithNumberOnDateCompleted, Sub(s, e) Record(e)
        AddHandler service.getAllReciveSMSWithNumberCompleted, Sub(s, e) Record(e)
        AddHandler service.getAllReciveSMSCompleted, Sub(s, e) Record(e)
        AddHandler service.getAllReciveSMSOnDateCompleted, Sub(s, e) Record(e)
        AddHandler service.getReciveSMSOnReciveIDCompleted, Sub(s, e) Record(e)
        AddHandler service.getLastReciveSMSCompleted, Sub(s, e) Record(e)
        AddHandler service.getLastReciveSMSWithNumberCompleted, Sub(s, e) Record(e)
        AddHandler service.setSendSMSOnDateTimeCompleted, Sub(s, e) Record(e)
        AddHandler service.changeActiveOfSendSMSOnDateTimeCompleted, Sub(s, e) Record(e)
        AddHandler service.getResultOfSendSMSOnDateTimeCompleted, Sub(s, e) Record(e)
        AddHandler service.removeSendSMSOnDateTimeCompleted, Sub(s, e) Record(e)
        AddHandler service.getCreditCompleted, Sub(s, e) Record(e)
        AddHandler service.GetTotalUnreadSMSCompleted, Sub(s, e) Record(e)
        AddHandler service.GetTotalUnreadSMSWithNumberCompleted, Sub(s, e) Record(e)
        AddHandler service.GetUnreadSMSCompleted, Sub(s, e) Record(e)
        AddHandler service.GetUnreadSMSWithNumberCompleted, Sub(s, e) Record(e)
        
        ' The blocking calls below set up the state that the twenty Async calls are checked
        ' against: a message ID, a received message, three scheduled sends, and the credit and
        ' unread counts from before.
        Dim messageId = service.sendSingleSMS(Username, Password, Domain, "async", "5551234", Sender)(0)
        Dim message = Receive(service, OwnNumber)
        ' The range runs from a minute before to a minute after now, so the message just received
        ' falls inside it. For example, at 10:00:30 it runs from 09:59:30 to 10:01:30.
        Dim start = Now.AddMinutes(-1)
        Dim finish = Now.AddMinutes(1)
        ' The three sends are due a day after finish, so they are still waiting throughout the
        ' test. Each one gets its own sendID, so the concurrent change, result and remove calls
        ' below never act on the same scheduled send.
        Dim sendIDs = Enumerable.Range(0, 3).Select(Function(i) service.setSendSMSOnDateTime(Username, Password, Domain, Sender, "async", {"5551234"}, DatePart(finish.AddDays(1)), TimePart(finish), True)).ToArray()
        Dim credit = service.getCredit(Username, Password, Domain)
        Dim unread = service.GetTotalUnreadSMS(Username, Password, Domain)
        Dim unreadOnOwn = service.GetTotalUnreadSMSWithNumber(Username, Password, Domain, OwnNumber)
        
        ' Each userState is the operation's name, which is the key that Result later looks up.
        service.sendSMSEnqueeAsync(Username, Password, Domain, {"async"}, {"5551234"}, {Sender}, {0}, {""}, {1}, {1}, "sendSMSEnquee")
        service.sendSingleSMSAsync(Username, Password, Domain, "async", "5551234", Sender, "sendSingleSMS")
        service.getMessageStatusAsync(Username, Password, Domain, messageId, "getMessageStatus")
        service.getMessageStatusesAsync(Username, Password, Domain, {messageId}, "getMessageStatuses")
        service.getReciveSMSWithNumberOnDateAsync(Username, Password, Domain, OwnNumber, DatePart(start), TimePart(start), DatePart(finish), TimePart(finish), "getReciveSMSWithNumberOnDate")
        service.getAllReciveSMSWithNumberAsync(Username, Password, Domain, OwnNumber, "getAllReciveSMSWithNumber")
        service.getAllReciveSMSAsync(Username, Password, Domain, "getAllReciveSMS")
        service.getAllReciveSMSOnDateAsync(Username, Password, Domain, DatePart(start), TimePart(start), DatePart(finish), TimePart(finish), "getAllReciveSMSOnDate")
        service.getReciveSMSOnReciveIDAsync(Username, Password, Domain, message.reciveID, "getReciveSMSOnReciveID")
        service.getLastReciveSMSAsync(Username, Password, Domain, 1, "getLastReciveSMS")
        service.getLastReciveSMSWithNumberAsync(Username, Password, Domain, OwnNumber, 1, "getLastReciveSMSWithNumber")
        service.setSendSMSOnDateTimeAsync(Username, Password, Domain, Sender, "async", {"5551234"}, DatePart(finish.AddDays(1)), TimePart(finish), True, "setSendSMSOnDateTime")
        service.changeActiveOfSendSMSOnDateTimeAsync(Username, Password, Domain, sendIDs(0), False, "changeActiveOfSendSMSOnDateTime")
        service.getResultOfSendSMSOnDateTimeAsync(Username, Password, Domain, sendIDs(1), "getResultOfSendSMSOnDateTime")
        service.removeSendSMSOnDateTimeAsync(Username, Password, Domain, sendIDs(2), "removeSendSMSOnDateTime")
        service.getCreditAsync(Username, Password, Domain, "getCredit")
        service.GetTotalUnreadSMSAsync(Username, Password, Domain, "GetTotalUnreadSMS")
        service.GetTotalUnreadSMSWithNumberAsync(Username, Password, Domain, OwnNumber, "GetTotalUnreadSMSWithNumber")
        ' A Count of 0 asks for no unread messages. None are marked read, so the unread totals
        ' requested at the same time stay as they were.
        service.GetUnreadSMSAsync(Username, Password, Domain, 0, "GetUnreadSMS")
        service.GetUnreadSMSWithNumberAsync(Username, Password, Domain, OwnNumber, 0, "GetUnreadSMSWithNumber")
        ' Twenty calls were started, one for each attached handler.
        AwaitCompleted(20)
        
        ' The send operations return message IDs. A blocking status call checks each one, and 1 is
        ' the delivered code.
        Assert.Equal(1, service.getMessageStatus(Username, Password, Domain, Result(Of Long())("sendSMSEnquee").Single()))
        Assert.Equal(1, service.getMessageStatus(Username, Password, Domain, Result(Of Long())("sendSingleSMS").Single()))
        Assert.Equal(1, Result(Of Integer)("getMessageStatus"))
        Assert.Equal({1}, Result(Of Integer())("getMessageStatuses"))
        For Each operation In {"getReciveSMSWithNumberOnDate", "getAllReciveSMSWithNumber", "getAllReciveSMS", "getAllReciveSMSOnDate"}
            Assert.Contains(Result(Of reciveInfo())(operation), Function(m) m.reciveID = message.reciveID)
        Next
        For Each operation In {"getReciveSMSOnReciveID", "getLastReciveSMS", "getLastReciveSMSWithNumber"}
            Assert.Equal(message.reciveID, Result(Of reciveInfo())(operation).Single().reciveID)
        Next
        ' setSendSMSOnDateTime returns a new sendID, and a send due tomorrow must still be
        ' waiting.
        Assert.Equal("waiting", service.getResultOfSendSMSOnDateTime(Username, Password, Domain, Result(Of Long)("setSendSMSOnDateTime")))
        Assert.True(Result(Of Boolean)("changeActiveOfSendSMSOnDateTime"))
        ' sendIDs(1) is untouched by the deactivation, which acted on sendIDs(0), so it still
        ' reads waiting.
        Assert.Equal("waiting", Result(Of String)("getResultOfSendSMSOnDateTime"))
        Assert.True(Result(Of Boolean)("removeSendSMSOnDateTime"))
        ' The two Async sends may or may not have been charged when getCredit was answered. The
        ' credit therefore lies anywhere from two prices below the earlier value up to it; with
        ' credit 10 and Price 0.5, anything from 9 to 10.
        Assert.InRange(Result(Of Decimal)("getCredit"), credit - 2 * Price, credit)
        Assert.Equal(unread, Result(Of Integer)("GetTotalUnreadSMS"))
        Assert.Equal(unreadOnOwn, Result(Of Integer)("GetTotalUnreadSMSWithNumber"))
        ' A Count of 0 gives an empty list.
        Assert.Empty(Result(Of reciveInfo())("GetUnreadSMS"))
        Assert.Empty(Result(Of reciveInfo())("GetUnreadSMSWithNumber"))
    End Sub
    
    <Fact>
    Public Sub CancelAsyncCancelsOnlyTheCallWithThatUserState()
        AddHandler service.getCreditCompleted, Sub(s, e) Record(e)
        Dim cancelled As New Object()
        ' The call to cancel goes to a listener that never answers, so it is still pending.
        Dim silent As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Port 0 lets the system pick a free port. The listener is never accepted from, so a
        ' connection can open but no answer ever comes.
        silent.Start()
        Dim stub = service.Url
        service.Url = "http://localhost:" & CType(silent.LocalEndpoint, Net.IPEndPoint).Port & "/smsWebService.asmx"
        service.getCreditAsync(Username, Password, Domain, cancelled)
        ' Url is restored before the second call, so only the first call goes to the silent port.
        service.Url = stub
        service.getCreditAsync(Username, Password, Domain, "kept")
        ' Only the call started with the cancelled object is cancelled. The call with the state
        ' "kept" runs on to the service.
        service.CancelAsync(cancelled)
        AwaitCompleted(2)
        ' The silent listener is stopped only after both completions, so the first call stays
        ' pending until CancelAsync ends it.
        silent.Stop()
        Assert.True(completed(cancelled).Cancelled)
        ' Reading Result from cancelled event args throws InvalidOperationException.
        Assert.Throws(Of InvalidOperationException)(Function() CType(completed(cancelled), getCreditCompletedEventArgs).Result)
        ' The kept call must hold the same credit as a fresh blocking call, because nothing is
        ' charged in between.
        Assert.Equal(service.getCredit(Username, Password, Domain), Result(Of Decimal)("kept"))
    End Sub
    
    ''' <summary>
    ''' Calls cancelled while the service may be answering them leave it answering the next.
    ''' </summary>
    <Fact>
    Public Sub CallsCancelledWhileTheServiceAnswersLeaveItRunning()
        ' The wait between starting and cancelling grows from 0 to 30 ms over 31 rounds of five
        ' calls. Cancels therefore land at different points of a call, some of them while the
        ' service is writing its answer.
        For wait = 0 To 30
            Dim states = Enumerable.Range(0, 5).Select(Function(i) New Object()).ToArray()
            For Each state In states
                service.getCreditAsync(Username, Password, Domain, state)
            Next
            Threading.Thread.Sleep(wait)
            Array.ForEach(states, AddressOf service.CancelAsync)
        Next
        ' This blocking call only needs an answer to show that the service still runs; any credit
        ' satisfies the assert.
        Assert.True(service.getCredit(Username, Password, Domain) >= 0)
    End Sub
    
    <Fact>
    Public Sub WrongPasswordIsSoapExceptionOrError()
        ' On a blocking call the SOAP fault is thrown as a SoapException.
        Assert.Throws(Of SoapException)(Function() service.getCredit(Username, "wrong", Domain))
        AddHandler service.getCreditCompleted, Sub(s, e) Record(e)
        service.getCreditAsync(Username, "wrong", Domain, "wrong")
        AwaitCompleted(1)
        Dim failed = CType(completed("wrong"), getCreditCompletedEventArgs)
        ' On an Async call the same fault arrives in Error instead of being thrown.
        Assert.IsType(Of SoapException)(failed.Error)
        ' Reading Result when Error is set throws TargetInvocationException, which wraps that
        ' error.
        Assert.Throws(Of Reflection.TargetInvocationException)(Function() failed.Result)
    End Sub
End Class
