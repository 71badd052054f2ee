Public Class cSettings

End Class
