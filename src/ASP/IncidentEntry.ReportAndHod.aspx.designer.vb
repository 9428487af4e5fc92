Namespace ASP
Partial Public Class ns_incidententry_aspx
    Inherits Global.Quality_IncidentEntry

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("TypeCode"),System.Globalization.CultureInfo.CurrentCulture)
    End Sub
    
    '''<summary>
    '''__BuildControl__control19 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control19() As Global.System.Web.UI.WebControls.ImageButton
        Dim ctrl As Global.System.Web.UI.WebControls.ImageButton
        ctrl = New Global.System.Web.UI.WebControls.ImageButton
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgDelete"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style","padding: 0px")
        ctrl.CssClass = "NewButton"
        ctrl.ImageUrl = "../Img/boxclose.png"
        ctrl.ToolTip = "Delete Row"
        ctrl.CommandName = "DeleteRow"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control19
        Return ctrl
    End Function
    
    Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.ImageButton = CType(sender, System.Web.UI.WebControls.ImageButton)
        container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        target.CommandArgument = System.Convert.ToString(container.DataItem("TypeCode"),System.Globalization.CultureInfo.CurrentCulture)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control13(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __ctrl1 As Global.System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control14
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Global.System.Web.UI.WebControls.Label
        __ctrl2 = Me.__BuildControl__control15
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl3 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl3 = Me.__BuildControl__control16
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td>" & vbCrLf & "                                                <td style=""white-space: normal; word-break: break-word;width: 50%;"">"))
        Dim __ctrl4 As Global.System.Web.UI.WebControls.Label
        __ctrl4 = Me.__BuildControl__control17
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl5 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl5 = Me.__BuildControl__control18
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td>" & vbCrLf & "                                                <td style=""white-space: normal; word-break: break-word;width: 5%;"">" & vbCrLf & "                                                    "))
        Dim __ctrl6 As Global.System.Web.UI.WebControls.ImageButton
        __ctrl6 = Me.__BuildControl__control19
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                        "))
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control20(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                         </tbody>" & vbCrLf & "                                            </table>" & vbCrLf & "                                        "))
    End Sub
    
    '''<summary>
    '''__BuildControlRptIncidentType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlRptIncidentType() As Global.System.Web.UI.WebControls.Repeater
        Dim ctrl As Global.System.Web.UI.WebControls.Repeater
        ctrl = New Global.System.Web.UI.WebControls.Repeater
        Me.RptIncidentType = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
        ctrl.ItemTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
        ctrl.FooterTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control20))
        ctrl.ID = "RptIncidentType"
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtIncdDesc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtIncdDesc() As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlTextArea
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlTextArea
        Me.txtIncdDesc = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtIncdDesc"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 95%; min-height: 90%; margin-left: 1px;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        resize: none;")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("maxlength", "4000")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlhdnIncidents control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlhdnIncidents() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Me.hdnIncidents = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnIncidents"
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlhdnActiveIncType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlhdnActiveIncType() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Me.hdnActiveIncType = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnActiveIncType"
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlhdnActiveBtn control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlhdnActiveBtn() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Me.hdnActiveBtn = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnActiveBtn"
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtReportedBy control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtReportedBy() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        Me.txtReportedBy = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtReportedBy"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly","")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 52%;")
        ctrl.MaxLength = 100
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtRepLocation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtRepLocation() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        Me.txtRepLocation = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtRepLocation"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "LocationList")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 51%;")
        ctrl.MaxLength = 250
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlhdntxtRepLocation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlhdntxtRepLocation() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Me.hdntxtRepLocation = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdntxtRepLocation"
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtRepDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtRepDate() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        Me.txtRepDate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtRepDate"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "PickDate")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY HH:MM AM/PM")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 65%;")
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtReportedByDsg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtReportedByDsg() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        Me.txtReportedByDsg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtReportedByDsg"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 52%;")
        ctrl.MaxLength = 100
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlhdnReportedByDsg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlhdnReportedByDsg() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Me.hdnReportedByDsg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnReportedByDsg"
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtReportedByCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtReportedByCode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Me.txtReportedByCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "txtReportedByCode"
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtReportedByid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtReportedByid() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        Me.txtReportedByid = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtReportedByid"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 31%;")
        ctrl.MaxLength = 4
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlbtnNew control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlbtnNew() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputButton
        Me.btnNew = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnNew"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.Value = "New [Alt+N]"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "n")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "min-width: 100px; height: 30px;")
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlbtnPreview control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlbtnPreview() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputButton
        Me.btnPreview = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnPreview"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.Value = "Preview [Alt+P]"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "p")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "min-width: 100px; height: 30px;")
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlbtnIncidentRpt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlbtnIncidentRpt() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputButton
        Me.btnIncidentRpt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnIncidentRpt"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.Value = "Save [Alt+S]"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "s")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "min-width: 100px; height: 30px;")
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlbtnSearch control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlbtnSearch() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputButton
        Me.btnSearch = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnSearch"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.Value = "Search [Alt+H]"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "h")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "min-width: 100px; height: 30px;")
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlhdnPageMode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlhdnPageMode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Me.hdnPageMode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnPageMode"
        ctrl.Value = "N"
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlhdnStatus control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlhdnStatus() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Me.hdnStatus = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnStatus"
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtHodImCor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtHodImCor() As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlTextArea
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlTextArea
        Me.txtHodImCor = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtHodImCor"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 99%; min-height: 80px; margin-left: 1px;")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "txtentry")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("maxlength", "4000")
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtHod control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtHod() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        Me.txtHod = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtHod"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory txtentry")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 96%;")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtHodLocation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtHodLocation() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        Me.txtHodLocation = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtHodLocation"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "LocationList txtentry")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 96%;")
        ctrl.MaxLength = 250
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlhdntxtHodLocation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlhdntxtHodLocation() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Me.hdntxtHodLocation = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdntxtHodLocation"
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtHodDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtHodDate() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        Me.txtHodDate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtHodDate"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "PickDate Mandatory txtentry")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY HH:MM AM/PM")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 96%;")
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtHodDsg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtHodDsg() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        Me.txtHodDsg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtHodDsg"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 96%;")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "txtentry")
        ctrl.MaxLength = 100
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlhdnHodDsg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlhdnHodDsg() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Me.hdnHodDsg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnHodDsg"
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtHodCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtHodCode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Me.txtHodCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "txtHodCode"
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtHodid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtHodid() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        Me.txtHodid = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtHodid"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 96%;")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "txtentry")
        ctrl.MaxLength = 4
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControlbtnHodApproval control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlbtnHodApproval() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputButton
        Me.btnHodApproval = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnHodApproval"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.Value = "Save [Alt+S]"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "s")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "min-width: 100px; height: 30px;")
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtReceivedBy control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtReceivedBy() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        Me.txtReceivedBy = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtReceivedBy"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 60%;")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "EmpList Mandatory txtentry")
        ctrl.MaxLength = 100
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtReceivedByDsg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtReceivedByDsg() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        Me.txtReceivedByDsg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtReceivedByDsg"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 58%;")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "txtentry")
        ctrl.MaxLength = 100
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtReceivedByCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtReceivedByCode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Me.txtReceivedByCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "txtReceivedByCode"
        Return ctrl
    End Function
    
    '''<summary>
    '''__BuildControltxtReceivedByid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltxtReceivedByid() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        Me.txtReceivedByid = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtReceivedByid"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 50%;")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "txtentry")
        ctrl.MaxLength = 4
        Return ctrl
    End Function
    
End Class
End Namespace
