Imports System.Diagnostics
Imports System.Text.RegularExpressions
Imports Xunit

<Collection("Site")>
Public Class RssTests
    Private ReadOnly Site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.Site = site
    End Sub

    <Fact>
    Public Sub FeedHoldsTheTenNewestUploadsNewestFirst()
        ' Emptying the table first lets the feed be checked with zero items: a channel but no
        ' item.
        Site.Sql("DELETE FROM UsersUpload")
        Dim empty As String = New Browser(Site.BaseUrl).Get("rss.aspx")
        Assert.Contains("<channel>", empty)
        Assert.DoesNotContain("<item>", empty)

        For i As Integer = 1 To 11
            ' The two ? placeholders take the values in order, giving titles "Title 1" to "Title
            ' 11".
            Site.Sql("INSERT INTO UsersUpload (PicTitle, Description) VALUES (?, ?)", "Title " & i, "About " & i)
        Next
        Dim feed As String = New Browser(Site.BaseUrl).Get("rss.aspx")
        ' An item counts only when its title is directly followed by a description of the form
        ' "About n".
        Dim titles As List(Of String) = (From m As Match In Regex.Matches(feed, "<item><title>([^<]*)</title><description>About \d+</description>")
                                         Select m.Groups(1).Value).ToList()
        ' Range(2, 10) yields 2..11, and reversed it gives "Title 11" down to "Title 2". The
        ' eleventh insert comes first and the first one is left out.
        Assert.Equal(Enumerable.Range(2, 10).Reverse().Select(Function(i) "Title " & i), titles)
    End Sub

    <Fact>
    Public Sub FeedClosesItsDatabaseConnection()
        For i As Integer = 1 To 3
            Dim before As Integer = OpenDatabaseFiles()
            Call New Browser(Site.BaseUrl).Get("rss.aspx")
            ' Each fetch must leave the server with no more handles on the database file than it
            ' had before, over three rounds.
            Assert.InRange(OpenDatabaseFiles(), 0, before)
        Next
    End Sub

    ''' <summary>How many handles the site's Mono server holds on its database file.</summary>
    Private Function OpenDatabaseFiles() As Integer
        ' pgrep -o takes the oldest process whose command line holds this site's applications=/
        ' mapping. Its fd links naming naija.db are then counted, and CInt parses grep's count.
        Dim count As New ProcessStartInfo("bash", $"-c ""ls -l /proc/$(pgrep -of 'applications=/:{Site.Site}')/fd | grep -c naija.db""") With
            {.UseShellExecute = False, .RedirectStandardOutput = True}
        Return CInt(Process.Start(count).StandardOutput.ReadToEnd())
    End Function
End Class
