' Holds constants and mutable globals shared across the program: day-category codes with Hebrew
' labels, view and calendar-type names, period codes and sunrise/sunset altitude settings.
Imports System.Windows.Forms
Imports System.Data.OleDb
Public Module modDllPublics
    Public SelDllClock As Byte
    Public NewIsraelSummerTime As Boolean = True

    ''' <summary>
    ''' Day-category codes run 0 to 8; codes 2, 5 and 8 are named as unions of two single
    ''' categories, such as 5 for Shabbath or Chag.
    ''' </summary>
    Public Const SpDay_Chol As Byte = 0
    Public Const SpDay_CholHamoed As Byte = 1
    Public Const SpDay_CholOrCholHamoed As Byte = 2
    Public Const SpDay_Shabbath As Byte = 3
    Public Const SpDay_Chag As Byte = 4
    Public Const SpDay_ShabbathOrChag As Byte = 5
    Public Const SpDay_EveryDay As Byte = 6
    Public Const SpDay_Tzom As Byte = 7
    Public Const SpDay_TzomOrChol As Byte = 8

    Public Const SpDayStr_Chol = "יום חול"
    Public Const SpDayStr_CholHamoed = "חול המועד"
    Public Const SpDayStr_Shabbath = "שבת"
    Public Const SpDayStr_Chag = "חג"
    Public Const SpDayStr_Tzom = "צום דרבנן"

    Public ShowMsgBox As Boolean = False
    Public Const Type_Hebrew = "Hebrew"
    Public Const Type_Civil = "Civil"
    Public Const View_Zmanim = "Zmanim"
    Public Const View_Calendar = "Calendar"
    Public Const View_Moladot = "Moladot"
    Public Const View_Moladot_Classic = "Moladot Classic"
    Public Const View_Tkufat_Shemuel = "Tkufat Shemuel"
    Public Const View_Tkufat_Rav_Ada = "Tkufat Rav Ada"
    Public Const View_Tkufat_Real = "Tkufat Real"
    Public Const View_Shabatot_4_Cities = "Shabatot_4_Cities"
    Public Const View_Year_Properties = "YearData"
    Public Const View_Shabatot_a_Chagim As String = "Shabatot_A_Chagim"
    Public Const View_AstronomyData = "AstronomyData"
    Public Const View_NewViews = "NewViews"
    Public Const View_BetterViewData = "BetterViewData"
    Public Const A_RightToLeft = "RightToLeft"
    Public Const A_LeftToRight = "LeftToRight"
    Public Const JdNoView As Double = -1.0E-18
    ''' <summary>
    ''' Period codes are public fields rather than constants, so callers can reassign them.
    ''' </summary>
    Public Period_Day As Byte = 0
    Public Period_Week As Byte = 1
    Public Period_Month As Byte = 2
    Public Period_Alarms As Byte = 4
    ''' <summary>
    ''' The ten characters are digits in order, so index n holds digit n.
    ''' </summary>
    Private P As String = "٠١٢٣٤٥٦٧٨٩"

    ''' <summary>
    ''' Twelve entries, each the standard -0.833 degree altitude allowing for refraction and solar
    ''' radius.
    ''' </summary>
    Public altitudeSunrise_Sunset() As Single = {-0.833, -0.833, -0.833, -0.833, -0.833, -0.833, -0.833, -0.833, -0.833, -0.833, -0.833, -0.833}

    Public Special_altitude_Sunrise_Sunset As Boolean = False
    ''' <summary>
    ''' A bound of 1000 gives 1001 elements, indexed 0 through 1000.
    ''' </summary>
    Public UTtimeArr(1000) As Double
End Module
