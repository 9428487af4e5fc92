Imports System.Web.UI.WebControls.WebControl
Imports System.Web
Imports CryptographyEngine
Imports CylazaFx40.Sysatro.CAS.Domain
Imports CylazaFx40.Sysatro.CAS.Core
Imports CylazaFx40.Sysatro.CAS.Data

Partial Class Quality_IncidentEntry
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' updateProgress1 needs this ScriptManager on the page; ASP.NET AJAX controls throw when none
    ''' is present.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents updateProgress1 As Global.System.Web.UI.UpdateProgress
    Protected WithEvents txtIncdNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hdnIncEmployeDsg As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnIncidentType As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents hdnActiveIncType As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnActiveBtn As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    ''' <summary>
    ''' A new page instance is built for every request, so this helper is never shared between
    ''' requests.
    ''' </summary>
    Dim objGenFun As New GenFunction

    ''' <summary>
    ''' Control fields are still Nothing while the constructor runs, so control work belongs in page
    ''' events.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
