Imports Xunit

<Collection("Site")>
Public Class FrameTests
    Private ReadOnly Site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.Site = site
    End Sub

    <Fact>
    Public Sub Button1ShowsOnlyTheChosenCategory()
        ' Two rows in different categories, so a filter that works shows exactly one of them.
        Site.Sql("INSERT INTO UsersUpload (Category, PicTitle) VALUES ('Wedding', 'Bridal agbada'), ('Casual', 'Everyday buba')")
        Dim visitor As New Browser(Site.BaseUrl)
        ' Choosing "Wedding" and pressing Button1 should redirect to StyleDetails.aspx filtered to
        ' that category. The plain GET below shows that the filter only applies to that redirect.
        Dim chosen As String = visitor.Post("WebForm9.aspx", "DropDownList1", "Wedding", "Button1", "Show styles")
        Assert.EndsWith("/StyleDetails.aspx", visitor.LastUrl)
        Assert.Contains("Bridal agbada", chosen)
        Assert.DoesNotContain("Everyday buba", chosen)
        Dim all As String = visitor.Get("StyleDetails.aspx")
        Assert.Contains("Bridal agbada", all)
        Assert.Contains("Everyday buba", all)
    End Sub

    <Fact>
    Public Sub PlainPagesAnswerWithTheMastersLinks()
        Dim visitor As New Browser(Site.BaseUrl)
        For Each page As String In {"WebForm9.aspx", "WebForm11.aspx"}
            Dim html As String = visitor.Get(page)
            For Each target As String In {"StyleDetails", "UploadStyle", "Login", "WebForm8", "WebForm10", "UserRegistration", "WebForm2", "WebForm9", "WebForm11"}
                ' Targets appear as &quot;-quoted strings, the HTML-encoded form found inside
                ' postback script arguments.
                Assert.Contains("&quot;" & target & ".aspx&quot;", html)
            Next
            Assert.Contains("href=""rss.aspx""", html)
        Next
        ' WebForm3.aspx is only checked for rendering its form.
        Assert.Contains("id=""form1""", visitor.Get("WebForm3.aspx"))
    End Sub
End Class
