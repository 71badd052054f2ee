''' <summary>
''' Holds shared licence-stage state with its three stage constants, password and demo flags, and
''' two view-option codes.
''' </summary>
Module modFriendVariables
    ''' <summary>
    ''' An unset Byte is 0, so this starts equal to Dll_Licence_Stage_Free.
    ''' </summary>
    Friend Dll_Licence_Stage As Byte
    Private P As String = "٠١٢٣٤٥٦٧٨٩"
    Public Const Dll_Licence_Stage_Free As Byte = 0
    Public Const DLL_Licence_Stage_Normal As Byte = 1
    Public Const DLL_Licence_Stage_Advance As Byte = 2
    Public Password_Is_True As Boolean = False
    Public Demo As Boolean = False

    Public Const ViewOpt_Herbst_Month As Short = 2000
    Public Const ViewOpt_Herbst_Day As Short = 2001
End Module
