' Sends one message through the library to the service that the setting in App.config names,
' then prints the message's ID, its status, the credit left and the messages received on the
' recipient's number.
Module Program
    
    Sub Main(args As String())
        If args.Length <> 6 Then
            Console.WriteLine("usage: mono smsWebServiceExample.exe username password domain sender recipient text")
            Environment.Exit(2)
        End If
        Dim username = args(0)
        Dim password = args(1)
        Dim domain = args(2)
        Dim recipient = args(4)
        Dim service As New SMSWebService.com.telberen.services.smsWebService()
        Dim messageId = service.sendSingleSMS(username, password, domain, args(5), recipient, args(3))(0)
        Console.WriteLine("message ID: " & messageId)
        Console.WriteLine("status: " & service.getMessageStatus(username, password, domain, messageId))
        Console.WriteLine("credit left: " & service.getCredit(username, password, domain))
        For Each message In service.getAllReciveSMSWithNumber(username, password, domain, recipient)
            Console.WriteLine("received " & message.reciveID & " from " & message.senderNumber & " at " & message.date & " " & message.time & ": " & message.text)
        Next
    End Sub
End Module
