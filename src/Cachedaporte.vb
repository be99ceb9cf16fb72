Partial Public Class Cachedaporte

End Class
