Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' One incident report as the page hands it to IncidentReportBLL: the entry, the HOD part and
    ''' the root cause analysis with its corrective actions and review team.
    ''' </summary>
    Public Class IncidentReportDto
        ''' <summary>
        ''' Employee code of the person involved. The page takes it from the hidden field next to
        ''' the employee alias, and IncidentEntry stores it as em_code.
        ''' </summary>
        Public Property EM_CODE As String
        Public Property HLC_LOCATION As String
        Public Property HL_CODE As String
        Public Property IRC_ADVERSEEVENT As String
        Public Property IRC_CAUSEEFFECTDIA As String
        Public Property IRC_DEVIATION As String
        ''' <summary>
        ''' On an update, IncidentEntry wraps each editor field in COALESCE. If the field is
        ''' Nothing, the stored value is kept. An empty string is not Nothing, so it overwrites the
        ''' stored value.
        ''' </summary>
        Public Property IRC_EDITEMPCODE As String
        Public Property IRC_EDITEMPDESIG As String
        Public Property IRC_EDITEMPNAME As String
        Public Property IRC_EMPALIAS As String
        Public Property IRC_EMPDESIG As String
        Public Property IRC_EMPNAME As String
        Public Property IRC_EVENTDETAIL As String
        Public Property IRC_HODDESIG As String
        ''' <summary>
        ''' HodIncidentApproval writes the HOD fields together in one update, and that update also
        ''' sets the status to H.
        ''' </summary>
        Public Property IRC_HODEMCODE As String
        Public Property IRC_HODHLCODE As String
        Public Property IRC_HODHLLOCATION As String
        Public Property IRC_HODNAME As String
        Public Property IRC_HODUSCODE As String
        Public Property IRC_IMMEDIATECORRECTION As String
        Public Property IRC_INCCLASSIFOTHER As String
        Public Property IRC_INCDSTATUS As String
        Public Property IRC_INCIDENTCLASSFOTHERS As String
        Public Property IRC_INCIDENTCLASSFREMARKS As String
        ''' <summary>
        ''' Holds the type codes joined with "|" in the order they were chosen. For example, "12|7"
        ''' is split by string_to_array and recorded as code 12 at position 1 and code 7 at position
        ''' 2. LoadIncidents later orders the types by that position.
        ''' </summary>
        Public Property IRC_INCIDENTCODES As String
        Public Property IRC_INCIDENTDESC As String
        Public Property IRC_ISDEVIATION As String
        Public Property IRC_MEDICATIONERROR As String
        Public Property IRC_NEARMISS As String
        Public Property IRC_NOHARMERROR As String
        Public Property IRC_OTHRDETAIL As String
        Public Property IRC_PERINVOLVED As String
        Public Property IRC_PERSONDETAILS As String
        Public Property IRC_RECEIVEDEMCODE As String
        Public Property IRC_RECEIVEDEMPNAME As String
        Public Property IRC_RECVDEMPDESIG As String
        Public Property IRC_REFERENCE As String
        Public Property IRC_REPEMPDESIG As String
        ''' <summary>
        ''' Like the editor fields, each reporter field goes through COALESCE on update. Leaving it
        ''' Nothing keeps the reporter already stored.
        ''' </summary>
        Public Property IRC_REPORTEMCODE As String
        Public Property IRC_REPORTEMPNAME As String
        Public Property IRC_REPORTHLCODE As String
        Public Property IRC_REPORTHLLOCATION As String
        Public Property IRC_REPORTUSCODE As String
        Public Property IRC_SENTIENIELEVENT As String
        Public Property IRC_SEQUENCEOFEVENT As String
        ''' <summary>
        ''' The report's serial, held as text. Every update matches it against irc_slno::text. After
        ''' an insert, IncidentEntry fills it from the RETURNING value. An unknown serial makes the
        ''' save methods return False.
        ''' </summary>
        Public Property IRC_SLNO As String
        Public Property IRC_VERIFIEDBY As String
        Public Property IRC_VERIFIEDBYEMPCODE As String
        Public Property IRC_VERIFIEDEMPDESIG As String
        Public Property IRC_VERIFIEDREMARKS As String
        ''' <summary>
        ''' A date that is never set stays at Date.MinValue, and DateOrNull turns that into a
        ''' database NULL. The page fills dates only through ConvertToDate, which leaves the old
        ''' value when the text does not parse.
        ''' </summary>
        Public Property IRD_DATE As Date
        Public Property IRD_EVENTDATE As Date
        Public Property IRD_HODDATE As Date
        Public Property IRD_RCADATE As Date
        Public Property IRD_RECVDDATETIME As Date
        Public Property IRD_REPORTEDDATE As Date
        Public Property IRD_VERIFIEDDATE As Date
        Public Property PT_NO As String
        Public Property US_CODE As String
        ''' <summary>
        ''' Starts as an empty list. SaveRootCauseAnalysis deletes the report's stored actions and
        ''' inserts these in list order with ipn_order 1, 2, and so on. An empty list therefore
        ''' clears them all.
        ''' </summary>
        Public Property lstPrevActions As New List(Of PREVACTIONS)
        ''' <summary>
        ''' Replaced the same way as the actions, with irm_order taken from each member's position
        ''' in the list.
        ''' </summary>
        Public Property lstTeamMembers As New List(Of RCATEAMMEMBERS)
    End Class

    ''' <summary>One corrective action of a report.</summary>
    Public Class PREVACTIONS
        Public Property IPC_ACTIONS As String
        Public Property IPC_RESPONSIBILITY As String
        ''' <summary>
        ''' Left unset, the due date is stored as NULL.
        ''' </summary>
        Public Property IPD_DUEDATE As Date
        Public Property IPC_REMARKS As String
        Public Property IPC_STATUS As String
    End Class

    ''' <summary>One member of a report's review team.</summary>
    Public Class RCATEAMMEMBERS
        Public Property IRC_TEAMMEMBERNAME As String
        Public Property IRC_TEAMMEMBERCODE As String
        Public Property IRC_MEMBERDESG As String
    End Class

    ''' <summary>Where the hospital keeps images: the FTP server and the web path that serves them.</summary>
    Public Class HospitalSettingsDto
        ''' <summary>
        ''' SettingsBLL fills all four fields from the single hospital_settings row using
        ''' Convert.ToString, so a NULL column becomes an empty string.
        ''' </summary>
        Public Property FtpImagePath As String
        Public Property FtpUserName As String
        Public Property FtpPassword As String
        Public Property WebImagePath As String
    End Class

End Namespace
