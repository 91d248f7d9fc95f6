' A stand-in for the hospital system's sign-in, which is not part of this code: /SignIn.ashx?UserCode=…&ReturnUrl=…
' puts the given user code into Session("UserCode") and sends the browser on to ReturnUrl. It checks nothing.
Public Class SignIn
    Implements System.Web.IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements System.Web.IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As System.Web.HttpContext) Implements System.Web.IHttpHandler.ProcessRequest
        context.Session("UserCode") = context.Request("UserCode")
        context.Response.Redirect(context.Request("ReturnUrl"))
    End Sub
End Class
