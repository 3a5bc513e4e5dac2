''' <summary>
''' Web page with an empty Load handler, so loading it runs no code here.
''' </summary>
Public Class WebForm2
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
