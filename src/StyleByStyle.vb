''' <summary>
''' Page class with Friend access and no members of its own.
''' </summary>
Friend Class StyleByStyle
    Inherits System.Web.UI.Page

End Class
