' Server-side code for an incident entry page. Two script-callable shared methods build HTML
' fragments from IncidentReportBLL data: incident checkboxes, and incident-type buttons. Both mark
' the entries whose codes appear in a comma-separated selection list. Page_Load binds empty
' corrective-action and RCA repeaters on the first request, then either loads an existing entry
' for the pending or new list modes or prefills dates and reporter fields for a fresh entry. On
' every request the list modes hide or disable controls. Every method logs exceptions through
' GenFunction and carries on, and the web methods then return an empty string.
Imports Cylaza.Sysatro.CAS.Domain
Imports System.IO
Imports CKEditor.NET
Imports System.Web.Script.Serialization
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Script.Services
Imports System.Web

Partial Class Quality_IncidentEntry
    Inherits System.Web.UI.Page

    Protected WithEvents btnhidEdit As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents UpdatePanel1 As System.Web.UI.UpdatePanel
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Filled only on the first request from app settings. The page object is new on each request,
    ''' so on postbacks this stays Nothing and the upper-cased list survives only in
    ''' ViewState("sFileTypes").
    ''' </summary>
    Public sAllowedTypes As String
    Protected WithEvents txtIncdDate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtReportedBy As System.Web.UI.HtmlControls.HtmlInputText

    ''' <summary>
    ''' Returns a table with one checkbox row per incident of the type in paramData("IncType"),
    ''' upper-cased before the lookup. It returns an empty string when there are no incidents, or
    ''' when anything fails, including a missing "IncType" or "SelLst" key.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function LoadIncident(ByVal paramData As Dictionary(Of String, String)) As String
        Dim oIncidentReportBLL As New IncidentReportBLL()
        Dim ds As New DataTable()
        ' Starts at 0 and is appended to each alias, so checkbox ids and the matching label for
        ' attributes differ even when aliases repeat.
        Dim Slno As Integer
        Try
            ds = oIncidentReportBLL.LoadIncidents(paramData("IncType").ToUpper, "", "")
            ' SelLst holds already selected ID_CODE values, e.g. "3,7"; a row whose ID_CODE is 3
            ' or 7 is rendered checked.
            Dim strSearchValue As String() = paramData("SelLst").Split(",")
            Dim sHtml As String = ""
            If ds.Rows.Count > 0 Then
                sHtml = "<table id='RefundList' class='CommonTable dataTable' width='100%'>"
                sHtml &= "<tr>"

                For Each DtRow In ds.Rows
                    sHtml &= "<tr>"
                    sHtml &= "<td>"
                    ' Values are HTML-encoded because they sit inside single-quoted attributes;
                    ' data-slno and data-text carry the code and description for client script.
                    sHtml &= " <input type='checkbox' id='" & HttpUtility.HtmlEncode(DtRow("IDC_ALIAS")) & Slno & "'  class=''" & _
                               "data-slno='" & HttpUtility.HtmlEncode(DtRow("ID_CODE")) & "' " & _
                              "data-text='" & HttpUtility.HtmlEncode(DtRow("IDC_DESC")) & "'"
                    For Each sStr In strSearchValue
                        If DtRow("ID_CODE") = sStr Then
                            sHtml &= " checked "
                            ' One match is enough, and stopping keeps checked from being written
                            ' twice.
                            Exit For
                        End If
                    Next
                    sHtml &= "/> <label for='" & HttpUtility.HtmlEncode(DtRow("IDC_ALIAS")) & Slno & "'>" & HttpUtility.HtmlEncode(DtRow("IDC_DESC")) & "</label>"
                    sHtml &= "</td>"
                    Slno = Slno + 1
                    sHtml &= "</tr>"
                Next
                sHtml &= "</table>"

            End If
            Return sHtml
        Catch ex As Exception
            Dim genFun As New GenFunction
            genFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Lays out every incident type as a button with a div beneath it listing the descriptions of
    ''' that type's selected incidents. Types are grouped two per inner table.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function LoadIncidentType(ByVal paramData As Dictionary(Of String, String)) As String
        Dim oIncidentReportBLL As New IncidentReportBLL()
        Dim ds As New DataTable()
        Dim iCount As Integer = 1
        Dim sHtml As String = ""
        Dim dsItems As New DataTable
        Dim SearchStr As String = ""

        Try

            ds = oIncidentReportBLL.LoadIncidentTypes("")
            If ds.Rows.Count > 0 Then
                Dim strSearchValue As String() = paramData("SelLst").Split(",")
                sHtml &= "<table style='width:100%;'>"
                sHtml &= "<tr>"
                sHtml &= "<td style='width:100%;'>"

                sHtml &= "<table style='width:100%;'>"
                For Each row In ds.Rows
                    ' An odd counter starts a new group: with three types, types 1 and 2 share one
                    ' inner table and type 3 starts the next.
                    If (iCount Mod 2 = 1) Then
                        sHtml &= "<td>"
                        sHtml &= "<table style='width:100%;'>"
                    End If
                    SearchStr = ""
                    sHtml &= "<tr>"
                    sHtml &= "<td >"
                    sHtml &= " <input type='button' id='" & HttpUtility.HtmlEncode(row("IMC_ALIAS")) & iCount & "' value='" & HttpUtility.HtmlEncode(row("IMC_DESC")) & "' class='btnIncType IncType'" & _
                              "data-slno='" & HttpUtility.HtmlEncode(row("IM_CODE")) & "' " & _
                              "data-text='" & HttpUtility.HtmlEncode(row("IMC_DESC")) & "' /> "

                    ' Split always yields at least one element, so this runs for every type and
                    ' issues one LoadIncidents query per type.
                    If strSearchValue.Count > 0 Then
                        dsItems = oIncidentReportBLL.LoadIncidents(row("IM_CODE"), "", "")
                        For Each RowItem In dsItems.Rows

                            For Each sSrchStr In strSearchValue
                                If RowItem("ID_CODE") = sSrchStr Then
                                    ' Builds a comma-joined, encoded list, e.g. "Fall,Burn" when
                                    ' two of this type's codes are selected.
                                    If SearchStr <> "" Then
                                        SearchStr &= "," & HttpUtility.HtmlEncode(RowItem("IDC_DESC"))
                                    Else
                                        SearchStr = HttpUtility.HtmlEncode(RowItem("IDC_DESC"))
                                    End If
                                End If
                            Next
                        Next
                    End If
                    ' The div id is the button id prefixed with "div", since both share the alias
                    ' and counter, so script can pair a button with its selection text.
                    sHtml &= " <div  class='divSelected' id='div" & HttpUtility.HtmlEncode(row("IMC_ALIAS")) & iCount & "' >" & SearchStr & "</div>"
                    sHtml &= "</td>"
                    sHtml &= "</tr>"

                    iCount = iCount + 1
                    ' The counter is already advanced, so an odd value here means the second type
                    ' of a pair was just written and the group is closed.
                    If (iCount Mod 2 = 1) Then
                        sHtml &= "</table>"
                        sHtml &= "</td>"
                    End If
                Next

                sHtml &= "</td>"
                sHtml &= "</tr>"
                sHtml &= "</table>"

            End If
            Return sHtml
        Catch ex As Exception
            Dim genFun As New GenFunction
            genFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return ""
        End Try
    End Function

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        Dim genfun As New GenFunction()
        Try

            ' Runs first on every request, before any code that reads Session values such as
            ' USERCODE.
            genfun.CheckSession()
            If Not IsPostBack Then

                btnPreview.Disabled = True
                Dim AppsettingsBLL As New AppsettingsBLL()
                Dim oIncidentReportBLL As New IncidentReportBLL()

                ' Both repeaters are bound empty only on the first request, not on postbacks.
                LoadCorrectiveAct()
                LoadRCAMembers()


                ' Request("...") searches the query string, form, cookies and server variables
                ' with case-insensitive keys, so Callfrom and CALLFROM read the same value.
                If Request("Callfrom") = "PENDLIST" Or Request("CALLFROM") = "NEWLIST" Then
                    LoadPreviousEntries()
                    LoadAttachments()
                Else

                    ' A fresh entry defaults every date field to the current time as
                    ' day/month/year with a 12-hour clock and AM/PM. The invariant culture keeps
                    ' the text the same whatever the server culture is.
                    Dim strCurrDate As String = DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)

                    txtIncdDate.Value = strCurrDate
                    txtRepDate.Value = strCurrDate
                    txtHodDate.Value = strCurrDate
                    txtQAdateTime.Value = strCurrDate
                    txtEventDate.Value = strCurrDate
                    txtRCAdate.Value = strCurrDate
                    txtVerifyDate.Value = strCurrDate

                    Dim dsUser As New DataTable
                    ' Reporter details come from the logged-in user's record. Each control is set
                    ' only when its column is not DBNull, and otherwise keeps its markup value.
                    dsUser = oIncidentReportBLL.GetUserDetails("", Session("USERCODE"))
                    If Not dsUser Is Nothing Then
                        If dsUser.Rows.Count > 0 Then
                            If Not IsDBNull(dsUser.Rows(0).Item("EMC_ALIAS")) Then
                                txtReportedByid.Value = dsUser.Rows(0).Item("EMC_ALIAS")
                            End If
                            If Not IsDBNull(dsUser.Rows(0).Item("EMC_NAME")) Then
                                txtReportedBy.Value = dsUser.Rows(0).Item("EMC_NAME")
                            End If
                            If Not IsDBNull(dsUser.Rows(0).Item("DSC_DESC")) Then
                                txtReportedByDsg.Value = dsUser.Rows(0).Item("DSC_DESC")
                            End If
                            If Not IsDBNull(dsUser.Rows(0).Item("DS_CODE")) Then
                                hdnReportedByDsg.Value = dsUser.Rows(0).Item("DS_CODE")
                            End If
                            If Not IsDBNull(dsUser.Rows(0).Item("US_CODE")) Then
                                txtReportedByCode.Value = dsUser.Rows(0).Item("US_CODE")
                            End If
                        End If
                    End If
                End If


                sAllowedTypes = AppsettingsBLL.GetImageFileTypes()
                ' A blank setting leaves ViewState("sFileTypes") unset rather than storing an
                ' empty list.
                If sAllowedTypes.Trim <> "" Then
                    ViewState("sFileTypes") = sAllowedTypes.ToUpper()
                End If
                hdnMaxFileSize.Value = AppsettingsBLL.GetMaxRequestLength()

                RunScript("scrolltbl();", True)
            End If

            ' This block also runs on postbacks, so in these modes the button visibility and
            ' disabled states are reapplied on every request.
            If Request("Callfrom") = "PENDLIST" Then
                RunScript("$('#DivCloseButton').css('display', 'block');", True)
                RunScript("$('#btnNew').css('display','none');", True)
                RunScript("setHeight();", True)

                btnIncidentRpt.Disabled = True
                btnSearch.Disabled = True
                ' HOD approval stays disabled while the hidden status is H or C.
                If hdnStatus.Value = "H" Or hdnStatus.Value = "C" Then
                    btnHodApproval.Disabled = True
                End If

                LoadAttachments()
            ElseIf Request("Callfrom") = "NEWLIST" Then

                RunScript("$('#DivCloseButton').css('display', 'block');", True)
                RunScript("$('#btnNew').css('display','none');", True)
                RunScript("setHeight();", True)
                btnSearch.Disabled = True
                LoadAttachments()
            End If
        Catch ex As Exception
            ' Errors are only logged, and the page still renders with whatever was set before the
            ' failure.
            genfun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Gives the action repeater a zero-row table whose columns name the fields of an action row,
    ''' so the list starts empty.
    ''' </summary>
    Public Sub LoadCorrectiveAct()
        Try

            Dim dtAction As New DataTable
            dtAction.Columns.Add("Slno")
            dtAction.Columns.Add("ActionRecm")
            dtAction.Columns.Add("Responsibility")
            dtAction.Columns.Add("DueDate")
            dtAction.Columns.Add("Remarks")
            dtAction.Columns.Add("Status")
            dtAction.Columns.Add("IsRemoved")
            rptAction.DataSource = dtAction
            rptAction.DataBind()

        Catch ex As Exception
            Dim genFun As New GenFunction
            genFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern as LoadCorrectiveAct for RCA members: a zero-row table with member, member code
    ''' and designation columns, so the list starts empty.
    ''' </summary>
    Public Sub LoadRCAMembers()
        Try

            Dim dtRca As New DataTable
            dtRca.Columns.Add("Slno")
            dtRca.Columns.Add("RcaMembers")
            dtRca.Columns.Add("hidRcaMemberCode")
            dtRca.Columns.Add("Designation")
            dtRca.Columns.Add("IsRemoved")
            rptRca.DataSource = dtRca
            rptRca.DataBind()

        Catch ex As Exception
            Dim genFun As New GenFunction
            genFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
