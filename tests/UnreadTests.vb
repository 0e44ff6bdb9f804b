''' <summary>
''' Jobs 12 to 15: counting and fetching the unread messages, oldest first.
''' </summary>
Public Class UnreadTests
    
    Private ReadOnly service As New smsWebService()
    
    <Fact>
    Public Sub GetUnreadSMSGivesOldestFirstAndMarksThemRead()
        service.GetUnreadSMS(Username, Password, Domain, Integer.MaxValue)
        Dim older = Receive(service, OwnNumber)
        Dim newer = Receive(service, OtherOwnNumber)
        Assert.Equal(2, service.GetTotalUnreadSMS(Username, Password, Domain))
        Assert.Equal(older.reciveID, service.GetUnreadSMS(Username, Password, Domain, 1).Single().reciveID)
        Assert.Equal(1, service.GetTotalUnreadSMS(Username, Password, Domain))
        Assert.Equal(newer.reciveID, service.GetUnreadSMS(Username, Password, Domain, 5).Single().reciveID)
        Assert.Equal(0, service.GetTotalUnreadSMS(Username, Password, Domain))
    End Sub
    
    <Fact>
    Public Sub GetUnreadSMSWithNumberLeavesOtherNumbersUnread()
        service.GetUnreadSMS(Username, Password, Domain, Integer.MaxValue)
        Dim onOwn = Receive(service, OwnNumber)
        Receive(service, OtherOwnNumber)
        Assert.Equal(1, service.GetTotalUnreadSMSWithNumber(Username, Password, Domain, OwnNumber))
        Assert.Equal(onOwn.reciveID, service.GetUnreadSMSWithNumber(Username, Password, Domain, OwnNumber, 5).Single().reciveID)
        Assert.Equal(0, service.GetTotalUnreadSMSWithNumber(Username, Password, Domain, OwnNumber))
        Assert.Equal(1, service.GetTotalUnreadSMS(Username, Password, Domain))
    End Sub
End Class
