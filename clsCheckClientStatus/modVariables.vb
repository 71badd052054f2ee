Imports System.Net
''' <summary>
''' Shared declarations that any code in this assembly can read, with Public members also reachable
''' from outside it; no member here is initialized by a method.
''' </summary>
Public Module modVariables
    Friend Const sTab As String = "~~"
    Friend Const sNewLine As String = ">>"

    Friend Const SepTableName As String = "<<Table Name>>"

    ''' <summary>
    ''' One WebClient is created when the module is first accessed; WebClient rejects overlapping
    ''' operations on the same instance, so calls through it must not run concurrently.
    ''' </summary>
    Friend webClient As New WebClient


    Friend myWebAddress As String = "http://www.client-list.example/cl_lst.txt"
    Friend myLocalFilename As String = "cl_lst.ttt"
    ''' <summary>
    ''' False by default, so message boxes stay off unless code sets this.
    ''' </summary>
    Friend ShowMsgBox As Boolean = False

    ''' <summary>
    ''' myMainPath and myKey start as Nothing until assigned.
    ''' </summary>
    Friend myMainPath As String
    Friend myKey() As Int32
    ''' <summary>
    ''' These are Nothing until assigned.
    ''' </summary>
    Public dtClientList As DataTable
    Public dvClientList As DataView

    Friend inv1 As Boolean


#Region "DataTable Comun Variables"

#Region "ClientStatus as numerical"
    ''' <summary>
    ''' Despite the region title, statuses are strings; Status_Time_Limited's value lacks the
    ''' "Status_" prefix, so match on the constants rather than on a prefix.
    ''' </summary>
    Public Const Status_Off As String = "Status_Off"
    Public Const Status_On As String = "Status_On"
    Public Const Status_Time_Limited As String = "Time_Limited"
    Public Const Status_Warning As String = "Status_Warning"

    Public Const Status_Forever As String = "Status_Forever"
    Public Const Status_Unregistered As String = "Status_Unregistered"
    Public Const Status_No_File As String = "Status_No_File"


#End Region

#Region "Column_Names"
    Public Const cn_Contact_Name As String = "Contact_Name", cn_Phone_Num As String = "Phone_Num",
        cn_client_city As String = "client_city", cn_client_name As String = "client_name",
        cn_client_Serial_Code As String = "client_serial_code", cn_client_Email As String = "client_Email",
        cn_client_ID As String = "client_ID",
        cn_Installer_Name As String = "Installer_Name", cn_Comments As String = "Comments",
        cn_local_ID As String = "local_ID", cn_status As String = "status",
        cn_expiration_date As String = "expiration_date", cn_Service_Right As String = "Service_Right",
        cn_installation_date_ymd As String = "installation_date_ymd", cn_expiration_date_ymd As String = "expiration_date_ymd",
        cn_Service_Right_ymd As String = "Service_Right_ymd",
        cn_EnableDryContact As String = "EnableDryContact"
#End Region

#Region "sort and filter"
    ''' <summary>
    ''' Mutable, unlike the constants, so the sort column can change at runtime.
    ''' </summary>
    Public Sort_Column_Name As String = cn_local_ID
    Public Cities_Filter As String = ""
#End Region


#End Region

#Region "Const Time"

    ''' <summary>
    ''' Display labels in mixed styles: Three_Hours uses an underscore, and One_Day_2 holds "Two
    ''' Days".
    ''' </summary>
    Public Const One_Minute As String = "One Minute"
    Public Const One_Hour As String = "One Hour"
    Public Const Three_Hours As String = "Three_Hours"
    Public Const One_Day As String = "One Day"
    Public Const One_Day_2 As String = "Two Days"
    Public Const One_Week As String = "One Week"
    Public Const One_Month As String = "One Month"
#End Region

End Module
