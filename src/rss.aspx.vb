' Serves an RSS 2.0 feed of the newest rows in UsersUpload. Page_Load builds a SyndicationFeed
' with a fixed title, description and self link, then turns each row's PicTitle and Description
' into an item through mkRssTxt. It writes the feed through Rss20FeedFormatter directly to the
' response stream.
Imports System
Imports System.ServiceModel.Syndication
Imports System.Collections.Generic
Imports System.Xml
Imports System.Data.OleDb
Imports System.Configuration
Public Class rss
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Response.ContentType = "application/rss+xml"

        Dim feed As New SyndicationFeed()
        feed.Title = SyndicationContent.CreatePlaintextContent("Nigerian Traditional Styles")
        feed.Description = SyndicationContent.CreatePlaintextContent("The 10 Most recent Styles added to NaijaTradStyles website")
        ' New Uri rejects a relative path, so absoluteURL prefixes scheme, host and port.
        feed.Links.Add(SyndicationLink.CreateSelfLink(New Uri(absoluteURL("StyleDetails.aspx"))))
        feed.Language = "en-us"

        Using oleDbConnect As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            oleDbConnect.Open()
            Dim sqlQuery As String
            ' The ten highest IDs come first; a shorter table gives fewer items, and an empty one
            ' gives an empty item list.
            sqlQuery = "SELECT TOP 10 * from UsersUpload ORDER BY [ID] DESC"
            Dim oleQueryCmd As New OleDbCommand(sqlQuery, oleDbConnect)
            Using reader As OleDbDataReader = oleQueryCmd.ExecuteReader()
                Dim items As New List(Of SyndicationItem)()
                While reader.Read()
                    Dim item As New SyndicationItem()
                    item.Title = mkRssTxt(reader.Item("PicTitle"))
                    item.Summary = mkRssTxt(reader.Item("Description"))
                    items.Add(item)
                End While
                feed.Items = items
            End Using
        End Using
        ' Close flushes the buffered XML into the response, so without it the feed can arrive cut
        ' short.
        Dim writer As XmlWriter = XmlWriter.Create(Response.OutputStream)
        Dim rssFormatter As New Rss20FeedFormatter(feed)
        rssFormatter.WriteTo(writer)
        writer.Close()
    End Sub

    Private Function mkRssTxt(ByVal somestring As String) As TextSyndicationContent
        Return SyndicationContent.CreatePlaintextContent(somestring)
    End Function

    Private Function absoluteURL(ByVal urlstr As String)
        ' ResolveUrl maps the name to a root-based path in the page's folder, so a page at
        ' /app/rss.aspx yields the authority followed by /app/StyleDetails.aspx.
        Return Request.Url.GetLeftPart(UriPartial.Authority) + ResolveUrl(urlstr)
    End Function
End Class
