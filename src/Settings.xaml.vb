Partial Public Class Settings

End Class
