' STAND-IN for the hospital system's sign-in, another program: staff sign in there and it leaves
' the user code in Session("USERCODE"). This plain page takes a user code, checks that it is in the
' users table, sets the session and goes back to ReturnUrl. It checks no password.
Imports System.Configuration
Imports System.Web
Imports System.Web.SessionState
Imports Npgsql

Namespace HospitalSystem

    Public Class SignInPage
        Implements IHttpHandler, IRequiresSessionState

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim returnUrl As String = If(context.Request.QueryString("ReturnUrl"), "")
            If Not returnUrl.StartsWith("/") OrElse returnUrl.StartsWith("//") Then returnUrl = VirtualPathUtility.ToAbsolute("~/NS/IncidentEntry.aspx")
            Dim message As String = ""
            If context.Request.HttpMethod = "POST" Then
                Dim userCode As String = If(context.Request.Form("UserCode"), "").Trim()
                If userCode = "" Then
                    message = "Enter your user code."
                ElseIf Not UserExists(userCode) Then
                    message = "Unknown user code."
                Else
                    context.Session("USERCODE") = userCode
                    context.Response.Redirect(returnUrl, False)
                    Return
                End If
            End If
            context.Response.ContentType = "text/html"
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" &
                "<h1>Sign in</h1><p id=""message"">" & HttpUtility.HtmlEncode(message) & "</p>" &
                "<label>User code <input type=""text"" name=""UserCode"" id=""UserCode"" autofocus /></label> " &
                "<input type=""submit"" id=""btnSignIn"" value=""Sign in"" /></form></body></html>")
        End Sub

        Private Shared Function UserExists(ByVal userCode As String) As Boolean
            Using connection As New NpgsqlConnection(ConfigurationManager.AppSettings("ConnectionString"))
                connection.Open()
                Using command As New NpgsqlCommand("SELECT count(*) FROM users WHERE us_code = @code", connection)
                    command.Parameters.AddWithValue("code", userCode)
                    Return CLng(command.ExecuteScalar()) > 0
                End Using
            End Using
        End Function

    End Class

End Namespace
