Public Class ucTables

End Class
