Imports Xunit

Public Class FoundationTests

    <Fact>
    Public Sub WithoutSessionThePageSendsToSignIn()
        Dim client As New PageClient
        ' Redirects are not followed, so the 302 and its Location header stay visible to the
        ' asserts.
        client.Send("GET", PageClient.PagePath, Nothing, Nothing, False)
        Assert.Equal(Net.HttpStatusCode.Found, client.StatusCode)
        Assert.StartsWith("/SignIn.aspx?ReturnUrl=", client.Location)
    End Sub

    <Fact>
    Public Sub SignedInThePageOpensWithNowAndTheReporter()
        Dim client As PageClient = PageClient.SignedIn("NURSE1")
        Assert.Equal(Net.HttpStatusCode.OK, client.StatusCode)
        Dim shown As Date = PageClient.ParseDate(client.Field("txtIncdDate"))
        ' The shown time must lie between 5 seconds ahead of and 2 minutes behind the test's own
        ' clock.
        Assert.InRange((Date.Now - shown).TotalSeconds, -5, 120)
        Assert.Equal("Anita Thomas", client.Field("txtReportedBy"))
        Assert.Equal("4096", client.Field("hdnMaxFileSize"))
    End Sub

End Class
