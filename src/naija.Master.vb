Partial Public Class naija
    Inherits System.Web.UI.MasterPage

End Class
