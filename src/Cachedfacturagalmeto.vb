Partial Public Class Cachedfacturagalmeto

End Class
