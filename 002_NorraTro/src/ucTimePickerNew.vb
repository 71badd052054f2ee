Public Class ucTimePickerNew

End Class
