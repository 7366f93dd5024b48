' A stand-in for the hospital's sign-in, which this project does not hold: /SignIn.ashx?UserCode=...&ReturnUrl=...
' signs that user in (Session("UserCode"), which the pages read) and redirects to ReturnUrl. It checks nothing.
Public Class SignIn
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        context.Session("UserCode") = context.Request("UserCode")
        context.Response.Redirect(context.Request("ReturnUrl"))
    End Sub

End Class
