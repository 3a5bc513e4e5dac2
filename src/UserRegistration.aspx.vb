Imports System.Data.OleDb

Partial Public Class WebForm4
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Nothing happens unless a file was chosen; otherwise it saves the picture, adds a Profiles
    ''' row and shows the image.
    ''' </summary>
    Protected Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If PictureUpload.HasFile Then
            Dim fileName1 As String = Guid.NewGuid().ToString("N") & "_" & System.IO.Path.GetFileName(PictureUpload.FileName)
            ' The extension list is shared with UploadStyle, so both pages accept the same picture
            ' types, and a bad type throws before the file is written.
            If Array.IndexOf(UploadStyle.PictureExtensions, System.IO.Path.GetExtension(fileName1).ToLowerInvariant()) < 0 Then
                Throw New System.Web.HttpException(400, "Only picture files can be uploaded.")
            End If
            PictureUpload.SaveAs(System.IO.Path.Combine(Request.MapPath("."), "UsersStyles", fileName1))

            Dim myConnection1 As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("mobilestandardsdb").ConnectionString)
            ' OleDb matches parameters by position, so the AddWithValue order below must follow
            ' this column list.
            Dim myCommand1 As New OleDbCommand("INSERT INTO Profiles (FirstName, LastName, Gender, CompanyName, Location, ProfileImage, UserName) " _
                & "VALUES (@FirstName, @LastName, @Gender, @CompanyName, @Location, @ProfileImage, @UserName)", myConnection1)
            myCommand1.Parameters.AddWithValue("@FirstName", FirstN.Text)
            myCommand1.Parameters.AddWithValue("@LastName", LastN.Text)
            myCommand1.Parameters.AddWithValue("@Gender", Gender.SelectedValue)
            myCommand1.Parameters.AddWithValue("@CompanyName", CompName.Text)
            myCommand1.Parameters.AddWithValue("@Location", Location.Text)
            ' This is the same relative form UploadStyle stores, so both tables point into the one
            ' UsersStyles folder.
            myCommand1.Parameters.AddWithValue("@ProfileImage", "UsersStyles/" & fileName1)
            myCommand1.Parameters.AddWithValue("@UserName", User.Identity.Name)
            myConnection1.Open()
            Try
                myCommand1.ExecuteNonQuery()
            Finally
                myConnection1.Close()
            End Try

            ' Shows the picture just saved, using the same relative path stored in ProfileImage.
            Image1.ImageUrl = "UsersStyles/" & fileName1
            PlaceHolder1.Visible = True
        End If
    End Sub

End Class
