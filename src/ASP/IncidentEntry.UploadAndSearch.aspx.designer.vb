Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ns_incidententry_aspx
    Inherits Global.Quality_IncidentEntry

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnRouteSave() As HtmlInputButton
        Dim __ctrl As HtmlInputButton
        __ctrl = New HtmlInputButton()
        Me.btnRouteSave = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnRouteSave"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        __ctrl.Value = "Save [Alt+S]"
        CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "s")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "min-width: 100px; height: 30px;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnIncdsave() As HtmlInputButton
        Dim __ctrl As HtmlInputButton
        __ctrl = New HtmlInputButton()
        Me.btnIncdsave = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnIncdsave"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        __ctrl.Value = "Add"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlFupFname() As FileUpload
        Dim __ctrl As FileUpload
        __ctrl = New FileUpload()
        Me.FupFname = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "FupFname"
        __ctrl.CssClass = "Mandatory"
        __ctrl.Width = New Unit(70.0R, UnitType.Percentage)
        CType(__ctrl, IAttributeAccessor).SetAttribute("accept", "image/*")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidfile() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden
        __ctrl = New HtmlInputHidden()
        Me.hidfile = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidfile"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlspfile() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl
        __ctrl = New HtmlGenericControl("span")
        Me.spfile = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "spfile"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "color: Red")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnUpload() As Button
        Dim __ctrl As Button
        __ctrl = New Button()
        Me.btnUpload = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnUpload"
        __ctrl.CssClass = "NewButton"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "top: 3px; width: 100px;" & vbCrLf & "                                display: none;")
        __ctrl.Text = " Save "
        __ctrl.UseSubmitBehavior = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnMaxFileSize() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden
        __ctrl = New HtmlInputHidden()
        Me.hdnMaxFileSize = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnMaxFileSize"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control77(ByVal __ctrl As Control)
        Dim uploadCtrl As FileUpload
        Dim hiddenFileCtrl As HtmlInputHidden
        Dim spanCtrl As HtmlGenericControl
        Dim uploadButtonCtrl As Button
        Dim maxSizeCtrl As HtmlInputHidden
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            File Name" & vbCrLf & "                            "))
        uploadCtrl = Me.__BuildControlFupFname()
        __parser.AddParsedSubObject(uploadCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        hiddenFileCtrl = Me.__BuildControlhidfile()
        __parser.AddParsedSubObject(hiddenFileCtrl)
        __parser.AddParsedSubObject(New LiteralControl("<div id=""Uploading"" style='display: none;'>" & vbCrLf & "                                Uploading Image<img src=""../img/loading.gif"" />" & vbCrLf & "                            </div>" & vbCrLf & "                            <br />" & vbCrLf & "                            "))
        spanCtrl = Me.__BuildControlspfile()
        __parser.AddParsedSubObject(spanCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        uploadButtonCtrl = Me.__BuildControlbtnUpload()
        __parser.AddParsedSubObject(uploadButtonCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        maxSizeCtrl = Me.__BuildControlhdnMaxFileSize()
        __parser.AddParsedSubObject(maxSizeCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel2() As Global.System.Web.UI.UpdatePanel
        Dim __ctrl As Global.System.Web.UI.UpdatePanel
        __ctrl = New Global.System.Web.UI.UpdatePanel()
        Me.UpdatePanel2 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control77))
        __ctrl.ID = "UpdatePanel2"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtFrmdate() As HtmlInputText
        Dim __ctrl As HtmlInputText
        __ctrl = New HtmlInputText()
        Me.txtFrmdate = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_single ")
        __ctrl.Name = "txtFrmdate"
        __ctrl.ID = "txtFrmdate"
        __ctrl.Value = ""
        CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "From date")
        __ctrl.MaxLength = 10
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxttoDate() As HtmlInputText
        Dim __ctrl As HtmlInputText
        __ctrl = New HtmlInputText()
        Me.txttoDate = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_single ")
        __ctrl.Name = "txttoDate"
        __ctrl.ID = "txttoDate"
        __ctrl.Value = ""
        CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "To date")
        __ctrl.MaxLength = 10
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtIncNo() As HtmlInputText
        Dim __ctrl As HtmlInputText
        __ctrl = New HtmlInputText()
        Me.txtIncNo = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_single")
        __ctrl.Name = "txtIncNo"
        __ctrl.Value = ""
        __ctrl.ID = "txtIncNo"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnSearchShow() As HtmlInputButton
        Dim __ctrl As HtmlInputButton
        __ctrl = New HtmlInputButton()
        Me.btnSearchShow = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: middle; width: 100px; height: 30px;" & vbCrLf & "                                        background-position: center")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        __ctrl.ID = "btnSearchShow"
        CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Search")
        __ctrl.Value = "Search [Alt+H]"
        CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "h")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtClearSearch() As HtmlInputButton
        Dim __ctrl As HtmlInputButton
        __ctrl = New HtmlInputButton()
        Me.btClearSearch = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: middle; width:100px; height: 27px;" & vbCrLf & "                                        background-position: center; position: absolute; margin-left: 5px; margin-top: -2px;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        __ctrl.ID = "btClearSearch"
        __ctrl.Value = "Clear [Alt+C]"
        CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "c")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv5() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl
        __ctrl = New HtmlGenericControl("div")
        Me.Div5 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "Div5"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder ")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "overflow: hidden; width: 100%")
        Dim fromDateCtrl As HtmlInputText
        Dim toDateCtrl As HtmlInputText
        Dim incNoCtrl As HtmlInputText
        Dim searchCtrl As HtmlInputButton
        Dim clearCtrl As HtmlInputButton
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <table style=""width: 100%;"" class=""CommonTable"">" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td class=""incident"" style=""width:10%;"">" & vbCrLf & "                                From date" & vbCrLf & "                                "))
        fromDateCtrl = Me.__BuildControltxtFrmdate()
        __parser.AddParsedSubObject(fromDateCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td class=""incident"" style=""width:10%;"">" & vbCrLf & "                                To date" & vbCrLf & "                                "))
        toDateCtrl = Me.__BuildControltxttoDate()
        __parser.AddParsedSubObject(toDateCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td class=""incident"" style=""width:10%;"">" & vbCrLf & "                                Incident No" & vbCrLf & "                                "))
        incNoCtrl = Me.__BuildControltxtIncNo()
        __parser.AddParsedSubObject(incNoCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 30%;"">" & vbCrLf & "                                <div class=""input_div"">" & vbCrLf & "                                    "))
        searchCtrl = Me.__BuildControlbtnSearchShow()
        __parser.AddParsedSubObject(searchCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        clearCtrl = Me.__BuildControlbtClearSearch()
        __parser.AddParsedSubObject(clearCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 10%;"">" & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control78(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61911, 1621, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl
        __ctrl = New DataBoundLiteralControl(3, 2)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                            <tr class=""RwData"">" & vbCrLf & "                                <td class=""tblRwIndx"">" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(2, vbCrLf & "                                    ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control80
        Return __ctrl
    End Function

    Public Sub __DataBind__control80(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("IRC_INCIDNO"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control81() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden
        __ctrl = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidIncidentSlnoNo"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control81
        Return __ctrl
    End Function

    Public Sub __DataBinding__control81(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("IRC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden
        __ctrl = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidpatientNo"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control82
        Return __ctrl
    End Function

    Public Sub __DataBinding__control82(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("pt_no"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden
        __ctrl = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidEmpNo"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control83
        Return __ctrl
    End Function

    Public Sub __DataBinding__control83(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("IRC_EMPALIAS"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden
        __ctrl = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidOther"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control84
        Return __ctrl
    End Function

    Public Sub __DataBinding__control84(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("IRC_OTHRDETAIL"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl
        __ctrl = New DataBoundLiteralControl(3, 2)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(2, vbCrLf & "                                </td>" & vbCrLf & "                                ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control85
        Return __ctrl
    End Function

    Public Sub __DataBind__control85(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(CDate(Container.DataItem("IRD_DATE")).ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("HLC_LOCATION"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As Label
        Dim __ctrl As Label
        __ctrl = New Label()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblInvolved"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As HtmlTableCell
        Dim __ctrl As HtmlTableCell
        __ctrl = New HtmlTableCell("td")
        __ctrl.TemplateControl = Me
        __ctrl.ID = "ptno"
        Dim involvedCtrl As Label
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    " & vbCrLf & "                                    "))
        involvedCtrl = Me.__BuildControl__control87()
        __parser.AddParsedSubObject(involvedCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As Label
        Dim __ctrl As Label
        __ctrl = New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblIncidentTypes"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl
        __ctrl = New DataBoundLiteralControl(2, 1)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(1, vbCrLf & "                                    ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control89
        Return __ctrl
    End Function

    Public Sub __DataBind__control89(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("INDSTATUS") = "E", "HOD Correction Pending", IIf(Container.DataItem("INDSTATUS") = "H", "QA Analysis Pending", "QA Verification Completed")), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden
        __ctrl = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidStatus"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control90
        Return __ctrl
    End Function

    Public Sub __DataBinding__control90(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("INDSTATUS"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

End Class
End Namespace
