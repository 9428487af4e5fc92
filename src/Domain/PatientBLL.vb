Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>Patients in the database.</summary>
    Public Class PatientBLL

        ''' <summary>The patient number as the patients table keeps it: trimmed and upper-case.</summary>
        Public Function PatientNumberConvert(ByVal PatientNo As String) As String
            Return PatientNo.Trim().ToUpper()
        End Function

    End Class

End Namespace
