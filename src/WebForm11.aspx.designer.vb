Partial Public Class WebForm11
End Class
