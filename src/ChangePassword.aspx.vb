' Lets a signed-in user change their password. Page_Load checks the session only on the first
' request. The save button runs ChangePassword, which checks the new password entries. It then
' verifies the old password against the session's UserName before updating it. Every outcome is
' shown through a client script block, and the click handler then clears all three fields whatever
' the result.
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web.SessionState
Imports System.Web.UI


Public Class EMR_ChangePassword
    Inherits System.Web.UI.Page
    Implements IRequiresSessionState

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents txtOldPass As Global.System.Web.UI.HtmlControls.HtmlInputPassword
    Protected WithEvents txtNewPass As Global.System.Web.UI.HtmlControls.HtmlInputPassword
    Protected WithEvents txtNewPassConfirm As Global.System.Web.UI.HtmlControls.HtmlInputPassword
    Protected WithEvents btnSettingSave As Global.System.Web.UI.HtmlControls.HtmlButton
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim clsfunc As New GenFunction
            clsfunc.CheckSession()
        End If
    End Sub

    ''' <summary>
    ''' Each validation failure leaves through Exit Function, so the function returns False, the
    ''' same as when an exception is caught.
    ''' </summary>
    Private Function ChangePassword() As Boolean
        Dim objUserDTO As New Cylaza.Sysatro.CAS.Core.UserProfileDto
        Dim objUserProfileBLL As New Cylaza.Sysatro.CAS.Domain.UserProfileBLL
        Try
            ' Values are trimmed first, so input made only of whitespace counts as empty, and the
            ' new password is stored trimmed.
            If txtNewPass.Value.Trim = "" Then
                RunScript("ShowError('Error','Please Give New Password.');")
                Exit Function
            End If
            If txtNewPassConfirm.Value.Trim = "" Then
                RunScript("ShowError('Error','Please Give Confirm Password .');")
                Exit Function
            End If
            If txtNewPassConfirm.Value.Trim <> txtNewPass.Value.Trim Then
                RunScript("ShowError('Error','New and Confirm Passwords are Not Matching.');")
                Exit Function
            End If
            objUserDTO = objUserProfileBLL.ValidateUser(Session("UserName"), txtOldPass.Value.Trim)
            ' Success is judged by the returned DTO carrying a non-empty user name; an empty one
            ' skips the update.
            If objUserDTO.UserName.Trim.Length > 0 Then
                objUserProfileBLL.ChangePassword(Session("UserName"), txtOldPass.Value.Trim, txtNewPass.Value.Trim)
                RunScript("ShowSuccess('Password Changed Successfully.');")
            Else
                RunScript("ShowError('Error','Password could not be changed.');")
            End If
            Return True
        Catch ex As Exception
            ' The old-password message depends on the exception text containing "Invalid
            ' Password"; any other failure gets the generic message.
            If ex.Message.Contains("Invalid Password") Then
                RunScript("ShowError('Error','Old Password is not valid.');")
            Else
                RunScript("ShowError('Error','Password could not be changed.');")
            End If
            Return False
        End Try
    End Function

    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btnSettingSave.ServerClick
        ' The Boolean result is ignored, because feedback has already been registered as script.
        ChangePassword()
        txtNewPass.Value = String.Empty
        txtNewPassConfirm.Value = String.Empty
        txtOldPass.Value = String.Empty
    End Sub
#Region "Protected Funtions"

    Private Sub RunScript(ByVal Script As String)
        ' The key joins the current second with a random number, so several scripts registered in
        ' one request get different keys. True wraps the script in script tags.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

#End Region

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property
End Class
