' A stand-in for the real SMS web service, which can't be had here: the state of its one
' account, kept in memory, and the rules that every answer of the service is computed from.

''' <summary>
''' The account, its sent messages, its inbox and its scheduled sends.
''' </summary>
Public Class SmsAccount
    
    ' The status codes that getMessageStatus and getMessageStatuses answer.
    Public Const StatusDelivered As Integer = 1
    Public Const StatusUnknownId As Integer = -1
    
    ' The one date format and the one time format: received messages carry them, and the
    ' ranges and scheduled sends that requests give are parsed with them.
    Public Const DateFormat As String = "yyyy/MM/dd"
    Public Const TimeFormat As String = "HH:mm:ss"
    
    Private ReadOnly username As String
    Private ReadOnly password As String
    Private ReadOnly domain As String
    Private ReadOnly price As Decimal
    Private ReadOnly ownNumbers As HashSet(Of String)
    Private balance As Decimal
    
    Private ReadOnly deliveredIds As New HashSet(Of Long)
    Private lastMessageId As Long
    Private ReadOnly inbox As New List(Of ReceivedMessage)
    Private lastReciveId As Long
    Private ReadOnly schedules As New Dictionary(Of Long, ScheduledSend)
    Private lastSendId As Long
    
    ''' <summary>
    ''' Reads the account from the settings: username, password, domain, startingCredit,
    ''' pricePerMessage and ownNumbers (comma separated).
    ''' </summary>
    Public Sub New(settings As Specialized.NameValueCollection)
        username = settings("username")
        password = settings("password")
        domain = settings("domain")
        balance = Decimal.Parse(settings("startingCredit"), CultureInfo.InvariantCulture)
        price = Decimal.Parse(settings("pricePerMessage"), CultureInfo.InvariantCulture)
        ownNumbers = New HashSet(Of String)(settings("ownNumbers").Split(","c))
    End Sub
    
    Public Sub CheckLogin(givenUsername As String, givenPassword As String, givenDomain As String)
        If givenUsername <> username OrElse givenPassword <> password OrElse givenDomain <> domain Then
            Throw New ServiceFault("wrong username, password or domain")
        End If
    End Sub
    
    Public ReadOnly Property Credit As Decimal
        Get
            Return balance
        End Get
    End Property
    
    ''' <summary>
    ''' Checks every message and the credit for all of them, then charges, delivers and
    ''' numbers each one. A message to one of the account's own numbers lands in its inbox.
    ''' </summary>
    Public Function Send(bodies As String(), recipients As String(), senders As String()) As Long()
        If bodies Is Nothing OrElse recipients Is Nothing OrElse senders Is Nothing _
                OrElse bodies.Length <> recipients.Length OrElse bodies.Length <> senders.Length Then
            Throw New ServiceFault("give a body, a recipient and a sender for each message")
        End If
        For i = 0 To bodies.Length - 1
            CheckMessage(bodies(i), recipients(i))
        Next
        If balance < price * bodies.Length Then
            Throw New ServiceFault("credit is too low")
        End If
        Dim arrived = Now
        arrived = arrived.AddTicks(-(arrived.Ticks Mod TimeSpan.TicksPerSecond))
        Dim ids(bodies.Length - 1) As Long
        For i = 0 To bodies.Length - 1
            balance -= price
            lastMessageId += 1
            deliveredIds.Add(lastMessageId)
            ids(i) = lastMessageId
            If ownNumbers.Contains(recipients(i)) Then
                lastReciveId += 1
                inbox.Add(New ReceivedMessage With {.SenderNumber = senders(i), .ReceiverNumber = recipients(i),
                    .Text = bodies(i), .ReciveID = lastReciveId, .Arrived = arrived})
            End If
        Next
        Return ids
    End Function
    
    Private Shared Sub CheckMessage(body As String, recipient As String)
        If String.IsNullOrEmpty(body) Then
            Throw New ServiceFault("a message needs a body")
        End If
        If String.IsNullOrEmpty(recipient) OrElse Not recipient.All(AddressOf Char.IsDigit) Then
            Throw New ServiceFault("recipient '" & recipient & "' is not a number")
        End If
    End Sub
    
    Public Function Status(messageId As Long) As Integer
        Return If(deliveredIds.Contains(messageId), StatusDelivered, StatusUnknownId)
    End Function
    
    ''' <summary>
    ''' The inbox, oldest first, or only what arrived on number when one is given.
    ''' </summary>
    Public Function Received(number As String) As IEnumerable(Of ReceivedMessage)
        Return inbox.Where(Function(m) number Is Nothing OrElse m.ReceiverNumber = number)
    End Function
    
    Public Function ReceivedBetween(number As String, startDate As String, startTime As String, endDate As String, endTime As String) As IEnumerable(Of ReceivedMessage)
        Dim first = ParseMoment(startDate, startTime)
        Dim last = ParseMoment(endDate, endTime)
        Return Received(number).Where(Function(m) m.Arrived >= first AndAlso m.Arrived <= last)
    End Function
    
    Public Function ReceivedWithId(reciveID As Long) As IEnumerable(Of ReceivedMessage)
        Return inbox.Where(Function(m) m.ReciveID = reciveID)
    End Function
    
    ''' <summary>
    ''' The newest count messages, newest first.
    ''' </summary>
    Public Function Newest(number As String, count As Integer) As IEnumerable(Of ReceivedMessage)
        Return Received(number).Reverse().Take(count)
    End Function
    
    Public Function Unread(number As String) As IEnumerable(Of ReceivedMessage)
        Return Received(number).Where(Function(m) m.Unread)
    End Function
    
    ''' <summary>
    ''' The oldest count unread messages, which are read from then on.
    ''' </summary>
    Public Function TakeUnread(number As String, count As Integer) As List(Of ReceivedMessage)
        Dim taken = Unread(number).Take(count).ToList()
        taken.ForEach(Sub(m) m.Unread = False)
        Return taken
    End Function
    
    Public Function Schedule(sender As String, body As String, recipients As String(), sendDate As String, sendTime As String, active As Boolean) As Long
        Dim dueAt = ParseMoment(sendDate, sendTime)
        If recipients Is Nothing OrElse recipients.Length = 0 Then
            Throw New ServiceFault("a scheduled send needs a recipient")
        End If
        For Each recipient In recipients
            CheckMessage(body, recipient)
        Next
        lastSendId += 1
        schedules.Add(lastSendId, New ScheduledSend With {.SenderNumber = sender, .Body = body,
            .Recipients = recipients, .DueAt = dueAt, .Active = active})
        Return lastSendId
    End Function
    
    ''' <summary>
    ''' Sends every active scheduled send whose time has come. Called before each request is
    ''' answered.
    ''' </summary>
    Public Sub SendDueSchedules()
        For Each pending In schedules.Values.Where(Function(s) s.Outcome Is Nothing AndAlso s.Active AndAlso s.DueAt <= Now)
            Try
                Dim bodies = pending.Recipients.Select(Function(r) pending.Body).ToArray()
                Dim senders = pending.Recipients.Select(Function(r) pending.SenderNumber).ToArray()
                pending.Outcome = "sent: " & String.Join(",", Send(bodies, pending.Recipients, senders))
            Catch fault As ServiceFault
                pending.Outcome = "failed: " & fault.Message
            End Try
        Next
    End Sub
    
    ''' <summary>
    ''' The scheduled send that sendID names while it still waits; Nothing when it is unknown
    ''' or already done.
    ''' </summary>
    Private Function Waiting(sendID As Long) As ScheduledSend
        Dim found As ScheduledSend = Nothing
        If schedules.TryGetValue(sendID, found) AndAlso found.Outcome Is Nothing Then
            Return found
        End If
        Return Nothing
    End Function
    
    Public Function SetActive(sendID As Long, active As Boolean) As Boolean
        Dim found = Waiting(sendID)
        If found Is Nothing Then
            Return False
        End If
        found.Active = active
        Return True
    End Function
    
    Public Function RemoveSchedule(sendID As Long) As Boolean
        Return Waiting(sendID) IsNot Nothing AndAlso schedules.Remove(sendID)
    End Function
    
    ''' <summary>
    ''' "waiting", "inactive", "sent: " with the new message IDs, or "failed: " with why.
    ''' </summary>
    Public Function ScheduleResult(sendID As Long) As String
        Dim found As ScheduledSend = Nothing
        If Not schedules.TryGetValue(sendID, found) Then
            Throw New ServiceFault("unknown sendID " & sendID)
        End If
        If found.Outcome IsNot Nothing Then
            Return found.Outcome
        End If
        Return If(found.Active, "waiting", "inactive")
    End Function
    
    Public Shared Function ParseMoment(dateText As String, timeText As String) As DateTime
        Dim moment As DateTime
        If DateTime.TryParseExact(dateText & " " & timeText, DateFormat & " " & TimeFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, moment) Then
            Return moment
        End If
        Throw New ServiceFault("give the date as " & DateFormat & " and the time as " & TimeFormat)
    End Function
End Class

''' <summary>
''' A message that arrived on one of the account's own numbers.
''' </summary>
Public Class ReceivedMessage
    Public SenderNumber As String
    Public ReceiverNumber As String
    Public Text As String
    Public ReciveID As Long
    Public Arrived As DateTime
    Public Unread As Boolean = True
End Class

''' <summary>
''' A send stored for a later date and time. Outcome stays Nothing until its time has come.
''' </summary>
Public Class ScheduledSend
    Public SenderNumber As String
    Public Body As String
    Public Recipients As String()
    Public DueAt As DateTime
    Public Active As Boolean
    Public Outcome As String
End Class

''' <summary>
''' A request the service refuses; the caller gets it as a SOAP fault.
''' </summary>
Public Class ServiceFault
    Inherits Exception
    
    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
End Class
