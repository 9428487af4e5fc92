' Declares the controls of an ASP.NET Web Forms page as Protected WithEvents fields, so page code
' can reach each control by its ID and attach handlers with Handles clauses. ASP.NET assigns each
' field when it builds the control tree from markup whose ID matches the field name, so renaming a
' field without renaming the markup ID leaves it Nothing. Most fields are HTML server controls.
' The rest are Web Forms controls (a RadioButtonList, Repeaters, a FileUpload, a Button and an
' UpdatePanel) plus a CKEditor rich-text control.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web
Imports CKEditor.NET
Imports System.Web.Services
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security

Partial Public Class Quality_IncidentEntry
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' HtmlInputText fields expose what the browser posted through Value. That value is read on
    ''' postback, so any formatting such as a date pattern has to be parsed by the page code.
    ''' </summary>
    Protected WithEvents txtRepDate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtReportedByDsg As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hdnReportedByDsg As System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Declared as HtmlInputHidden despite the txt prefix. Its value posts back with the form but
    ''' is not shown to the user.
    ''' </summary>
    Protected WithEvents txtReportedByCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtReportedByid As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnNew As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnPreview As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnIncidentRpt As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnSearch As System.Web.UI.HtmlControls.HtmlInputButton
    ''' <summary>
    ''' Hidden inputs such as this one keep a value across postbacks through the posted form rather
    ''' than through view state.
    ''' </summary>
    Protected WithEvents hdnPageMode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnStatus As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtHodImCor As System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents txtHod As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtHodLocation As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hdntxtHodLocation As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtHodDate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtHodDsg As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hdnHodDsg As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtHodCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtHodid As System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' An HtmlInputButton raises ServerClick on the server only when it is rendered as a server
    ''' control. Otherwise it acts purely on the client.
    ''' </summary>
    Protected WithEvents btnHodApproval As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents txtReceivedBy As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtReceivedByDsg As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtReceivedByCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtReceivedByid As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtQAdateTime As System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' An HtmlInputCheckBox that is left unchecked posts nothing, so Checked reads False after
    ''' postback. More than one of these boxes can be checked at once, because the type does not
    ''' make them exclusive.
    ''' </summary>
    Protected WithEvents chkAdverseEvent As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents chkNearmiss As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents chkSentienel As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents chkNoHarmError As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents chkMedicationErrors As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents chkQAOthers As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents txtQAOthers As System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents txtQARemarks As System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents txtEventDate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtReference As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtRCAdate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtEventDetail As System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents txtEventSequence As System.Web.UI.HtmlControls.HtmlTextArea
    ''' <summary>
    ''' Unlike the checkboxes above, a RadioButtonList allows only one selected item. SelectedValue
    ''' is empty when nothing is chosen.
    ''' </summary>
    Protected WithEvents rbtnlIsDeviation As System.Web.UI.WebControls.RadioButtonList
    Protected WithEvents txtDeviation As System.Web.UI.HtmlControls.HtmlTextArea
    ''' <summary>
    ''' The rich-text editor from the CKEditor.NET library. Its Text holds HTML markup rather than
    ''' plain text.
    ''' </summary>
    Protected WithEvents txtCauseEffectDiagram As CKEditor.NET.CKEditorControl
    Protected WithEvents btnAttach As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents hidFileName As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidVirtualPath As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidext As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidFinaldata As System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Repeaters render nothing until a data source is set and DataBind is called. Their item
    ''' templates then decide the markup for each row.
    ''' </summary>
    Protected WithEvents rptAttachmants As System.Web.UI.WebControls.Repeater
    Protected WithEvents rptAction As System.Web.UI.WebControls.Repeater
    Protected WithEvents rptRca As System.Web.UI.WebControls.Repeater
    Protected WithEvents txtVerifyQM As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtVerifyQMid As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtVerifyQMCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtVerifyQMDsg As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hdnVerifyQMDsg As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtVerifyDate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtRemarks As System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents btnRouteSave As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnIncdsave As System.Web.UI.HtmlControls.HtmlInputButton
    ''' <summary>
    ''' A FileUpload receives the file only on a full postback. During an asynchronous UpdatePanel
    ''' postback, HasFile is False.
    ''' </summary>
    Protected WithEvents FupFname As System.Web.UI.WebControls.FileUpload
    Protected WithEvents hidfile As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents spfile As System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' A Web Forms Button, so its server handler is Click rather than ServerClick.
    ''' </summary>
    Protected WithEvents btnUpload As System.Web.UI.WebControls.Button
    Protected WithEvents hdnMaxFileSize As System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' An UpdatePanel needs a ScriptManager on the page. Only the controls inside it are
    ''' re-rendered on a partial postback.
    ''' </summary>
    Protected WithEvents UpdatePanel2 As System.Web.UI.UpdatePanel
    Protected WithEvents txtFrmdate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txttoDate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtIncNo As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnSearchShow As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btClearSearch As System.Web.UI.HtmlControls.HtmlInputButton
    ''' <summary>
    ''' Setting Visible to False on this HtmlGenericControl stops it and its children from rendering
    ''' at all.
    ''' </summary>
    Protected WithEvents Div5 As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents RptrPendinglist As System.Web.UI.WebControls.Repeater
    Protected WithEvents hidIncNo As System.Web.UI.HtmlControls.HtmlInputHidden

End Class
