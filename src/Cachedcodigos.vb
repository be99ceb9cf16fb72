Partial Public Class Cachedcodigos

End Class
