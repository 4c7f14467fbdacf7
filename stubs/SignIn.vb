' Stand-in for the product's sign-in, which this project does not rebuild. SignIn.axd?UserCode=U1&ReturnUrl=...
' stores the user code in Session("UserCode"), where the page reads the signed-in user, and goes on to
' ReturnUrl. It checks no password and knows no users.
Public Class SignInHandler
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        context.Session("UserCode") = context.Request("UserCode")
        context.Response.Redirect(context.Request("ReturnUrl"))
    End Sub
End Class
