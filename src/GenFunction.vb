Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Web

''' <summary>
''' General helpers the page calls: error log, date parsing, the signed-in check and FTP folders.
''' </summary>
Public Class GenFunction

    ''' <summary>
    ''' Appends the time, the message and the exception to the day's log file in the folder that
    ''' appSettings("LogFolder") names.
    ''' </summary>
    Public Sub AddToLogFile(ByVal Message As String, ByVal ex As Exception, Optional ByVal Source As String = "", Optional ByVal Extra As String = "")
        Try
            Dim folder As String = ConfigurationManager.AppSettings("LogFolder")
            If HttpContext.Current IsNot Nothing AndAlso folder.StartsWith("~") Then folder = HttpContext.Current.Server.MapPath(folder)
            Directory.CreateDirectory(folder)
            Dim text As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & Message
            If ex IsNot Nothing Then text &= Environment.NewLine & ex.ToString()
            File.AppendAllText(Path.Combine(folder, "Error_" & DateTime.Now.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & ".log"), text & Environment.NewLine)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Parses Text in exactly Format with the invariant culture; Value stays as it was when the
    ''' text does not fit.
    ''' </summary>
    Public Sub ConvertToDate(ByVal Text As String, ByRef Value As Date, ByVal Format As String)
        Dim parsed As Date
        If Date.TryParseExact(Text, Format, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then Value = parsed
    End Sub

    ''' <summary>
    ''' Sends a request whose session holds no USERCODE to the sign-in page that
    ''' appSettings("SignInPage") names, with the address to come back to.
    ''' </summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If context.Session Is Nothing OrElse Convert.ToString(context.Session("USERCODE")) = "" Then
            context.Response.Redirect(VirtualPathUtility.ToAbsolute(ConfigurationManager.AppSettings("SignInPage")) & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
        End If
    End Sub

    ''' <summary>
    ''' Creates each missing level of Folder under FtpRoot; True when the folder exists afterwards.
    ''' </summary>
    Public Function FtpCreateFolder(ByVal FtpRoot As String, ByVal UserName As String, ByVal Password As String, ByVal Folder As String) As Boolean
        Dim current As String = FtpRoot.TrimEnd("/"c)
        For Each part As String In Folder.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
            current &= "/" & part
            Try
                Dim request As FtpWebRequest = DirectCast(WebRequest.Create(current), FtpWebRequest)
                request.Method = WebRequestMethods.Ftp.MakeDirectory
                request.Credentials = New NetworkCredential(UserName, Password)
                request.GetResponse().Close()
            Catch ex As WebException
                ' The folder is there already when the server refuses to make it again.
            End Try
        Next
        Try
            Dim check As FtpWebRequest = DirectCast(WebRequest.Create(current & "/"), FtpWebRequest)
            check.Method = WebRequestMethods.Ftp.ListDirectory
            check.Credentials = New NetworkCredential(UserName, Password)
            check.GetResponse().Close()
            Return True
        Catch ex As WebException
            AddToLogFile("Method : FtpCreateFolder , Exception: " & ex.Message, ex)
            Return False
        End Try
    End Function

End Class
