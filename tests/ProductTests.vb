Imports Xunit

<Collection("Site")>
Public Class ProductTests
    Private ReadOnly Site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.Site = site
    End Sub

    <Fact>
    Public Sub TwoProductsAreInsertedThroughTheForm()
        ' Each entry is name|description|price, the same text the concatenating query at the end
        ' returns. So 45.5 and 120 must come back exactly as written, with no added decimals.
        Dim products As String() = {"Aso-oke|Handwoven cloth|45.5", "Coral beads|Edo necklace|120"}
        Dim visitor As New Browser(Site.BaseUrl)
        For Each product As String In products
            Dim values As String() = product.Split("|"c)
            Dim page As String = visitor.Post("WebForm2.aspx", "ProductName", values(0), "Description", values(1), "Price", values(2), "InsertButton", "Insert")
            ' After each insert the FormView's ProductName input is rendered again, under its full
            ' naming-container name.
            Assert.Contains("name=""ctl00$ContentPlaceHolder1$FormView1$ProductName"" id=", page)
        Next
        ' ORDER BY ID puts the rows in insertion order, matching the array.
        Assert.Equal(products, Site.Sql("SELECT ProductName||'|'||Description||'|'||Price FROM Products ORDER BY ID"))
    End Sub
End Class
