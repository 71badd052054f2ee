''' <summary>
''' Holds fixed key strings as public constants. Each CN_ constant holds its own name without the
''' CN_ prefix, and the two Mode_ constants hold only the word after the prefix. The last four
''' constants, from Seconds_addition_to_Sunrise to Candle_Light_Time, hold exactly their own names.
''' Because they are Const, each value is compiled into every place that reads it, so changing a
''' value needs those callers rebuilt as well.
''' </summary>
Public Class N
    Private P As String = "٠١٢٣٤٥٦٧٨٩"
    Public Const CN_ZmanName As String = "ZmanName"
    Public Const CN_FixedMinutesAddition As String = "FixedMinutesAddition"
    Public Const CN_RelativeHoursAddition As String = "RelativeHoursAddition"
    Public Const CN_RelHoursForDay As String = "RelHoursForDay"
    Public Const CN_ViewOption As String = "ViewOption"
    Public Const CN_ZmanDisplay As String = "ZmanDisplay"
    Public Const CN_PlaceHeightCal As String = "PlaceHeightCal"
    Public Const CN_SpecialLoaction As String = "SpecialLoaction"
    Public Const CN_sHebName As String = "sHebName"
    Public Const CN_sRegion As String = "sRegion"
    Public Const Mode_Sunset As String = "Sunset"
    Public Const Mode_Sunrise As String = "Sunrise"


    Public Const CN_BaseTime_Properties As String = "BaseTime_Properties"
    Public Const CN_StartTime_Properties As String = "StartTime_Properties"
    Public Const CN_EndTime_Properties As String = "EndTime_Properties"
    Public Const CN_Today_Is As String = "Today_Is"
    Public Const CN_Tommorow_Is As String = "Tommorow_Is"
    Public Const CN_Details As String = "Details"
    Public Const CN_From_1_to_7 As String = "From_1_to_7"
    Public Const CN_Special_Day As String = "Special_Day"


    Public Const Seconds_addition_to_Sunrise As String = "Seconds_addition_to_Sunrise"
    Public Const Seconds_addition_to_Sunset As String = "Seconds_addition_to_Sunset"
    Public Const Consider_Height_On_Sunset As String = "Consider_Height_On_Sunset"

    Public Const Candle_Light_Time As String = "Candle_Light_Time"

End Class
