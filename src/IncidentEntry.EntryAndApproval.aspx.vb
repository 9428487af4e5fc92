Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Partial Class Quality_IncidentEntry
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The page-level declaration. Each repeater item holds its own hdnTypeCode, which the save
    ''' loop reaches through FindControl on that item.
    ''' </summary>
    Protected WithEvents hdnTypeCode As HtmlInputHidden
    ''' <summary>
    ''' Carries the report serial across postbacks. A successful save fills it, and both an entry
    ''' update and HOD approval read it to choose the report.
    ''' </summary>
    Protected WithEvents hdnIncdSlno As HtmlInputHidden
    Protected WithEvents txtIncdLocation As HtmlInputText
    ''' <summary>
    ''' Holds the location code set when a location is picked from the list. Text in txtIncdLocation
    ''' without this code fails the "select from list" check.
    ''' </summary>
    Protected WithEvents hdntxtIncdLocation As HtmlInputHidden
    Protected WithEvents chkIncdPatient As HtmlInputCheckBox
    Protected WithEvents txtPatNo As HtmlInputText
    Protected WithEvents txtPtname As HtmlInputText
    Protected WithEvents chkIncdEmp As HtmlInputCheckBox
    ''' <summary>
    ''' Holds the employee code sent as EM_CODE, while txtIncEmployeid holds the alias that the
    ''' checks require.
    ''' </summary>
    Protected WithEvents txtIncEmployeCode As HtmlInputHidden
    Protected WithEvents txtIncEmployeid As HtmlInputText
    Protected WithEvents txtIncEmploye As HtmlInputText
    Protected WithEvents txtIncEmployeDsg As HtmlInputText
    Protected WithEvents chkIncdOther As HtmlInputCheckBox
    Protected WithEvents txtPersonDetl As HtmlTextArea
    ''' <summary>
    ''' The incident types currently bound here are what gets saved. Zero items blocks the save.
    ''' </summary>
    Protected WithEvents RptIncidentType As Repeater
    Protected WithEvents txtIncdDesc As HtmlTextArea
    Protected WithEvents txtRepLocation As HtmlInputText
    ''' <summary>
    ''' The reported-location code, paired with txtRepLocation in the same way as the incident
    ''' location.
    ''' </summary>
    Protected WithEvents hdntxtRepLocation As HtmlInputHidden

    ''' <summary>
    ''' Checks the entry form in a fixed order and stops at the first failure with a message. It
    ''' then builds the Dto and calls IncidentEntry, where hdnPageMode "N" inserts and anything else
    ''' updates. After a first insert, the hidden fields switch to edit mode, so a later click
    ''' updates the same report.
    ''' </summary>
    Protected Sub btnIncidentRpt_ServerClick(sender As Object, e As EventArgs) Handles btnIncidentRpt.ServerClick
        Dim BL As New IncidentReportBLL
        Dim IncidentDto As New IncidentReportDto
        Dim GenFun As New GenFunction
        Try
            'Check for the Saved data has been approved and the Status is H or C,if so cannot edit the Data
            If (hdnStatus.Value = "H" Or hdnStatus.Value = "C") Then
                ' Every early exit below repeats this pattern: the message, the same redraw
                ' script, then tab hiding based on CallFrom and status. A new check should follow
                ' the same pattern.
                RunScript("ShowError('Info','Unable to edit incident entries after HOD approval');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                ' With no CallFrom, both the analysis and root-cause tabs are hidden. With status
                ' E, only the root-cause tab is hidden.
                If (Request("CallFrom") = String.Empty) Then
                    RunScript(" $('#liAnalysis').css('display', 'none');", True)
                    RunScript(" $('#liRootCause').css('display', 'none');", True)
                ElseIf Request("status") = "E" Then
                    RunScript(" $('#liRootCause').css('display', 'none');", True)
                End If
                Exit Sub
            End If


            If txtIncdDate.Value = "" Then
                RunScript("ShowError('Info','Incident date cannot be blank');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                If (Request("CallFrom") = String.Empty) Then
                    RunScript(" $('#liAnalysis').css('display', 'none');", True)
                    RunScript(" $('#liRootCause').css('display', 'none');", True)
                ElseIf Request("status") = "E" Then
                    RunScript(" $('#liRootCause').css('display', 'none');", True)
                End If
                RunScript("$('#txtIncdDate').focus();", False)
                Exit Sub
            End If

            Dim dtIncDate As DateTime
            Dim dtRepTime As DateTime


            ' ConvertToDate leaves the value at Date.MinValue when the text does not match
            ' "dd/MM/yyyy hh:mm:ss tt". An incident date in another format therefore compares as
            ' the earliest possible time.
            If txtIncdDate.Value <> "" Then GenFun.ConvertToDate(txtIncdDate.Value, dtIncDate, "dd/MM/yyyy hh:mm:ss tt")
            If txtRepDate.Value <> "" Then GenFun.ConvertToDate(txtRepDate.Value, dtRepTime, "dd/MM/yyyy hh:mm:ss tt")
            ' The comparison runs only when the reported time parsed. An equal time passes here,
            ' whereas HOD approval refuses equal times.
            If dtRepTime <> Nothing Then
                If dtRepTime < dtIncDate Then
                    RunScript("ShowError('Info','Reported time should be greater than incident time.');", True)
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                    If (Request("CallFrom") = String.Empty) Then
                        RunScript(" $('#liAnalysis').css('display', 'none');", True)
                        RunScript(" $('#liRootCause').css('display', 'none');", True)
                    ElseIf Request("status") = "E" Then
                        RunScript(" $('#liRootCause').css('display', 'none');", True)
                    End If
                    RunScript("$('#txtRepDate').focus();", True)
                    Exit Sub
                End If
            End If


            ' A typed reporter name without the id that the picker fills means the name was not
            ' chosen from the list. An empty name passes.
            If txtReportedByid.Value = "" And txtReportedBy.Value <> "" Then
                RunScript("ShowError('Info','Select reported employee from list');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                If (Request("CallFrom") = String.Empty) Then
                    RunScript(" $('#liAnalysis').css('display', 'none');", True)
                    RunScript(" $('#liRootCause').css('display', 'none');", True)
                ElseIf Request("status") = "E" Then
                    RunScript(" $('#liRootCause').css('display', 'none');", True)
                End If
                RunScript("$('#txtReportedBy').focus();", True)
                Exit Sub
            End If

            With IncidentDto
                'Person involved Patient Details
                If chkIncdPatient.Checked Then
                    ' A ticked patient box requires a patient number. The name from txtPtname is
                    ' saved as the person details.
                    If txtPatNo.Value = String.Empty Then
                        RunScript("ShowError('Warning','Enter patient No.');", True)
                        RunScript("DrawDatePicker();LoadIncidentType();Setwindow();;", True)
                        If (Request("CallFrom") = String.Empty) Then
                            RunScript(" $('#liAnalysis').css('display', 'none');", True)
                            RunScript(" $('#liRootCause').css('display', 'none');", True)
                        ElseIf Request("status") = "E" Then
                            RunScript(" $('#liRootCause').css('display', 'none');", True)
                        End If
                        RunScript("$('#txtPatNo').focus();", True)
                        Exit Sub
                    End If
                    .PT_NO = txtPatNo.Value
                    ' The boxes are read in the order patient, employee, other, and each one
                    ' overwrites IRC_PERINVOLVED, so the last ticked box wins. For example,
                    ' patient plus other is stored as O, though the patient number and details are
                    ' still saved.
                    .IRC_PERINVOLVED = "P"
                    .IRC_PERSONDETAILS = txtPtname.Value
                End If

                'person involved Employee details
                If chkIncdEmp.Checked Then
                    ' The alias in txtIncEmployeid is what must be filled. EM_CODE is taken from
                    ' the hidden txtIncEmployeCode as it stands.
                    If txtIncEmployeid.Value = String.Empty Then
                        RunScript("ShowError('Warning','Enter Employee No.');", True)
                        RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                        If (Request("CallFrom") = String.Empty) Then
                            RunScript(" $('#liAnalysis').css('display', 'none');", True)
                            RunScript(" $('#liRootCause').css('display', 'none');", True)
                        ElseIf Request("status") = "E" Then
                            RunScript(" $('#liRootCause').css('display', 'none');", True)
                        End If
                        RunScript("$('#txtIncEmploye').focus();", True)
                        Exit Sub
                    End If

                    If txtIncEmployeid.Value = "" And txtIncEmploye.Value <> "" Then
                        RunScript("ShowError('Warning','Select employee from list');", True)
                        RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                        If (Request("CallFrom") = String.Empty) Then
                            RunScript(" $('#liAnalysis').css('display', 'none');", True)
                            RunScript(" $('#liRootCause').css('display', 'none');", True)
                        ElseIf Request("status") = "E" Then
                            RunScript(" $('#liRootCause').css('display', 'none');", True)
                        End If
                        RunScript("$('#txtIncEmploye').focus();", True)
                        Exit Sub
                    End If

                    .IRC_EMPALIAS = txtIncEmployeid.Value
                    .EM_CODE = txtIncEmployeCode.Value
                    .IRC_EMPNAME = txtIncEmploye.Value
                    .IRC_PERINVOLVED = "E"
                End If

                'person involved other Details 
                If chkIncdOther.Checked Then
                    .IRC_OTHRDETAIL = txtPersonDetl.Value
                    .IRC_PERINVOLVED = "O"
                End If

                'Person involved check condition
                If chkIncdPatient.Checked = False And chkIncdEmp.Checked = False And chkIncdOther.Checked = False Then
                    ' Reached only when no box is ticked, after all three boxes were read. The
                    ' half-filled Dto is discarded and nothing is saved.
                    RunScript("ShowError('Warning','Select person involved');", True)
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                    If (Request("CallFrom") = String.Empty) Then
                        RunScript(" $('#liAnalysis').css('display', 'none');", True)
                        RunScript(" $('#liRootCause').css('display', 'none');", True)
                    ElseIf Request("status") = "E" Then
                        RunScript(" $('#liRootCause').css('display', 'none');", True)
                    End If
                    Exit Sub
                End If

                ' Typed location text needs the hidden code that picking from the list sets. An
                ' empty location is allowed and is saved with an empty code.
                If txtIncdLocation.Value <> "" Then
                    If hdntxtIncdLocation.Value = "" Then
                        RunScript("ShowError('Warning','Select incident location from list');", True)
                        RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                        If (Request("CallFrom") = String.Empty) Then
                            RunScript(" $('#liAnalysis').css('display', 'none');", True)
                            RunScript(" $('#liRootCause').css('display', 'none');", True)
                        ElseIf Request("status") = "E" Then
                            RunScript(" $('#liRootCause').css('display', 'none');", True)
                        End If
                        RunScript("$('#txtIncdLocation').focus();", True)
                        Exit Sub
                    End If
                End If

                If txtRepLocation.Value <> "" Then
                    If hdntxtRepLocation.Value = "" Then
                        RunScript("ShowError('Warning','Select reported location from list');", True)
                        RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                        If (Request("CallFrom") = String.Empty) Then
                            RunScript(" $('#liAnalysis').css('display', 'none');", True)
                            RunScript(" $('#liRootCause').css('display', 'none');", True)
                        ElseIf Request("status") = "E" Then
                            RunScript(" $('#liRootCause').css('display', 'none');", True)
                        End If
                        RunScript("$('#txtRepLocation').focus();", True)
                        Exit Sub
                    End If
                End If

                ' Counts the repeater items bound right now, the same items the loop below turns
                ' into IRC_INCIDENTCODES.
                If RptIncidentType.Items.Count = 0 Then
                    RunScript("ShowError('Warning','Please choose incident type');", True)
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                    If (Request("CallFrom") = String.Empty) Then
                        RunScript(" $('#liAnalysis').css('display', 'none');", True)
                        RunScript(" $('#liRootCause').css('display', 'none');", True)
                    ElseIf Request("status") = "E" Then
                        RunScript(" $('#liRootCause').css('display', 'none');", True)
                    End If
                    Exit Sub
                End If

                If txtIncdDesc.Value = String.Empty Then
                    RunScript("ShowError('Warning','Description of incident cannot be empty');", True)
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                    If (Request("CallFrom") = String.Empty) Then
                        RunScript(" $('#liAnalysis').css('display', 'none');", True)
                        RunScript(" $('#liRootCause').css('display', 'none');", True)
                    ElseIf Request("status") = "E" Then
                        RunScript(" $('#liRootCause').css('display', 'none');", True)
                    End If
                    RunScript("$('#txtIncdDesc').focus();", True)
                    Exit Sub
                End If

                ' Parsed again from the same text, which the checks above guarantee is not empty.
                ' Text in another format leaves IRD_DATE at Date.MinValue, which IncidentEntry
                ' stores as NULL.
                GenFun.ConvertToDate(txtIncdDate.Value, .IRD_DATE, "dd/MM/yyyy hh:mm:ss tt")
                .HL_CODE = hdntxtIncdLocation.Value
                .HLC_LOCATION = txtIncdLocation.Value
                .IRC_EMPDESIG = txtIncEmployeDsg.Value

                ' Joins each item's hidden type code with "|" in item order. For example, items
                ' with codes 4 and 9 give "4|9". IncidentEntry splits on this separator to record
                ' the types.
                For i As Integer = 0 To RptIncidentType.Items.Count - 1
                    If .IRC_INCIDENTCODES <> "" Then .IRC_INCIDENTCODES = .IRC_INCIDENTCODES & "|"
                    .IRC_INCIDENTCODES = .IRC_INCIDENTCODES & (CType(RptIncidentType.Items(i).FindControl("hdnTypeCode"), HtmlInputHidden)).Value
                Next
                .IRC_INCIDENTDESC = txtIncdDesc.Value

                ' The reported date is optional. Left empty, it stays at Date.MinValue and is
                ' stored as NULL.
                If txtRepDate.Value <> "" Then GenFun.ConvertToDate(txtRepDate.Value, .IRD_REPORTEDDATE, "dd/MM/yyyy hh:mm:ss tt")

                ' If the session has no UserCode, US_CODE stays Nothing and is stored as NULL.
                .US_CODE = Session("UserCode")
                ' In edit mode, the serial in hdnIncdSlno selects the report to update. In new
                ' mode, IRC_SLNO stays Nothing and IncidentEntry fills it after the insert.
                If hdnPageMode.Value = "E" Then
                    .IRC_SLNO = hdnIncdSlno.Value
                    .IRC_INCDSTATUS = "E"
                End If

                .IRC_REPORTHLCODE = hdntxtRepLocation.Value
                .IRC_REPORTHLLOCATION = txtRepLocation.Value

                ' From NEWLIST, the reporter on the form is saved as the editor. The reporter
                ' fields stay Nothing, so on update COALESCE keeps the stored reporter. Otherwise
                ' the reporter is overwritten and the stored editor is kept.
                If Request("CallFrom") = "NEWLIST" Then
                    .IRC_EDITEMPCODE = txtReportedByCode.Value
                    .IRC_EDITEMPDESIG = txtReportedByDsg.Value
                    .IRC_EDITEMPNAME = txtReportedBy.Value
                Else
                    .IRC_REPORTEMCODE = txtReportedByCode.Value
                    .IRC_REPORTEMPNAME = txtReportedBy.Value
                    .IRC_REPEMPDESIG = txtReportedByDsg.Value
                    .IRC_REPORTUSCODE = Session("UserCode")
                End If

            End With
            ' hdnPageMode is passed straight through as the mode.
            If BL.IncidentEntry(IncidentDto, hdnPageMode.Value) = True Then
                ' After a first save, the status and mode become E so that a repeat click updates
                ' this report instead of inserting another one. The save button is also disabled.
                If hdnPageMode.Value = "N" Then
                    RunScript("ShowError('Info','Data Saved');", True)
                    btnPreview.Disabled = False
                    hdnStatus.Value = "E"
                    hdnPageMode.Value = "E"
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
                    RunScript(" $('#liAnalysis').css('display', 'none');", True)
                    RunScript(" $('#liRootCause').css('display', 'none');", True)
                    btnIncidentRpt.Disabled = True
                Else
                    RunScript("ShowError('Info','Data Updated');", True)
                    btnPreview.Disabled = False
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)

                    ' After an update, NEWLIST with status E hides both tabs, as does having no
                    ' CallFrom. Every other case hides only the root-cause tab.
                    If Request("CallFrom") = String.Empty Then
                        RunScript(" $('#liRootCause').css('display', 'none');", True)
                        RunScript(" $('#liAnalysis').css('display', 'none');", True)
                    ElseIf Request("status") = "E" And Request("CallFrom") = "NEWLIST" Then
                        RunScript(" $('#liAnalysis').css('display', 'none');", True)
                        RunScript(" $('#liRootCause').css('display', 'none');", True)
                    Else
                        RunScript(" $('#liRootCause').css('display', 'none');", True)
                    End If
                End If
                ' After an insert, this is the serial IncidentEntry set on the Dto. Keeping it
                ' here lets later postbacks, HOD approval among them, act on this report.
                hdnIncdSlno.Value = IncidentDto.IRC_SLNO
            Else
                ' False comes back when no report matched the serial. Database errors throw
                ' instead and reach the Catch below.
                RunScript("ShowError('Error','Failed to update');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
            End If
        Catch ex As Exception
            ' AddToLogFile swallows its own failures, so a logging problem cannot hide the error
            ' message shown next.
            GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to update');", True)
            RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
        End Try
    End Sub

    ''' <summary>
    ''' Records the HOD's correction on the saved report. hdnStatus gates it: empty means nothing
    ''' has been saved yet and C means the analysis is done, and both are refused. Any other status,
    ''' H included, proceeds, so an approved report can be approved again with new values.
    ''' </summary>
    Protected Sub btnHodApproval_ServerClick(sender As Object, e As EventArgs) Handles btnHodApproval.ServerClick
        Dim BL As New IncidentReportBLL
        Dim IncidentDto As New IncidentReportDto
        Dim GenFun As New GenFunction
        Try

            'Save the changes and approved by the HOD department
            'Check for the Saved data has been approved after analysis and the Status is C if so cannot approve the Data
            If hdnStatus.Value = "C" Then
                RunScript("ShowError('Info','HOD approval not possible after analysis');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                If Request("status") = "E" Then RunScript("$('#liRootCause').css('display', 'none');", True)

                Exit Sub
            End If
            If hdnStatus.Value = "" Then
                RunScript("ShowError('Info','HOD approval not possible before incident entry');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                If Request("status") = "E" Then RunScript("$('#liRootCause').css('display', 'none');", True)

                Exit Sub
            End If
            ' The HOD name is required before any date is checked.
            If txtHod.Value = "" Then
                RunScript("ShowError('Info','Name of HOD/Incharge cannot be blank');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                If Request("status") = "E" Then RunScript("$('#liRootCause').css('display', 'none');", True)

                Exit Sub
            End If

            ' The correction date is required. Its format is only checked indirectly, through the
            ' comparison below.
            If txtHodDate.Value = "" Then
                RunScript("ShowError('Info','Correction date cannot be blank');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                If Request("status") = "E" Then RunScript("$('#liRootCause').css('display', 'none');", True)

                Exit Sub
            End If
            Dim dtHODDate As DateTime
            Dim dtIncDate As DateTime

            ' A correction date in another format leaves dtHODDate at its default, which skips the
            ' comparison. That date is then also stored as NULL.
            If txtHodDate.Value <> "" Then GenFun.ConvertToDate(txtHodDate.Value, dtHODDate, "dd/MM/yyyy hh:mm:ss tt")
            If txtIncdDate.Value <> "" Then GenFun.ConvertToDate(txtIncdDate.Value, dtIncDate, "dd/MM/yyyy hh:mm:ss tt")
            If dtHODDate <> Nothing Then
                ' The HOD time must be strictly later than the incident time, so equal times are
                ' refused. An incident date that did not parse counts as the earliest time, and
                ' any HOD time passes it.
                If dtHODDate <= dtIncDate Then
                    RunScript("ShowError('Info','HOD approval time should be greater than incident time.');", True)
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                    If Request("status") = "E" Then RunScript("$('#liRootCause').css('display', 'none');", True)
                    RunScript("$('#txtHodDate').focus();", True)

                    Exit Sub
                End If
            End If
            ' A typed HOD name without the id set by the picker was not chosen from the list.
            If txtHod.Value <> "" And txtHodid.Value = "" Then
                RunScript("ShowError('Info','Select HOD from list');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                RunScript("$('#txtHod').focus();", True)
                If Request("status") = "E" Then RunScript("$('#liRootCause').css('display', 'none');", True)

                Exit Sub
            End If

            ' An empty department is allowed. Typed text needs the code that picking from the list
            ' fills.
            If txtHodLocation.Value <> "" Then
                If hdntxtHodLocation.Value = "" Then
                    RunScript("ShowError('Info','Select HOD department from list');", True)
                    RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                    RunScript("$('#txtHodLocation').focus();", True)
                    If Request("status") = "E" Then RunScript("$('#liRootCause').css('display', 'none');", True)

                    Exit Sub
                End If
            End If

            With IncidentDto
                .IRC_IMMEDIATECORRECTION = txtHodImCor.Value
                .IRC_HODEMCODE = txtHodCode.Value
                .IRC_HODNAME = txtHod.Value
                .IRC_HODHLCODE = hdntxtHodLocation.Value
                .IRC_HODHLLOCATION = txtHodLocation.Value
                .IRC_HODDESIG = txtHodDsg.Value
                If txtHodDate.Value <> "" Then GenFun.ConvertToDate(txtHodDate.Value, .IRD_HODDATE, "dd/MM/yyyy hh:mm:ss tt")
                .IRC_HODUSCODE = Session("UserCode")
                .US_CODE = Session("UserCode")
                ' Approval targets the report whose serial the entry save left in hdnIncdSlno. The
                ' incident date was read above only for the comparison and is not saved here.
                .IRC_SLNO = hdnIncdSlno.Value
                .IRC_INCDSTATUS = "H"
            End With
            ' Returns True only when a report with this serial was updated.
            If BL.HodIncidentApproval(IncidentDto) Then
                RunScript("ShowError('Info','Data Updated');", True)
                RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                If Request("status") = "E" Then RunScript("$('#liRootCause').css('display', 'none');", True)

                ' Updating hdnStatus keeps the guards here and in btnIncidentRpt in step without a
                ' reload. An entry edit is now refused.
                hdnStatus.Value = "H"
            Else
                RunScript("ShowError('Error','Failed to update');", True)
            End If
            ' Runs whatever the outcome, after both branches above.
            RunScript("DrawDatePicker();LoadIncidentType();Setwindow();", True)
            If Request("status") = "E" Then RunScript("$('#liRootCause').css('display', 'none');", True)

        Catch ex As Exception
            ' Any exception, including a database error from HodIncidentApproval, ends here with
            ' the same failure message used for a False result.
            GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to update');", True)
            RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
        End Try
    End Sub

End Class
