''' <summary>
''' The site as the README starts it (./start), on port 8090; it puts App_Data/UserProfile.xml
''' back as it found it.
''' </summary>
Public Class Site
    Implements IDisposable

    Public Const Address As String = "http://127.0.0.1:8090"
    ''' <summary>
    ''' This is four directories above the test's base directory, where the start script and
    ''' App_Data are expected.
    ''' </summary>
    Private Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
    Public Shared ReadOnly ProfilesPath As String = Path.Combine(Root, "App_Data", "UserProfile.xml")
    ''' <summary>
    ''' The file is read when the fixture is built, before the site starts, so Dispose can write
    ''' back the exact original bytes.
    ''' </summary>
    Private ReadOnly Profiles As Byte() = File.ReadAllBytes(ProfilesPath)
    Private ReadOnly Host As Process

    Public Sub New()
        ' UseShellExecute must be False for EnvironmentVariables to apply; PORT tells the script
        ' to listen on 8090.
        Dim start As New ProcessStartInfo("bash", "start") With {.WorkingDirectory = Root, .UseShellExecute = False}
        start.EnvironmentVariables("PORT") = "8090"
        Host = Process.Start(start)
        ' Polls the sign-in page once a second, up to 300 times; the filter lets the WebException
        ' escape on the last attempt or once the host has exited, so a failed start fails the
        ' tests instead of hanging.
        For attempt As Integer = 1 To 300
            Try
                Call New Browser().Open("/stubs/SignIn.aspx")
                Exit For
            Catch ex As WebException When attempt < 300 AndAlso Not Host.HasExited
                Threading.Thread.Sleep(1000)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stops the host and waits for it, so it can't save profiles after they are restored.
        Process.Start("kill", Host.Id.ToString()).WaitForExit()
        Host.WaitForExit()
        File.WriteAllBytes(ProfilesPath, Profiles)
    End Sub
End Class

''' <summary>A browser's session on the site: its cookies and the last page it was shown.</summary>
Public Class Browser
    ''' <summary>
    ''' One container is shared by every Open, so the session cookie set at sign-in goes along on
    ''' later requests.
    ''' </summary>
    Private ReadOnly Cookies As New CookieContainer
    Public Page As String
    Public PageUrl As Uri

    Public Sub Open(ByVal url As String, Optional ByVal form As String = Nothing)
        ' Absolute URLs such as PageUrl.ToString() pass through unchanged; paths get Site.Address
        ' in front.
        Dim request As HttpWebRequest = WebRequest.Create(If(url.StartsWith("http"), url, Site.Address & url))
        request.CookieContainer = Cookies
        If form IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Using writer As New StreamWriter(request.GetRequestStream())
                writer.Write(form)
            End Using
        End If
        ' GetResponse follows redirects, so ResponseUri is the final page's address.
        Using response As WebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream())
            PageUrl = response.ResponseUri
            Page = reader.ReadToEnd()
        End Using
    End Sub

    Public Sub SignIn(ByVal userName As String)
        Open("/CareDesk/ChangePassword.aspx")
        Open(PageUrl.ToString(), "UserName=" & userName)
    End Sub

    ''' <summary>Fills the form on the page and clicks Save; returns the message scripts that came back.</summary>
    Public Function Save(ByVal oldPassword As String, ByVal newPassword As String, ByVal confirm As String) As String
        Dim form As String = "__EVENTTARGET=btnSettingSave&txtOldPass=" & oldPassword & "&txtNewPass=" & newPassword & "&txtNewPassConfirm=" & confirm
        ' Copies __VIEWSTATE and __EVENTVALIDATION from the last page shown, escaped, so the site
        ' accepts the post as a postback of that page.
        For Each hidden As Match In Regex.Matches(Page, "name=""(__VIEWSTATE|__EVENTVALIDATION)"" id=""\w+"" value=""([^""]*)""")
            form &= "&" & hidden.Groups(1).Value & "=" & Uri.EscapeDataString(hidden.Groups(2).Value)
        Next
        Open("/CareDesk/ChangePassword.aspx", form)
        ' Picks out each Show...('...'); call, for example ShowError('Error','Old Password is not
        ' valid.');, and joins them with spaces. The result is empty when the page has none.
        Return String.Join(" ", Regex.Matches(Page, "Show\w+\('[^)]*\);").Cast(Of Match)().Select(Function(m) m.Value))
    End Function
End Class
