Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' All test classes in the "Site" collection share one SiteFixture, so they run one at a time
''' against the same server and database. That is why each test signs up its own user name and never
''' cleans up after itself.
''' </summary>
<Collection("Site")>
Public Class AccountTests
    Private ReadOnly Site As SiteFixture

    ''' <summary>
    ''' xUnit passes in the single SiteFixture made for the "Site" collection.
    ''' </summary>
    Public Sub New(ByVal site As SiteFixture)
        Me.Site = site
    End Sub

    ''' <summary>Creates an account through WebForm8; the returned visitor is signed in as it.</summary>
    Friend Shared Function CreateAccount(ByVal site As SiteFixture, ByVal name As String, Optional ByVal confirm As String = "secret1") As Browser
        ' The password is always "secret1", and only ConfirmPassword can differ. Passing any other
        ' confirm value makes WebForm8 refuse the account, which
        ' WrongPasswordAndMismatchedConfirmationAreRefused relies on.
        Dim visitor As New Browser(site.BaseUrl)
        visitor.Post("WebForm8.aspx", "UserName", name, "Password", "secret1", "ConfirmPassword", confirm,
                     "Email", name & "@example.com", "StepNextButtonButton", "Create User")
        Return visitor
    End Function

    ''' <summary>Signs in through Login.aspx with a new visitor; True when it lands past the login page.</summary>
    Friend Shared Function SignIn(ByVal site As SiteFixture, ByVal name As String, ByVal password As String) As Boolean
        Dim visitor As New Browser(site.BaseUrl)
        visitor.Post("Login.aspx", "UserName", name, "Password", password, "LoginButton", "Log In")
        ' Success is judged by where the response ends up, since HttpClient follows the redirect
        ' and LastUrl holds the final request's address. A refused sign-in stays on Login.aspx and
        ' gives False.
        Return visitor.LastUrl.EndsWith("/StyleDetails.aspx")
    End Function

    <Fact>
    Public Sub CreatedAccountSignsIn()
        CreateAccount(Site, "ada")
        Assert.True(SignIn(Site, "ada", "secret1"))
    End Sub

    <Fact>
    Public Sub ChangedPasswordReplacesTheOldOne()
        ' The post goes through the visitor returned by CreateAccount, so the password change runs
        ' as the newly signed-in user.
        CreateAccount(Site, "bayo").Post("WebForm10.aspx", "CurrentPassword", "secret1", "NewPassword", "changed2",
                                         "ConfirmNewPassword", "changed2", "ChangePasswordPushButton", "Change Password")
        Assert.False(SignIn(Site, "bayo", "secret1"))
        Assert.True(SignIn(Site, "bayo", "changed2"))
    End Sub

    <Fact>
    Public Sub RecoveredPasswordIsMailedAndSignsIn()
        CreateAccount(Site, "chidi")
        ' This visitor is anonymous. Browser.Post picks the form's target by the last field ID,
        ' here SubmitButton.
        Call New Browser(Site.BaseUrl).Post("WebForm10.aspx", "UserName", "chidi", "SubmitButton", "Submit")
        ' The one-second pause gives the site time to append the message to mail.log in RunDir
        ' before the file is read.
        Threading.Thread.Sleep(1000)
        Dim mail As String = File.ReadAllText(Path.Combine(Site.RunDir, "mail.log"))
        ' Group 1 is the first run of non-space characters after the last "Password: " that
        ' follows the address. If there is no match, the whole log becomes the assertion message.
        Dim sent As Match = Regex.Match(mail, "chidi@example\.com[\s\S]*Password: (\S+)")
        Assert.True(sent.Success, mail)
        Assert.True(SignIn(Site, "chidi", sent.Groups(1).Value))
    End Sub

    <Fact>
    Public Sub WrongPasswordAndMismatchedConfirmationAreRefused()
        CreateAccount(Site, "dele")
        Assert.False(SignIn(Site, "dele", "wrong-password"))
        ' Password "secret1" against confirmation "other-one" must return the page with the
        ' mismatch text and must create no Users row.
        Assert.Contains("must match", CreateAccount(Site, "emeka", "other-one").LastPage)
        Assert.Empty(Site.Sql("SELECT Username FROM Users WHERE Username = 'emeka'"))
    End Sub
End Class
