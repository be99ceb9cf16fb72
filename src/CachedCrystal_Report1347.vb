Partial Public Class CachedCrystal_Report1347

End Class
