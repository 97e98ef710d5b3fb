''' <summary>
''' Checks that User.AdminUrl takes http or https from the SSL flag alone and drops any port in the
''' URL.
''' </summary>
Public Class UserTests

    <Fact>
    Public Sub AdminUrlTakesTheSchemeFromSslModeAndDropsThePort()
        Assert.Equal("https://localhost/DCAdmin/OBVILIO.asmx", New User("u", "p", "http://localhost:8080/DCAdmin/OBVILIO.asmx", True).AdminUrl)
        Assert.Equal("http://localhost/DCAdmin/OBVILIO.asmx", New User("u", "p", "https://localhost:8443/DCAdmin/OBVILIO.asmx", False).AdminUrl)
    End Sub

End Class
