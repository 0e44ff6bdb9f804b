Imports System.Web.Services.Protocols

''' <summary>
''' Jobs 16 to 19: scheduled sends, switched on and off, their result, and their removal.
''' </summary>
Public Class ScheduleTests
    
    Private ReadOnly service As New smsWebService()
    
    Private Function Schedule(moment As DateTime, active As Boolean) As Long
        Return service.setSendSMSOnDateTime(Username, Password, Domain, Sender, "scheduled", {"5551234"}, DatePart(moment), TimePart(moment), active)
    End Function
    
    <Fact>
    Public Sub SendWhoseTimeHasComeIsSentToEveryRecipient()
        Dim body = "scheduled " & Guid.NewGuid().ToString()
        Dim past = Now.AddMinutes(-1)
        Dim sendID = service.setSendSMSOnDateTime(Username, Password, Domain, Sender, body, {OwnNumber, OtherOwnNumber}, DatePart(past), TimePart(past), True)
        Dim result = service.getResultOfSendSMSOnDateTime(Username, Password, Domain, sendID)
        Assert.StartsWith("sent: ", result)
        Dim ids = result.Substring("sent: ".Length).Split(","c).Select(AddressOf Long.Parse).ToArray()
        Assert.Equal({1, 1}, service.getMessageStatuses(Username, Password, Domain, ids))
        Dim received = service.getLastReciveSMS(Username, Password, Domain, 2)
        Assert.All(received, Sub(m) Assert.Equal(body, m.text))
        Assert.Equal({OtherOwnNumber, OwnNumber}, received.Select(Function(m) m.reciverNumber))
    End Sub
    
    <Fact>
    Public Sub ChangeActiveSwitchesAWaitingSendOnly()
        Dim sendID = Schedule(Now.AddDays(1), True)
        Assert.Equal("waiting", service.getResultOfSendSMSOnDateTime(Username, Password, Domain, sendID))
        Assert.True(service.changeActiveOfSendSMSOnDateTime(Username, Password, Domain, sendID, False))
        Assert.Equal("inactive", service.getResultOfSendSMSOnDateTime(Username, Password, Domain, sendID))
        Assert.False(service.changeActiveOfSendSMSOnDateTime(Username, Password, Domain, sendID + 1000000, True))
        Dim sent = Schedule(Now.AddMinutes(-1), True)
        service.getResultOfSendSMSOnDateTime(Username, Password, Domain, sent)
        Assert.False(service.changeActiveOfSendSMSOnDateTime(Username, Password, Domain, sent, False))
    End Sub
    
    <Fact>
    Public Sub InactiveSendIsNotSentWhenItsTimeComes()
        Dim sendID = Schedule(Now.AddMinutes(-1), False)
        Assert.Equal("inactive", service.getResultOfSendSMSOnDateTime(Username, Password, Domain, sendID))
        Assert.True(service.changeActiveOfSendSMSOnDateTime(Username, Password, Domain, sendID, True))
        Assert.StartsWith("sent: ", service.getResultOfSendSMSOnDateTime(Username, Password, Domain, sendID))
    End Sub
    
    <Fact>
    Public Sub RemovedSendIsGone()
        Dim sendID = Schedule(Now.AddDays(1), True)
        Assert.True(service.removeSendSMSOnDateTime(Username, Password, Domain, sendID))
        Assert.False(service.removeSendSMSOnDateTime(Username, Password, Domain, sendID))
        Assert.Throws(Of SoapException)(Function() service.getResultOfSendSMSOnDateTime(Username, Password, Domain, sendID))
    End Sub
    
    <Fact>
    Public Sub BadTimeIsFault()
        Assert.Throws(Of SoapException)(Function() service.setSendSMSOnDateTime(Username, Password, Domain, Sender, "x", {"5551234"}, "2026/12/16", "10.00", True))
    End Sub
End Class
