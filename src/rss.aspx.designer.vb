Partial Public Class rss
End Class
