''' <summary>
''' A stand-in for the program's sign-in, which is not part of this project: it shows a form
''' with a user name, keeps that name in Session("UserName") as the program's sign-in does, and
''' sends the browser back to the page it came from (ReturnUrl).
''' </summary>
Public Class SignInStandIn
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        If context.Request.HttpMethod = "POST" Then
            context.Session("UserName") = context.Request.Form("UserName")
            context.Response.Redirect(Security.FormsAuthentication.GetRedirectUrl(context.Session("UserName"), False))
        End If
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" &
                               "<label>User name <input name=""UserName"" autofocus /></label> <button>Sign in</button></form></body></html>")
    End Sub
End Class
