' Stand-ins for two hosts that are not part of this project: the sign-in service, whose
' signed-in session Common.QuerySessionStatus checks, and the licence server that takes trial
' requests, which always refuses.

''' <summary>
''' At the sign-in address: signs the session in at once, puts the FIPSMode setting (False by
''' default) into the session as the sign-in service would, and sends the browser back to ReturnUrl.
''' </summary>
Public Class SignInStandIn
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        context.Session("SignedIn") = True
        context.Session("FIPSMode") = If(ConfigurationManager.AppSettings("FIPSMode"), "False")
        context.Response.Redirect(context.Request.QueryString("ReturnUrl"), False)
    End Sub
End Class

''' <summary>At the trial request address: refuses every request.</summary>
Public Class TrialRequestStandIn
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        context.Response.StatusCode = 403
        context.Response.ContentType = "text/plain"
        context.Response.Write("Trial request refused: this licence server stand-in grants no trials.")
    End Sub
End Class
