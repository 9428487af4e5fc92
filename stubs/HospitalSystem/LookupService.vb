' STAND-IN for the hospital system's lookup service, another program: pages ask it for the
' employees or the locations whose name or code contains what the user typed, to pick one from a
' list. This handler answers GET Lookup.ashx?list=employees|locations&term=TEXT with a JSON array,
' at most 20 entries, from the database: employees as {alias, code, name, designation,
' designationCode}, locations as {code, name}.
Imports System.Collections.Generic
Imports System.Configuration
Imports System.Web
Imports System.Web.Script.Serialization
Imports Npgsql

Namespace HospitalSystem

    Public Class LookupService
        Implements IHttpHandler

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim term As String = If(context.Request.QueryString("term"), "").Trim()
            Dim rows As New List(Of Dictionary(Of String, String))
            Select Case context.Request.QueryString("list")
                Case "employees"
                    If term <> "" Then rows = Query("SELECT e.emc_alias, e.em_code, e.emc_name, d.dsc_desc, d.ds_code FROM employees e " &
                        "LEFT JOIN designations d ON d.ds_code = e.ds_code WHERE strpos(lower(e.emc_name), lower(@term)) > 0 " &
                        "OR strpos(lower(e.emc_alias), lower(@term)) > 0 OR strpos(lower(e.em_code), lower(@term)) > 0 " &
                        "ORDER BY e.emc_name LIMIT 20", term, {"alias", "code", "name", "designation", "designationCode"})
                Case "locations"
                    If term <> "" Then rows = Query("SELECT hl_code, hlc_location FROM locations WHERE strpos(lower(hlc_location), lower(@term)) > 0 " &
                        "OR strpos(lower(hl_code), lower(@term)) > 0 ORDER BY hlc_location LIMIT 20", term, {"code", "name"})
                Case Else
                    context.Response.StatusCode = 400
                    Return
            End Select
            context.Response.ContentType = "application/json"
            context.Response.Write(New JavaScriptSerializer().Serialize(rows))
        End Sub

        ''' <summary>The rows of Sql, which takes the typed text as @term, with their columns named Keys.</summary>
        Private Shared Function Query(ByVal Sql As String, ByVal Term As String, ByVal Keys As String()) As List(Of Dictionary(Of String, String))
            Dim rows As New List(Of Dictionary(Of String, String))
            Using connection As New NpgsqlConnection(ConfigurationManager.AppSettings("ConnectionString"))
                connection.Open()
                Using command As New NpgsqlCommand(Sql, connection)
                    command.Parameters.AddWithValue("term", Term)
                    Using reader As NpgsqlDataReader = command.ExecuteReader()
                        While reader.Read()
                            Dim row As New Dictionary(Of String, String)
                            For i As Integer = 0 To Keys.Length - 1
                                row(Keys(i)) = Convert.ToString(reader(i))
                            Next
                            rows.Add(row)
                        End While
                    End Using
                End Using
            End Using
            Return rows
        End Function

    End Class

End Namespace
