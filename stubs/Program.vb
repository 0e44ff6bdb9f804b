' A stand-in for the real SMS web service, which can't be had here: it answers the smsWebService
' proxy's SOAP 1.1 document/literal requests at /smsWebService.asmx on localhost, from the one
' SmsAccount that it keeps in memory.

Module Program
    
    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Tempuri As XNamespace = "http://tempuri.org/"
    
    ''' <summary>
    ''' Listens on the prefix given as the first argument, else on the listenPrefix setting,
    ''' and answers one request after another until it is stopped.
    ''' </summary>
    Sub Main(args As String())
        Dim settings = Configuration.ConfigurationManager.AppSettings
        Dim prefix = If(args.Length > 0, args(0), settings("listenPrefix"))
        Dim account As New SmsAccount(settings)
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Console.WriteLine("SMS stand-in service listening at " & prefix & "smsWebService.asmx")
        Do
            Answer(listener.GetContext(), account)
        Loop
    End Sub
    
    Private Sub Answer(context As Net.HttpListenerContext, account As SmsAccount)
        Dim response = context.Response
        If context.Request.HttpMethod <> "POST" OrElse Not context.Request.Url.AbsolutePath.Equals("/smsWebService.asmx", StringComparison.OrdinalIgnoreCase) Then
            response.StatusCode = 404
            response.Close()
            Return
        End If
        Dim answerBody As XElement
        Try
            Dim request = XElement.Load(context.Request.InputStream).Element(Soap + "Body").Elements().First()
            Dim operation = request.Name.LocalName
            account.CheckLogin(Parameter(request, "username"), Parameter(request, "password"), Parameter(request, "domain"))
            account.SendDueSchedules()
            answerBody = New XElement(Tempuri + (operation & "Response"),
                New XElement(Tempuri + (operation & "Result"), Perform(account, operation, request)))
        Catch failure As Exception
            response.StatusCode = 500
            answerBody = New XElement(Soap + "Fault",
                New XElement("faultcode", If(TypeOf failure Is ServiceFault, "soap:Client", "soap:Server")),
                New XElement("faultstring", failure.Message),
                New XElement("detail"))
        End Try
        Dim envelope As New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap), New XElement(Soap + "Body", answerBody))
        Dim bytes = Text.Encoding.UTF8.GetBytes(envelope.ToString(SaveOptions.DisableFormatting))
        response.ContentType = "text/xml; charset=utf-8"
        response.ContentLength64 = bytes.Length
        Try
            response.OutputStream.Write(bytes, 0, bytes.Length)
            response.Close()
        Catch gone As IO.IOException
            ' The caller went away before its answer was written, as a cancelled call does.
            response.Abort()
        End Try
    End Sub
    
    ''' <summary>
    ''' Carries out one operation and gives the content of its Result element. An operation
    ''' without a number parameter reads the whole inbox, as its number is then Nothing.
    ''' </summary>
    Private Function Perform(account As SmsAccount, operation As String, request As XElement) As Object
        Select Case operation
            Case "sendSingleSMS"
                Return Longs(account.Send({Parameter(request, "messageBody")}, {Parameter(request, "recipientNumber")}, {Parameter(request, "senderNumber")}))
            Case "sendSMSEnquee"
                Return Longs(account.Send(Items(request, "messageBodies"), Items(request, "recipientNumbers"), Items(request, "senderNumbers")))
            Case "getMessageStatus"
                Return account.Status(XmlConvert.ToInt64(Parameter(request, "messageId")))
            Case "getMessageStatuses"
                Return Items(request, "messageId").Select(Function(id) New XElement(Tempuri + "int", account.Status(XmlConvert.ToInt64(id))))
            Case "getAllReciveSMS", "getAllReciveSMSWithNumber"
                Return Infos(account.Received(Parameter(request, "number")))
            Case "getAllReciveSMSOnDate", "getReciveSMSWithNumberOnDate"
                Return Infos(account.ReceivedBetween(Parameter(request, "number"), Parameter(request, "startDate"), Parameter(request, "startTime"), Parameter(request, "endDate"), Parameter(request, "endTime")))
            Case "getReciveSMSOnReciveID"
                Return Infos(account.ReceivedWithId(XmlConvert.ToInt64(Parameter(request, "reciveID"))))
            Case "getLastReciveSMS", "getLastReciveSMSWithNumber"
                Return Infos(account.Newest(Parameter(request, "number"), XmlConvert.ToInt32(Parameter(request, "numberOfRecive"))))
            Case "GetTotalUnreadSMS", "GetTotalUnreadSMSWithNumber"
                Return account.Unread(Parameter(request, "ReceiveNumber")).Count()
            Case "GetUnreadSMS", "GetUnreadSMSWithNumber"
                Return Infos(account.TakeUnread(Parameter(request, "ReceiveNumber"), XmlConvert.ToInt32(Parameter(request, "Count"))))
            Case "setSendSMSOnDateTime"
                Return account.Schedule(Parameter(request, "senderNumber"), Parameter(request, "messageBody"), Items(request, "recipientNumbers"),
                    Parameter(request, "sendDate"), Parameter(request, "sendTime"), XmlConvert.ToBoolean(Parameter(request, "active")))
            Case "changeActiveOfSendSMSOnDateTime"
                Return account.SetActive(XmlConvert.ToInt64(Parameter(request, "sendID")), XmlConvert.ToBoolean(Parameter(request, "active")))
            Case "getResultOfSendSMSOnDateTime"
                Return account.ScheduleResult(XmlConvert.ToInt64(Parameter(request, "sendID")))
            Case "removeSendSMSOnDateTime"
                Return account.RemoveSchedule(XmlConvert.ToInt64(Parameter(request, "sendID")))
            Case "getCredit"
                Return account.Credit
        End Select
        Throw New ServiceFault("unknown operation " & operation)
    End Function
    
    ''' <summary>
    ''' The value of a parameter, or Nothing where the request leaves it out.
    ''' </summary>
    Private Function Parameter(request As XElement, name As String) As String
        Return CType(request.Element(Tempuri + name), String)
    End Function
    
    ''' <summary>
    ''' The items of an array parameter, or Nothing where the request leaves it out.
    ''' </summary>
    Private Function Items(request As XElement, name As String) As String()
        Return request.Element(Tempuri + name)?.Elements().Select(Function(item) item.Value).ToArray()
    End Function
    
    Private Function Longs(ids As Long()) As IEnumerable(Of XElement)
        Return ids.Select(Function(id) New XElement(Tempuri + "long", id))
    End Function
    
    Private Function Infos(messages As IEnumerable(Of ReceivedMessage)) As IEnumerable(Of XElement)
        Return messages.Select(Function(m) New XElement(Tempuri + "reciveInfo",
            New XElement(Tempuri + "senderNumber", m.SenderNumber),
            New XElement(Tempuri + "reciverNumber", m.ReceiverNumber),
            New XElement(Tempuri + "text", m.Text),
            New XElement(Tempuri + "reciveID", m.ReciveID),
            New XElement(Tempuri + "date", m.Arrived.ToString(SmsAccount.DateFormat, CultureInfo.InvariantCulture)),
            New XElement(Tempuri + "time", m.Arrived.ToString(SmsAccount.TimeFormat, CultureInfo.InvariantCulture))))
    End Function
End Module
