Namespace Passwordstate

    ''' <summary>
    ''' What the site's pages share: the session check that sends a browser to sign in, and the
    ''' site's styling for the head. Both read their settings from web.config.
    ''' </summary>
    Public Module Common

        ''' <summary>
        ''' Sends a browser whose session is not signed in to the SignInUrl address, with the path
        ''' to come back to in ReturnUrl. A signed-in session goes on.
        ''' </summary>
        Public Sub QuerySessionStatus(ByVal path As String)
            Dim context As HttpContext = HttpContext.Current
            If context.Session("SignedIn") Is Nothing Then
                context.Response.Redirect(ConfigurationManager.AppSettings("SignInUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(path), True)
            End If
        End Sub

        ''' <summary>The site's styling for the head: the CSSStyling setting in a style element.</summary>
        Public Function ReturnCSSStyling() As String
            Return "<style type=""text/css"">" & ConfigurationManager.AppSettings("CSSStyling") & "</style>"
        End Function

    End Module

End Namespace
