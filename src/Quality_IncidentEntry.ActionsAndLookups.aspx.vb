' Manages the list of recommended actions shown in the actions repeater, and provides two page web
' methods that the client calls for lookups. Each action's data travels between postbacks in
' hidden inputs on its repeater item. On every command, the handler rebuilds a DataTable from
' those inputs, changes it and rebinds the repeater. The footer serves as the entry form. EditItem
' copies a row into it and records that row's serial number in a hidden footer field, so the next
' AddRow overwrites that row instead of appending a new one. RunScript queues client script that
' redraws page widgets after each postback.
Imports System.Web.Services
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Linq

Partial Public Class Quality_IncidentEntry
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles the AddRow, EditItem and DeleteItem commands. Any exception is logged and not
    ''' rethrown, so the page still renders with the repeater as it was.
    ''' </summary>
    Protected Sub rptAction_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptAction.ItemCommand

        Dim DrCurrent As DataRow
        Dim dtAction As New DataTable
        Dim DueDate, IncidentDate As Date
        Dim gFunc As New GenFunction
        Dim Item_Slno As Integer = 0
        Try

            ' The columns are created without a type, so they hold strings. This is why the Slno
            ' filters below compare quoted text.
            dtAction.Columns.Add("Slno")
            dtAction.Columns.Add("ActionRecm")
            dtAction.Columns.Add("Responsibility")
            dtAction.Columns.Add("DueDate")
            dtAction.Columns.Add("Remarks")
            dtAction.Columns.Add("Status")
            dtAction.Columns.Add("IsRemoved")

            Select Case e.CommandName
                Case "AddRow"

                    ' The footer is taken to be the repeater's last child control, and the footer
                    ' inputs are found under its first child.
                    Dim Ctrl As Control = rptAction.Controls(rptAction.Controls.Count - 1).Controls(0)

                    ' An empty recommendation cancels the add. The extra scripts redraw the client
                    ' widgets because the page has still posted back.
                    If CType(Ctrl.FindControl("txtFtrActionRecm"), HtmlControls.HtmlInputText).Value = "" Then
                        RunScript("ShowError('Info','Enter actions recommended');", True)
                        RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                        RunScript("$('#rptAction_txtFtrActionRecm').focus();", True)
                        Exit Sub

                    End If

                    ' The due date is checked only when one was entered. If the incident date box
                    ' is empty, IncidentDate keeps the default Date value. The test uses <=, so a
                    ' due date equal to the incident date is rejected.
                    If CType(Ctrl.FindControl("txtFtrhidDueDate"), HtmlControls.HtmlInputText).Value <> "" Then
                        If txtIncdDate.Value <> "" Then
                            gFunc.ConvertToDate(txtIncdDate.Value, IncidentDate, "dd/MM/yyyy hh:mm:ss tt")
                        End If
                        gFunc.ConvertToDate(CType(Ctrl.FindControl("txtFtrhidDueDate"), HtmlControls.HtmlInputText).Value, DueDate, "dd/MM/yyyy hh:mm:ss tt")


                        If DueDate <= IncidentDate Then
                            RunScript("ShowError('Info','Due date should be greater than incident date');", True)
                            RunScript("DrawDatePicker();LoadIncidentType();Setwindow();HideTabs();", True)
                            RunScript("$('#rptAction_txtFtrhidDueDate').focus();", True)
                            Exit Sub

                        End If
                    End If

                    Ctrl = Nothing
                    With rptAction
                        dtAction.Clear()
                        ' Rows are renumbered 1..n in item order, and removed rows are kept and
                        ' numbered too. For example, three existing items become Slno 1, 2 and 3,
                        ' and a new action would get 4.
                        For RptIndex As Integer = 0 To rptAction.Items.Count - 1
                            DrCurrent = dtAction.NewRow
                            Item_Slno = Item_Slno + 1
                            DrCurrent("Slno") = Item_Slno
                            DrCurrent("ActionRecm") = CType(.Items(RptIndex).FindControl("hidActionRecm"), HtmlInputHidden).Value
                            DrCurrent("Responsibility") = CType(.Items(RptIndex).FindControl("hidResponsibility"), HtmlInputHidden).Value
                            DrCurrent("DueDate") = CType(.Items(RptIndex).FindControl("hidDueDate"), HtmlInputHidden).Value
                            DrCurrent("Remarks") = CType(.Items(RptIndex).FindControl("hidRemarks"), HtmlInputHidden).Value
                            DrCurrent("Status") = CType(.Items(RptIndex).FindControl("hidStatus"), HtmlInputHidden).Value
                            DrCurrent("IsRemoved") = CType(.Items(RptIndex).FindControl("hidIsRemoved"), HtmlInputHidden).Value
                            dtAction.Rows.Add(DrCurrent)
                        Next
                    End With
                    Dim CtrlAdd As Control = rptAction.Controls(rptAction.Controls.Count - 1).Controls(0)

                    ' A row is replaced when its serial number is the one set by EditItem. If none
                    ' matches, a new row with the next number is appended. Single quotes are
                    ' doubled to escape them in the DataTable.Select filter.
                    If dtAction.Select("Slno='" & CType(CtrlAdd.FindControl("hidFootItemSlno"), HtmlInputHidden).Value.Replace("'", "''") & "'").Count = 0 Then
                        ' This is a new action, and it takes the next number after the renumbered
                        ' rows.
                        DrCurrent = dtAction.NewRow
                        Item_Slno = Item_Slno + 1
                        DrCurrent("Slno") = Item_Slno
                    Else
                        ' This is an edit, so the existing DataRow is returned and its fields are
                        ' overwritten in place below.
                        DrCurrent = dtAction.Select("Slno='" & CType(CtrlAdd.FindControl("hidFootItemSlno"), HtmlInputHidden).Value.Replace("'", "''") & "'").FirstOrDefault
                    End If

                    ' The filter is run again. The new row is not in the table yet, so it is added
                    ' only in the append case and never duplicated when editing.
                    If dtAction.Select("Slno='" & CType(CtrlAdd.FindControl("hidFootItemSlno"), HtmlInputHidden).Value.Replace("'", "''") & "'").Count = 0 Then

                        dtAction.Rows.Add(DrCurrent)
                    End If

                    DrCurrent("ActionRecm") = CType(CtrlAdd.FindControl("txtFtrActionRecm"), HtmlInputText).Value
                    DrCurrent("Responsibility") = CType(CtrlAdd.FindControl("txtFtrResponsibility"), HtmlInputText).Value
                    DrCurrent("DueDate") = CType(CtrlAdd.FindControl("txtFtrhidDueDate"), HtmlInputText).Value
                    DrCurrent("Remarks") = CType(CtrlAdd.FindControl("txtFtrRemarks"), HtmlInputText).Value
                    ' The checkbox is stored as Y or N, and EditItem reads a value of Y back as
                    ' checked.
                    DrCurrent("Status") = IIf(CType(CtrlAdd.FindControl("chkStatus"), HtmlInputCheckBox).Checked = True, "Y", "N")
                    ' Saving from the footer always clears the removed flag on the row.
                    DrCurrent("IsRemoved") = "N"
                    CtrlAdd = Nothing

                    dtAction.AcceptChanges()

                    ' Rebinding recreates the items from this table, and the next command reads
                    ' the rows back from those items' hidden inputs.
                    rptAction.DataSource = dtAction
                    rptAction.DataBind()

                ' EditItem does not rebind. It only fills the footer from the item whose
                ' hidItemSlno equals the command argument, and stores that serial in
                ' hidFootItemSlno for AddRow to match.
                Case "EditItem"

                    With rptAction

                        dtAction.Clear()

                        For RptIndex As Integer = 0 To rptAction.Items.Count - 1
                            ' The command argument is compared as text with the item's serial, so
                            ' the argument must be formatted exactly as the hidden value.
                            If e.CommandArgument = CType(.Items(RptIndex).FindControl("hidItemSlno"), HtmlInputHidden).Value Then

                                Dim CtrlEdit As Control = rptAction.Controls(rptAction.Controls.Count - 1).Controls(0)
                                CType(CtrlEdit.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = _
                                CType(rptAction.Items(RptIndex).FindControl("hidItemSlno"), HtmlInputHidden).Value
                                CType(CtrlEdit.FindControl("txtFtrActionRecm"), HtmlInputText).Value = _
                                CType(rptAction.Items(RptIndex).FindControl("hidActionRecm"), HtmlInputHidden).Value
                                CType(CtrlEdit.FindControl("txtFtrResponsibility"), HtmlInputText).Value = _
                                CType(rptAction.Items(RptIndex).FindControl("hidResponsibility"), HtmlInputHidden).Value
                                CType(CtrlEdit.FindControl("txtFtrhidDueDate"), HtmlInputText).Value = _
                                CType(rptAction.Items(RptIndex).FindControl("hidDueDate"), HtmlInputHidden).Value
                                CType(CtrlEdit.FindControl("txtFtrRemarks"), HtmlInputText).Value = _
                                CType(rptAction.Items(RptIndex).FindControl("hidRemarks"), HtmlInputHidden).Value

                                CType(CtrlEdit.FindControl("chkStatus"), HtmlInputCheckBox).Checked = _
                                CType(rptAction.Items(RptIndex).FindControl("hidStatus"), HtmlInputHidden).Value = "Y"
                                CtrlEdit = Nothing
                            End If
                        Next

                    End With
                ' Deleting is a soft delete. Every row is kept and the chosen one is flagged with
                ' IsRemoved = Y. Unlike AddRow, this branch keeps the posted serials instead of
                ' renumbering them.
                Case "DeleteItem"

                    With rptAction
                        dtAction.Clear()
                        For RptIndex As Integer = 0 To rptAction.Items.Count - 1
                            DrCurrent = dtAction.NewRow
                            DrCurrent("Slno") = CType(.Items(RptIndex).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            DrCurrent("ActionRecm") = CType(.Items(RptIndex).FindControl("hidActionRecm"), HtmlInputHidden).Value
                            DrCurrent("Responsibility") = CType(.Items(RptIndex).FindControl("hidResponsibility"), HtmlInputHidden).Value
                            DrCurrent("DueDate") = CType(.Items(RptIndex).FindControl("hidDueDate"), HtmlInputHidden).Value
                            DrCurrent("Remarks") = CType(.Items(RptIndex).FindControl("hidRemarks"), HtmlInputHidden).Value
                            DrCurrent("Status") = CType(.Items(RptIndex).FindControl("hidStatus"), HtmlInputHidden).Value
                            DrCurrent("IsRemoved") = CType(.Items(RptIndex).FindControl("hidIsRemoved"), HtmlInputHidden).Value

                            If e.CommandArgument = CType(.Items(RptIndex).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                                DrCurrent("IsRemoved") = "Y"
                            End If
                            dtAction.Rows.Add(DrCurrent)
                        Next
                        dtAction.AcceptChanges()
                        rptAction.DataSource = dtAction
                        rptAction.DataBind()
                    End With
            End Select

            ' These scripts run after every command that did not exit early, including EditItem.
            ' Unlike the validation paths, they do not call HideTabs.
            RunScript("DrawDatePicker();LoadIncidentType();Setwindow();;", True)
            RunScript("$('#rptAction_txtFtrActionRecm').focus();", True)
        Catch ex As Exception
            ' The log entry records the method name, the message and the raw request URL.
            gFunc.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a person by patient number or employee code. The patient number takes precedence
    ''' and is normalised first, and the employee code is upper-cased. The dictionary must contain a
    ''' PtNo key, and must also contain EmCode when PtNo is empty. A missing key throws, and the
    ''' exception is caught and logged.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function IncidPerDetails(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim PatientDetl As New PatientBLL()
        Dim IncidentReport As New IncidentReportBLL
        Dim strPatientNo As String = ""
        Dim dictResult As New Dictionary(Of String, String)
        Dim dtPtm As New DataTable()
        Try
            If paramData("PtNo") <> "" Then
                strPatientNo = PatientDetl.PatientNumberConvert(paramData("PtNo"))
                dtPtm = IncidentReport.IncidentPersonDetl(strPatientNo, "")

            ElseIf paramData("EmCode") <> "" Then
                dtPtm = IncidentReport.IncidentPersonDetl("", paramData("EmCode").ToUpper())
            End If

            ' If neither code was given, dtPtm stays an empty table and the result is RowStatus N.
            ' When rows are found, only the first one is used.
            If dtPtm.Rows.Count > 0 Then
                dictResult.Add("RowStatus", "Y")
                dictResult.Add("Code", dtPtm.Rows(0)("Code").ToString())
                dictResult.Add("Name", dtPtm.Rows(0)("Name").ToString())
                dictResult.Add("Alias", dtPtm.Rows(0)("Alias").ToString())
                dictResult.Add("DS_CODE", dtPtm.Rows(0)("DS_CODE").ToString())
                dictResult.Add("DSC_DESC", dtPtm.Rows(0)("DSC_DESC").ToString())
            Else
                dictResult.Add("RowStatus", "N")
            End If


        Catch ex As Exception
            Dim gFunc As New GenFunction
            gFunc.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
            ' Each Add evaluates its value before adding it, so a failure while reading a column
            ' returns only the keys added so far. This can include RowStatus Y without the
            ' remaining fields, so callers cannot rely on RowStatus alone.
            Return dictResult
        End Try
        Return dictResult
    End Function

    ''' <summary>
    ''' Returns the value from IncidentReportBLL.GetIncidNo. paramData is not read. On failure the
    ''' error is logged and an empty string is returned.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function GetIncidNo(ByVal paramData As Dictionary(Of String, String)) As String
        Dim IncidentReport As New IncidentReportBLL
        Dim strResult As String


        Try
            strResult = IncidentReport.GetIncidNo()
        Catch ex As Exception
            Dim gFunc As New GenFunction
            gFunc.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
            strResult = ""
        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' Registers a script block with ScriptManager, which also works on partial postbacks. With
    ''' addScriptTag set, the script is wrapped so that it runs when the document is ready.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ' Blocks registered with the same type and key are emitted only once. The key therefore
        ' joins a timestamp, accurate to the second, with the next Rnd value. This keeps several
        ' calls in the same request, and in the same second, from replacing each other.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub


End Class
