Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization
Imports HtmlAgilityPack

''' <summary>
''' Drives the running page over HTTP as a browser does: one session (cookies), GET, postbacks with
''' the form's fields, and page methods as JSON.
''' </summary>
Public Class PageClient
    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("PAGE_URL"), "http://127.0.0.1:8080")
    Public Const PagePath As String = "/NS/IncidentEntry.aspx"
    Public Const DateFormat As String = "dd/MM/yyyy hh:mm:ss tt"

    Private ReadOnly Cookies As New CookieContainer
    Private PostUrl As String
    Public Property Html As String
    Public Property StatusCode As HttpStatusCode
    Public Property Location As String
    Public Property Document As New HtmlDocument

    ' Mono 6.8 keeps a timer for each idle connection and each request's timeouts. The runner's last
    ' timer wakes Mono's timer thread to sort them all as the runner exits; an abort that lands in that
    ' sort crashes the runner with every test passed. So the tests' requests make no timers (test.sh's
    ' timeout still ends a request that hangs).
    Shared Sub New()
        ServicePointManager.MaxServicePointIdleTime = Threading.Timeout.Infinite
    End Sub

    ''' <summary>A request to Url without time limits, so that it leaves no timer (see above).</summary>
    Public Shared Function NewRequest(ByVal Url As String) As HttpWebRequest
        Dim request As HttpWebRequest = DirectCast(WebRequest.Create(Url), HttpWebRequest)
        request.Timeout = Threading.Timeout.Infinite
        request.ReadWriteTimeout = Threading.Timeout.Infinite
        Return request
    End Function

    ''' <summary>A client signed in as UserCode, on the page opened with Query.</summary>
    Public Shared Function SignedIn(Optional ByVal UserCode As String = "NURSE1", Optional ByVal Query As String = "") As PageClient
        Dim client As New PageClient
        client.Send("POST", "/SignIn.aspx", "UserCode=" & Uri.EscapeDataString(UserCode), "application/x-www-form-urlencoded")
        client.Open(Query)
        Return client
    End Function

    Public Sub Open(Optional ByVal Query As String = "")
        Load(Send("GET", PagePath & Query, Nothing, Nothing))
        PostUrl = PagePath & Query
    End Sub

    ''' <summary>Takes Body as the page the client now shows.</summary>
    Private Sub Load(ByVal Body As String)
        Html = Body
        Document = New HtmlDocument
        Document.LoadHtml(Html)
    End Sub

    ''' <summary>Sends one request in the client's session and gives back the response body.</summary>
    Public Function Send(ByVal Method As String, ByVal Path As String, ByVal Body As String, ByVal ContentType As String, Optional ByVal FollowRedirects As Boolean = True)
        Dim request As HttpWebRequest = NewRequest(BaseUrl & Path)
        request.Method = Method
        request.CookieContainer = Cookies
        request.AllowAutoRedirect = FollowRedirects
        If Body IsNot Nothing Then
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(Body)
            request.ContentType = ContentType
            Using stream As Stream = request.GetRequestStream()
                stream.Write(bytes, 0, bytes.Length)
            End Using
        End If
        Dim response As HttpWebResponse
        Try
            response = DirectCast(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            response = DirectCast(ex.Response, HttpWebResponse)
        End Try
        Using response
            StatusCode = response.StatusCode
            Location = response.Headers("Location")
            Using reader As New StreamReader(response.GetResponseStream())
                Return reader.ReadToEnd()
            End Using
        End Using
    End Function

    ''' <summary>The value an input, text area or select of the form holds now (Nothing when absent).</summary>
    Public Function Field(ByVal Name As String) As String
        Dim fields As Dictionary(Of String, String) = FormFields()
        Return If(fields.ContainsKey(Name), fields(Name), Nothing)
    End Function

    Public Function Element(ByVal Id As String) As HtmlNode
        Return Document.GetElementbyId(Id)
    End Function

    ''' <summary>True when the input Name is rendered disabled.</summary>
    Public Function Disabled(ByVal Name As String) As Boolean
        Return Document.DocumentNode.SelectSingleNode("//input[@name='" & Name & "']").Attributes("disabled") IsNot Nothing
    End Function

    ''' <summary>The posted name of the control Id inside the repeater Repeater (in its footer, the last).</summary>
    Public Function NameIn(ByVal Repeater As String, ByVal Id As String) As String
        Return Document.DocumentNode.SelectNodes("//input[@name]").Select(Function(n) n.GetAttributeValue("name", "")).Last(Function(n) n.StartsWith(Repeater & "$") AndAlso n.EndsWith("$" & Id))
    End Function

    ''' <summary>The values of the field Id in each shown row of the repeater Repeater.</summary>
    Public Function Rows(ByVal Repeater As String, ByVal Id As String) As List(Of String)
        Return FormFields().Where(Function(f) f.Key.StartsWith(Repeater & "$") AndAlso f.Key.EndsWith("$" & Id)).Select(Function(f) f.Value).ToList()
    End Function

    ''' <summary>What the browser posts for the form as it stands: names and values.</summary>
    Public Function FormFields() As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each node As HtmlNode In If(Document.DocumentNode.SelectNodes("//input|//textarea|//select"), Enumerable.Empty(Of HtmlNode)())
            Dim name As String = node.GetAttributeValue("name", "")
            If name = "" OrElse node.Attributes("disabled") IsNot Nothing Then Continue For
            Dim type As String = node.GetAttributeValue("type", "text").ToLowerInvariant()
            Select Case True
                Case node.Name = "textarea"
                    fields(name) = WebUtility.HtmlDecode(node.InnerHtml)
                Case node.Name = "select"
                    Dim selected As HtmlNode = If(node.SelectSingleNode(".//option[@selected]"), node.SelectSingleNode(".//option"))
                    If selected IsNot Nothing Then fields(name) = WebUtility.HtmlDecode(selected.GetAttributeValue("value", selected.InnerText))
                Case type = "checkbox" OrElse type = "radio"
                    If node.Attributes("checked") IsNot Nothing Then fields(name) = WebUtility.HtmlDecode(node.GetAttributeValue("value", "on"))
                Case type = "submit" OrElse type = "button" OrElse type = "image" OrElse type = "file"
                Case Else
                    fields(name) = WebUtility.HtmlDecode(node.GetAttributeValue("value", ""))
            End Select
        Next
        Return fields
    End Function

    ''' <summary>
    ''' Posts the form back as a click on the server button Target, with Changes (Nothing unchecks
    ''' or removes a field). An image button posts its name.x and name.y instead of an event target.
    ''' </summary>
    Public Sub Postback(ByVal Target As String, Optional ByVal Changes As Dictionary(Of String, String) = Nothing, Optional ByVal Argument As String = "")
        Dim fields As Dictionary(Of String, String) = FormFields()
        If Changes IsNot Nothing Then
            For Each change In Changes
                If change.Value Is Nothing Then fields.Remove(change.Key) Else fields(change.Key) = change.Value
            Next
        End If
        Dim button As HtmlNode = Document.DocumentNode.SelectSingleNode("//input[@name='" & Target & "']")
        If button IsNot Nothing AndAlso button.Attributes("disabled") IsNot Nothing Then Throw New InvalidOperationException(Target & " is disabled")
        If button IsNot Nothing AndAlso button.GetAttributeValue("type", "") = "image" Then
            fields(Target & ".x") = "1"
            fields(Target & ".y") = "1"
        ElseIf button IsNot Nothing AndAlso button.GetAttributeValue("type", "") = "submit" Then
            fields(Target) = button.GetAttributeValue("value", "")
        Else
            fields("__EVENTTARGET") = Target
            fields("__EVENTARGUMENT") = Argument
        End If
        Dim body As String = String.Join("&", fields.Select(Function(f) WebUtility.UrlEncode(f.Key) & "=" & WebUtility.UrlEncode(f.Value)))
        Load(Send("POST", PostUrl, body, "application/x-www-form-urlencoded"))
    End Sub

    ''' <summary>Calls the page method Name with Args as JSON and gives back its "d".</summary>
    Public Function PageMethod(ByVal Name As String, ByVal Args As Object) As Object
        Dim json As New JavaScriptSerializer
        Dim answer As String = Send("POST", PagePath & "/" & Name, json.Serialize(Args), "application/json; charset=utf-8")
        Return DirectCast(json.DeserializeObject(answer), Dictionary(Of String, Object))("d")
    End Function

    ''' <summary>The messages the response shows the user through ShowError(kind, text).</summary>
    Public Function Messages() As List(Of String)
        Return Text.RegularExpressions.Regex.Matches(Html, "ShowError\('\w+','([^']*)'\)").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    Public Shared Function ParseDate(ByVal Text As String) As Date
        Return Date.ParseExact(Text, DateFormat, CultureInfo.InvariantCulture)
    End Function
End Class
