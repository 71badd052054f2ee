''' <summary>
''' Holds program-wide state that the other modules share: the current program kind, the settings
''' object, the interface colours, a separator string and a premium counter constant.
''' </summary>
Public Module ModPro
    ''' <summary>
    ''' DownloadNewFiles matches this value against the literal kind strings to choose the update
    ''' folder and the main executable name.
    ''' </summary>
    Public Prog_Kind As String = "Alarm_IL"
    Public Const Prog_Kind_Alarm_IL As String = "Alarm_IL"
    Public Const Prog_Kind_Alarm_Pub As String = "Alarm_Pub"
    Public Const Prog_Kind_Alarm_DOE As String = "Alarm_Doe"
    Public Const Prog_Kind_Alarm_Puzzle As String = "Alarm_Puzzle"
    Public pSettings As New cSettings

    Public All_BackColor As Color = Color.FromArgb(216, 231, 242)
    Public Sel_Back_Color As Color = Color.FromArgb(255, 255, 255)
    Public sel_Fore_Color As Color = Color.FromArgb(71, 89, 106)

    Public Shabat_Chag_BackColor As Color = Color.FromArgb(148, 168, 186)
    Public Shabat_Chag_ForeColor As Color = Color.FromArgb(35, 44, 55)

    Friend Const SepStr As String = "!@!"
    Public Const Premium_User_Counter As Integer = -999
    Public MethodName As String

End Module
