Imports Cylaza.Sysatro.CAS.Core

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>The hospital's settings in the database.</summary>
    Public Class SettingsBLL

        ''' <summary>Where the hospital keeps images, from the one row of hospital_settings.</summary>
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim row As DataRow = Query("SELECT ftpimagepath, ftpusername, ftppassword, webimagepath FROM hospital_settings").Rows(0)
            Return New HospitalSettingsDto With {
                .FtpImagePath = Convert.ToString(row("ftpimagepath")),
                .FtpUserName = Convert.ToString(row("ftpusername")),
                .FtpPassword = Convert.ToString(row("ftppassword")),
                .WebImagePath = Convert.ToString(row("webimagepath"))
            }
        End Function

    End Class

End Namespace
