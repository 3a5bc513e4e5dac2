Imports System.IO
Imports Xunit

<Collection("Site")>
Public Class UploadTests
    Private ReadOnly Site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.Site = site
    End Sub

    ''' <summary>Uploads a picture through UploadStyle.aspx as the given visitor; returns the new row's ID.</summary>
    Friend Shared Function Upload(ByVal site As SiteFixture, ByVal visitor As Browser, ByVal title As String, Optional ByVal picture As String = "@style.gif") As String
        ' Every form field is filled. Only the title and the picture vary between callers.
        visitor.Post("UploadStyle.aspx", "CategoryDrop", "Wedding", "StyleDrop", "Gele", "GenderDrop", "Female", "EthnicDrop", "Igbo",
                     "PictTitle", title, "Discription", "Blue lace", "ImageUpload", picture, "Submit", "Upload")
        ' MAX(ID) is the new row only when the upload stored one. After a refused upload it is the
        ' previous highest ID.
        Return site.Sql("SELECT MAX(ID) FROM UsersUpload")(0)
    End Function

    <Fact>
    Public Sub SignedInUserUploadsAStyle()
        Dim visitor As Browser = AccountTests.CreateAccount(Site, "funke")
        ' A signed-in visitor sees their own name in a span on the upload page.
        Assert.Contains(">funke</span>", visitor.Get("UploadStyle.aspx"))
        Dim id As String = Upload(Site, visitor, "Igbo wedding gele")
        Assert.EndsWith("/StyleDetails.aspx", visitor.LastUrl)
        Assert.Contains("Igbo wedding gele", visitor.LastPage)
        Dim row As String = Site.Sql("SELECT Category||'|'||Style||'|'||Gender||'|'||Ethnic||'|'||Description||'|'||UserName||'|'||ProfileImage FROM UsersUpload WHERE ID = ?", id)(0)
        Assert.StartsWith("Wedding|Gele|Female|Igbo|Blue lace|funke|UsersStyles/", row)
        Dim picture As String = row.Substring(row.LastIndexOf("|") + 1)
        Assert.True(File.Exists(Path.Combine(Site.Site, picture)))
        ' Get throws on an error status, so this checks that the stored path is served.
        visitor.Get(picture)
        Assert.Contains("<title>Igbo wedding gele</title>", visitor.Get("rss.aspx"))
    End Sub

    <Fact>
    Public Sub AnonymousVisitorsPostsWithoutAFileAndOtherFilesSaveNothing()
        ' Anonymous visitors get a Login link and no form at all.
        Dim anonymous As String = New Browser(Site.BaseUrl).Get("UploadStyle.aspx")
        Assert.Contains("<a href='Login.aspx'>Login</a>", anonymous)
        Assert.DoesNotContain("<form", anonymous)

        Dim before As String = Site.Sql("SELECT COUNT(*) FROM UsersUpload")(0)
        Dim visitor As Browser = AccountTests.CreateAccount(Site, "gbenga")
        ' Only the title is posted, with no file. The page answers without error but must add no
        ' row.
        visitor.Post("UploadStyle.aspx", "PictTitle", "No picture", "Submit", "Upload")
        Assert.Throws(Of Net.Http.HttpRequestException)(Function() Upload(Site, visitor, "Notes", "@notes.txt"))
        Assert.Equal(before, Site.Sql("SELECT COUNT(*) FROM UsersUpload")(0))
        ' The refused .txt upload must leave no file ending in notes.txt in UsersStyles.
        Assert.Empty(Directory.GetFiles(Path.Combine(Site.Site, "UsersStyles"), "*notes.txt"))
    End Sub

    <Fact>
    Public Sub ViewSingleUserPicShowsTheUploadAndItsUploader()
        Dim visitor As Browser = AccountTests.CreateAccount(Site, "jide")
        ' A profile saved before the upload gives the detail page a company name to show.
        ProfileTests.SaveProfile(visitor, "Jide", "Oyo Threads", "@jide.gif")
        Dim id As String = Upload(Site, visitor, "Oyo gele")
        Dim page As String = visitor.Get("ViewSingleUserPic.aspx?ID=" & id)
        ' The page's image is the ProfileImage stored on that upload row. The cells below show the
        ' upload's style, ethnic group and uploader, plus the uploader's company from the profile.
        Assert.Contains("<img src='" & Site.Sql("SELECT ProfileImage FROM UsersUpload WHERE ID = ?", id)(0) & "'", page)
        Assert.Contains("<td>Gele</td>", page)
        Assert.Contains("<td>Igbo</td>", page)
        Assert.Contains("<td>jide</td>", page)
        Assert.Contains("<td>Oyo Threads</td>", page)
    End Sub
End Class
