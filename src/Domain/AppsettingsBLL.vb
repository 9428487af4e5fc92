Imports System.Configuration
Imports System.Web.Configuration

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>The application's own settings from web.config.</summary>
    Public Class AppsettingsBLL

        ''' <summary>The attachment extensions allowed, as appSettings("ImageFileTypes") lists them.</summary>
        Public Function GetImageFileTypes() As String
            Return Convert.ToString(ConfigurationManager.AppSettings("ImageFileTypes"))
        End Function

        ''' <summary>httpRuntime's maxRequestLength, in KB.</summary>
        Public Function GetMaxRequestLength() As Integer
            Return DirectCast(ConfigurationManager.GetSection("system.web/httpRuntime"), HttpRuntimeSection).MaxRequestLength
        End Function

    End Class

End Namespace
