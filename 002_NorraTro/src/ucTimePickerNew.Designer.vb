<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTimePickerNew
    Inherits System.Windows.Forms.UserControl

End Class
