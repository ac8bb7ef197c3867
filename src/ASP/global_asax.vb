Namespace ASP
    ''' <summary>
    ''' Adds no members, so the application keeps HttpApplication's default behaviour for every
    ''' event.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
