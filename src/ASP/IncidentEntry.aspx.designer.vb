Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Partial Public Class ns_incidententry_aspx
        Inherits Global.Quality_IncidentEntry
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/NS/IncidentEntry.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/NS/IncidentEntry.aspx"
                dependencies(1) = "~/NS/IncidentEntry.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Incident Report"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.min.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/jquery.datetimepicker.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../ckeditor/contents.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim headControl As HtmlHead = New HtmlHead("head")
            Dim headTitle As HtmlTitle = Me.__BuildControl__control3()
            Dim link1, link2, link3, link4, link5, link6 As HtmlLink
            Dim parser As IParserAccessor = headControl
            parser.AddParsedSubObject(headTitle)
            link1 = Me.__BuildControl__control4()
            parser.AddParsedSubObject(link1)
            link2 = Me.__BuildControl__control5()
            parser.AddParsedSubObject(link2)
            link3 = Me.__BuildControl__control6()
            parser.AddParsedSubObject(link3)
            link4 = Me.__BuildControl__control7()
            parser.AddParsedSubObject(link4)
            link5 = Me.__BuildControl__control8()
            parser.AddParsedSubObject(link5)
            link6 = Me.__BuildControl__control9()
            parser.AddParsedSubObject(link6)
            headControl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return headControl
        End Function

        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            parameterContainer.Controls(5).RenderControl(__w)
            parameterContainer.Controls(6).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 0, 1209, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 1209, 532, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("status")))
            Me.WriteUTF8ResourceString(__w, 1741, 496, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("status")))
            Me.WriteUTF8ResourceString(__w, 2237, 442, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 2679, 532, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("status")))
            Me.WriteUTF8ResourceString(__w, 3211, 496, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("status")))
            Me.WriteUTF8ResourceString(__w, 3707, 29421, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("status")))
            Me.WriteUTF8ResourceString(__w, 33128, 5980, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 39108, 628, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("status")))
            Me.WriteUTF8ResourceString(__w, 39736, 1381, True)
            __w.Write(sAllowedTypes)
            Me.WriteUTF8ResourceString(__w, 41117, 13155, True)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                Working...Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlupdateProgress1() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            Me.updateProgress1 = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            ctrl.ID = "updateProgress1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnCategoryCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnCategoryCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCategoryCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnTypeCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnTypeCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnTypeCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtIncdNo() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtIncdNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtIncdNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnIncdSlno() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnIncdSlno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnIncdSlno"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtIncdDate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtIncdDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            ctrl.ID = "txtIncdDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "PickDate Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY HH:MM AM/PM")
            ctrl.MaxLength = 20
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtIncdLocation() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtIncdLocation = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtIncdLocation"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LocationList")
            ctrl.MaxLength = 250
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdntxtIncdLocation() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdntxtIncdLocation = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdntxtIncdLocation"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkIncdPatient() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkIncdPatient = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "chkIncdPatient"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "top: -2px; vertical-align: middle;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtPatNo() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtPatNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtPatNo"
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtPtname() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtPtname = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtPtname"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%;")
            ctrl.MaxLength = 200
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkIncdEmp() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkIncdEmp = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "chkIncdEmp"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtIncEmployeCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.txtIncEmployeCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtIncEmployeCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtIncEmployeid() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtIncEmployeid = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtIncEmployeid"
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtIncEmploye() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtIncEmploye = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtIncEmploye"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "EmpList")
            ctrl.MaxLength = 200
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtIncEmployeDsg() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtIncEmployeDsg = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtIncEmployeDsg"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            ctrl.MaxLength = 100
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnIncEmployeDsg() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnIncEmployeDsg = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnIncEmployeDsg"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkIncdOther() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkIncdOther = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "chkIncdOther"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtPersonDetl() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtPersonDetl = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "txtPersonDetl"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%; min-height: 50px;" & vbCrLf & "                                                            margin-left: 1px; resize: none;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtIncidentCategory() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtIncidentCategory = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtIncidentCategory"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 43%")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Incident category")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtIncidentType() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtIncidentType = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtIncidentType"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 45%")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Incident Type")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnIncidentType() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnIncidentType = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "Button")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.Value = "Add"
            ctrl.ID = "btnIncidentType"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 36px")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(54272, 1311, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, "                                       " & vbCrLf & "                                            <tr>" & vbCrLf & "                                                <td style=""width: 5%;"">" & vbCrLf & "                                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""white-space: normal; word-break: break-word;width: 40%;"">" & vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control14
            Return ctrl
        End Function

        Public Sub __DataBind__control14(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCategory"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control15
            Return ctrl
        End Function

        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As Label = CType(sender, Label)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Text = System.Convert.ToString(Container.DataItem("Category"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnCategoryCode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control16
            Return ctrl
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("CategoryCode"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblType"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return ctrl
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As RepeaterItem
            Dim target As Label = CType(sender, Label)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Text = System.Convert.ToString(Container.DataItem("Type"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnTypeCode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
            Return ctrl
        End Function
    End Class
End Namespace
