Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>
    ''' The user profiles in App_Data/UserProfile.xml: a user name and a password each.
    ''' </summary>
    Public Class UserProfileBLL
        Private ReadOnly FilePath As String = Hosting.HostingEnvironment.MapPath("~/App_Data/UserProfile.xml")

        Public Function ValidateUser(ByVal userName As String, ByVal password As String) As Core.UserProfileDto
            Dim result As New Core.UserProfileDto
            Dim profile As XElement = FindProfile(XDocument.Load(FilePath), userName, password)
            If profile IsNot Nothing Then result.UserName = profile.@UserName
            Return result
        End Function

        Public Sub ChangePassword(ByVal userName As String, ByVal oldPassword As String, ByVal newPassword As String)
            Dim document As XDocument = XDocument.Load(FilePath)
            Dim profile As XElement = FindProfile(document, userName, oldPassword)
            If profile Is Nothing Then Exit Sub
            profile.@Password = newPassword
            document.Save(FilePath)
        End Sub

        ''' <summary>
        ''' The user's profile, or Nothing when no profile has that user name; throws when the
        ''' password is not the user's.
        ''' </summary>
        Private Function FindProfile(ByVal document As XDocument, ByVal userName As String, ByVal password As String) As XElement
            Dim profile As XElement = document.Root.Elements("UserProfile").FirstOrDefault(Function(p) p.@UserName = userName)
            If profile IsNot Nothing AndAlso profile.@Password <> password Then
                Throw New ApplicationException("Invalid Password")
            End If
            Return profile
        End Function
    End Class
End Namespace
