Namespace Cylaza.Sysatro.CAS.Core
    Public Class UserProfileDto
        ' Empty unless ValidateUser found the user with that password.
        Public Property UserName As String = ""
    End Class
End Namespace
