Partial Public Class WebForm9
End Class
