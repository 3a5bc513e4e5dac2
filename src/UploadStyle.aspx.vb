Imports System.Data.OleDb
Imports System.Configuration
Imports System.IO

Partial Public Class UploadStyle
    Inherits System.Web.UI.Page

    ' Files served from UsersStyles/ must be pictures; any other extension could be run as a page.
    Friend Shared ReadOnly PictureExtensions As String() = {".jpg", ".jpeg", ".png", ".gif", ".bmp"}

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Visitors who are not logged in get a login hint instead of the form, because the insert
        ' below records User.Identity.Name as the row's owner.
        If Me.Page.User.Identity.IsAuthenticated = False Then
            Response.Write("To upload any style, you need to be authenticated. Please use the " _
                           & "<a href='Login.aspx'>Login</a> page to authenticate yourself.")
            ' Response.End stops the request here, so nothing below runs for an unauthenticated
            ' visitor.
            Response.End()
        End If
        ' This is set on every load, postbacks included, so the TodayDate value inserted later is
        ' this request's server time as text.
        TodayDate.Text = DateTime.Now.ToString()


        Dim fileName1 As String

        If ImageUpload.HasFile Then
            ' GetFileName drops any client folder, and the 32-digit GUID prefix keeps names
            ' unique; for example, C:\pics\cat.png becomes the GUID, an underscore and cat.png.
            fileName1 = Guid.NewGuid().ToString("N") & "_" & System.IO.Path.GetFileName(ImageUpload.FileName)


            Dim strpath As String = Request.MapPath(".")
            Dim path As String = System.IO.Path.GetFullPath(strpath & "/UsersStyles/")
            Dim fullPath As String = System.IO.Path.GetFullPath(path + fileName1)
            ' GetFullPath resolves dot segments, so a name that would climb out of UsersStyles no
            ' longer starts with the folder path and is refused.
            If Not fullPath.StartsWith(path, StringComparison.OrdinalIgnoreCase) Then
                Throw New System.Web.HttpException(400, "Invalid file name.")
            End If
            ' Only the last extension counts and case is ignored: cat.PNG passes, while
            ' cat.png.aspx ends in .aspx and is rejected before anything is saved.
            If Array.IndexOf(PictureExtensions, System.IO.Path.GetExtension(fileName1).ToLowerInvariant()) < 0 Then
                Throw New System.Web.HttpException(400, "Only picture files can be uploaded.")
            End If
            ImageUpload.SaveAs(fullPath)
            'This code is adding filename1 to database

            Dim sqlCommand1 As String
            Dim myConnection1 As New System.Data.OleDb.OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("mobilestandardsdb").ConnectionString)

            ' OleDb binds parameters by position, not by name, so the AddWithValue calls below
            ' must keep the column order of this VALUES list.
            sqlCommand1 = "INSERT INTO UsersUpload (Category, Style, Gender,Ethnic,Description,TodayDate,PicTitle,ProfileImage,UserName ) VALUES (@Category, @Style, @Gender,@Ethnic,@Description,@TodayDate,@PicTitle,@ProfileImage,@UserName)"
            Dim myCommand1 As OleDbCommand = New OleDbCommand(sqlCommand1, myConnection1)


            myCommand1.Parameters.AddWithValue("@Category", CategoryDrop.SelectedValue)
            myCommand1.Parameters.AddWithValue("@Style", StyleDrop.SelectedValue)
            myCommand1.Parameters.AddWithValue("@Gender", GenderDrop.SelectedValue)
            myCommand1.Parameters.AddWithValue("@Ethnic", EthnicDrop.SelectedValue)
            myCommand1.Parameters.AddWithValue("@Description", Discription.Text)
            myCommand1.Parameters.AddWithValue("@TodayDate", TodayDate.Text)
            myCommand1.Parameters.AddWithValue("@PicTitle", PictTitle.Text)
            ' The path is relative to the page folder and matches where the file was saved.
            myCommand1.Parameters.AddWithValue("@ProfileImage", "UsersStyles/" & fileName1)
            myCommand1.Parameters.AddWithValue("@UserName", User.Identity.Name)


            myConnection1.Open()
            Try
                myCommand1.ExecuteNonQuery()
            Finally
                ' Closing in Finally releases the connection even when the insert throws.
                myConnection1.Close()
            End Try
            Response.Redirect("StyleDetails.aspx")

        End If

    End Sub

End Class
