' STAND-IN for the CKEditor.NET control, which NuGet does not serve. Only the members the page uses.
' It renders a textarea holding Text and, where BasePath's ckeditor.js is present (npm's ckeditor4),
' makes it a CKEditor 4 editor. The value posts HTML-encoded (&, <, >) in a hidden field, since the
' page validates requests and markup in a posted field is refused; LoadPostData decodes it.
Imports System.Collections.Specialized
Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace CKEditor.NET

    Public Class CKEditorControl
        Inherits WebControl
        Implements IPostBackDataHandler

        ''' <summary>The editor's HTML.</summary>
        Public Property Text As String
            Get
                Return If(CStr(ViewState("Text")), "")
            End Get
            Set(value As String)
                ViewState("Text") = value
            End Set
        End Property

        ''' <summary>The folder of ckeditor.js, such as "~/ckeditor".</summary>
        Public Property BasePath As String = "~/ckeditor"

        Private Shared Function Encode(ByVal value As String) As String
            Return value.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
        End Function

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            Dim script As String = BasePath.TrimEnd("/"c) & "/ckeditor.js"
            Dim withEditor As Boolean = File.Exists(Page.Server.MapPath(script))
            If withEditor Then ScriptManager.RegisterClientScriptInclude(Me, GetType(CKEditorControl), "ckeditor", ResolveUrl(script))
            ScriptManager.RegisterStartupScript(Me, GetType(CKEditorControl), ClientID,
                "(function(){var id='" & ClientID & "',t=document.getElementById(id),h=document.getElementById(id+'_value');" &
                "function put(s){h.value=s.replace(/&/g,'&amp;').replace(/</g,'&lt;').replace(/>/g,'&gt;');}" &
                "t.oninput=function(){put(t.value);};" &
                If(withEditor, "if(window.CKEDITOR){if(CKEDITOR.instances[id])CKEDITOR.instances[id].destroy(true);" &
                               "var ed=CKEDITOR.replace(id,{versionCheck:false});ed.on('change',function(){put(ed.getData());});}", "") & "})();", True)
        End Sub

        Protected Overrides Sub Render(writer As HtmlTextWriter)
            writer.AddAttribute(HtmlTextWriterAttribute.Type, "hidden")
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            writer.AddAttribute(HtmlTextWriterAttribute.Id, ClientID & "_value")
            writer.AddAttribute(HtmlTextWriterAttribute.Value, Encode(Text))
            writer.RenderBeginTag(HtmlTextWriterTag.Input)
            writer.RenderEndTag()
            writer.AddAttribute(HtmlTextWriterAttribute.Id, ClientID)
            If Not Height.IsEmpty Then writer.AddStyleAttribute(HtmlTextWriterStyle.Height, Height.ToString())
            If Not Width.IsEmpty Then writer.AddStyleAttribute(HtmlTextWriterStyle.Width, Width.ToString())
            If Not Enabled Then writer.AddAttribute(HtmlTextWriterAttribute.Disabled, "disabled")
            writer.RenderBeginTag(HtmlTextWriterTag.Textarea)
            writer.WriteEncodedText(Text)
            writer.RenderEndTag()
        End Sub

        Public Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Dim posted As String = postCollection(postDataKey)
            If posted Is Nothing Then Return False
            Text = HttpUtility.HtmlDecode(posted)
            Return False
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
        End Sub

    End Class

End Namespace
