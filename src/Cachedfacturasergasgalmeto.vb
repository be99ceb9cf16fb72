Partial Public Class Cachedfacturasergasgalmeto

End Class
