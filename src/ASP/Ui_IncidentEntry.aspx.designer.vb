Option Strict Off
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports System.Globalization

Namespace ASP
    Partial Public Class ns_incidententry_aspx
        Inherits Global.Quality_IncidentEntry

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtQAdateTime() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtQAdateTime = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtQAdateTime"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 45%; margin-left: 4%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "PickDate txtentry")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkAdverseEvent() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkAdverseEvent = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "chkAdverseEvent"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chkbox")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkNearmiss() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkNearmiss = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "chkNearmiss"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: -25%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkSentienel() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkSentienel = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "chkSentienel"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chkbox")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkNoHarmError() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkNoHarmError = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "chkNoHarmError"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chkbox")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkMedicationErrors() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkMedicationErrors = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "chkMedicationErrors"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 15%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chkbox")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkQAOthers() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkQAOthers = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "chkQAOthers"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chkbox")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtQAOthers() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtQAOthers = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "txtQAOthers"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 81%; min-height: 40px; margin-left: -3%;")
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "txtentry")
            CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "4000")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtQARemarks() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtQARemarks = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "txtQARemarks"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 42%; min-height: 28fpx;" & vbCrLf & "                                                    margin-left: 3%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "txtentry")
            CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "4000")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtEventDate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtEventDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtEventDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 58%; margin-left: 2%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "PickDate txtentry")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtReference() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtReference = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtReference"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 43%;")
            ctrl.MaxLength = 200
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRCAdate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtRCAdate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtRCAdate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 61%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "PickDate txtentry")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtEventDetail() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtEventDetail = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "txtEventDetail"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%; min-height: 40px;" & vbCrLf & "                                        margin-left: 1px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "txtentry")
            CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "4000")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtEventSequence() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtEventSequence = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "txtEventSequence"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%; min-height: 40px;" & vbCrLf & "                                        margin-left: 1px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "txtentry")
            CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "4000")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Y"
            item.Text = "Yes"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "N"
            item.Text = "No"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As ListItemCollection)
            Dim yesItem As ListItem = Me.__BuildControl__control22()
            __ctrl.Add(yesItem)
            Dim noItem As ListItem = Me.__BuildControl__control23()
            __ctrl.Add(noItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrbtnlIsDeviation() As RadioButtonList
            Dim ctrl As RadioButtonList = New RadioButtonList()
            Me.rbtnlIsDeviation = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rbtnlIsDeviation"
            ctrl.RepeatDirection = RepeatDirection.Horizontal
            CType(ctrl, IAttributeAccessor).SetAttribute("onchange", "return selectValue();")
            Me.__BuildControl__control21(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDeviation() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtDeviation = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "txtDeviation"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%; margin-left: 1px;" & vbCrLf & "                                        height: 249px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "1000")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtCauseEffectDiagram() As Global.CKEditor.NET.CKEditorControl
            Dim ctrl As Global.CKEditor.NET.CKEditorControl = New Global.CKEditor.NET.CKEditorControl()
            Me.txtCauseEffectDiagram = ctrl
            CType(ctrl, Control).TemplateControl = Me
            CType(ctrl, Control).ApplyStyleSheetSkin(Me)
            CType(ctrl, Control).ID = "txtCauseEffectDiagram"
            ctrl.Height = New Unit(120.0R, UnitType.Pixel)
            CType(ctrl, WebControl).Enabled = True
            ctrl.BasePath = "~/ckeditor"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnAttach() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnAttach = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnAttach"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 1%;")
            ctrl.Value = "Attach Files"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "12")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Click Here To attach image")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton BtnStyle")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "AttachImageFiles(this);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidFileName() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidFileName = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFileName"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidVirtualPath() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidVirtualPath = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidVirtualPath"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidext() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidext = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidext"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidFinaldata() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidFinaldata = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFinaldata"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(55583, 1059, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                <tr>" & vbCrLf & "                                                    <td>" & vbCrLf & "                                                        ")
            literal.SetStaticString(1, vbCrLf & "                                                        ")
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control26
            Return literal
        End Function

        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            ctrl.ID = "hidSlno"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ctrl.Value = Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFilename"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control28
            Return ctrl
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ctrl.Value = Convert.ToString(container.DataItem("FileName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-align: center;"">" & vbCrLf & "                                                        <img src='")
            literal.SetStaticString(1, "' class='RadAttachImage' style=""width: 200px;" & vbCrLf & "                                                            height: 200px;"" />" & vbCrLf & "                                                        ")
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control29
            Return literal
        End Function

        Public Sub __DataBind__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(container.DataItem("VirtualPath"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            ctrl.ID = "hidPath"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control30
            Return ctrl
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ctrl.Value = Convert.ToString(container.DataItem("VirtualPath"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As Control)
            Dim indexLiteral As DataBoundLiteralControl = Me.__BuildControl__control26()
            Dim slnoHidden As HtmlInputHidden
            Dim fileNameHidden As HtmlInputHidden
            Dim imageLiteral As DataBoundLiteralControl
            Dim pathHidden As HtmlInputHidden
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(indexLiteral)
            slnoHidden = Me.__BuildControl__control27()
            parser.AddParsedSubObject(slnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            fileNameHidden = Me.__BuildControl__control28()
            parser.AddParsedSubObject(fileNameHidden)
            imageLiteral = Me.__BuildControl__control29()
            parser.AddParsedSubObject(imageLiteral)
            pathHidden = Me.__BuildControl__control30()
            parser.AddParsedSubObject(pathHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(56642, 583, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </table>" & vbCrLf & "                                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptAttachmants() As Repeater
            Dim ctrl As Repeater = New Repeater()
            Me.rptAttachmants = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control24))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control25))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control31))
            ctrl.ID = "rptAttachmants"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(57225, 2445, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                            <tr class=""TableData"">" & vbCrLf & "                                                <td align=""center"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                    ")
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control34
            Return literal
        End Function

        Public Sub __DataBind__control34(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control35
            Return ctrl
        End Function

        Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As EventArgs)
            Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
            ctrl.Value = Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidIsRemoved"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control36
            Return ctrl
        End Function
    End Class
End Namespace
