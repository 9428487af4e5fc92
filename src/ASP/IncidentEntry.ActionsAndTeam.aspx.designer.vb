Option Explicit On

Imports System.Web
Imports System.Web.Caching
Imports System.Web.SessionState
Imports System.Web.Security
Imports System.Web.Profile
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Globalization

Namespace ASP
Partial Public Class ns_incidententry_aspx
    Inherits Global.Quality_IncidentEntry

    <DebuggerNonUserCode()>
    Private Function __BuildControlrptAction() As Repeater
        Dim ctrl As Repeater = New Repeater()
        rptAction = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control32))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control33))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control49))
        ctrl.ID = "rptAction"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control58(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59937, 1707, True))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            <tr class=""TableData"">" & vbCrLf & "                                                <td align=""center"">" & vbCrLf & "                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                    ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control60
        Return ctrl
    End Function

    Public Sub __DataBind__control60(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidItemSlno"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control61
        Return ctrl
    End Function

    Public Sub __DataBinding__control61(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(item.DataItem("Slno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidIsRemoved"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control62
        Return ctrl
    End Function

    Public Sub __DataBinding__control62(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(item.DataItem("IsRemoved"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control63() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td align=""left"">" & vbCrLf & "                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                    ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control63
        Return ctrl
    End Function

    Public Sub __DataBind__control63(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(item.DataItem("RcaMembers"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control64() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidRcaMembers"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control64
        Return ctrl
    End Function

    Public Sub __DataBinding__control64(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(item.DataItem("RcaMembers"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control65() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidRcaMemberCode"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control65
        Return ctrl
    End Function

    Public Sub __DataBinding__control65(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(item.DataItem("RcaMemberId"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control66() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td align=""left"">" & vbCrLf & "                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                    ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control66
        Return ctrl
    End Function

    Public Sub __DataBind__control66(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(item.DataItem("Designation"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control67() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDesignation"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control67
        Return ctrl
    End Function

    Public Sub __DataBinding__control67(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(item.DataItem("Designation"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/Edit.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;" & vbCrLf & "                                                        margin-top: 0px;")
        ctrl.CommandName = "EditItem"
        ctrl.CssClass = "NewButton"
        ctrl.ID = "imgEdit"
        ctrl.ToolTip = "Edit Item"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control68
        Return ctrl
    End Function

    Public Sub __DataBinding__control68(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = Convert.ToString(item.DataItem("Slno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/cross_close.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;" & vbCrLf & "                                                        margin-top: 0px;")
        ctrl.CommandName = "DeleteItem"
        ctrl.CssClass = "NewButton"
        ctrl.ID = "imgDelete"
        ctrl.ToolTip = "Delete Item"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control69
        Return ctrl
    End Function

    Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = Convert.ToString(item.DataItem("Slno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control59(ByVal container As Control)
        Dim indexLiteral As DataBoundLiteralControl = __BuildControl__control60()
        Dim deleteButton As ImageButton
        Dim hidItemSlno, hidIsRemoved As HtmlInputHidden
        Dim membersLiteral As DataBoundLiteralControl
        Dim hidRcaMembers, hidRcaMemberCode As HtmlInputHidden
        Dim designationLiteral As DataBoundLiteralControl
        Dim hidDesignation As HtmlInputHidden
        Dim editButton As ImageButton
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(indexLiteral)
        hidItemSlno = __BuildControl__control61()
        parser.AddParsedSubObject(hidItemSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidIsRemoved = __BuildControl__control62()
        parser.AddParsedSubObject(hidIsRemoved)
        membersLiteral = __BuildControl__control63()
        parser.AddParsedSubObject(membersLiteral)
        hidRcaMembers = __BuildControl__control64()
        parser.AddParsedSubObject(hidRcaMembers)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidRcaMemberCode = __BuildControl__control65()
        parser.AddParsedSubObject(hidRcaMemberCode)
        designationLiteral = __BuildControl__control66()
        parser.AddParsedSubObject(designationLiteral)
        hidDesignation = __BuildControl__control67()
        parser.AddParsedSubObject(hidDesignation)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td align=""center"">" & vbCrLf & "                                                    "))
        editButton = __BuildControl__control68()
        parser.AddParsedSubObject(editButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td align=""center"">" & vbCrLf & "                                                    "))
        deleteButton = __BuildControl__control69()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtFtrRcaMembers"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "EmpList")
        CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 92%")
        ctrl.Value = ""
        ctrl.MaxLength = 100
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "txtFtrRcaMembersid"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtFtrRcaMembersDsg"
        CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
        ctrl.Value = ""
        ctrl.MaxLength = 100
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidFootItemSlno"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/OK.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
        ctrl.CommandName = "AddRow"
        ctrl.TabIndex = 8
        ctrl.CssClass = "NewButton"
        ctrl.ID = "imgAdd"
        ctrl.ToolTip = "Add Item"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/cross_close.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;")
        ctrl.CssClass = "NewButton"
        ctrl.ID = "imgclear"
        ctrl.ToolTip = "Clear Item"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control70(ByVal container As Control)
        Dim txtFtrRcaMembers As HtmlInputText
        Dim txtFtrRcaMembersid As HtmlInputHidden
        Dim txtFtrRcaMembersDsg As HtmlInputText
        Dim hidFootItemSlno As HtmlInputHidden
        Dim addButton, clearButton As ImageButton
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61644, 267, True))
        txtFtrRcaMembers = __BuildControl__control71()
        parser.AddParsedSubObject(txtFtrRcaMembers)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        txtFtrRcaMembersid = __BuildControl__control72()
        parser.AddParsedSubObject(txtFtrRcaMembersid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        txtFtrRcaMembersDsg = __BuildControl__control73()
        parser.AddParsedSubObject(txtFtrRcaMembersDsg)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td align=""center"">" & vbCrLf & "                                                    "))
        hidFootItemSlno = __BuildControl__control74()
        parser.AddParsedSubObject(hidFootItemSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        addButton = __BuildControl__control75()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td align=""center"">" & vbCrLf & "                                                    "))
        clearButton = __BuildControl__control76()
        parser.AddParsedSubObject(clearButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                            </tbody> </table>" & vbCrLf & "                                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlrptRca() As Repeater
        Dim ctrl As Repeater = New Repeater()
        rptRca = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control58))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control59))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control70))
        ctrl.ID = "rptRca"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtVerifyQM() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtVerifyQM = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtVerifyQM"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "EmpList")
        ctrl.MaxLength = 100
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtVerifyQMid() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        txtVerifyQMid = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "txtVerifyQMid"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtVerifyQMCode() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        txtVerifyQMCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "txtVerifyQMCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtVerifyQMDsg() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtVerifyQMDsg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtVerifyQMDsg"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%;")
        ctrl.MaxLength = 100
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnVerifyQMDsg() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnVerifyQMDsg = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnVerifyQMDsg"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtVerifyDate() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtVerifyDate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtVerifyDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "PickDate")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtRemarks() As HtmlTextArea
        Dim ctrl As HtmlTextArea = New HtmlTextArea()
        txtRemarks = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtRemarks"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 35%; min-height: 32px; margin-left: 1px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "4000")
        Return ctrl
    End Function
End Class
End Namespace
