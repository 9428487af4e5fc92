Imports System.Net
Imports HtmlAgilityPack
Imports Xunit

''' <summary>What a browser loads: the page's sections and every file it asks for.</summary>
Public Class ViewTests

    <Fact>
    Public Sub SignedInThePageShowsItsTabsAndEveryAddressItAsksForAnswers()
        Dim client As PageClient = PageClient.SignedIn()
        Assert.Equal(HttpStatusCode.OK, client.StatusCode)
        Assert.Equal("Incident Report", client.Element("Incident").InnerText)
        Assert.Equal("HOD Analysis", client.Element("Analysis").InnerText)
        Assert.Equal("Root Cause Analysis", client.Element("RootCause").InnerText)

        Dim nodes As HtmlNodeCollection = client.Document.DocumentNode.SelectNodes("//script[@src]|//link[@href]|//img[@src]|//input[@type='image'][@src]")
        Dim addresses As List(Of String) = nodes.Select(Function(n) WebUtility.HtmlDecode(n.GetAttributeValue(If(n.Name = "link", "href", "src"), ""))).Distinct().ToList()
        Assert.Contains("../Scripts/Quality/IncidentEntry.js", addresses)
        Dim page As New Uri(PageClient.BaseUrl & PageClient.PagePath)
        Dim failed As New List(Of String)
        For Each address As String In addresses
            client.Send("GET", New Uri(page, address).PathAndQuery, Nothing, Nothing)
            If client.StatusCode <> HttpStatusCode.OK Then failed.Add(CInt(client.StatusCode) & " " & address)
        Next
        Assert.Empty(failed)
    End Sub

End Class
