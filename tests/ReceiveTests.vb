Imports System.Web.Services.Protocols

''' <summary>
''' Jobs 5 to 11: reading the messages that arrived on the account's numbers.
''' </summary>
Public Class ReceiveTests
    
    ''' <summary>
    ''' The service keeps messages from earlier tests, so each test finds its own message by
    ''' reciveID instead of counting results.
    ''' </summary>
    Private ReadOnly service As New smsWebService()
    
    <Fact>
    Public Sub GetAllReciveSMSHoldsWhatArrived()
        Dim message = Receive(service, OwnNumber)
        Dim found = service.getAllReciveSMS(Username, Password, Domain).Single(Function(m) m.reciveID = message.reciveID)
        Assert.Equal(Sender, found.senderNumber)
        Assert.Equal(OwnNumber, found.reciverNumber)
        Assert.Equal(message.text, found.text)
    End Sub
    
    <Fact>
    Public Sub GetAllReciveSMSWithNumberHoldsOnlyThatNumber()
        Dim onOther = Receive(service, OtherOwnNumber)
        Dim onOwn = service.getAllReciveSMSWithNumber(Username, Password, Domain, OwnNumber)
        Assert.All(onOwn, Sub(m) Assert.Equal(OwnNumber, m.reciverNumber))
        Assert.DoesNotContain(onOwn, Function(m) m.reciveID = onOther.reciveID)
    End Sub
    
    <Fact>
    Public Sub GetAllReciveSMSOnDateKeepsToTheRange()
        Dim message = Receive(service, OwnNumber)
        ' The date and time are parsed back with the same formats the service writes them in.
        Dim arrived = DateTime.ParseExact(message.date & " " & message.time, "yyyy/MM/dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        ' Start and end are both the second the message arrived. The range includes both ends, so
        ' a message at 10:00:05 is found with 10:00:05 to 10:00:05.
        Dim around = service.getAllReciveSMSOnDate(Username, Password, Domain, DatePart(arrived), TimePart(arrived), DatePart(arrived), TimePart(arrived))
        Assert.Contains(around, Function(m) m.reciveID = message.reciveID)
        Dim before = arrived.AddSeconds(-1)
        ' The range runs from a day before up to one second before the arrival. A message at
        ' 10:00:05 lies outside a range ending at 10:00:04.
        Assert.DoesNotContain(service.getAllReciveSMSOnDate(Username, Password, Domain, DatePart(before.AddDays(-1)), TimePart(before), DatePart(before), TimePart(before)), Function(m) m.reciveID = message.reciveID)
    End Sub
    
    <Fact>
    Public Sub GetReciveSMSWithNumberOnDateKeepsToNumberAndRange()
        Dim message = Receive(service, OwnNumber)
        ' Both numbers are asked about over the same range, a minute either side of now, so only
        ' the number decides whether the message appears.
        Dim start = Now.AddMinutes(-1)
        Dim finish = Now.AddMinutes(1)
        Dim onOwn = service.getReciveSMSWithNumberOnDate(Username, Password, Domain, OwnNumber, DatePart(start), TimePart(start), DatePart(finish), TimePart(finish))
        Dim onOther = service.getReciveSMSWithNumberOnDate(Username, Password, Domain, OtherOwnNumber, DatePart(start), TimePart(start), DatePart(finish), TimePart(finish))
        Assert.Contains(onOwn, Function(m) m.reciveID = message.reciveID)
        Assert.DoesNotContain(onOther, Function(m) m.reciveID = message.reciveID)
    End Sub
    
    <Fact>
    Public Sub GetReciveSMSOnReciveIDFindsThatOneOrNone()
        Dim message = Receive(service, OwnNumber)
        Assert.Equal(message.text, service.getReciveSMSOnReciveID(Username, Password, Domain, message.reciveID).Single().text)
        ' Adding 1000000 gives an ID that no received message holds, which must give an empty list
        ' rather than a fault.
        Assert.Empty(service.getReciveSMSOnReciveID(Username, Password, Domain, message.reciveID + 1000000))
    End Sub
    
    <Fact>
    Public Sub GetLastReciveSMSGivesNewestFirst()
        Dim older = Receive(service, OwnNumber)
        Dim newer = Receive(service, OtherOwnNumber)
        ' With a count of 2 the newest comes first, even though the two messages arrived on
        ' different numbers.
        Assert.Equal({newer.reciveID, older.reciveID}, service.getLastReciveSMS(Username, Password, Domain, 2).Select(Function(m) m.reciveID))
    End Sub
    
    <Fact>
    Public Sub GetLastReciveSMSWithNumberSkipsOtherNumbers()
        Dim onOwn = Receive(service, OwnNumber)
        Receive(service, OtherOwnNumber)
        ' A newer message arrived on the other number, yet with a number given the newest one on
        ' OwnNumber is returned.
        Assert.Equal(onOwn.reciveID, service.getLastReciveSMSWithNumber(Username, Password, Domain, OwnNumber, 1).Single().reciveID)
    End Sub
    
    <Fact>
    Public Sub DateInAnotherFormatIsFault()
        ' The start date is not in yyyy/MM/dd form, so the service answers with a fault and the
        ' proxy throws SoapException.
        Assert.Throws(Of SoapException)(Function() service.getAllReciveSMSOnDate(Username, Password, Domain, "16.12.2026", "10:00:00", "2026/12/16", "10:00:00"))
    End Sub
End Class
