''' <summary>
''' Byte codes chosen by callers to select output language for DateString and Parasha.
''' </summary>
Public Class cLanguage
    Public Const English As Byte = 0
    Public Const Hebrew As Byte = 1
    Public Const Arabic As Byte = 2
    Public Const French As Byte = 3
    Public Const Spanish As Byte = 4
    Public Const Yiddish As Byte = 5
    Public Const Persian As Byte = 6
End Class
