Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ns_incidententry_aspx
    Inherits Global.Quality_IncidentEntry

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control79(__ctrl As Control)
        Dim dataLiteral1 As DataBoundLiteralControl = __BuildControl__control80()
        Dim hiddenField5 As HtmlInputHidden
        Dim hiddenField1 As HtmlInputHidden
        Dim hiddenField2 As HtmlInputHidden
        Dim hiddenField3 As HtmlInputHidden
        Dim hiddenField4 As HtmlInputHidden
        Dim dataLiteral2 As DataBoundLiteralControl
        Dim tableCell As HtmlTableCell
        Dim itemLabel As Label
        Dim dataLiteral3 As DataBoundLiteralControl
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(dataLiteral1)
        hiddenField1 = __BuildControl__control81()
        parser.AddParsedSubObject(hiddenField1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hiddenField2 = __BuildControl__control82()
        parser.AddParsedSubObject(hiddenField2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hiddenField3 = __BuildControl__control83()
        parser.AddParsedSubObject(hiddenField3)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        hiddenField4 = __BuildControl__control84()
        parser.AddParsedSubObject(hiddenField4)
        dataLiteral2 = __BuildControl__control85()
        parser.AddParsedSubObject(dataLiteral2)
        tableCell = __BuildControl__control86()
        parser.AddParsedSubObject(tableCell)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <td style=""white-space: normal; word-break: break-word;"">" & vbCrLf & "                                    " & vbCrLf & "                                    "))
        itemLabel = __BuildControl__control88()
        parser.AddParsedSubObject(itemLabel)
        dataLiteral3 = __BuildControl__control89()
        parser.AddParsedSubObject(dataLiteral3)
        hiddenField5 = __BuildControl__control90()
        parser.AddParsedSubObject(hiddenField5)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control91(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </tbody> </table>" & vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlRptrPendinglist() As Repeater
        Dim pendingList As Repeater = New Repeater()
        RptrPendinglist = pendingList
        pendingList.TemplateControl = Me
        pendingList.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control78))
        pendingList.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control79))
        pendingList.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control91))
        pendingList.ID = "RptrPendinglist"
        Return pendingList
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidIncNo() As HtmlInputHidden
        Dim hiddenInput As HtmlInputHidden = New HtmlInputHidden()
        hidIncNo = hiddenInput
        hiddenInput.TemplateControl = Me
        CType(hiddenInput, IAttributeAccessor).SetAttribute("type", "hidden")
        hiddenInput.ID = "hidIncNo"
        Return hiddenInput
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnhidEdit() As HtmlInputButton
        Dim editButton As HtmlInputButton = New HtmlInputButton()
        btnhidEdit = editButton
        editButton.TemplateControl = Me
        CType(editButton, IAttributeAccessor).SetAttribute("type", "button")
        editButton.ID = "btnhidEdit"
        CType(editButton, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return editButton
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim hdnCategoryCodeCtrl As HtmlInputHidden = __BuildControlhdnCategoryCode()
        parser.AddParsedSubObject(hdnCategoryCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim hdnTypeCodeCtrl As HtmlInputHidden = __BuildControlhdnTypeCode()
        parser.AddParsedSubObject(hdnTypeCodeCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(63532, 1438, True))
        Dim txtIncdNoCtrl As HtmlInputText = __BuildControltxtIncdNo()
        parser.AddParsedSubObject(txtIncdNoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim hdnIncdSlnoCtrl As HtmlInputHidden = __BuildControlhdnIncdSlno()
        parser.AddParsedSubObject(hdnIncdSlnoCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(64970, 282, True))
        Dim txtIncdDateCtrl As HtmlInputText = __BuildControltxtIncdDate()
        parser.AddParsedSubObject(txtIncdDateCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(65252, 302, True))
        Dim txtIncdLocationCtrl As HtmlInputText = __BuildControltxtIncdLocation()
        parser.AddParsedSubObject(txtIncdLocationCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim hdntxtIncdLocationCtrl As HtmlInputHidden = __BuildControlhdntxtIncdLocation()
        parser.AddParsedSubObject(hdntxtIncdLocationCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(65554, 966, True))
        Dim chkIncdPatientCtrl As HtmlInputCheckBox = __BuildControlchkIncdPatient()
        parser.AddParsedSubObject(chkIncdPatientCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(66520, 310, True))
        Dim txtPatNoCtrl As HtmlInputText = __BuildControltxtPatNo()
        parser.AddParsedSubObject(txtPatNoCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(66830, 548, True))
        Dim txtPtnameCtrl As HtmlInputText = __BuildControltxtPtname()
        parser.AddParsedSubObject(txtPtnameCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(67378, 605, True))
        Dim chkIncdEmpCtrl As HtmlInputCheckBox = __BuildControlchkIncdEmp()
        parser.AddParsedSubObject(chkIncdEmpCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(67983, 307, True))
        Dim txtIncEmployeCodeCtrl As HtmlInputHidden = __BuildControltxtIncEmployeCode()
        parser.AddParsedSubObject(txtIncEmployeCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        Dim txtIncEmployeidCtrl As HtmlInputText = __BuildControltxtIncEmployeid()
        parser.AddParsedSubObject(txtIncEmployeidCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68290, 509, True))
        Dim txtIncEmployeCtrl As HtmlInputText = __BuildControltxtIncEmploye()
        parser.AddParsedSubObject(txtIncEmployeCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68799, 507, True))
        Dim txtIncEmployeDsgCtrl As HtmlInputText = __BuildControltxtIncEmployeDsg()
        parser.AddParsedSubObject(txtIncEmployeDsgCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        Dim hdnIncEmployeDsgCtrl As HtmlInputHidden = __BuildControlhdnIncEmployeDsg()
        parser.AddParsedSubObject(hdnIncEmployeDsgCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(69306, 636, True))
        Dim chkIncdOtherCtrl As HtmlInputCheckBox = __BuildControlchkIncdOther()
        parser.AddParsedSubObject(chkIncdOtherCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(69942, 448, True))
        Dim txtPersonDetlCtrl As HtmlTextArea = __BuildControltxtPersonDetl()
        parser.AddParsedSubObject(txtPersonDetlCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70390, 1359, True))
        Dim txtIncidentCategoryCtrl As HtmlInputText = __BuildControltxtIncidentCategory()
        parser.AddParsedSubObject(txtIncidentCategoryCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim txtIncidentTypeCtrl As HtmlInputText = __BuildControltxtIncidentType()
        parser.AddParsedSubObject(txtIncidentTypeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim btnIncidentTypeCtrl As HtmlInputButton = __BuildControlbtnIncidentType()
        parser.AddParsedSubObject(btnIncidentTypeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                                    <div>" & vbCrLf & "                                    "))
        Dim RptIncidentTypeCtrl As Repeater = __BuildControlRptIncidentType()
        parser.AddParsedSubObject(RptIncidentTypeCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(71749, 332, True))
        Dim txtIncdDescCtrl As HtmlTextArea = __BuildControltxtIncdDesc()
        parser.AddParsedSubObject(txtIncdDescCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(72081, 397, True))
        Dim hdnIncidentsCtrl As HtmlInputHidden = __BuildControlhdnIncidents()
        parser.AddParsedSubObject(hdnIncidentsCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim hdnActiveIncTypeCtrl As HtmlInputHidden = __BuildControlhdnActiveIncType()
        parser.AddParsedSubObject(hdnActiveIncTypeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim hdnActiveBtnCtrl As HtmlInputHidden = __BuildControlhdnActiveBtn()
        parser.AddParsedSubObject(hdnActiveBtnCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(72478, 766, True))
        Dim txtReportedByCtrl As HtmlInputText = __BuildControltxtReportedBy()
        parser.AddParsedSubObject(txtReportedByCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73244, 325, True))
        Dim txtRepLocationCtrl As HtmlInputText = __BuildControltxtRepLocation()
        parser.AddParsedSubObject(txtRepLocationCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hdntxtRepLocationCtrl As HtmlInputHidden = __BuildControlhdntxtRepLocation()
        parser.AddParsedSubObject(hdntxtRepLocationCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73569, 326, True))
        Dim txtRepDateCtrl As HtmlInputText = __BuildControltxtRepDate()
        parser.AddParsedSubObject(txtRepDateCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73895, 411, True))
        Dim txtReportedByDsgCtrl As HtmlInputText = __BuildControltxtReportedByDsg()
        parser.AddParsedSubObject(txtReportedByDsgCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hdnReportedByDsgCtrl As HtmlInputHidden = __BuildControlhdnReportedByDsg()
        parser.AddParsedSubObject(hdnReportedByDsgCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(74306, 321, True))
        Dim txtReportedByCodeCtrl As HtmlInputHidden = __BuildControltxtReportedByCode()
        parser.AddParsedSubObject(txtReportedByCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim txtReportedByidCtrl As HtmlInputText = __BuildControltxtReportedByid()
        parser.AddParsedSubObject(txtReportedByidCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(74627, 481, True))
        Dim btnNewCtrl As HtmlInputButton = __BuildControlbtnNew()
        parser.AddParsedSubObject(btnNewCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim btnPreviewCtrl As HtmlInputButton = __BuildControlbtnPreview()
        parser.AddParsedSubObject(btnPreviewCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim btnIncidentRptCtrl As HtmlInputButton = __BuildControlbtnIncidentRpt()
        parser.AddParsedSubObject(btnIncidentRptCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim btnSearchCtrl As HtmlInputButton = __BuildControlbtnSearch()
        parser.AddParsedSubObject(btnSearchCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim hdnPageModeCtrl As HtmlInputHidden = __BuildControlhdnPageMode()
        parser.AddParsedSubObject(hdnPageModeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim hdnStatusCtrl As HtmlInputHidden = __BuildControlhdnStatus()
        parser.AddParsedSubObject(hdnStatusCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(75108, 669, True))
        Dim txtHodImCorCtrl As HtmlTextArea = __BuildControltxtHodImCor()
        parser.AddParsedSubObject(txtHodImCorCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(75777, 563, True))
        Dim txtHodCtrl As HtmlInputText = __BuildControltxtHod()
        parser.AddParsedSubObject(txtHodCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(76340, 325, True))
        Dim txtHodLocationCtrl As HtmlInputText = __BuildControltxtHodLocation()
        parser.AddParsedSubObject(txtHodLocationCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hdntxtHodLocationCtrl As HtmlInputHidden = __BuildControlhdntxtHodLocation()
        parser.AddParsedSubObject(hdntxtHodLocationCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(76665, 326, True))
        Dim txtHodDateCtrl As HtmlInputText = __BuildControltxtHodDate()
        parser.AddParsedSubObject(txtHodDateCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(76991, 411, True))
        Dim txtHodDsgCtrl As HtmlInputText = __BuildControltxtHodDsg()
        parser.AddParsedSubObject(txtHodDsgCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hdnHodDsgCtrl As HtmlInputHidden = __BuildControlhdnHodDsg()
        parser.AddParsedSubObject(hdnHodDsgCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(77402, 321, True))
        Dim txtHodCodeCtrl As HtmlInputHidden = __BuildControltxtHodCode()
        parser.AddParsedSubObject(txtHodCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim txtHodidCtrl As HtmlInputText = __BuildControltxtHodid()
        parser.AddParsedSubObject(txtHodidCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(77723, 674, True))
        Dim btnHodApprovalCtrl As HtmlInputButton = __BuildControlbtnHodApproval()
        parser.AddParsedSubObject(btnHodApprovalCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(78397, 560, True))
        Dim txtReceivedByCtrl As HtmlInputText = __BuildControltxtReceivedBy()
        parser.AddParsedSubObject(txtReceivedByCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td colspan=""2"" style=""font-weight: bold; width: 15%;"" class=""CapStyle"">" & vbCrLf & "                                    Designation :" & vbCrLf & "                                    "))
        Dim txtReceivedByDsgCtrl As HtmlInputText = __BuildControltxtReceivedByDsg()
        parser.AddParsedSubObject(txtReceivedByDsgCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""font-weight: bold; width: 11%;"" class=""CapStyle"">" & vbCrLf & "                                    Emp Id :" & vbCrLf & "                                    "))
        Dim txtReceivedByCodeCtrl As HtmlInputHidden = __BuildControltxtReceivedByCode()
        parser.AddParsedSubObject(txtReceivedByCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim txtReceivedByidCtrl As HtmlInputText = __BuildControltxtReceivedByid()
        parser.AddParsedSubObject(txtReceivedByidCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td colspan=""3"" style=""font-weight: bold; width: 23%;"">" & vbCrLf & "                                    <span style=""margin-left: 10%;"">Date:</span>" & vbCrLf & "                                    "))
        Dim txtQAdateTimeCtrl As HtmlInputText = __BuildControltxtQAdateTime()
        parser.AddParsedSubObject(txtQAdateTimeCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(78957, 788, True))
        Dim chkAdverseEventCtrl As HtmlInputCheckBox = __BuildControlchkAdverseEvent()
        parser.AddParsedSubObject(chkAdverseEventCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(79745, 296, True))
        Dim chkNearmissCtrl As HtmlInputCheckBox = __BuildControlchkNearmiss()
        parser.AddParsedSubObject(chkNearmissCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(80041, 288, True))
        Dim chkSentienelCtrl As HtmlInputCheckBox = __BuildControlchkSentienel()
        parser.AddParsedSubObject(chkSentienelCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(80329, 295, True))
        Dim chkNoHarmErrorCtrl As HtmlInputCheckBox = __BuildControlchkNoHarmError()
        parser.AddParsedSubObject(chkNoHarmErrorCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(80624, 296, True))
        Dim chkMedicationErrorsCtrl As HtmlInputCheckBox = __BuildControlchkMedicationErrors()
        parser.AddParsedSubObject(chkMedicationErrorsCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(80920, 308, True))
        Dim chkQAOthersCtrl As HtmlInputCheckBox = __BuildControlchkQAOthers()
        parser.AddParsedSubObject(chkQAOthersCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(81228, 296, True))
        Dim txtQAOthersCtrl As HtmlTextArea = __BuildControltxtQAOthers()
        parser.AddParsedSubObject(txtQAOthersCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(81524, 359, True))
        Dim txtQARemarksCtrl As HtmlTextArea = __BuildControltxtQARemarks()
        parser.AddParsedSubObject(txtQARemarksCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(81883, 503, True))
        Dim txtEventDateCtrl As HtmlInputText = __BuildControltxtEventDate()
        parser.AddParsedSubObject(txtEventDateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""font-weight: bold; "" colspan=""3"">" & vbCrLf & "                                    Reference :" & vbCrLf & "                                    "))
        Dim txtReferenceCtrl As HtmlInputText = __BuildControltxtReference()
        parser.AddParsedSubObject(txtReferenceCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""font-weight: bold; "" colspan=""2"">" & vbCrLf & "                                    Date of RCA :" & vbCrLf & "                                    "))
        Dim txtRCAdateCtrl As HtmlInputText = __BuildControltxtRCAdate()
        parser.AddParsedSubObject(txtRCAdateCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(82386, 884, True))
        Dim txtEventDetailCtrl As HtmlTextArea = __BuildControltxtEventDetail()
        parser.AddParsedSubObject(txtEventDetailCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class="""" colspan=""4"">" & vbCrLf & "                                    "))
        Dim txtEventSequenceCtrl As HtmlTextArea = __BuildControltxtEventSequence()
        parser.AddParsedSubObject(txtEventSequenceCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(83270, 495, True))
        Dim rbtnlIsDeviationCtrl As RadioButtonList = __BuildControlrbtnlIsDeviation()
        parser.AddParsedSubObject(rbtnlIsDeviationCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(83765, 522, True))
        Dim txtDeviationCtrl As HtmlTextArea = __BuildControltxtDeviation()
        parser.AddParsedSubObject(txtDeviationCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class="""" colspan=""4"">" & vbCrLf & "                                    "))
        Dim txtCauseEffectDiagramCtrl As CKEditor.NET.CKEditorControl = __BuildControltxtCauseEffectDiagram()
        parser.AddParsedSubObject(txtCauseEffectDiagramCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            <tr>" & vbCrLf & "                                <td colspan=""8"">" & vbCrLf & "                                    "))
        Dim btnAttachCtrl As HtmlInputButton = __BuildControlbtnAttach()
        parser.AddParsedSubObject(btnAttachCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(84287, 417, True))
        Dim hidFileNameCtrl As HtmlInputHidden = __BuildControlhidFileName()
        parser.AddParsedSubObject(hidFileNameCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim hidVirtualPathCtrl As HtmlInputHidden = __BuildControlhidVirtualPath()
        parser.AddParsedSubObject(hidVirtualPathCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim hidextCtrl As HtmlInputHidden = __BuildControlhidext()
        parser.AddParsedSubObject(hidextCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim hidFinaldataCtrl As HtmlInputHidden = __BuildControlhidFinaldata()
        parser.AddParsedSubObject(hidFinaldataCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim rptAttachmantsCtrl As Repeater = __BuildControlrptAttachmants()
        parser.AddParsedSubObject(rptAttachmantsCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(84704, 622, True))
        Dim rptActionCtrl As Repeater = __BuildControlrptAction()
        parser.AddParsedSubObject(rptActionCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            <tr>" & vbCrLf & "                                <td class=""MCapStyle"" colspan=""8"">" & vbCrLf & "                                    "))
        Dim rptRcaCtrl As Repeater = __BuildControlrptRca()
        parser.AddParsedSubObject(rptRcaCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(85326, 659, True))
        Dim txtVerifyQMCtrl As HtmlInputText = __BuildControltxtVerifyQM()
        parser.AddParsedSubObject(txtVerifyQMCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim txtVerifyQMidCtrl As HtmlInputHidden = __BuildControltxtVerifyQMid()
        parser.AddParsedSubObject(txtVerifyQMidCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim txtVerifyQMCodeCtrl As HtmlInputHidden = __BuildControltxtVerifyQMCode()
        parser.AddParsedSubObject(txtVerifyQMCodeCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(85985, 371, True))
        Dim txtVerifyQMDsgCtrl As HtmlInputText = __BuildControltxtVerifyQMDsg()
        parser.AddParsedSubObject(txtVerifyQMDsgCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim hdnVerifyQMDsgCtrl As HtmlInputHidden = __BuildControlhdnVerifyQMDsg()
        parser.AddParsedSubObject(hdnVerifyQMDsgCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(86356, 363, True))
        Dim txtVerifyDateCtrl As HtmlInputText = __BuildControltxtVerifyDate()
        parser.AddParsedSubObject(txtVerifyDateCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(86719, 528, True))
        Dim txtRemarksCtrl As HtmlTextArea = __BuildControltxtRemarks()
        parser.AddParsedSubObject(txtRemarksCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(87247, 729, True))
        Dim btnRouteSaveCtrl As HtmlInputButton = __BuildControlbtnRouteSave()
        parser.AddParsedSubObject(btnRouteSaveCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(87976, 1226, True))
        Dim btnIncdsaveCtrl As HtmlInputButton = __BuildControlbtnIncdsave()
        parser.AddParsedSubObject(btnIncdsaveCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(89202, 793, True))
        Dim UpdatePanel2Ctrl As UpdatePanel = __BuildControlUpdatePanel2()
        parser.AddParsedSubObject(UpdatePanel2Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(89995, 2099, True))
        Dim Div5Ctrl As HtmlGenericControl = __BuildControlDiv5()
        parser.AddParsedSubObject(Div5Ctrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""Clear"">" & vbCrLf & "                </div>" & vbCrLf & "                <div id=""DivPatLst"" style=""width: 100%; margin-top: 0%;""" & vbCrLf & "                    class=""LGBorder "">" & vbCrLf & "                    "))
        Dim RptrPendinglistCtrl As Repeater = __BuildControlRptrPendinglist()
        parser.AddParsedSubObject(RptrPendinglistCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim hidIncNoCtrl As HtmlInputHidden = __BuildControlhidIncNo()
        parser.AddParsedSubObject(hidIncNoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                    "))
        Dim btnhidEditCtrl As HtmlInputButton = __BuildControlbtnhidEdit()
        parser.AddParsedSubObject(btnhidEditCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div class=""Clear"">" & vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "btnSearchShow"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control94() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "btnNew"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control92(__ctrl As UpdatePanelTriggerCollection)
        Dim searchTrigger As AsyncPostBackTrigger = __BuildControl__control93()
        __ctrl.Add(searchTrigger)
        Dim newTrigger As AsyncPostBackTrigger = __BuildControl__control94()
        __ctrl.Add(newTrigger)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim panel As UpdatePanel = New UpdatePanel()
        UpdatePanel1 = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
        panel.ID = "UpdatePanel1"
        __BuildControl__control92(panel.Triggers)
        Return panel
    End Function
End Class
End Namespace
