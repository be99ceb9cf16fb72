Partial Public Class Cachedalbarangalmeto

End Class
