Imports System.IO
Imports Xunit

<Collection("Site")>
Public Class ProfileTests
    Private ReadOnly Site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.Site = site
    End Sub

    Friend Shared Function SaveProfile(ByVal visitor As Browser, ByVal first As String, ByVal company As String, ByVal picture As String) As String
        ' The button is given with its container prefix, so the name match settles on this Button1
        ' rather than another name ending in Button1. A picture of "@name" uploads the small GIF
        ' under that file name, and "" posts an empty field.
        Return visitor.Post("UserRegistration.aspx", "FirstN", first, "LastN", "Bello", "Gender", "Female", "CompName", company,
                            "Location", "Kano", "PictureUpload", picture, "ContentPlaceHolder1$Button1", "Save profile")
    End Function

    <Fact>
    Public Sub SignedInUserSavesAProfileWithAPicture()
        Dim page As String = SaveProfile(AccountTests.CreateAccount(Site, "hauwa"), "Hauwa", "Arewa Looms", "@me.gif")
        ' Indexing (0) throws when no profile row exists. The last column is the picture's path
        ' relative to the site folder.
        Dim row As String = Site.Sql("SELECT FirstName||'|'||LastName||'|'||Gender||'|'||CompanyName||'|'||Location||'|'||ProfileImage FROM Profiles WHERE UserName = 'hauwa'")(0)
        Assert.StartsWith("Hauwa|Bello|Female|Arewa Looms|Kano|UsersStyles/", row)
        Dim picture As String = row.Substring(row.LastIndexOf("|") + 1)
        Assert.True(File.Exists(Path.Combine(Site.Site, picture)))
        ' The same stored path must exist on disk and be the src shown on the returned page.
        Assert.Contains("src=""" & picture & """", page)
    End Sub

    <Fact>
    Public Sub ProfileWithoutAPictureOrWithAnotherFileIsNotSaved()
        Dim visitor As Browser = AccountTests.CreateAccount(Site, "ifeoma")
        ' Without a picture the post succeeds but stores nothing. The .txt upload gets an error
        ' status, which Browser turns into HttpRequestException.
        SaveProfile(visitor, "Ifeoma", "Aba Weavers", "")
        Assert.Throws(Of Net.Http.HttpRequestException)(Function() SaveProfile(visitor, "Ifeoma", "Aba Weavers", "@notes.txt"))
        Assert.Empty(Site.Sql("SELECT ID FROM Profiles WHERE UserName = 'ifeoma'"))
    End Sub
End Class
