' Builds the row and footer markup of a Repeater that lists action items. Each bound row gets one
' table cell per field, showing the HTML-encoded value, with a hidden input holding the raw value,
' followed by Edit and Delete image buttons. The footer row holds empty text inputs, a checkbox
' and Add and Clear buttons for entering a new item. Builder functions create and configure each
' control, and the two template builders append those controls to their container in render order,
' with literal markup between them. Row values arrive only during data binding, when each
' DataBinding handler reads one named column from its RepeaterItem's DataItem.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class ns_incidententry_aspx
        Inherits Global.Quality_IncidentEntry

        ''' <summary>
        ''' Fills the hidden input for the row's IsRemoved column. __BuildControl__control33 adds
        ''' this input to the first cell, after the first hidden input, and puts no cell boundary
        ''' between them.
        ''' </summary>
        Public Sub __DataBinding__control36(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            ' sender is the control that raised DataBinding; the cast throws InvalidCastException
            ' if this handler is attached to anything other than an HtmlInputHidden.
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            ' BindingContainer is the nearest container that exposes the data item. The cast
            ' assumes the input sits directly in the Repeater item template; nesting it inside
            ' another naming container would make this cast fail.
            container = CType(target.BindingContainer, RepeaterItem)
            ' DataItem is typed Object, so the string index is resolved late-bound against
            ' whatever row object the Repeater supplies. Convert.ToString turns Nothing and DBNull
            ' into an empty string, so a null column gives an empty value instead of an error.
            target.Value = Convert.ToString(container.DataItem("IsRemoved"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As DataBoundLiteralControl
            ' The literal holds two static strings and one data-bound string, which render in turn
            ' as static 0, bound 0, static 1. The encoded value therefore lands between the
            ' opening of the new cell and the indentation that comes before the paired hidden
            ' input.
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' This literal closes the previous cell and opens the ActionRecm cell. Every such
            ' literal starts with a closing tag, so the cell boundaries depend on the exact order
            ' in which __BuildControl__control33 adds the controls.
            literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                    ")
            ' The bound slot is filled only when the Repeater binds the item and raises
            ' DataBinding on this literal.
            AddHandler literal.DataBinding, AddressOf __DataBind__control37
            Return literal
        End Function

        ''' <summary>
        ''' Writes the ActionRecm text shown in the cell. HtmlEncode escapes markup characters, so a
        ''' value such as a &lt; b &amp; c renders as a &amp;lt; b &amp;amp; c and is displayed as
        ''' text instead of being parsed as HTML.
        ''' </summary>
        Public Sub __DataBind__control37(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("ActionRecm"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlInputHidden
            ' This hidden input pairs with the literal before it. The cell shows the encoded text,
            ' while this input carries the raw column value in the posted form, under a name made
            ' unique by the Repeater item's naming container.
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' The same ID repeats in every row. The Repeater item is a naming container, so
            ' FindControl("hidActionRecm") on a given RepeaterItem returns that row's input.
            hidden.ID = "hidActionRecm"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control38
            Return hidden
        End Function

        Public Sub __DataBinding__control38(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Stores the raw column text, so code that reads the posted value gets the original
            ' text and not the encoded form shown in the cell.
            target.Value = Convert.ToString(container.DataItem("ActionRecm"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control39
            Return literal
        End Function

        Public Sub __DataBind__control39(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Follows the ActionRecm pattern but reads the Responsibility column;
            ' hidResponsibility holds the unencoded copy.
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("Responsibility"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidResponsibility"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control40
            Return hidden
        End Function

        Public Sub __DataBinding__control40(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("Responsibility"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Opens the DueDate cell with the same closing-then-opening markup as the other value
            ' cells.
            literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control41
            Return literal
        End Function

        Public Sub __DataBind__control41(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            ' The value is converted with CultureInfo.CurrentCulture. When the column holds a
            ' DateTime, the displayed text follows the request thread's culture: en-US puts the
            ' month first and en-GB puts the day first.
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("DueDate"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidDueDate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control42
            Return hidden
        End Function

        Public Sub __DataBinding__control42(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' The hidden copy uses the same culture-dependent conversion as the cell. Code that
            ' parses it back must use the same culture to recover the original date.
            target.Value = Convert.ToString(container.DataItem("DueDate"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control43
            Return literal
        End Function

        Public Sub __DataBind__control43(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            ' The footer entry field limits new remarks to 500 characters, but this handler writes
            ' whatever the column holds, encoded and in full.
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("Remarks"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Remarks is the last of the HtmlEncode-displayed fields; the Status cell that follows
            ' shows a mapped word instead of the column text.
            hidden.ID = "hidRemarks"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control44
            Return hidden
        End Function

        Public Sub __DataBinding__control44(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("Remarks"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control45
            Return literal
        End Function

        Public Sub __DataBind__control45(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Status is mapped, not shown. Exactly "Y" yields Completed; any other value yields
            ' Pending, including a null column, which Convert.ToString turns into an empty string.
            ' The output is one of two fixed words, so it needs no HTML encoding. IIf returns
            ' Object, hence the outer Convert.ToString.
            target.SetDataBoundString(0, Convert.ToString(IIf(Convert.ToString(container.DataItem("Status")) = "Y", "Completed", "Pending"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidStatus"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control46
            Return hidden
        End Function

        Public Sub __DataBinding__control46(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' The hidden copy keeps the raw status code, for example Y, and not the Completed or
            ' Pending text, so the posted data still carries the stored code.
            target.Value = Convert.ToString(container.DataItem("Status"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            ' The theme's style-sheet skin is applied before the explicit properties below, so the
            ' values set here override the skin.
            button.ApplyStyleSheetSkin(Me)
            button.ImageUrl = "../Img/Edit.png"
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;" & vbCrLf & "                                                        margin-top: 0px;")
            ' No click handler is attached here. As a command button inside a Repeater item, its
            ' click bubbles up and surfaces as the Repeater's ItemCommand, carrying this
            ' CommandName and the CommandArgument bound below.
            button.CommandName = "EditItem"
            button.CssClass = "NewButton"
            button.ID = "imgEdit"
            button.ToolTip = "Edit Item"
            AddHandler button.DataBinding, AddressOf __DataBinding__control47
            Return button
        End Function

        Public Sub __DataBinding__control47(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As ImageButton = CType(sender, ImageButton)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Slno identifies the row. Putting it in CommandArgument lets an ItemCommand handler
            ' know which item was clicked without depending on the item's index. It is set only
            ' during binding, and ImageButton keeps CommandArgument in view state, so the value
            ' survives postback.
            target.CommandArgument = Convert.ToString(container.DataItem("Slno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ImageUrl = "../Img/cross_close.png"
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;" & vbCrLf & "                                                        margin-top: 0px;")
            ' Delete uses the same image as the footer's Clear button; the CommandName is what
            ' tells the two commands apart.
            button.CommandName = "DeleteItem"
            button.CssClass = "NewButton"
            button.ID = "imgDelete"
            button.ToolTip = "Delete Item"
            AddHandler button.DataBinding, AddressOf __DataBinding__control48
            Return button
        End Function

        Public Sub __DataBinding__control48(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As ImageButton = CType(sender, ImageButton)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Edit and Delete bind the same Slno, so both commands in a row refer to the same
            ' item.
            target.CommandArgument = Convert.ToString(container.DataItem("Slno"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds one item row by appending children to __ctrl in render order. The literals supply
        ''' the cell markup between controls, so inserting or reordering a call shifts every later
        ''' cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(__ctrl As Control)
            Dim firstLiteral As DataBoundLiteralControl = __BuildControl__control34()
            ' AddParsedSubObject adds each child to the container's Controls collection, the same
            ' path that markup parsing uses. The DataBinding handlers assume this container is the
            ' RepeaterItem.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(firstLiteral)
            Dim firstHidden As HtmlInputHidden = __BuildControl__control35()
            parser.AddParsedSubObject(firstHidden)
            ' Plain whitespace, with no cell boundary. The IsRemoved input therefore shares the
            ' first cell with the literal and hidden input added before it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim removedHidden As HtmlInputHidden = __BuildControl__control36()
            parser.AddParsedSubObject(removedHidden)
            Dim actionLiteral As DataBoundLiteralControl = __BuildControl__control37()
            parser.AddParsedSubObject(actionLiteral)
            Dim actionHidden As HtmlInputHidden = __BuildControl__control38()
            parser.AddParsedSubObject(actionHidden)
            Dim responsibilityLiteral As DataBoundLiteralControl = __BuildControl__control39()
            parser.AddParsedSubObject(responsibilityLiteral)
            Dim responsibilityHidden As HtmlInputHidden = __BuildControl__control40()
            parser.AddParsedSubObject(responsibilityHidden)
            Dim dueDateLiteral As DataBoundLiteralControl = __BuildControl__control41()
            parser.AddParsedSubObject(dueDateLiteral)
            Dim dueDateHidden As HtmlInputHidden = __BuildControl__control42()
            parser.AddParsedSubObject(dueDateHidden)
            Dim remarksLiteral As DataBoundLiteralControl = __BuildControl__control43()
            parser.AddParsedSubObject(remarksLiteral)
            Dim remarksHidden As HtmlInputHidden = __BuildControl__control44()
            parser.AddParsedSubObject(remarksHidden)
            Dim statusLiteral As DataBoundLiteralControl = __BuildControl__control45()
            parser.AddParsedSubObject(statusLiteral)
            Dim statusHidden As HtmlInputHidden = __BuildControl__control46()
            parser.AddParsedSubObject(statusHidden)
            ' Closes the Status cell and opens a centered cell for the Edit button.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td align=""center"">" & vbCrLf & "                                                    "))
            Dim editButton As ImageButton = __BuildControl__control47()
            parser.AddParsedSubObject(editButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td align=""center"">" & vbCrLf & "                                                    "))
            Dim deleteButton As ImageButton = __BuildControl__control48()
            parser.AddParsedSubObject(deleteButton)
            ' Closes the Delete cell and the table row.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As HtmlInputText
            ' Footer entry field for a new action. It has no DataBinding handler and its Value
            ' starts empty; on postback the posted text is loaded back into it.
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtFtrActionRecm"
            CType(input, IAttributeAccessor).SetAttribute("pasteable", "true")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 95%;" & vbCrLf & "                                                        height: 12px;")
            input.Value = ""
            ' MaxLength renders a maxlength attribute, so the browser stops input at 200
            ' characters; the server still receives whatever is posted.
            input.MaxLength = 200
            ' Only this footer field carries the Mandatory class alongside txtentry.
            CType(input, IAttributeAccessor).SetAttribute("class", "txtentry Mandatory")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtFtrResponsibility"
            CType(input, IAttributeAccessor).SetAttribute("pasteable", "true")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 95%;" & vbCrLf & "                                                        height: 12px;")
            input.Value = ""
            input.MaxLength = 200
            CType(input, IAttributeAccessor).SetAttribute("class", "txtentry")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            ' The ID keeps the hid prefix even though this is a visible text box. Code that looks
            ' the field up must use this exact string.
            input.ID = "txtFtrhidDueDate"
            CType(input, IAttributeAccessor).SetAttribute("pasteable", "true")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 84%;" & vbCrLf & "                                                        margin-left: 10%; height: 12px;")
            input.Value = ""
            ' The limit is 75 characters here, against 200 for action and responsibility and 500
            ' for remarks.
            input.MaxLength = 75
            ' PickDueDate is an extra class that only this footer field carries.
            CType(input, IAttributeAccessor).SetAttribute("class", "PickDueDate txtentry")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtFtrRemarks"
            CType(input, IAttributeAccessor).SetAttribute("pasteable", "true")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 95%;" & vbCrLf & "                                                        height: 12px;")
            input.Value = ""
            input.MaxLength = 500
            CType(input, IAttributeAccessor).SetAttribute("class", "txtentry")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As HtmlInputCheckBox
            ' Unbound footer counterpart of the status column. It starts unchecked, and its state
            ' reaches the server only through the posted form.
            Dim checkBox As New HtmlInputCheckBox()
            checkBox.TemplateControl = Me
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.ID = "chkStatus"
            CType(checkBox, IAttributeAccessor).SetAttribute("class", "chkbox")
            Return checkBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Unbound hidden field in the footer. Its value is empty when built and changes only
            ' through posted form data.
            hidden.ID = "hidFootItemSlno"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ImageUrl = "../Img/OK.png"
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            button.CommandName = "AddRow"
            ' Among the footer controls built here, only the Add button sets an explicit tab
            ' order; the others keep the default.
            button.TabIndex = CShort(8)
            button.CssClass = "NewButton"
            button.ID = "imgAdd"
            button.ToolTip = "Add Item"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ImageUrl = "../Img/cross_close.png"
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;")
            ' AddRow and ClearItem are the footer's two commands. Neither gets a CommandArgument,
            ' because the footer has no data item to bind from.
            button.CommandName = "ClearItem"
            button.CssClass = "NewButton"
            button.ID = "imgclear"
            button.ToolTip = "Clear Item"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The first footer piece is a literal read from the page's resource block by offset
            ' and length, not an inline string.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59670, 267, True))
            Dim actionText As HtmlInputText = __BuildControl__control50()
            parser.AddParsedSubObject(actionText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
            Dim responsibilityText As HtmlInputText = __BuildControl__control51()
            parser.AddParsedSubObject(responsibilityText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
            Dim dueDateText As HtmlInputText = __BuildControl__control52()
            parser.AddParsedSubObject(dueDateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
            Dim remarksText As HtmlInputText = __BuildControl__control53()
            parser.AddParsedSubObject(remarksText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
            ' The checkbox sits in its own cell, matching the Status column of the item rows
            ' above.
            Dim statusCheckBox As HtmlInputCheckBox = __BuildControl__control54()
            parser.AddParsedSubObject(statusCheckBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td align=""center"">" & vbCrLf & "                                                    "))
            ' The hidden field and the Add button share one centered cell, separated only by
            ' whitespace.
            Dim itemSlnoHidden As HtmlInputHidden = __BuildControl__control55()
            parser.AddParsedSubObject(itemSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim addButton As ImageButton = __BuildControl__control56()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td align=""center"">" & vbCrLf & "                                                    "))
            Dim clearButton As ImageButton = __BuildControl__control57()
            parser.AddParsedSubObject(clearButton)
            ' Closes the footer row, the tbody and the table. Removing this literal would leave
            ' the table unclosed.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                            </tbody> </table>" & vbCrLf & "                                        "))
        End Sub

    End Class

End Namespace
