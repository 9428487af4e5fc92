Imports System.IO
Imports System.Net
Imports System.Web
Imports System.Linq
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Data
Imports System.Web.UI.WebControls
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Partial Class Quality_IncidentEntry
    Inherits System.Web.UI.Page

#Region "Root Cause"
    ''' <summary>
    ''' Saves the root cause analysis of the report held in hdnIncdSlno. It checks the status, the
    ''' receiving employee and each optional date against the incident time, then fills one DTO from
    ''' the form fields and the live rows of both repeaters, and hands it to SaveRootCauseAnalysis.
    ''' Every early exit queues the same client calls (DrawDatePicker, LoadIncidentType, Setwindow,
    ''' HideTabs) before leaving.
    ''' </summary>
    Protected Sub btnRouteSave_ServerClick(sender As Object, e As EventArgs) Handles btnRouteSave.ServerClick
        Dim obj_IncidentReportBLL As New IncidentReportBLL
        Dim obj_IncidentReportDto As New IncidentReportDto
        Dim objGenFun As New GenFunction
        Dim ActionsDto As New PREVACTIONS
        Dim RcaDto As New RCATEAMMEMBERS
        Dim QaReceivedDatetime As DateTime
        Dim Incdtdate As DateTime
        Dim EventDate As DateTime
        Dim RcaDate As DateTime
        Dim VerifyDate As DateTime
        Dim iAction As Integer
        Dim iRca As Integer
        Try
            ' A status of "E", or no status, is refused here. Any other value, "H" and "C"
            ' included, goes on, so an analysis already closed can be saved again.
            If hdnStatus.Value = "E" Or hdnStatus.Value = "" Then
                RunScript("ShowError('Warning','Root cause analysis not possible before HOD approval');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                Exit Sub
            End If
            ' Both the name and its code are required. A name typed without picking from the list
            ' leaves the code empty and stops here. The extra click on the RootCause element
            ' reopens that tab before the field is focused.
            If txtReceivedBy.Value = "" Or txtReceivedByid.Value = "" Then
                RunScript("ShowError('Warning','Select received employee');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();$('#RootCause').click();", True)
                RunScript("$('#txtReceivedBy').focus();", True)
                Exit Sub
            End If
            ' The pattern is the one Page_Load uses to prefill these boxes, so the defaults parse
            ' back. If the incident date box is empty, Incdtdate keeps DateTime.MinValue and every
            ' "before incident" test below passes.
            If txtQAdateTime.Value <> "" Then
                objGenFun.ConvertToDate(txtQAdateTime.Value, QaReceivedDatetime, "dd/MM/yyyy hh:mm:ss tt")
            End If
            If txtIncdDate.Value <> "" Then
                objGenFun.ConvertToDate(txtIncdDate.Value, Incdtdate, "dd/MM/yyyy hh:mm:ss tt")
            End If
            ' Comparing a DateTime with Nothing compares it with DateTime.MinValue, so this check
            ' is skipped when the box was empty and the variable kept its default.
            If QaReceivedDatetime <> Nothing Then
                If QaReceivedDatetime < Incdtdate Then
                    RunScript("ShowError('Warning','QA received time should be greater than incident time');", True)
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                    RunScript("$('#txtQAdateTime').focus();", True)
                    Exit Sub
                End If
            End If
            ' The RCA, event and verification dates follow the same rule. Each is checked only
            ' when set, and is refused only when strictly earlier than the incident time, so a
            ' time equal to it is accepted.
            If txtRCAdate.Value <> "" Then
                objGenFun.ConvertToDate(txtRCAdate.Value, RcaDate, "dd/MM/yyyy hh:mm:ss tt")
            End If
            If RcaDate <> Nothing Then
                If RcaDate < Incdtdate Then
                    RunScript("ShowError('Warning','RCA time should be greater than incident time');", True)
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                    RunScript("$('#txtRCAdate').focus();", True)
                    Exit Sub
                End If
            End If
            If txtEventDate.Value <> "" Then
                objGenFun.ConvertToDate(txtEventDate.Value, EventDate, "dd/MM/yyyy hh:mm:ss tt")
            End If
            If EventDate <> Nothing Then
                If EventDate < Incdtdate Then
                    RunScript("ShowError('Warning','Event date time should be greater than incident time');", True)
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                    RunScript("$('#txtEventDate').focus();", True)
                    Exit Sub
                End If
            End If
            If txtVerifyDate.Value <> "" Then
                objGenFun.ConvertToDate(txtVerifyDate.Value, VerifyDate, "dd/MM/yyyy hh:mm:ss tt")
            End If
            If VerifyDate <> Nothing Then
                If VerifyDate < Incdtdate Then
                    RunScript("ShowError('Warning','Verified date & time should be greater than incident time');", True)
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                    RunScript("$('#txtVerifyDate').focus();", True)
                    Exit Sub
                End If
            End If
            If txtReceivedBy.Value <> "" And txtReceivedByid.Value = "" Then
                RunScript("ShowError('Warning','Select employee name from list');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                RunScript("$('#txtReceivedBy').focus();", True)
                Exit Sub
            End If
            ' A quality manager is optional, but a typed name with no code from the list is
            ' refused, because the code is what goes into IRC_VERIFIEDBYEMPCODE.
            If txtVerifyQM.Value <> "" And txtVerifyQMid.Value = "" Then
                RunScript("ShowError('Warning','Select quality manager  from list');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                RunScript("$('#txtVerifyQM').focus();", True)
                Exit Sub
            End If
            ' Date fields on the DTO are converted only from non-empty boxes, so this code never
            ' sets the DTO field for an empty box.
            With obj_IncidentReportDto
                .IRC_SLNO = hdnIncdSlno.Value
                .IRC_RECEIVEDEMCODE = txtReceivedByid.Value
                .IRC_RECEIVEDEMPNAME = txtReceivedBy.Value
                .IRC_RECVDEMPDESIG = txtReceivedByDsg.Value
                If txtQAdateTime.Value <> "" Then objGenFun.ConvertToDate(txtQAdateTime.Value, .IRD_RECVDDATETIME, "dd/MM/yyyy hh:mm:ss tt")
                ' Each classification checkbox is stored as "Y" or "N", so an unchecked box saves
                ' "N" rather than an empty value.
                .IRC_ADVERSEEVENT = IIf(chkAdverseEvent.Checked = True, "Y", "N")
                .IRC_NEARMISS = IIf(chkNearmiss.Checked = True, "Y", "N")
                .IRC_SENTIENIELEVENT = IIf(chkSentienel.Checked = True, "Y", "N")
                .IRC_NOHARMERROR = IIf(chkNoHarmError.Checked = True, "Y", "N")
                .IRC_MEDICATIONERROR = IIf(chkMedicationErrors.Checked = True, "Y", "N")
                .IRC_INCCLASSIFOTHER = IIf(chkQAOthers.Checked = True, "Y", "N")
                .IRC_INCIDENTCLASSFOTHERS = txtQAOthers.Value
                .IRC_INCIDENTCLASSFREMARKS = txtQARemarks.Value
                If txtEventDate.Value <> "" Then objGenFun.ConvertToDate(txtEventDate.Value, .IRD_EVENTDATE, "dd/MM/yyyy hh:mm:ss tt")
                .IRC_REFERENCE = txtReference.Value
                If txtRCAdate.Value <> "" Then objGenFun.ConvertToDate(txtRCAdate.Value, .IRD_RCADATE, "dd/MM/yyyy hh:mm:ss tt")
                .IRC_EVENTDETAIL = txtEventDetail.Value
                .IRC_SEQUENCEOFEVENT = txtEventSequence.Value
                ' SelectedValue is an empty string when neither radio option is chosen, and that
                ' empty string is what gets saved.
                .IRC_ISDEVIATION = rbtnlIsDeviation.SelectedValue
                .IRC_DEVIATION = txtDeviation.Value
                .IRC_CAUSEEFFECTDIA = txtCauseEffectDiagram.Text
                .IRC_VERIFIEDBY = txtVerifyQM.Value
                .IRC_VERIFIEDBYEMPCODE = txtVerifyQMid.Value
                .IRC_VERIFIEDEMPDESIG = txtVerifyQMDsg.Value
                If txtVerifyDate.Value <> "" Then objGenFun.ConvertToDate(txtVerifyDate.Value, .IRD_VERIFIEDDATE, "dd/MM/yyyy hh:mm:ss tt")
                .IRC_VERIFIEDREMARKS = txtRemarks.Value
                ' Saving always marks the incident "C". After a successful save, hdnStatus is set
                ' to match, and Page_Load then disables HOD approval for the pending list.
                .IRC_INCDSTATUS = "C"

                With rptAction
                    If rptAction.Items.Count > 0 Then
                        For iAction = 0 To rptAction.Items.Count - 1
                            ' Removed rows stay in the repeater only as hidden items carrying "Y",
                            ' so they are skipped here and never reach lstPrevActions. For
                            ' example, with three rows where the second was removed, two actions
                            ' are sent.
                            If CType(.Items(iAction).FindControl("hidIsRemoved"), HtmlInputHidden).Value <> "Y" Then
                                ActionsDto = New PREVACTIONS
                                ActionsDto.IPC_ACTIONS = CType(.Items(iAction).FindControl("hidActionRecm"), HtmlInputHidden).Value
                                ActionsDto.IPC_RESPONSIBILITY = CType(.Items(iAction).FindControl("hidResponsibility"), HtmlInputHidden).Value
                                If CType(.Items(iAction).FindControl("hidDueDate"), HtmlInputHidden).Value <> "" Then objGenFun.ConvertToDate(CType(.Items(iAction).FindControl("hidDueDate"), HtmlInputHidden).Value, ActionsDto.IPD_DUEDATE, "dd/MM/yyyy hh:mm:ss tt")
                                ActionsDto.IPC_REMARKS = CType(.Items(iAction).FindControl("hidRemarks"), HtmlInputHidden).Value
                                ActionsDto.IPC_STATUS = CType(.Items(iAction).FindControl("hidStatus"), HtmlInputHidden).Value
                                obj_IncidentReportDto.lstPrevActions.Add(ActionsDto)
                            End If
                        Next
                    End If
                End With
                ' Team members follow the same rule. Only items whose hidIsRemoved is not "Y" are
                ' read from their hidden fields into lstTeamMembers.
                With rptRca
                    If rptRca.Items.Count > 0 Then
                        For iRca = 0 To rptRca.Items.Count - 1
                            If CType(.Items(iRca).FindControl("hidIsRemoved"), HtmlInputHidden).Value <> "Y" Then
                                RcaDto = New RCATEAMMEMBERS
                                RcaDto.IRC_TEAMMEMBERNAME = CType(.Items(iRca).FindControl("hidRcaMembers"), HtmlInputHidden).Value
                                RcaDto.IRC_TEAMMEMBERCODE = CType(.Items(iRca).FindControl("hidRcaMemberCode"), HtmlInputHidden).Value
                                RcaDto.IRC_MEMBERDESG = CType(.Items(iRca).FindControl("hidDesignation"), HtmlInputHidden).Value
                                obj_IncidentReportDto.lstTeamMembers.Add(RcaDto)
                            End If
                        Next
                    End If
                End With
                ' A False result and an exception both show "Failed to update", but only the
                ' exception is logged. On failure hdnStatus keeps its old value, so the status
                ' check above sees the same state on the next try.
                If obj_IncidentReportBLL.SaveRootCauseAnalysis(obj_IncidentReportDto) = True Then
                    RunScript("ShowError('Info','Data Updated');", True)
                    hdnStatus.Value = "C"
                Else
                    RunScript("ShowError('Error','Failed to update');", True)
                End If
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
            End With
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to update');", True)
            RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
        End Try
    End Sub
    ''' <summary>
    ''' Hides action rows whose hidIsRemoved holds "Y". Removed rows keep their data across
    ''' postbacks without being shown. Header and footer items are not checked.
    ''' </summary>
    Protected Sub rptAction_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptAction.ItemDataBound
        Try
            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
                If (CType(e.Item.FindControl("hidIsRemoved"), HtmlInputHidden).Value = "Y") Then
                    e.Item.Visible = False
                End If
            End If
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Handles the review-team grid's footer editor. The grid's state lives only in each item's
    ''' hidden fields, so "AddRow" and "DeleteItem" rebuild a DataTable from them and rebind.
    ''' "AddRow" adds or updates a row from the footer, "EditItem" copies a row into the footer, and
    ''' "DeleteItem" flags a row as removed.
    ''' </summary>
    Protected Sub rptRca_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles rptRca.ItemCommand
        Dim dt As New DataTable()
        Dim drow As DataRow
        Dim iSlNo As Integer = 0
        Dim objGenFun As New GenFunction
        Try
            dt.Columns.Add("Slno")
            dt.Columns.Add("RcaMembers")
            dt.Columns.Add("RcaMemberId")
            dt.Columns.Add("Designation")
            dt.Columns.Add("Status")
            dt.Columns.Add("IsRemoved")
            Select Case e.CommandName
                Case "AddRow"
                    ' The repeater's last child control is its footer item, and its first child is
                    ' searched for the footer fields. A member must have been picked from the list
                    ' so that the code field is filled.
                    Dim ctrl As System.Web.UI.Control = rptRca.Controls(rptRca.Controls.Count - 1).Controls(0)
                    If CType(ctrl.FindControl("txtFtrRcaMembersid"), HtmlInputHidden).Value = "" Then
                        RunScript("ShowError('Warning','Select team member ');", True)
                        RunScript("DrawDatePicker();LoadIncidentType();Setwindow();;", True)
                        RunScript("$('#rptRca_txtFtrRcaMembers').focus();", True)
                        Exit Sub
                    End If
                    ctrl = Nothing
                    With rptRca
                        dt.Clear()
                        ' Existing rows are renumbered 1, 2, 3… in item order, removed rows
                        ' included, so Slno here is the item's position rather than its stored
                        ' hidItemSlno.
                        For i = 0 To rptRca.Items.Count - 1
                            drow = dt.NewRow()
                            iSlNo = iSlNo + 1
                            drow("Slno") = iSlNo
                            drow("RcaMembers") = CType(.Items(i).FindControl("hidRcaMembers"), HtmlInputHidden).Value
                            drow("RcaMemberId") = CType(.Items(i).FindControl("hidRcaMemberCode"), HtmlInputHidden).Value
                            drow("Designation") = CType(.Items(i).FindControl("hidDesignation"), HtmlInputHidden).Value
                            drow("IsRemoved") = CType(.Items(i).FindControl("hidIsRemoved"), HtmlInputHidden).Value
                            dt.Rows.Add(drow)
                        Next
                    End With
                    Dim ctrl1 As System.Web.UI.Control = rptRca.Controls(rptRca.Controls.Count - 1).Controls(0)
                    ' hidFootItemSlno chooses between edit and add. After EditItem it holds that
                    ' row's number, for example "2"; Select then finds row 2, whose fields are
                    ' overwritten below. When it matches nothing, for example an empty value with
                    ' three rows, a new row numbered 4 is made.
                    If dt.Select("Slno='" & CType(ctrl1.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count = 0 Then
                        drow = dt.NewRow()
                        iSlNo = iSlNo + 1
                        drow("Slno") = iSlNo
                    Else
                        drow = dt.Select("Slno='" & CType(ctrl1.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").FirstOrDefault()
                    End If
                    ' The lookup is repeated so that only a newly made row is added. A matched row
                    ' is already in the table and is changed in place.
                    If dt.Select("Slno='" & CType(ctrl1.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count = 0 Then
                        dt.Rows.Add(drow)
                    End If
                    ' The footer's values replace the row's values, and IsRemoved is set to "N",
                    ' so the added or edited row is shown after binding.
                    drow("RcaMembers") = CType(ctrl1.FindControl("txtFtrRcaMembers"), HtmlInputText).Value
                    drow("Designation") = CType(ctrl1.FindControl("txtFtrRcaMembersDsg"), HtmlInputText).Value
                    drow("RcaMemberId") = CType(ctrl1.FindControl("txtFtrRcaMembersid"), HtmlInputHidden).Value
                    drow("IsRemoved") = "N"
                    ctrl1 = Nothing
                    ' AcceptChanges commits the added and changed rows, and the whole rebuilt
                    ' table then becomes the grid's data source.
                    dt.AcceptChanges()

                    rptRca.DataSource = dt
                    rptRca.DataBind()
                ' EditItem rebinds nothing. It finds the item whose hidItemSlno equals
                ' CommandArgument and fills the footer from it. It also stores that number in
                ' hidFootItemSlno, so the next AddRow updates that row instead of appending one.
                Case "EditItem"
                    With rptRca
                        dt.Clear()
                        For i = 0 To rptRca.Items.Count - 1
                            If e.CommandArgument = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                                Dim ctrl_edit As System.Web.UI.Control = rptRca.Controls(rptRca.Controls.Count - 1).Controls(0)
                                CType(ctrl_edit.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = CType(rptRca.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                                CType(ctrl_edit.FindControl("txtFtrRcaMembers"), HtmlInputText).Value = CType(rptRca.Items(i).FindControl("hidRcaMembers"), HtmlInputHidden).Value
                                CType(ctrl_edit.FindControl("txtFtrRcaMembersDsg"), HtmlInputText).Value = CType(rptRca.Items(i).FindControl("hidDesignation"), HtmlInputHidden).Value
                                CType(ctrl_edit.FindControl("txtFtrRcaMembersid"), HtmlInputHidden).Value = CType(rptRca.Items(i).FindControl("hidRcaMemberCode"), HtmlInputHidden).Value
                                ctrl_edit = Nothing
                            End If
                        Next
                    End With
                ' DeleteItem is a soft delete. Every row is copied back with its own hidItemSlno,
                ' and the chosen one gets IsRemoved "Y". rptRca_ItemDataBound then hides that row,
                ' and btnRouteSave skips it.
                Case "DeleteItem"
                    With rptRca
                        dt.Clear()
                        For i = 0 To rptRca.Items.Count - 1
                            drow = dt.NewRow()
                            drow("Slno") = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            drow("RcaMembers") = CType(.Items(i).FindControl("hidRcaMembers"), HtmlInputHidden).Value
                            drow("Designation") = CType(.Items(i).FindControl("hidDesignation"), HtmlInputHidden).Value
                            drow("IsRemoved") = CType(.Items(i).FindControl("hidIsRemoved"), HtmlInputHidden).Value
                            drow("RcaMemberId") = CType(.Items(i).FindControl("hidRcaMemberCode"), HtmlInputHidden).Value
                            If e.CommandArgument = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                                drow("IsRemoved") = "Y"
                            End If
                            dt.Rows.Add(drow)
                        Next
                        dt.AcceptChanges()
                        rptRca.DataSource = dt
                        rptRca.DataBind()
                    End With
            End Select
            ' Runs after every command, EditItem included, to queue the client calls again and put
            ' the cursor back in the footer's member field. The warning path in AddRow exits
            ' before reaching it.
            RunScript("DrawDatePicker();LoadIncidentType();Setwindow();;", True)
            RunScript("$('#rptRca_txtFtrRcaMembers').focus();", True)
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Same hiding rule for the review-team repeater. DeleteItem relies on it to make a removed
    ''' member disappear while keeping its data.
    ''' </summary>
    Protected Sub rptRca_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptRca.ItemDataBound
        Try
            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
                If (CType(e.Item.FindControl("hidIsRemoved"), HtmlInputHidden).Value = "Y") Then
                    e.Item.Visible = False
                End If
            End If
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region
#Region "Ftp Upload"
    ''' <summary>
    ''' Lists the files in the incident's folder on the configured FTP server and binds their names
    ''' and web addresses to rptAttachmants. FTP and web paths are read from GetHospitalSettings on
    ''' every call.
    ''' </summary>
    Private Sub LoadAttachments()
        Dim FtpImagePath As String = ""
        Dim FtpUsername As String = ""
        Dim FtpPassword As String = ""
        Dim WebImagePath As String = ""
        Dim objGenFun As New GenFunction
        Dim dtAttach As New DataTable
        dtAttach.Columns.Add("FileName")
        dtAttach.Columns.Add("VirtualPath")
        Try
            Dim obj_BLLSettings As New Cylaza.Sysatro.CAS.Domain.SettingsBLL
            Dim obj_Dto_Settings As New Cylaza.Sysatro.CAS.Core.HospitalSettingsDto
            obj_Dto_Settings = obj_BLLSettings.GetHospitalSettings()
            If FtpImagePath = "" Then
                FtpImagePath = obj_Dto_Settings.FtpImagePath
                FtpUsername = obj_Dto_Settings.FtpUserName
                FtpPassword = obj_Dto_Settings.FtpPassword
                WebImagePath = obj_Dto_Settings.WebImagePath
            End If
            ' The relative path Quality/<incident number>/ is shared by the FTP listing and the
            ' web address, so each listed name is appended to virtualPath to form its link.
            Dim strPath As String = "Quality/" & hdnIncdSlno.Value & "/"
            ' Trailing slashes are trimmed so that joining with "/" gives exactly one separator; a
            ' base written with or without a final "/" yields the same path.
            FtpImagePath = FtpImagePath.TrimEnd("/"c)
            WebImagePath = WebImagePath.TrimEnd("/"c)
            Dim virtualPath As String = WebImagePath & "/" & strPath
            ' Any failure inside this block, such as a missing folder or a refused login, is
            ' caught by the empty Catch and not logged. The page then binds whatever rows were
            ' read, often none.
            Try
                ' The incident number goes straight into the FTP path. A value that is not a
                ' single segment jumps past the listing, leaving the table empty.
                If Not IsSinglePathSegment(hdnIncdSlno.Value) Then Exit Try
                Dim listRequest As FtpWebRequest = DirectCast(WebRequest.Create(FtpImagePath & "/" & strPath), FtpWebRequest)
                ' ListDirectoryDetails returns one text line per entry with extra columns rather
                ' than bare names, which is why each line is split below.
                listRequest.Method = WebRequestMethods.Ftp.ListDirectoryDetails
                listRequest.Credentials = New NetworkCredential(obj_Dto_Settings.FtpUserName, obj_Dto_Settings.FtpPassword)
                listRequest.UsePassive = True
                listRequest.UseBinary = True
                listRequest.EnableSsl = False
                Dim listResponse As FtpWebResponse = DirectCast(listRequest.GetResponse(), FtpWebResponse)
                Dim fileList As New List(Of String)()
                Using reader As New StreamReader(listResponse.GetResponseStream())
                    fileList = reader.ReadToEnd().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
                End Using
                listResponse.Close()
                Dim filedetailslist As String()
                For Each _file As String In fileList
                    ' Each line is split on runs of spaces, and the fourth token is taken as the
                    ' name, which fits a listing laid out as date, time, size or <DIR>, then name.
                    ' A line with fewer than four tokens throws, and the empty Catch ends the
                    ' loop, keeping the rows already added.
                    filedetailslist = _file.Split(New [String]() {" "}, StringSplitOptions.RemoveEmptyEntries)
                    Dim dRow As DataRow
                    dRow = dtAttach.NewRow()
                    dRow("FileName") = filedetailslist(3)
                    dRow("VirtualPath") = virtualPath & filedetailslist(3)
                    dtAttach.Rows.Add(dRow)
                Next
            Catch ex As Exception
            End Try
            ' Binding always happens, so an empty result clears a previously shown list. The
            ' attachments div is only shown when there is a row; it is never hidden here.
            rptAttachmants.DataSource = dtAttach
            rptAttachmants.DataBind()
            If dtAttach.Rows.Count > 0 Then
                RunScript("$('#divAttachments').show();", True)
            End If
            RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Relists the incident's FTP folder and rebinds the attachment list. This handler sends no
    ''' file itself.
    ''' </summary>
    Protected Sub btnUpload_Click(ByVal sender As Object, e As EventArgs) Handles btnUpload.Click
        LoadAttachments()
    End Sub
    ''' <summary>
    ''' Returns True only for a value usable as one directory name: not Nothing, free of "/", "\"
    ''' and "%", and not "." or ".." after trimming. For example, "125" passes, while "12/5" and
    ''' ".." are rejected.
    ''' </summary>
    Private Function IsSinglePathSegment(ByVal value As String) As Boolean
        If value Is Nothing Then Return False
        ' "%" is refused too, because the path is placed in a URI, where an escaped form such as
        ' %2F can stand for a separator.
        If value.IndexOfAny(New Char() {"/"c, "\"c, "%"c}) >= 0 Then Return False
        If value.Trim() = "." Or value.Trim() = ".." Then Return False
        Return True
    End Function
#End Region

End Class
