' The stand-in service's account (stubs/App.config) that the tests call with. They share its
' inbox and credit, so they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestAccount
    Public Const Username As String = "user"
    Public Const Password As String = "secret"
    Public Const Domain As String = "example.com"
    Public Const OwnNumber As String = "5550100"
    Public Const OtherOwnNumber As String = "5550101"
    Public Const Sender As String = "5550199"
    Public Const Price As Decimal = 0.25D
    
    ''' <summary>
    ''' Sends a message with a text of its own to one of the account's numbers and gives the
    ''' message as it arrived there.
    ''' </summary>
    Public Function Receive(service As smsWebService, number As String) As reciveInfo
        Dim text = "test " & Guid.NewGuid().ToString()
        service.sendSingleSMS(Username, Password, Domain, text, number, Sender)
        Return service.getAllReciveSMSWithNumber(Username, Password, Domain, number).Single(Function(m) m.text = text)
    End Function
    
    ''' <summary>
    ''' A moment as the service writes dates and times.
    ''' </summary>
    Public Function DatePart(moment As DateTime) As String
        Return moment.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
    End Function
    
    Public Function TimePart(moment As DateTime) As String
        Return moment.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function
End Module
