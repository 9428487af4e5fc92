Imports Cylaza.Sysatro.CAS.Core

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>Incident reports in the database: entry, HOD approval, root cause analysis, search.</summary>
    Public Class IncidentReportBLL

        ''' <summary>EMC_ALIAS, EMC_NAME, DSC_DESC, DS_CODE and US_CODE of the user UserCode.</summary>
        Public Function GetUserDetails(ByVal EmpAlias As String, ByVal UserCode As String) As DataTable
            Return Query("SELECT e.emc_alias, e.emc_name, d.dsc_desc, d.ds_code, u.us_code FROM users u " &
                         "JOIN employees e ON e.em_code = u.em_code LEFT JOIN designations d ON d.ds_code = e.ds_code WHERE u.us_code = @p0", UserCode)
        End Function

    End Class

End Namespace
