Imports Cylaza.Sysatro.CAS.Core
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>Incident reports in the database: entry, HOD approval, root cause analysis, search.</summary>
    Public Class IncidentReportBLL

        ''' <summary>The report columns with the incident location's name and the status as INDSTATUS.</summary>
        Private Const ReportSelect As String = "SELECT r.*, l.hlc_location, r.irc_incdstatus AS indstatus FROM incident_reports r " &
                                               "LEFT JOIN locations l ON l.hl_code = r.hl_code "

        ''' <summary>EMC_ALIAS, EMC_NAME, DSC_DESC, DS_CODE and US_CODE of the user UserCode.</summary>
        Public Function GetUserDetails(ByVal EmpAlias As String, ByVal UserCode As String) As DataTable
            Return Query("SELECT e.emc_alias, e.emc_name, d.dsc_desc, d.ds_code, u.us_code FROM users u " &
                         "JOIN employees e ON e.em_code = u.em_code LEFT JOIN designations d ON d.ds_code = e.ds_code WHERE u.us_code = @p0", UserCode)
        End Function

        ''' <summary>The incident categories: IM_CODE, IMC_DESC, IMC_ALIAS. Filter is not used.</summary>
        Public Function LoadIncidentTypes(ByVal Filter As String) As DataTable
            Return Query("SELECT im_code, imc_desc, imc_alias FROM incident_categories ORDER BY im_code")
        End Function

        ''' <summary>
        ''' ID_CODE, IDC_DESC, IDC_ALIAS, IM_CODE and IMC_DESC of the types recorded on the report
        ''' IncidentSlno, in the order they were chosen, or, without a serial, of the types of the
        ''' category CategoryCode. Filter is not used.
        ''' </summary>
        Public Function LoadIncidents(ByVal CategoryCode As String, ByVal Filter As String, ByVal IncidentSlno As String) As DataTable
            Const Columns As String = "SELECT t.id_code, t.idc_desc, t.idc_alias, c.im_code, c.imc_desc FROM incident_types t " &
                                      "JOIN incident_categories c ON c.im_code = t.im_code "
            If IncidentSlno <> "" Then
                Return Query(Columns & "JOIN incident_report_types rt ON rt.id_code = t.id_code WHERE rt.irc_slno::text = @p0 ORDER BY rt.irt_order", IncidentSlno)
            End If
            Return Query(Columns & "WHERE t.im_code = @p0 ORDER BY t.id_code", CategoryCode)
        End Function

        ''' <summary>
        ''' Saves the entry part of a report. Mode "N" inserts a new report with the next report
        ''' number and status E and sets Dto.IRC_SLNO to its serial; any other mode updates the
        ''' report Dto.IRC_SLNO, keeping the stored reporter or editor when the Dto has none. The
        ''' types of IRC_INCIDENTCODES (pipe-separated) are recorded on the report. True when saved.
        ''' </summary>
        Public Function IncidentEntry(ByVal Dto As IncidentReportDto, ByVal Mode As String) As Boolean
            Dim values As Object() = {DateOrNull(Dto.IRD_DATE), Dto.HL_CODE, Dto.PT_NO, Dto.IRC_PERSONDETAILS, Dto.IRC_EMPALIAS, Dto.EM_CODE,
                                      Dto.IRC_EMPNAME, Dto.IRC_EMPDESIG, Dto.IRC_OTHRDETAIL, Dto.IRC_PERINVOLVED, Dto.IRC_INCIDENTCODES,
                                      Dto.IRC_INCIDENTDESC, DateOrNull(Dto.IRD_REPORTEDDATE), Dto.IRC_REPORTHLCODE, Dto.IRC_REPORTHLLOCATION,
                                      Dto.IRC_REPORTEMCODE, Dto.IRC_REPORTEMPNAME, Dto.IRC_REPEMPDESIG, Dto.IRC_REPORTUSCODE,
                                      Dto.IRC_EDITEMPCODE, Dto.IRC_EDITEMPNAME, Dto.IRC_EDITEMPDESIG, Dto.US_CODE, Dto.IRC_SLNO}
            Dim sql As String
            If Mode = "N" Then
                sql = "INSERT INTO incident_reports (irc_incidno, irc_incdstatus, ird_date, hl_code, pt_no, irc_persondetails, irc_empalias, em_code, " &
                      "irc_empname, irc_empdesig, irc_othrdetail, irc_perinvolved, irc_incidentcodes, irc_incidentdesc, ird_reporteddate, " &
                      "irc_reporthlcode, irc_reporthllocation, irc_reportemcode, irc_reportempname, irc_repempdesig, irc_reportuscode, " &
                      "irc_editemcode, irc_editempname, irc_editempdesig, us_code) VALUES (nextval('incident_no_seq')::text, 'E', " &
                      "@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22) " &
                      "RETURNING irc_slno"
                ReDim Preserve values(22) ' the insert takes no serial
            Else
                sql = "UPDATE incident_reports SET ird_date = @p0, hl_code = @p1, pt_no = @p2, irc_persondetails = @p3, irc_empalias = @p4, " &
                      "em_code = @p5, irc_empname = @p6, irc_empdesig = @p7, irc_othrdetail = @p8, irc_perinvolved = @p9, irc_incidentcodes = @p10, " &
                      "irc_incidentdesc = @p11, ird_reporteddate = @p12, irc_reporthlcode = @p13, irc_reporthllocation = @p14, " &
                      "irc_reportemcode = COALESCE(@p15, irc_reportemcode), irc_reportempname = COALESCE(@p16, irc_reportempname), " &
                      "irc_repempdesig = COALESCE(@p17, irc_repempdesig), irc_reportuscode = COALESCE(@p18, irc_reportuscode), " &
                      "irc_editemcode = COALESCE(@p19, irc_editemcode), irc_editempname = COALESCE(@p20, irc_editempname), " &
                      "irc_editempdesig = COALESCE(@p21, irc_editempdesig), us_code = @p22 WHERE irc_slno::text = @p23 RETURNING irc_slno"
            End If
            Using connection As NpgsqlConnection = Connect()
                Using transaction As NpgsqlTransaction = connection.BeginTransaction()
                    Dim slno As Object = Execute(connection, sql, values)
                    If slno Is Nothing Then Return False
                    Execute(connection, "DELETE FROM incident_report_types WHERE irc_slno = @p0", slno)
                    Execute(connection, "INSERT INTO incident_report_types (irc_slno, id_code, irt_order) " &
                                        "SELECT @p0, code, ord FROM unnest(string_to_array(@p1, '|')) WITH ORDINALITY AS u(code, ord)", slno, Dto.IRC_INCIDENTCODES)
                    transaction.Commit()
                    Dto.IRC_SLNO = Convert.ToString(slno)
                End Using
            End Using
            Return True
        End Function

        ''' <summary>The report number the next new report will get; the number is not used up.</summary>
        Public Function GetIncidNo() As String
            Return Convert.ToString(Scalar("SELECT (last_value + CASE WHEN is_called THEN 1 ELSE 0 END)::text FROM incident_no_seq"))
        End Function

        ''' <summary>
        ''' Code, Name, Alias, DS_CODE and DSC_DESC of the patient PatientNo or, without a patient
        ''' number, of the employee whose alias is EmpAlias; no row when there is none.
        ''' </summary>
        Public Function IncidentPersonDetl(ByVal PatientNo As String, ByVal EmpAlias As String) As DataTable
            If PatientNo <> "" Then
                Return Query("SELECT pt_no AS code, ptc_name AS name, pt_no AS alias, NULL::varchar AS ds_code, NULL::varchar AS dsc_desc " &
                             "FROM patients WHERE pt_no = @p0", PatientNo)
            End If
            Return Query("SELECT e.em_code AS code, e.emc_name AS name, e.emc_alias AS alias, d.ds_code, d.dsc_desc FROM employees e " &
                         "LEFT JOIN designations d ON d.ds_code = e.ds_code WHERE e.emc_alias = @p0", EmpAlias)
        End Function

        ''' <summary>
        ''' Report rows with every report column, HLC_LOCATION of the incident location and the status
        ''' as INDSTATUS. Mode "SEARCH": the reports of status Status whose incident date falls from
        ''' FromDate to the whole day of ToDate, and only report IncidentNo when one is given.
        ''' Otherwise: the report whose serial is IncidentSlno, whatever its status. Extra and
        ''' ExtraFlag are not used.
        ''' </summary>
        Public Function GetIncidentReport(ByVal IncidentSlno As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal Status As String,
                                          ByVal IncidentNo As String, ByVal Extra As String, ByVal Mode As String, ByVal ExtraFlag As Boolean) As DataTable
            If Mode = "SEARCH" Then
                Return Query(ReportSelect & "WHERE r.ird_date >= @p0 AND r.ird_date < @p1 AND r.irc_incdstatus = @p2 " &
                             "AND (@p3 = '' OR r.irc_incidno = @p3) ORDER BY r.ird_date, r.irc_slno",
                             FromDate.Date, ToDate.Date.AddDays(1), Status, IncidentNo)
            End If
            Return Query(ReportSelect & "WHERE r.irc_slno::text = @p0", IncidentSlno)
        End Function

        ''' <summary>Stores the HOD's correction on the report Dto.IRC_SLNO and sets status H. True when saved.</summary>
        Public Function HodIncidentApproval(ByVal Dto As IncidentReportDto) As Boolean
            Return Scalar("UPDATE incident_reports SET irc_immediatecorrection = @p0, irc_hodemcode = @p1, irc_hodname = @p2, irc_hodhlcode = @p3, " &
                          "irc_hodhllocation = @p4, irc_hoddesig = @p5, ird_hoddate = @p6, irc_hoduscode = @p7, irc_incdstatus = 'H' " &
                          "WHERE irc_slno::text = @p8 RETURNING irc_slno",
                          Dto.IRC_IMMEDIATECORRECTION, Dto.IRC_HODEMCODE, Dto.IRC_HODNAME, Dto.IRC_HODHLCODE, Dto.IRC_HODHLLOCATION,
                          Dto.IRC_HODDESIG, DateOrNull(Dto.IRD_HODDATE), Dto.IRC_HODUSCODE, Dto.IRC_SLNO) IsNot Nothing
        End Function

        ''' <summary>
        ''' Stores the quality part of the report Dto.IRC_SLNO, sets status C and replaces the report's
        ''' corrective actions and review team with the Dto's lists, in one transaction. True when saved.
        ''' </summary>
        Public Function SaveRootCauseAnalysis(ByVal Dto As IncidentReportDto) As Boolean
            Using connection As NpgsqlConnection = Connect()
                Using transaction As NpgsqlTransaction = connection.BeginTransaction()
                    Dim slno As Object = Execute(connection,
                        "UPDATE incident_reports SET irc_receivedemcode = @p0, irc_receivedempname = @p1, irc_recvdempdesig = @p2, ird_recvddatetime = @p3, " &
                        "irc_adverseevent = @p4, irc_nearmiss = @p5, irc_sentienielevent = @p6, irc_noharmerror = @p7, irc_medicationerror = @p8, " &
                        "irc_incclassifother = @p9, irc_incidentclassfothers = @p10, irc_incidentclassfremarks = @p11, ird_eventdate = @p12, " &
                        "irc_reference = @p13, ird_rcadate = @p14, irc_eventdetail = @p15, irc_sequenceofevent = @p16, irc_isdeviation = @p17, " &
                        "irc_deviation = @p18, irc_causeeffectdia = @p19, irc_verifiedby = @p20, irc_verifiedbyempcode = @p21, " &
                        "irc_verifiedempdesig = @p22, ird_verifieddate = @p23, irc_verifiedremarks = @p24, irc_incdstatus = 'C' " &
                        "WHERE irc_slno::text = @p25 RETURNING irc_slno",
                        Dto.IRC_RECEIVEDEMCODE, Dto.IRC_RECEIVEDEMPNAME, Dto.IRC_RECVDEMPDESIG, DateOrNull(Dto.IRD_RECVDDATETIME),
                        Dto.IRC_ADVERSEEVENT, Dto.IRC_NEARMISS, Dto.IRC_SENTIENIELEVENT, Dto.IRC_NOHARMERROR, Dto.IRC_MEDICATIONERROR,
                        Dto.IRC_INCCLASSIFOTHER, Dto.IRC_INCIDENTCLASSFOTHERS, Dto.IRC_INCIDENTCLASSFREMARKS, DateOrNull(Dto.IRD_EVENTDATE),
                        Dto.IRC_REFERENCE, DateOrNull(Dto.IRD_RCADATE), Dto.IRC_EVENTDETAIL, Dto.IRC_SEQUENCEOFEVENT, Dto.IRC_ISDEVIATION,
                        Dto.IRC_DEVIATION, Dto.IRC_CAUSEEFFECTDIA, Dto.IRC_VERIFIEDBY, Dto.IRC_VERIFIEDBYEMPCODE,
                        Dto.IRC_VERIFIEDEMPDESIG, DateOrNull(Dto.IRD_VERIFIEDDATE), Dto.IRC_VERIFIEDREMARKS, Dto.IRC_SLNO)
                    If slno Is Nothing Then Return False
                    Execute(connection, "DELETE FROM incident_actions WHERE irc_slno = @p0", slno)
                    For i As Integer = 0 To Dto.lstPrevActions.Count - 1
                        Dim action As PREVACTIONS = Dto.lstPrevActions(i)
                        Execute(connection, "INSERT INTO incident_actions (irc_slno, ipn_order, ipc_actions, ipc_responsibility, ipd_duedate, ipc_remarks, ipc_status) " &
                                            "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                                slno, i + 1, action.IPC_ACTIONS, action.IPC_RESPONSIBILITY, DateOrNull(action.IPD_DUEDATE), action.IPC_REMARKS, action.IPC_STATUS)
                    Next
                    Execute(connection, "DELETE FROM incident_rca_members WHERE irc_slno = @p0", slno)
                    For i As Integer = 0 To Dto.lstTeamMembers.Count - 1
                        Dim member As RCATEAMMEMBERS = Dto.lstTeamMembers(i)
                        Execute(connection, "INSERT INTO incident_rca_members (irc_slno, irm_order, irc_teammembername, irc_teammembercode, irc_memberdesg) " &
                                            "VALUES (@p0, @p1, @p2, @p3, @p4)",
                                slno, i + 1, member.IRC_TEAMMEMBERNAME, member.IRC_TEAMMEMBERCODE, member.IRC_MEMBERDESG)
                    Next
                    transaction.Commit()
                End Using
            End Using
            Return True
        End Function

        ''' <summary>
        ''' The report's corrective actions as the actions grid binds them: Slno (1 to n), ActionRecm,
        ''' Responsibility, DueDate (dd/MM/yyyy hh:mm:ss tt), Remarks, Status (Y/N), IsRemoved (N).
        ''' </summary>
        Public Function GetPrevActions(ByVal IncidentSlno As String) As DataTable
            Return Query("SELECT row_number() OVER (ORDER BY ipn_order) AS ""Slno"", ipc_actions AS ""ActionRecm"", ipc_responsibility AS ""Responsibility"", " &
                         "to_char(ipd_duedate, 'DD/MM/YYYY HH12:MI:SS AM') AS ""DueDate"", ipc_remarks AS ""Remarks"", ipc_status AS ""Status"", " &
                         "'N' AS ""IsRemoved"" FROM incident_actions WHERE irc_slno::text = @p0 ORDER BY ipn_order", IncidentSlno)
        End Function

        ''' <summary>
        ''' The report's review team as the team grid binds it: Slno (1 to n), RcaMembers,
        ''' RcaMemberId, Designation, IsRemoved (N).
        ''' </summary>
        Public Function GetRCATeamMembers(ByVal IncidentSlno As String) As DataTable
            Return Query("SELECT row_number() OVER (ORDER BY irm_order) AS ""Slno"", irc_teammembername AS ""RcaMembers"", " &
                         "irc_teammembercode AS ""RcaMemberId"", irc_memberdesg AS ""Designation"", 'N' AS ""IsRemoved"" " &
                         "FROM incident_rca_members WHERE irc_slno::text = @p0 ORDER BY irm_order", IncidentSlno)
        End Function

        ''' <summary>Runs Sql on Connection (and its open transaction); the first column of the first row, or Nothing.</summary>
        Private Function Execute(ByVal Connection As NpgsqlConnection, ByVal Sql As String, ParamArray Values As Object()) As Object
            Return Command(Connection, Sql, Values).ExecuteScalar()
        End Function

        ''' <summary>Nothing for a date that was never set (Date.MinValue), so it is stored as NULL.</summary>
        Private Function DateOrNull(ByVal Value As Date) As Object
            If Value = Nothing Then Return Nothing
            Return Value
        End Function

    End Class

End Namespace
