' Fills the incident entry page's fields from one stored incident report so that an existing
' incident can be viewed or edited. The incident number and status come from the query string on
' the first request and from hidden fields afterwards. Only the first row of the report is read;
' each column fills its control only when it is not DBNull, and several date fields fall back to
' the current time. The reported-by and head-of-department sections mix stored values with the
' logged-in user's details from the session. A client script is registered at the end, and any
' exception is logged rather than rethrown.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.IO
Imports CKEditor.NET
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.HtmlControls.HtmlControl
Imports System.Web.UI.HtmlControls
Imports System.Math
Imports System.Web.UI.Page
Imports System.Web.SessionState
Imports System.Web
Imports Cylaza.Sysatro.CAS.Domain

Partial Class Quality_IncidentEntry
    Inherits System.Web.UI.Page
#Region "Incident Entry"
    ''' <summary>
    ''' Reads an incident and its linked incident types, action and team tables through
    ''' IncidentReportBLL and copies them into the page controls; when no row is found, no control
    ''' is touched and the page keeps its current values.
    ''' </summary>
    Public Sub LoadPreviousEntries()
        Dim RSall As New DataTable
        Dim INCIDENTNO, status As String
        Dim GenFun As New GenFunction
        Dim oIncidentRptBLL As New IncidentReportBLL
        Dim RSUser As DataTable
        INCIDENTNO = ""
        status = ""
        Try
            ' The query string only wins when both values are non-empty; a missing key gives
            ' Nothing, which VB compares as equal to "", so the hidden fields written by an
            ' earlier load are used instead.
            If Request("INCIDENTNO") <> "" And Request("status") <> "" Then
                INCIDENTNO = Request("INCIDENTNO")
                status = Request("status")
            Else
                INCIDENTNO = hidIncNo.Value
                status = hdnStatus.Value
            End If

            ' Only the incident number and status are passed; every other filter is Nothing, empty
            ' or False.
            RSall = oIncidentRptBLL.GetIncidentReport(INCIDENTNO, Nothing, Nothing, status, "", "", "", False)
            Dim strDate As String
            ' Built once and reused as the default for the HOD, received, RCA and verified dates
            ' when the record has none; for example a time of 14:05:09 renders as 02:05:09 PM
            ' because of the hh and tt specifiers.
            strDate = System.DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)
            ' An empty or missing result skips every assignment below, so hdnPageMode and
            ' btnPreview are only changed when a record exists.
            If RSall IsNot Nothing AndAlso RSall.Rows.Count > 0 Then
                hdnPageMode.Value = "E"
                btnPreview.Disabled = False

                ''Populating Basic Details Info
                Dim datarow = RSall.Rows(0)
                ' The serial number is copied together with the incident number, so both fields
                ' are filled or both are left as they were.
                If IsDBNull(datarow("IRC_INCIDNO")) = False Then
                    Me.txtIncdNo.Value = datarow("IRC_INCIDNO")
                    Me.hdnIncdSlno.Value = datarow("IRC_SLNO")
                End If
                If IsDBNull(datarow("IRD_DATE")) = False Then

                    Dim DateforTime As Date = datarow("IRD_DATE")

                    ' The invariant culture keeps the day/month order and the AM/PM marker fixed
                    ' whatever the server culture is; the same format is repeated for every date
                    ' below.
                    Me.txtIncdDate.Value = DateforTime.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)

                End If
                If IsDBNull(datarow("HLC_LOCATION")) = False Then
                    Me.txtIncdLocation.Value = datarow("HLC_LOCATION")
                End If
                If IsDBNull(datarow("HL_CODE")) = False Then
                    Me.hdntxtIncdLocation.Value = datarow("HL_CODE")
                End If

                ' The patient checkbox is ticked, and the patient name is read, only when the
                ' record carries a patient number.
                If IsDBNull(datarow("PT_NO")) = False Then
                    Me.txtPatNo.Value = datarow("PT_NO")
                    Me.chkIncdPatient.Checked = True

                    If IsDBNull(datarow("IRC_PERSONDETAILS")) = False Then
                        Me.txtPtname.Value = datarow("IRC_PERSONDETAILS")
                    End If
                End If

                ' The employee block, including the code, name and designation, is only filled
                ' when an employee alias is stored; a missing EM_CODE becomes an empty string
                ' rather than DBNull.
                If IsDBNull(datarow("IRC_EMPALIAS")) = False Then
                    Me.txtIncEmployeid.Value = datarow("IRC_EMPALIAS")
                    Me.txtIncEmployeCode.Value = IIf(IsDBNull(datarow("EM_CODE")) = False, datarow("EM_CODE"), "")
                    Me.chkIncdEmp.Checked = True
                    If IsDBNull(datarow("IRC_EMPNAME")) = False Then

                        Me.txtIncEmploye.Value = datarow("IRC_EMPNAME")
                    End If
                    If IsDBNull(datarow("IRC_EMPDESIG")) = False Then

                        Me.txtIncEmployeDsg.Value = datarow("IRC_EMPDESIG")
                        ' The designation is written to both the visible field and its hidden
                        ' twin, so both start with the same value.
                        Me.hdnIncEmployeDsg.Value = datarow("IRC_EMPDESIG")

                    End If
                End If
                ' Storing other-person details also enables their text box, which otherwise keeps
                ' whatever state the markup gives it.
                If IsDBNull(datarow("IRC_OTHRDETAIL")) = False Then
                    Me.txtPersonDetl.Value = datarow("IRC_OTHRDETAIL")
                    Me.txtPersonDetl.Disabled = False
                    Me.chkIncdOther.Checked = True

                End If
                If IsDBNull(datarow("IRC_INCIDENTCODES")) = False Then
                    Dim tempIncident As String = datarow("IRC_INCIDENTCODES")
                    ' Stored codes are pipe-separated and are turned into a comma list for the
                    ' hidden field, so "A|B|C" becomes "A,B,C".
                    hdnIncidents.Value = tempIncident.Replace("|", ",")
                End If
                'Populating Incident Type info
                Dim ItemsCategory As New DataTable
                Dim ItemsSubcategory As New DataTable
                Dim transdrow As DataRow
                ' A fresh four-column table is built so that the repeater sees the column names
                ' Category, CategoryCode, Type and TypeCode rather than the query's own column
                ' names.
                ItemsCategory.Columns.Add("Category")
                ItemsCategory.Columns.Add("CategoryCode")
                ItemsCategory.Columns.Add("Type")
                ItemsCategory.Columns.Add("TypeCode")

                ItemsSubcategory = oIncidentRptBLL.LoadIncidents("", "", INCIDENTNO)
                ' With no linked types the empty table is still bound, which clears any items the
                ' repeater showed before.
                If ItemsSubcategory.Rows.Count > 0 Then
                    For Each rowSubIncident As DataRow In ItemsSubcategory.Rows
                        transdrow = ItemsCategory.NewRow
                        transdrow.Item("Category") = rowSubIncident.Item("IMC_DESC")
                        transdrow.Item("CategoryCode") = rowSubIncident.Item("IM_CODE")
                        transdrow.Item("Type") = rowSubIncident.Item("IDC_DESC")
                        transdrow.Item("TypeCode") = rowSubIncident.Item("ID_CODE")
                        ItemsCategory.Rows.Add(transdrow)
                    Next
                    ItemsCategory.AcceptChanges()
                End If
                RptIncidentType.DataSource = ItemsCategory
                RptIncidentType.DataBind()
                'Ends here 

                If IsDBNull(datarow("IRC_INCIDENTDESC")) = False Then
                    Me.txtIncdDesc.Value = datarow("IRC_INCIDENTDESC")
                End If

                ' Opened from the new list, the reported-by section is filled entirely from the
                ' logged-in user given by Session("USERCODE"), ignoring the reporter stored on the
                ' record.
                If Request("CallFrom") = "NEWLIST" Then
                    RSUser = oIncidentRptBLL.GetUserDetails("", Session("USERCODE"))
                    If RSUser IsNot Nothing AndAlso RSUser.Rows.Count > 0 Then
                        If IsDBNull(RSUser.Rows(0).Item("EMC_ALIAS")) = False Then

                            Me.txtReportedByid.Value = RSUser.Rows(0).Item("EMC_ALIAS")
                        End If
                        If IsDBNull(RSUser.Rows(0).Item("EMC_NAME")) = False Then

                            Me.txtReportedBy.Value = RSUser.Rows(0).Item("EMC_NAME")
                        End If
                        If IsDBNull(RSUser.Rows(0).Item("DSC_DESC")) = False Then

                            Me.txtReportedByDsg.Value = RSUser.Rows(0).Item("DSC_DESC")
                        End If
                        If IsDBNull(RSUser.Rows(0).Item("DS_CODE")) = False Then

                            Me.hdnReportedByDsg.Value = RSUser.Rows(0).Item("DS_CODE")
                        End If
                        If IsDBNull(RSUser.Rows(0).Item("US_CODE")) = False Then

                            Me.txtReportedByCode.Value = RSUser.Rows(0).Item("US_CODE")
                        End If
                    End If
                Else


                    ''-Reported by  info


                    If IsDBNull(datarow("IRC_REPORTEMCODE")) = False Then
                        Me.txtReportedByCode.Value = datarow("IRC_REPORTEMCODE")

                        ' The stored reporter code is kept, but the alias shown beside it is
                        ' looked up for the session user, not for the stored reporter.
                        RSUser = oIncidentRptBLL.GetUserDetails("", Session("USERCODE"))
                        If RSUser IsNot Nothing AndAlso RSUser.Rows.Count > 0 Then
                            If IsDBNull(RSUser.Rows(0).Item("emc_alias")) = False Then
                                Me.txtReportedByid.Value = RSUser.Rows(0).Item("emc_alias")

                            End If
                        End If
                    End If
                    If IsDBNull(datarow("IRC_REPORTEMPNAME")) = False Then

                        Me.txtReportedBy.Value = datarow("IRC_REPORTEMPNAME")


                    End If

                    If IsDBNull(datarow("IRC_REPEMPDESIG")) = False Then

                        Me.txtReportedByDsg.Value = datarow("IRC_REPEMPDESIG")

                    End If

                End If
                ' The location text and code are filled together, gated on the code column alone.
                If IsDBNull(datarow("IRC_REPORTHLCODE")) = False Then
                    Me.txtRepLocation.Value = datarow("IRC_REPORTHLLOCATION")
                    Me.hdntxtRepLocation.Value = datarow("IRC_REPORTHLCODE")
                End If

                If IsDBNull(datarow("IRD_REPORTEDDATE")) = False Then
                    Dim DateforTime As Date = datarow("IRD_REPORTEDDATE")
                    Me.txtRepDate.Value = DateforTime.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)
                End If

                '-Ends



                'Reviewed by HOD

                If IsDBNull(datarow("IRC_HODEMCODE")) = False Then
                    If IsDBNull(datarow("IRC_HODNAME")) = False Then

                        Me.txtHod.Value = datarow("IRC_HODNAME")
                    End If
                    Me.txtHodCode.Value = datarow("IRC_HODEMCODE")
                    RSUser = oIncidentRptBLL.GetUserDetails("", Session("USERCODE"))
                    If RSUser IsNot Nothing AndAlso RSUser.Rows.Count > 0 Then
                        If IsDBNull(RSUser.Rows(0).Item("emc_alias")) = False Then
                            Me.txtHodid.Value = RSUser.Rows(0).Item("emc_alias")
                        End If
                    End If
                Else
                    RSUser = oIncidentRptBLL.GetUserDetails("", Session("USERCODE"))
                    If RSUser IsNot Nothing AndAlso RSUser.Rows.Count > 0 Then
                        If IsDBNull(RSUser.Rows(0).Item("emc_alias")) = False Then
                            Me.txtHodid.Value = RSUser.Rows(0).Item("emc_alias")
                        End If
                        If IsDBNull(RSUser.Rows(0).Item("EMC_NAME")) = False Then

                            Me.txtHod.Value = RSUser.Rows(0).Item("EMC_NAME")
                        End If
                        If IsDBNull(RSUser.Rows(0).Item("DSC_DESC")) = False Then

                            Me.txtHodDsg.Value = RSUser.Rows(0).Item("DSC_DESC")
                        End If
                        If IsDBNull(RSUser.Rows(0).Item("DS_CODE")) = False Then

                            Me.hdnHodDsg.Value = RSUser.Rows(0).Item("DS_CODE")
                        End If
                        If IsDBNull(RSUser.Rows(0).Item("US_CODE")) = False Then

                            Me.txtHodCode.Value = RSUser.Rows(0).Item("US_CODE")
                        End If
                    End If

                End If
                If IsDBNull(datarow("IRC_IMMEDIATECORRECTION")) = False Then

                    Me.txtHodImCor.Value = datarow("IRC_IMMEDIATECORRECTION")

                End If
                If IsDBNull(datarow("IRC_HODHLLOCATION")) = False Then

                    Me.txtHodLocation.Value = datarow("IRC_HODHLLOCATION")

                End If
                If IsDBNull(datarow("IRC_HODHLCODE")) = False Then

                    Me.hdntxtHodLocation.Value = datarow("IRC_HODHLCODE")
                End If

                If IsDBNull(datarow("IRD_HODDATE")) = False Then
                    Dim DateforTime As Date = datarow("IRD_HODDATE")
                    Me.txtHodDate.Value = DateforTime.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)

                Else
                    ' No stored HOD date means the current time string is shown instead.
                    txtHodDate.Value = strDate
                End If


                ' Runs after the session-user defaults, so a stored HOD designation replaces the
                ' one taken from the session user.
                If IsDBNull(datarow("IRC_HODDESIG")) = False Then

                    Me.txtHodDsg.Value = datarow("IRC_HODDESIG")

                End If

                'Reviewed by Dept Manager
                If IsDBNull(datarow("INDSTATUS")) = False Then
                    ' The stored status overwrites the hidden field, so a later call without query
                    ' string values reloads with the status the record has now.
                    Me.hdnStatus.Value = datarow("INDSTATUS")
                End If
                If IsDBNull(datarow("IRC_RECEIVEDEMCODE")) = False Then
                    Me.txtReceivedByid.Value = datarow("IRC_RECEIVEDEMCODE")
                End If
                If IsDBNull(datarow("IRC_RECEIVEDEMPNAME")) = False Then
                    Me.txtReceivedBy.Value = datarow("IRC_RECEIVEDEMPNAME")
                End If
                If IsDBNull(datarow("IRC_RECVDEMPDESIG")) = False Then
                    Me.txtReceivedByDsg.Value = datarow("IRC_RECVDEMPDESIG")
                End If
                If IsDBNull(datarow("IRD_RECVDDATETIME")) = False Then

                    Dim DateforTime As Date = datarow("IRD_RECVDDATETIME")

                    Me.txtQAdateTime.Value = DateforTime.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)
                Else
                    ' The received date also falls back to the current time string when none is
                    ' stored.
                    txtQAdateTime.Value = strDate
                End If
                ' Each classification flag is checked only for the exact value "Y"; DBNull or any
                ' other value unchecks it, and AndAlso keeps DBNull from reaching the string
                ' comparison.
                If IsDBNull(datarow("IRC_ADVERSEEVENT")) = False AndAlso datarow("IRC_ADVERSEEVENT") = "Y" Then
                    Me.chkAdverseEvent.Checked = True
                Else
                    Me.chkAdverseEvent.Checked = False
                End If
                If IsDBNull(datarow("IRC_NEARMISS")) = False AndAlso datarow("IRC_NEARMISS") = "Y" Then
                    Me.chkNearmiss.Checked = True
                Else
                    Me.chkNearmiss.Checked = False
                End If
                If IsDBNull(datarow("IRC_SENTIENIELEVENT")) = False AndAlso datarow("IRC_SENTIENIELEVENT") = "Y" Then
                    Me.chkSentienel.Checked = True
                Else
                    Me.chkSentienel.Checked = False
                End If
                If IsDBNull(datarow("IRC_MEDICATIONERROR")) = False AndAlso datarow("IRC_MEDICATIONERROR") = "Y" Then
                    Me.chkMedicationErrors.Checked = True
                Else
                    Me.chkMedicationErrors.Checked = False
                End If
                If IsDBNull(datarow("IRC_NOHARMERROR")) = False AndAlso datarow("IRC_NOHARMERROR") = "Y" Then
                    Me.chkNoHarmError.Checked = True
                Else
                    Me.chkNoHarmError.Checked = False
                End If
                If IsDBNull(datarow("IRC_INCCLASSIFOTHER")) = False AndAlso datarow("IRC_INCCLASSIFOTHER") = "Y" Then
                    Me.chkQAOthers.Checked = True
                Else
                    Me.chkQAOthers.Checked = False
                End If
                ' The free-text "others" box is enabled only when the others flag is "Y" and text
                ' is stored; in every other case it is disabled, and a stale value already in it
                ' is left as it was.
                If IsDBNull(datarow("IRC_INCCLASSIFOTHER")) = False AndAlso datarow("IRC_INCCLASSIFOTHER") = "Y" AndAlso IsDBNull(datarow("IRC_INCIDENTCLASSFOTHERS")) = False Then
                    Me.txtQAOthers.Value = datarow("IRC_INCIDENTCLASSFOTHERS")
                    Me.txtQAOthers.Disabled = False
                Else

                    Me.txtQAOthers.Disabled = True

                End If
                If IsDBNull(datarow("IRC_INCIDENTCLASSFREMARKS")) = False Then

                    Me.txtQARemarks.Value = datarow("IRC_INCIDENTCLASSFREMARKS")
                End If
                'Incident Investigation

                If IsDBNull(datarow("IRD_EVENTDATE")) = False Then

                    Dim DateforTime As Date = datarow("IRD_EVENTDATE")
                    Me.txtEventDate.Value = DateforTime.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)
                ElseIf IsDBNull(datarow("IRD_DATE")) = False Then

                    Dim DateforTime As Date = datarow("IRD_DATE")
                    Me.txtEventDate.Value = DateforTime.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)

                End If
                If IsDBNull(datarow("IRC_REFERENCE")) = False Then

                    Me.txtReference.Value = datarow("IRC_REFERENCE")

                End If
                If IsDBNull(datarow("IRD_RCADATE")) = False Then
                    Dim DateforTime As Date = datarow("IRD_RCADATE")
                    Me.txtRCAdate.Value = DateforTime.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)
                Else
                    ' The RCA date defaults to the current time string when none is stored.
                    txtRCAdate.Value = strDate
                End If

                ' Without its own event detail, the investigation shows the incident description
                ' instead.
                If IsDBNull(datarow("IRC_EVENTDETAIL")) = False Then

                    Me.txtEventDetail.Value = datarow("IRC_EVENTDETAIL")
                ElseIf IsDBNull(datarow("IRC_INCIDENTDESC")) = False Then

                    Me.txtEventDetail.Value = datarow("IRC_INCIDENTDESC")
                End If

                If IsDBNull(datarow("IRC_SEQUENCEOFEVENT")) = False Then

                    Me.txtEventSequence.Value = datarow("IRC_SEQUENCEOFEVENT")
                End If

                ' Both branches set SelectedValue to "Y" or "N", and a ListControl throws when the
                ' value is not one of its items, which would end up in the Catch below; the
                ' deviation text is enabled only when the flag is "Y" and text is stored.
                If IsDBNull(datarow("IRC_ISDEVIATION")) = False AndAlso datarow("IRC_ISDEVIATION") = "Y" Then
                    Me.rbtnlIsDeviation.SelectedValue = "Y"
                    If IsDBNull(datarow("IRC_DEVIATION")) = False Then

                        Me.txtDeviation.Value = datarow("IRC_DEVIATION")
                        Me.txtDeviation.Disabled = False
                    Else
                        Me.txtDeviation.Disabled = True
                    End If
                Else
                    Me.rbtnlIsDeviation.SelectedValue = "N"
                    Me.txtDeviation.Disabled = True
                End If
                If IsDBNull(datarow("IRC_CAUSEEFFECTDIA")) = False Then

                    ' This is a server TextBox, so its Text property is set rather than Value as
                    ' for the HTML inputs.
                    Me.txtCauseEffectDiagram.Text = datarow("IRC_CAUSEEFFECTDIA")
                End If
                If IsDBNull(datarow("IRC_VERIFIEDBY")) = False Then
                    Me.txtVerifyQM.Value = datarow("IRC_VERIFIEDBY")
                End If
                If IsDBNull(datarow("IRC_VERIFIEDBYEMPCODE")) = False Then
                    Me.txtVerifyQMid.Value = datarow("IRC_VERIFIEDBYEMPCODE")
                End If
                If IsDBNull(datarow("IRD_VERIFIEDDATE")) = False Then
                    Dim DateforTime As Date = datarow("IRD_VERIFIEDDATE")
                    Me.txtVerifyDate.Value = DateforTime.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)
                Else
                    ' The verified date also falls back to the current time string.
                    txtVerifyDate.Value = strDate
                End If
                If IsDBNull(datarow("IRC_VERIFIEDREMARKS")) = False Then
                    Me.txtRemarks.Value = datarow("IRC_VERIFIEDREMARKS")
                End If
                If IsDBNull(datarow("IRC_VERIFIEDEMPDESIG")) = False Then
                    Me.txtVerifyQMDsg.Value = datarow("IRC_VERIFIEDEMPDESIG")
                End If
                If IsDBNull(datarow("INDSTATUS")) = False Then
                    ' The previous actions and RCA team repeaters are bound only for status "C";
                    ' for any other status they are left as they were.
                    If datarow("INDSTATUS") = "C" Then
                        Dim RSAction As DataTable
                        RSAction = oIncidentRptBLL.GetPrevActions(INCIDENTNO)
                        rptAction.DataSource = RSAction
                        rptAction.DataBind()
                        ' Clearing the table happens after DataBind, by which point the repeater
                        ' has already built its items from the rows.
                        RSAction.Clear()
                        Dim rsRca As DataTable
                        rsRca = oIncidentRptBLL.GetRCATeamMembers(INCIDENTNO)
                        rptRca.DataSource = rsRca
                        rptRca.DataBind()
                    End If

                End If


                ' The NEWLIST path always registers the script; the other path registers it only
                ' for status "E", "H" or "C", so a DBNull or any other status registers nothing.
                If Request("CallFrom") = "NEWLIST" Then
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                Else
                    If IsDBNull(datarow("INDSTATUS")) = False Then
                        If datarow("INDSTATUS") = "E" Then
                            ' Both branches pass the same script, so for status "E" the source of
                            ' the incident number does not change what runs.
                            If Request("INCIDENTNO") <> "" And Request("status") <> "" Then
                                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                            Else

                                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)

                            End If
                        ElseIf datarow("INDSTATUS") = "H" Then
                            RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                        ElseIf datarow("INDSTATUS") = "C" Then
                            RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                        End If
                    End If
                    ' Outside the NEWLIST path the report button is disabled whenever an editor
                    ' code is stored and enabled when it is DBNull; in the NEWLIST path its state
                    ' is not changed.
                    If IsDBNull(datarow("IRC_EDITEMCODE")) = False Then
                        Me.btnIncidentRpt.Disabled = True
                    Else
                        Me.btnIncidentRpt.Disabled = False
                    End If
                End If
            End If

        Catch ex As Exception
            ' The exception is logged with the method name, message and raw URL and then dropped,
            ' so the page still renders with whatever fields were filled before the failure.
            GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region
End Class
