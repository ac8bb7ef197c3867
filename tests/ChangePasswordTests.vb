''' <summary>
''' Drives the change-password page end to end through Browser against one running Site, which xUnit
''' builds once for this class and shares across its tests. Each test signs in through
''' /stubs/SignIn.aspx, posts the form with Save and compares the ShowSuccess or ShowError call that
''' comes back. The tests also read App_Data/UserProfile.xml directly to check whether a password
''' was stored or left alone.
''' </summary>
Public Class ChangePasswordTests
    Implements IClassFixture(Of Site)

    <Fact>
    Public Sub OpeningThePageSignsInFirstThenShowsTheForm()
        Dim browser As New Browser
        browser.Open("/CareDesk/ChangePassword.aspx")
        ' A fresh Browser has no session, so the request ends on the sign-in page; PageUrl holds
        ' the address reached after redirects.
        Assert.Equal("/stubs/SignIn.aspx", browser.PageUrl.AbsolutePath)

        ' Posting back to that same URL keeps its ReturnUrl, which sends the browser on to the
        ' change-password page.
        browser.Open(browser.PageUrl.ToString(), "UserName=nurse")
        Assert.Equal("/CareDesk/ChangePassword.aspx", browser.PageUrl.AbsolutePath)
        Assert.Contains("Change Password", browser.Page)
        For Each field As String In {"old password</td>", "txtOldPass", "new password</td>", "txtNewPass""", "Confirm your new password", "txtNewPassConfirm", ">Save</button>", ">Close</button>", "function ShowError(title, message)", "function ShowSuccess(message)"}
            Assert.Contains(field, browser.Page)
        Next
    End Sub

    <Fact>
    Public Sub ChangingThePasswordStoresTheNewOne()
        Dim browser As New Browser
        browser.SignIn("admin")
        Assert.Equal("ShowSuccess('Password Changed Successfully.');", browser.Save("admin123", "secret1", "secret1"))
        ' Saving with admin123 again fails because the first Save replaced it with secret1.
        Assert.Equal("ShowError('Error','Old Password is not valid.');", browser.Save("admin123", "other1", "other1"))
        Assert.Contains("UserName=""admin"" Password=""secret1""", File.ReadAllText(Site.ProfilesPath))
    End Sub

    <Fact>
    Public Sub EachMistakeGivesItsMessageAndKeepsThePassword()
        Dim browser As New Browser
        browser.SignIn("nurse")
        Dim profiles As String = File.ReadAllText(Site.ProfilesPath)
        Assert.Equal("ShowError('Error','Please Give New Password.');", browser.Save("nurse123", " ", "new1"))
        Assert.Equal("ShowError('Error','Please Give Confirm Password .');", browser.Save("nurse123", "new1", ""))
        Assert.Equal("ShowError('Error','New and Confirm Passwords are Not Matching.');", browser.Save("nurse123", "new1", "new2"))
        Assert.Equal("ShowError('Error','Old Password is not valid.');", browser.Save("wrong", "new1", "new1"))
        ' This Browser has the same page and hidden fields but no cookies, so the post arrives
        ' without the signed-in session.
        Dim expired As New Browser With {.Page = browser.Page}
        Assert.Equal("ShowError('Error','Password could not be changed.');", expired.Save("nurse123", "new1", "new1"))
        Assert.Equal(profiles, File.ReadAllText(Site.ProfilesPath))
        ' An empty profile file can't be parsed as XML, and the page reports that with the same
        ' message.
        File.WriteAllText(Site.ProfilesPath, "")
        Assert.Equal("ShowError('Error','Password could not be changed.');", browser.Save("nurse123", "new1", "new1"))
        File.WriteAllText(Site.ProfilesPath, profiles)
    End Sub
End Class
