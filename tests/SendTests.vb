Imports System.Web.Services.Protocols

''' <summary>
''' Jobs 1 to 4 and 20: sending, queueing, the status of what was sent, and the credit.
''' </summary>
Public Class SendTests
    
    Private ReadOnly service As New smsWebService()
    
    <Fact>
    Public Sub SendSingleSMSGivesOneNewIdEachTime()
        Dim first = service.sendSingleSMS(Username, Password, Domain, "one", "5551234", Sender)
        Dim second = service.sendSingleSMS(Username, Password, Domain, "two", "5551234", Sender)
        Assert.Single(first)
        Assert.Single(second)
        Assert.True(second(0) > first(0))
    End Sub
    
    <Fact>
    Public Sub SendSMSEnqueeGivesOneIdPerMessageAndDeliversEach()
        Dim texts = {"queued " & Guid.NewGuid().ToString(), "queued " & Guid.NewGuid().ToString()}
        Dim ids = service.sendSMSEnquee(Username, Password, Domain, texts, {OwnNumber, OtherOwnNumber}, {Sender, Sender}, {0, 0}, {"", ""}, {1, 1}, {1, 1})
        Assert.Equal(2, ids.Distinct().Count())
        Dim received = service.getAllReciveSMS(Username, Password, Domain)
        Assert.Equal(OwnNumber, received.Single(Function(m) m.text = texts(0)).reciverNumber)
        Assert.Equal(OtherOwnNumber, received.Single(Function(m) m.text = texts(1)).reciverNumber)
    End Sub
    
    <Fact>
    Public Sub GetMessageStatusTellsDeliveredFromUnknown()
        Dim id = service.sendSingleSMS(Username, Password, Domain, "status", "5551234", Sender)(0)
        Assert.Equal(1, service.getMessageStatus(Username, Password, Domain, id))
        Assert.Equal(-1, service.getMessageStatus(Username, Password, Domain, id + 1000000))
    End Sub
    
    <Fact>
    Public Sub GetMessageStatusesAnswersInOrder()
        Dim id = service.sendSingleSMS(Username, Password, Domain, "statuses", "5551234", Sender)(0)
        Assert.Equal({-1, 1, -1}, service.getMessageStatuses(Username, Password, Domain, {id + 1000000, id, -5}))
    End Sub
    
    <Fact>
    Public Sub GetCreditFallsByThePriceOfEachMessage()
        Dim before = service.getCredit(Username, Password, Domain)
        service.sendSMSEnquee(Username, Password, Domain, {"a", "b"}, {"5551234", "5551235"}, {Sender, Sender}, {0, 0}, {"", ""}, {1, 1}, {1, 1})
        Assert.Equal(before - 2 * Price, service.getCredit(Username, Password, Domain))
    End Sub
    
    <Fact>
    Public Sub RefusedMessageIsFaultAndCostsNothing()
        Dim before = service.getCredit(Username, Password, Domain)
        Assert.Throws(Of SoapException)(Function() service.sendSingleSMS(Username, Password, Domain, "x", "not a number", Sender))
        Assert.Throws(Of SoapException)(Function() service.sendSMSEnquee(Username, Password, Domain, {"x", ""}, {"5551234", "5551235"}, {Sender, Sender}, {0, 0}, {"", ""}, {1, 1}, {1, 1}))
        Assert.Equal(before, service.getCredit(Username, Password, Domain))
    End Sub
End Class
