Imports Xunit

''' <summary>Images of a report on the hospital's FTP server: attach, list, delete.</summary>
Public Class AttachmentTests

    ''' <summary>
    ''' Fixed bytes that each upload sends and that the served file must match byte for byte.
    ''' </summary>
    Private Shared ReadOnly Image As Byte() = Convert.FromBase64String("iVBORw0KGgoAAAANSUhEUgAAAAEAAAABCAYAAAAfFcSJAAAADUlEQVR42mP8z8BQDwAEhQGAhKmMIQAAAABJRU5ErkJggg==")

    Private Shared Function Upload(ByVal client As PageClient, ByVal Ext As String, ByVal Slno As String) As String
        ' UploadImage takes the bytes as base64, with an extension and a report number, and
        ' answers an object whose Flag reads Success or Failure.
        Dim answer = DirectCast(client.PageMethod("UploadImage", New With {.data = Convert.ToBase64String(Image), .ext = Ext, .incidentno = Slno}), Dictionary(Of String, Object))
        Return CStr(answer("Flag"))
    End Function

    <Fact>
    Public Sub ImagesAreAttachedListedServedAndDeleted()
        Dim client As PageClient = IncidentEntryTests.SavedReport()
        Dim slno As String = client.Field("hdnIncdSlno")
        ' A postback of btnUpload redraws the attachment list, so one goes before each look at its
        ' rows.
        client.Postback("btnUpload")
        Assert.Empty(client.Rows("rptAttachmants", "hidFilename"))
        Assert.Equal("Success", Upload(client, "png", slno))
        ' A number carrying ../ or an extension holding a slash is refused, and neither leaves a
        ' file: the list below holds a single name.
        Assert.Equal("Failure", Upload(client, "png", "../" & slno))
        Assert.Equal("Failure", Upload(client, "p/ng", slno))
        client.Postback("btnUpload")
        Dim names As List(Of String) = client.Rows("rptAttachmants", "hidFilename")
        Assert.Single(names)
        Assert.Matches("^" & slno & "_\d{14}\.png$", names(0))
        Dim path As String = client.Rows("rptAttachmants", "hidPath")(0)
        Assert.Equal("/Images/Quality/" & slno & "/" & names(0), path)
        ' Fetched with a bare request that has none of the client's cookies, so the file must be
        ' served outside the session.
        Using response As Net.WebResponse = PageClient.NewRequest(PageClient.BaseUrl & path).GetResponse(), data As New IO.MemoryStream
            response.GetResponseStream().CopyTo(data)
            Assert.Equal(Image, data.ToArray())
        End Using
        ' DeleteImage answers a plain string, not an object with a Flag.
        Assert.Equal("Success", CStr(client.PageMethod("DeleteImage", New With {.imageName = names(0), .incidentno = slno})))
        client.Postback("btnUpload")
        Assert.Empty(client.Rows("rptAttachmants", "hidFilename"))
    End Sub

End Class
