Imports System.Data
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Globalization
Imports System.Web
Imports System.Web.Services
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports System.IO
Imports System.Net
Imports Cylaza.Sysatro.CAS.Core

Partial Class Quality_IncidentEntry
    Inherits System.Web.UI.Page

#Region "WEB METHOD"

    'Image Functions
    <WebMethod()>
    Public Shared Function UploadImage(data As String, ext As String, incidentno As String) As Dictionary(Of String, String)
        ' Receives a Base64 image from the browser, stages it in a temporary file on the web
        ' server and pushes it to the FTP image store under /Quality/<incident>/. The caller reads
        ' the outcome from the "Flag" entry of the returned dictionary.
        Dim GenFn As New GenFunction
        Dim fileData As Byte()
        ' This runs before the Try, so invalid or null Base64 surfaces as an error from the web
        ' method rather than as a Failure flag.
        fileData = Convert.FromBase64String(data)
        Dim fstr As FileStream
        ' This in-memory copy only feeds the presence test below and is disposed in Finally. The
        ' upload itself goes through the temp file.
        Dim stream = New MemoryStream(fileData, 0, fileData.Length)
        stream.Write(fileData, 0, fileData.Length)
        Dim ftpImagePath As String = ""
        Dim ftpUserName As String = ""
        Dim ftppassword As String = ""
        Dim ftpFolder As String = ""


        Dim filefolder As String
        ' Stays empty when FtpCreateFolder returns False, because that path reaches the final
        ' Return without adding a Flag key.
        Dim ReturnValue = New Dictionary(Of String, String)
        Try
            Dim _hosSettingsDto As HospitalSettingsDto
            Dim _hosSettingsBLL As SettingsBLL
            _hosSettingsBLL = New SettingsBLL()
            _hosSettingsDto = _hosSettingsBLL.GetHospitalSettings()

            ' Root URL, user name and password are read afresh from the hospital settings on every
            ' call.
            ftpImagePath = _hosSettingsDto.FtpImagePath
            ftpUserName = _hosSettingsDto.FtpUserName
            ftppassword = _hosSettingsDto.FtpPassword
            ftpFolder = "/Quality/"
            ' Both values end up inside the FTP URL, so each must be a single name. With
            ' incidentno "INC/7" or ".." the method returns Failure before touching the server. An
            ' empty value passes the check.
            If Not IsPathSegment(incidentno) OrElse Not IsPathSegment(ext) Then
                ReturnValue.Add("Flag", "Failure")
                Return ReturnValue
            End If
            ' With incidentno "INC7" this gives "/Quality/INC7/", a path below the configured FTP
            ' root.
            filefolder = ftpFolder + incidentno + "/"
            ' Only the copy used for the file URL is trimmed. FtpCreateFolder below still receives
            ' the setting as stored.
            ftpImagePath = ftpImagePath.TrimEnd("/"c)

            If GenFn.FtpCreateFolder(_hosSettingsDto.FtpImagePath, ftpUserName, ftppassword, filefolder) Then
                ' The name is the incident number plus the current local time to the second (day,
                ' month, year, 24-hour time), so two uploads for one incident within the same
                ' second get the same name.
                Dim filename As String = incidentno + "_" + Date.Now.ToString("ddMMyyyyHHmmss")
                If stream IsNot Stream.Null Or Not IsNothing(stream) Then
                    ' The staging folder sits one level above the page's folder and is created on
                    ' first use.
                    Dim tmppath As String = HttpContext.Current.Server.MapPath(".") + "/../Documents/Temp/"
                    If Not Directory.Exists(tmppath) Then
                        Directory.CreateDirectory(tmppath)
                    End If

                    ' A GUID name opened with FileMode.CreateNew keeps concurrent requests from
                    ' sharing or overwriting a staging file.
                    Dim tmpfile As String = tmppath + Guid.NewGuid().ToString("N") + ".tmp"
                    fstr = New FileStream(tmpfile, FileMode.CreateNew, FileAccess.ReadWrite)
                    fstr.Write(fileData, 0, fileData.Length)
                    fstr.Dispose()
                    ' Joins the trimmed root, the incident folder and the timestamped name, then
                    ' appends the caller's extension after a dot.
                    Dim ftpfilepath As String = ftpImagePath & "/" & filefolder & "/" & filename & "." + ext

                    ' UploadFile deletes the temp file on success. A WebException from it is
                    ' rethrown and lands in the Catch below as Failure.
                    If UploadFile(fileData, ftpfilepath, ftpUserName, ftppassword, ftpImagePath, filefolder, tmpfile) Then
                        ReturnValue.Add("Flag", "Success")
                    Else
                        ReturnValue.Add("Flag", "Failure")
                    End If
                    Return ReturnValue
                End If
            End If


        Catch ex As Exception
            ' Every exception inside the Try, including those rethrown by UploadFile, is logged
            ' and turned into a Failure flag.
            GenFn.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            ReturnValue.Add("Flag", "Failure")
            Return ReturnValue
        Finally
            ' Runs on every exit, including the early validation return, so the in-memory copy is
            ' always released.
            stream.Flush()
            stream.Dispose()

        End Try
        Return ReturnValue
    End Function
    ''' <summary>
    ''' True only for a non-null value that has no character banned in file names (on Windows this
    ''' includes both slashes) and no percent sign, and is not "." or "..". The percent test keeps
    ''' escaped forms such as "%2F" out of the FTP URL. "IMG_1.jpg" passes and "a\b" fails.
    ''' </summary>
    Private Shared Function IsPathSegment(ByVal value As String) As Boolean
        Return value IsNot Nothing AndAlso value.IndexOfAny(Path.GetInvalidFileNameChars()) < 0 AndAlso value.IndexOf("%"c) < 0 AndAlso value <> "." AndAlso value <> ".."
    End Function
    ''' <summary>
    ''' Sends the staged file named by filename to the FTP URL FtpFileName as one binary upload in
    ''' passive mode, then deletes the staged file. KeepAlive False closes the control connection
    ''' after this single transfer.
    ''' </summary>
    Private Shared Function UploadFile(ByVal SourceFile As Byte(), ByVal FtpFileName As String, ByVal ftpUserName As String, ByVal ftpPassword As String, Optional ftppath As String = "", Optional filefolder As String = "", Optional filename As String = "") As Boolean
        Try
            Dim ftpRequest As FtpWebRequest = CType(FtpWebRequest.Create(FtpFileName), FtpWebRequest)
            ftpRequest.Method = WebRequestMethods.Ftp.UploadFile
            ftpRequest.Credentials = New NetworkCredential(ftpUserName, ftpPassword)
            ftpRequest.UsePassive = True
            ftpRequest.UseBinary = True
            ftpRequest.KeepAlive = False
            Dim ftpResponse As FtpWebResponse
            Dim f As Byte()
            ' The bytes sent are read back from the staging file rather than taken from memory.
            Using fs As New FileStream(filename, FileMode.Open)
                f = New Byte(CInt(fs.Length) - 1) {}
                fs.Read(f, 0, fs.Length)
                fs.Flush()
                fs.Close()
                fs.Dispose()
            End Using
            ' ContentLength is set before GetRequestStream, since FtpWebRequest properties cannot
            ' change once the request stream is open.
            ftpRequest.ContentLength = f.Length
            Dim ftpStream As Stream = ftpRequest.GetRequestStream()
            ftpStream.Write(f, 0, f.Length)
            ftpStream.Close()
            ' GetResponse completes the transfer. A rejected upload raises a WebException here.
            ftpResponse = ftpRequest.GetResponse()
            ftpResponse.Close()
            If New FileInfo(filename).Exists Then
                File.Delete(filename)
            End If
            Return True
        Catch ex As Net.WebException
            Dim clsGenFn As New GenFunction()
            clsGenFn.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            File.Delete(filename)
            Throw
        End Try
    End Function


    'Image Deletion 
    <WebMethod()>
    Public Shared Function DeleteImage(imageName As String, incidentno As String) As String
        ' Removes one image from /Quality/<incident>/ on the FTP store and answers "Success" or
        ' "Failure". A file that is already gone counts as Success.
        Dim gf As New GenFunction
        Dim ftpImagePath As String = ""
        Dim ftpUserName As String = ""
        Dim ftppassword As String = ""
        Dim ftpFolder As String = ""
        Dim filefolder As String
        Try
            Dim _hosSettingsDto As HospitalSettingsDto
            Dim _hosSettingsBLL As SettingsBLL
            _hosSettingsBLL = New SettingsBLL()
            _hosSettingsDto = _hosSettingsBLL.GetHospitalSettings()

            ftpImagePath = _hosSettingsDto.FtpImagePath
            ftpUserName = _hosSettingsDto.FtpUserName
            ftppassword = _hosSettingsDto.FtpPassword
            ftpFolder = "/Quality/"
            ' imageName must be a bare file name, so a value like "../x.jpg" is refused before any
            ' request is made.
            If Not IsPathSegment(incidentno) OrElse Not IsPathSegment(imageName) Then
                Return "Failure"
            End If

            filefolder = ftpFolder + incidentno + "/"
            ftpImagePath = ftpImagePath.TrimEnd("/"c)
            ftpFolder = ftpImagePath + filefolder + imageName

            ' The implicit conversion to FtpWebRequest relies on the configured root being an ftp
            ' URL.
            Dim request As System.Net.FtpWebRequest = WebRequest.Create(ftpFolder)
            request.Credentials = New Net.NetworkCredential(ftpUserName, ftppassword)
            request.Method = System.Net.WebRequestMethods.Ftp.DeleteFile
            request.KeepAlive = False

            Dim response As FtpWebResponse = request.GetResponse()
            response.Close()
        Catch ex As Net.WebException
            gf.AddToLogFile("Method Name : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception Name: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl + " Exception Source : " & ex.Source, Nothing, "", "")
            ' FTP code 550 (file unavailable) means there is nothing to delete, which is treated
            ' as a successful removal. Any other WebException, or one with no response, gives
            ' Failure. Exceptions of other types are not caught here and leave the web method.
            Dim response As FtpWebResponse = ex.Response
            If response IsNot Nothing AndAlso response.StatusCode = FtpStatusCode.ActionNotTakenFileUnavailable Then
                Return "Success"
            End If
            If response IsNot Nothing Then response.Close()
            Return "Failure"
        Finally

        End Try
        ' Reached only when the delete request completed without an exception.
        Return "Success"
    End Function

#End Region


#Region "CONTROLS"
    '-Header Searchpanel
    Protected WithEvents hdnCategoryCode As System.Web.UI.HtmlControls.HtmlInputHidden

    ''' <summary>
    ''' The category and type text boxes carry the names shown in the selected-types list, while
    ''' hdnCategoryCode and hdnTypeCode carry the matching codes. AddIncidentType copies all four
    ''' into a new row.
    ''' </summary>
    Protected WithEvents txtIncidentCategory As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtIncidentType As System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' Cleared together with the other entry fields when btnNew starts a new incident.
    ''' </summary>
    Protected WithEvents hdnIncidents As System.Web.UI.HtmlControls.HtmlInputHidden



    '---------button

    'Search


#End Region

    'SEARCH BUTTON
    Protected Sub btnSearch_ServerClick(sender As Object, e As EventArgs) Handles btnSearch.ServerClick
        ' Opens the search panel preloaded with incidents from the last five days, ending today.
        Dim dtIncident As New DataTable()
        Dim GenFn As New GenFunction
        Dim incidentRepo As New IncidentReportBLL
        Dim toDate, FromDate As Date
        Try
            Dim todate1, frmdate1 As String
            ' Dates are written with the invariant culture so the "/" separator stays literal
            ' whatever the server culture is.
            todate1 = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            frmdate1 = Date.Now.AddDays(-5).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            txtFrmdate.Value = frmdate1
            txttoDate.Value = todate1

            ' The same strings placed in the date boxes are passed to ConvertToDate with toDate
            ' and FromDate, so the query range matches what the user sees.
            GenFn.ConvertToDate(todate1, toDate, "dd/MM/yyyy")
            GenFn.ConvertToDate(frmdate1, FromDate, "dd/MM/yyyy")
            dtIncident = incidentRepo.GetIncidentReport("", FromDate, toDate, "E", "", "", "SEARCH", False)
            ' Both branches bind the repeater and open the overlay, and an empty table also shows
            ' a warning. A Nothing result leaves the page unchanged.
            If Not dtIncident Is Nothing Then
                If dtIncident.Rows.Count > 0 Then
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();Clrscr();", True)
                    RunScript("$('#divOverlayAdvice').show();", False)
                    RunScript("$('#divIncidentSearch').show();", False)
                    RptrPendinglist.DataSource = dtIncident
                    RptrPendinglist.DataBind()
                    RunScript("scrolltbl();", True)
                Else
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();Clrscr();", True)
                    RunScript("$('#divOverlayAdvice').show();", False)
                    RunScript("$('#divIncidentSearch').show();", False)
                    RptrPendinglist.DataSource = dtIncident
                    RptrPendinglist.DataBind()
                    RunScript("scrolltbl();", True)
                    RunScript("ShowError('Warning','No data found!.');", True)
                End If

            End If


        Catch ex As Exception
            GenFn.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try

    End Sub
    ''' <summary>
    ''' Fills the two computed columns of each search result row: the parties involved and the list
    ''' of incident types.
    ''' </summary>
    Protected Sub RptrPendinglist_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles RptrPendinglist.ItemDataBound
        Try
            ' Header, footer and separator items hold no incident data and are skipped.
            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
                Dim IncidentDt As New DataTable
                Dim IncidentBLL As New IncidentReportBLL
                Dim IncidentSlNo As String
                Dim strPerson As String = ""
                Dim StrIncidentTypes As String
                IncidentSlNo = CType(e.Item.FindControl("hidIncidentSlnoNo"), HtmlInputHidden).Value

                ' Each non-empty hidden field adds its party in the fixed order Patient, Employee,
                ' Other, separated by commas. Patient and other set together give "Patient,Other".
                If CType(e.Item.FindControl("hidpatientNo"), HtmlInputHidden).Value <> "" Then
                    strPerson = "Patient"
                End If
                If CType(e.Item.FindControl("hidEmpNo"), HtmlInputHidden).Value <> "" Then
                    If strPerson <> "" Then
                        strPerson = strPerson + ",Employee"
                    Else
                        strPerson = "Employee"
                    End If
                End If
                If CType(e.Item.FindControl("hidOther"), HtmlInputHidden).Value <> "" Then
                    If strPerson <> "" Then
                        strPerson = strPerson + ",Other"
                    Else
                        strPerson = "Other"
                    End If
                End If
                CType(e.Item.FindControl("lblInvolved"), Label).Text = strPerson

                ' One LoadIncidents query is made per bound row, so a result list of n incidents
                ' issues n extra queries.
                IncidentDt = IncidentBLL.LoadIncidents("", "", IncidentSlNo)
                If Not IncidentDt Is Nothing Then
                    If IncidentDt.Rows.Count > 0 Then
                        StrIncidentTypes = ""
                        For Each INcrows As DataRow In IncidentDt.Rows
                            ' Null descriptions are skipped, so A, null, B produce "A,B". With no
                            ' rows the label keeps its template value.
                            If Not IsDBNull(INcrows("IDC_DESC")) Then
                                If StrIncidentTypes <> "" Then
                                    StrIncidentTypes = StrIncidentTypes + "," & INcrows("IDC_DESC")
                                Else
                                    StrIncidentTypes = INcrows("IDC_DESC")
                                End If
                            End If
                        Next
                        CType(e.Item.FindControl("lblIncidentTypes"), Label).Text = StrIncidentTypes
                    End If
                End If
            End If
        Catch ex As Exception
            Dim gf As New GenFunction
            gf.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try


    End Sub
    ''' <summary>
    ''' Opens an incident picked in the search list. LoadPreviousEntries loads it, then the scripts
    ''' close the search overlay and set the client's page mode.
    ''' </summary>
    Protected Sub btnhidEdit_ServerClick(sender As Object, e As EventArgs) Handles btnhidEdit.ServerClick
        Try
            LoadPreviousEntries()
            RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
            RunScript("$('#divOverlayAdvice').hide();", False)
            RunScript("$('#divIncidentSearch').fadeOut(500);", False)
            ' Mode E is set here and by the repeated search, while btnNew sets N. The close button
            ' and the Analysis and Root Cause tabs are hidden in this mode.
            RunScript("$('#hdnPageMode').val('E');", False)
            RunScript("$('#DivCloseButton').css('display', 'none');", False)
            RunScript("$('#liAnalysis').css('display', 'none');", False)
            RunScript("$('#liRootCause').css('display', 'none');", False)

        Catch ex As Exception
            Dim gf As New GenFunction
            gf.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub
    ''' <summary>
    ''' Reruns the search with the dates and incident number the user typed, keeping the panel open
    ''' for another pick.
    ''' </summary>
    Protected Sub btnSearchShow_ServerClick(sender As Object, e As EventArgs) Handles btnSearchShow.ServerClick
        Dim dtIncident As New DataTable
        Dim GenFn As New GenFunction
        Dim incidentRepo As New IncidentReportBLL
        Dim toDate, FromDate As Date

        Try
            ' Dates are parsed as dd/MM/yyyy, the format the initial search writes into these
            ' boxes.
            GenFn.ConvertToDate(txttoDate.Value, toDate, "dd/MM/yyyy")
            GenFn.ConvertToDate(txtFrmdate.Value, FromDate, "dd/MM/yyyy")
            dtIncident = incidentRepo.GetIncidentReport("", FromDate, toDate, "E", txtIncNo.Value, "", "SEARCH", False)
            RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
            RunScript("$('#hdnPageMode').val('E');", False)
            RunScript("$('#DivCloseButton').css('display', 'none');", False)
            RunScript("$('#liAnalysis').css('display', 'none');", False)
            RunScript("$('#liRootCause').css('display', 'none');", False)
            If Not dtIncident Is Nothing Then
                If dtIncident.Rows.Count > 0 Then
                    RunScript("$('#divOverlayAdvice').show();", False)
                    RunScript("$('#divIncidentSearch').show();", False)
                    RptrPendinglist.DataSource = dtIncident
                    RptrPendinglist.DataBind()
                    RunScript("scrolltbl();", True)
                Else
                    RunScript("$('#divOverlayAdvice').show();", False)
                    RunScript("$('#divIncidentSearch').show();", False)
                    RptrPendinglist.DataSource = dtIncident
                    RptrPendinglist.DataBind()
                    RunScript("scrolltbl();", True)
                    RunScript("ShowError('Warning','No data found!.');", True)
                End If
            End If


        Catch ex As Exception
            GenFn.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try



    End Sub

#Region "INCIDENT TYPE"
    ''' <summary>
    ''' Deletes a selected incident type. The repeater is the only holder of the list, so the table
    ''' is rebuilt from its items, skipping those whose type code equals the command argument, and
    ''' bound again.
    ''' </summary>
    Protected Sub RptIncidentType_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptIncidentType.ItemCommand
        If e.CommandName = "DeleteRow" Then
            Dim IncidentType As New DataTable
            Dim dr As DataRow

            IncidentType.Columns.Add("Category")
            IncidentType.Columns.Add("CategoryCode")
            IncidentType.Columns.Add("Type")
            IncidentType.Columns.Add("TypeCode")


            ' Every item with a matching code is dropped. AddIncidentType refuses duplicates, so
            ' this is normally a single row.
            For RowId As Integer = 0 To RptIncidentType.Items.Count - 1
                If CType(RptIncidentType.Items(RowId).FindControl("hdnTypeCode"), HtmlInputHidden).Value <> e.CommandArgument.ToString Then
                    dr = IncidentType.NewRow
                    dr("Category") = CType(RptIncidentType.Items(RowId).FindControl("lblCategory"), Label).Text
                    dr("CategoryCode") = CType(RptIncidentType.Items(RowId).FindControl("hdnCategoryCode"), HtmlInputHidden).Value
                    dr("Type") = CType(RptIncidentType.Items(RowId).FindControl("lblType"), Label).Text
                    dr("TypeCode") = CType(RptIncidentType.Items(RowId).FindControl("hdnTypeCode"), HtmlInputHidden).Value
                    IncidentType.Rows.Add(dr)
                End If
            Next
            ' When the last row is removed, binding Nothing clears the repeater.
            If IncidentType.Rows.Count > 0 Then
                RptIncidentType.DataSource = IncidentType
                RptIncidentType.DataBind()
            Else
                RptIncidentType.DataSource = Nothing
                RptIncidentType.DataBind()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends the type held in the entry fields to the selected-types list. It returns False
    ''' without rebinding when the type is a duplicate or blank.
    ''' </summary>
    Private Function AddIncidentType() As Boolean
        Dim IncidentType As New DataTable
        Dim dr As DataRow

        IncidentType.Columns.Add("Category")
        IncidentType.Columns.Add("CategoryCode")
        IncidentType.Columns.Add("Type")
        IncidentType.Columns.Add("TypeCode")

        ' Existing rows are copied in order, so the new type always lands last.
        For RowId As Integer = 0 To RptIncidentType.Items.Count - 1
            ' A duplicate found at any position stops before DataBind, leaving the displayed list
            ' exactly as it was.
            If CType(RptIncidentType.Items(RowId).FindControl("hdnTypeCode"), HtmlInputHidden).Value = hdnTypeCode.Value Then
                RunScript("ShowError('Warning','Incident Type Already Selected');", False)
                Return False
            End If
            dr = IncidentType.NewRow
            dr("Category") = CType(RptIncidentType.Items(RowId).FindControl("lblCategory"), Label).Text
            dr("CategoryCode") = CType(RptIncidentType.Items(RowId).FindControl("hdnCategoryCode"), HtmlInputHidden).Value
            dr("Type") = CType(RptIncidentType.Items(RowId).FindControl("lblType"), Label).Text
            dr("TypeCode") = CType(RptIncidentType.Items(RowId).FindControl("hdnTypeCode"), HtmlInputHidden).Value
            IncidentType.Rows.Add(dr)
        Next

        ' Trim rejects a code made only of spaces. The caller's plain emptiness check lets such a
        ' code through, so it gets this warning instead.
        If hdnTypeCode.Value.Trim <> "" Then
            dr = IncidentType.NewRow
            dr("Category") = txtIncidentCategory.Value
            dr("CategoryCode") = hdnCategoryCode.Value
            dr("Type") = txtIncidentType.Value
            dr("TypeCode") = hdnTypeCode.Value
            IncidentType.Rows.Add(dr)
        Else
            RunScript("ShowError('Warning','Enter Valid Incident Type');", False)
            Return False
        End If

        ' Rebinding with the full table is what carries the list to the next postback.
        RptIncidentType.DataSource = IncidentType
        RptIncidentType.DataBind()
        Return True
    End Function

    ''' <summary>
    ''' The entry fields are cleared after AddIncidentType whatever it returns, so a rejected
    ''' duplicate must also be picked again.
    ''' </summary>
    Protected Sub btnIncidentType_ServerClick(sender As Object, e As EventArgs) Handles btnIncidentType.ServerClick
        If hdnTypeCode.Value <> "" Then
            AddIncidentType()
            txtIncidentCategory.Value = ""
            hdnCategoryCode.Value = ""
            txtIncidentType.Value = ""
            hdnTypeCode.Value = ""
            txtIncidentCategory.Focus()
        Else
            RunScript("ShowError('Warning','Enter Valid Incident Type.');", False)
            txtIncidentType.Focus()
        End If

    End Sub
#End Region
    ''' <summary>
    ''' Resets the form for a fresh incident. Unless the page was opened from a list, it also stamps
    ''' the current time and the logged-in user as the reporter.
    ''' </summary>
    Protected Sub btnNew_ServerClick(sender As Object, e As EventArgs) Handles btnNew.ServerClick
        Try
            Dim IncidentReportBll As New IncidentReportBLL
            Dim dtUserdetl As DataTable


            ' Binding an empty table empties the selected-types list.
            RptIncidentType.DataSource = New DataTable
            RptIncidentType.DataBind()
            txtIncidentCategory.Value = ""
            txtIncidentType.Value = ""
            hdnTypeCode.Value = ""
            hdnCategoryCode.Value = ""
            hdnIncdSlno.Value = ""

            txtPatNo.Value = ""
            txtPtname.Value = ""
            txtIncEmployeid.Value = ""
            txtIncEmploye.Value = ""

            txtPersonDetl.Value = ""
            txtIncdDate.Value = ""
            txtIncdLocation.Value = ""

            txtIncEmployeDsg.Value = ""
            hdnIncidents.Value = ""
            txtIncdDesc.Value = ""
            txtReportedByid.Value = ""
            txtReportedBy.Value = ""
            txtRepLocation.Value = ""
            txtReportedByDsg.Value = ""
            txtRepDate.Value = ""
            chkIncdPatient.Checked = False
            chkIncdEmp.Checked = False
            chkIncdOther.Checked = False

            ' Page mode N marks a new entry, against the E set by the search and edit handlers.
            hdnPageMode.Value = "N"

            btnIncidentRpt.Disabled = False
            btnPreview.Disabled = True
            ' Request(key) looks in the query string, form, cookies and server variables with
            ' case-insensitive keys, so both spellings match the same parameter. When the page
            ' comes from a list, every date and reporter field stays blank.
            If Request("Callfrom") = "PENDLIST" Or Request("CALLFROM") = "NEWLIST" Then


            Else

                ' Uses twelve-hour time with an AM/PM marker in the invariant culture, so 14:30 is
                ' written as "02:30:00 PM" after the date part.
                Dim CurTime As String = Date.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
                txtIncdDate.Value = CurTime
                txtRepDate.Value = CurTime
                txtHodDate.Value = CurTime
                txtQAdateTime.Value = CurTime
                txtEventDate.Value = CurTime
                txtRCAdate.Value = CurTime
                txtVerifyDate.Value = CurTime

                ' Reporter fields come from the first returned row for the session's USERCODE.
                ' Each is set only when its column is not DBNull, so missing values keep the
                ' blanks set above.
                dtUserdetl = IncidentReportBll.GetUserDetails("", Session("USERCODE"))
                If Not dtUserdetl Is Nothing Then
                    If dtUserdetl.Rows.Count > 0 Then
                        If Not IsDBNull(dtUserdetl.Rows(0)("EMC_ALIAS")) Then
                            txtReportedByid.Value = dtUserdetl.Rows(0)("EMC_ALIAS")
                        End If
                        If Not IsDBNull(dtUserdetl.Rows(0)("EMC_NAME")) Then
                            txtReportedBy.Value = dtUserdetl.Rows(0)("EMC_NAME")
                        End If
                        If Not IsDBNull(dtUserdetl.Rows(0)("DSC_DESC")) Then
                            txtReportedByDsg.Value = dtUserdetl.Rows(0)("DSC_DESC")
                        End If
                        If Not IsDBNull(dtUserdetl.Rows(0)("DS_CODE")) Then
                            hdnReportedByDsg.Value = dtUserdetl.Rows(0)("DS_CODE")
                        End If
                        If Not IsDBNull(dtUserdetl.Rows(0)("US_CODE")) Then
                            txtReportedByCode.Value = dtUserdetl.Rows(0)("US_CODE")
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Dim gf As New GenFunction
            gf.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " & ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
