' Stand-in for the Telerik.Web.UI controls that the introduction page uses, which no registry
' serves: only the members the page type and the designer file call.
Namespace Telerik.Web.UI

    ''' <summary>Renders its content, the page's inline script, as it is.</summary>
    Public Class RadCodeBlock
        Inherits Control
    End Class

    ''' <summary>The page registers no style sheets with it, so it renders nothing.</summary>
    Public Class RadStyleSheetManager
        Inherits Control
    End Class

    ''' <summary>Hands on to ASP.NET's own script manager.</summary>
    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

    ''' <summary>Keeps the attributes set on it; it renders nothing.</summary>
    Public Class RadAjaxManager
        Inherits WebControls.WebControl

        Protected Overrides Sub Render(writer As HtmlTextWriter)
        End Sub
    End Class

    ''' <summary>Renders its children in a div with its size and class.</summary>
    Public Class RadAjaxPanel
        Inherits WebControls.Panel
    End Class

End Namespace
