' Stand-in for Telerik UI for ASP.NET AJAX, which no registry serves: only the five controls that
' passwordreset.aspx uses, with the members its markup sets, built on Mono's System.Web.Extensions.

Namespace Telerik.Web.UI

    ''' <summary>Renders the markup and code blocks it holds.</summary>
    Public Class RadCodeBlock
        Inherits Control
    End Class

    ''' <summary>Takes its tag; the page's stylesheets are linked in its head.</summary>
    Public Class RadStyleSheetManager
        Inherits Control
    End Class

    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

    ''' <summary>Takes its attributes; the RadScriptManager does the asynchronous postbacks.</summary>
    Public Class RadAjaxManager
        Inherits Control

        Public Property AsyncPostBackTimeout As Integer
    End Class

    ''' <summary>An UpdatePanel that takes the content written directly inside its tag.</summary>
    <ParseChildren(False)>
    Public Class RadAjaxPanel
        Inherits UpdatePanel

        Public Property Width As Unit
        Public Property Height As Unit
        Public Property CssClass As String

        Protected Overrides Sub AddParsedSubObject(ByVal obj As Object)
            ContentTemplateContainer.Controls.Add(CType(obj, Control))
        End Sub

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            If Not Width.IsEmpty Then writer.AddStyleAttribute(HtmlTextWriterStyle.Width, Width.ToString())
            If Not Height.IsEmpty Then writer.AddStyleAttribute(HtmlTextWriterStyle.Height, Height.ToString())
            If Not String.IsNullOrEmpty(CssClass) Then writer.AddAttribute(HtmlTextWriterAttribute.Class, CssClass)
            MyBase.Render(writer)
        End Sub
    End Class

End Namespace
