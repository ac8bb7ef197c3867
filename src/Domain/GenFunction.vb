Namespace Cylaza.Sysatro.CAS.Domain
    Public Class GenFunction
        ''' <summary>
        ''' Sends a visitor with no signed-in user to the sign-in page of the site's settings,
        ''' with the page to come back to.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If CStr(context.Session("UserName")) = "" Then
                context.Response.Redirect(Security.FormsAuthentication.LoginUrl & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub
    End Class
End Namespace
