''' <summary>
''' Job 23: the endpoint comes from the setting in App.config, and the Url /
''' UseDefaultCredentials rule of smsWebService.
''' </summary>
Public Class EndpointTests
    
    <Fact>
    Public Sub NewTakesUrlFromSettingAndTurnsOnDefaultCredentialsForLocalEndpoint()
        Dim service As New smsWebService()
        ' The expected value is the endpoint setting in this test project's App.config.
        Assert.Equal("http://localhost:8080/smsWebService.asmx", service.Url)
        Assert.True(service.UseDefaultCredentials)
    End Sub
    
    ''' <summary>
    ''' A different host gives False, and so does localhost without a port. Only localhost on
    ''' another port keeps True.
    ''' </summary>
    <Theory>
    <InlineData("http://sms.example.com/smsWebService.asmx", False)>
    <InlineData("http://localhost/smsWebService.asmx", False)>
    <InlineData("http://localhost:9090/smsWebService.asmx", True)>
    Public Sub MovingFromLocalEndpointWithdrawsAutomaticCredentialsOnlyForNonLocalUrl(url As String, expected As Boolean)
        Dim service As New smsWebService()
        service.Url = url
        Assert.Equal(url, service.Url)
        Assert.Equal(expected, service.UseDefaultCredentials)
    End Sub
    
    <Fact>
    Public Sub CredentialsSetByCallerSurviveMoveToNonLocalUrl()
        Dim service As New smsWebService()
        ' The value is set by the caller here rather than by the Url rule, so moving to a
        ' non-local URL leaves it on.
        service.UseDefaultCredentials = True
        service.Url = "http://sms.example.com/smsWebService.asmx"
        Assert.True(service.UseDefaultCredentials)
    End Sub
    
    <Fact>
    Public Sub MalformedUrlIsRefused()
        Dim service As New smsWebService()
        ' The Url setter parses the text as a URI and refuses it with UriFormatException.
        Assert.Throws(Of UriFormatException)(Sub() service.Url = "not a url")
    End Sub
End Class
