Public Class ucEvents

End Class
