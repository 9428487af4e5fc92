' Builds the page's control tree and prepares it for each request. FrameworkInitialize runs the
' base setup, points the page at its string resource, and builds the tree before it adds file
' dependencies and turns on request validation. The tree is literal markup around a head and a
' form. The form holds a ScriptManager, an UpdateProgress, an UpdatePanel and a hidden iframe
' container.
Namespace ASP

    Partial Public Class ns_incidententry_aspx
        Inherits Quality_IncidentEntry

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
            Dim formControl As System.Web.UI.HtmlControls.HtmlForm = New System.Web.UI.HtmlControls.HtmlForm()
            ' The form1 field is set before any children are added, so it refers to this same form
            ' while the tree is built.
            form1 = formControl
            formControl.ID = "form1"
            Dim scriptManagerControl As System.Web.UI.ScriptManager
            Dim progressControl As System.Web.UI.UpdateProgress
            Dim panelControl As System.Web.UI.UpdatePanel
            Dim parser As System.Web.UI.IParserAccessor = formControl
            ' Literal controls carry the line breaks and indentation between elements, so the
            ' rendered markup keeps its layout.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            ' The ScriptManager is added before the update controls, which depend on the page's
            ' ScriptManager.
            scriptManagerControl = __BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManagerControl)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            progressControl = __BuildControlupdateProgress1()
            parser.AddParsedSubObject(progressControl)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            panelControl = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panelControl)
            ' The div and its iframe both start hidden with display none and sit at a high
            ' z-index.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <div id=""CallingPage"" style=""display: none; z-index: 20000;"">" & vbCrLf & "        <iframe id=""CallingPageDiv"" style=""width: 700px; height: 600px; border: 0px; display: none;" & vbCrLf & "            z-index: 200000;""></iframe>" & vbCrLf & "    </div>" & vbCrLf & "    "))
            Return formControl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As ns_incidententry_aspx)
            ' Culture is set before any control is built, so construction already runs under it.
            InitializeCulture()
            Dim headControl As System.Web.UI.HtmlControls.HtmlHead
            Dim formControl As System.Web.UI.HtmlControls.HtmlForm
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html>" & vbCrLf))
            headControl = __BuildControl__control2()
            parser.AddParsedSubObject(headControl)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            formControl = __BuildControlform1()
            parser.AddParsedSubObject(formControl)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            ' Request.ValidateInput makes the Form, QueryString and Cookies collections validated
            ' when they are read later.
            Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -493137722
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' The request passes unchanged to the base page's pipeline.
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
