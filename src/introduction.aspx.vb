' On first load only, checks session status against this page's path and writes the shared CSS
' styling into litHead.
Partial Class admin_sitelocations_introduction
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        If Page.IsPostBack = False Then
            Passwordstate.Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)
            ' The leading newline starts the styling on its own line in the rendered output.
            litHead.Text = Environment.NewLine & Passwordstate.Common.ReturnCSSStyling()
        End If
        
    End Sub

End Class
