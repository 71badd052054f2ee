''' <summary>
''' Holds option strings as public constants, grouped by the kind of item they name. There are time
''' formats (12h or 24h, closest, next or previous minute, seconds, quarter-hour fractions), civil
''' and Hebrew date layouts, day counts, daily and weekly learning items, moon events, and a group
''' whose names begin with tak. Unlike the keys in N, most values here are spaced phrases rather
''' than the identifier text, so a constant's name can't stand in for its value. Being Const, every
''' value is copied into each caller when that caller is compiled.
''' </summary>
Public Class Vop

    Private P As String = "٠١٢٣٤٥٦٧٨٩"
    Public Const CurrentTime As String = "CurrentTime"
    Public Const BarMitzvaAfter As String = "Bar Mitzva After"
    Public Const BarMitzvaBefore As String = "Bar Mitzva Before"
    Public Const cCivil As String = "Civil"
    Public Const cHebrew As String = "Hebrew"
    Public Const cLimudim As String = "Limudim"
    Public Const cTime As String = "Time"
    Public Const cAstronomy As String = "Astronomy"
    Public Const cTokachinsky As String = "Tokachinsky"
    Public Const Molad As String = "Molad"
    Public Const Begin_Kiddush_3 As String = "Begin Kiddush 3"
    Public Const Begin_Kiddush_7 As String = "Begin Kiddush 7"
    Public Const End_Kiddush As String = "End Kiddush"
    Public Const LevanaZmanim As String = "Levana Zmanim"
    Public Const Daf_Yerushalmi As String = "Daf Yerushalmi"
    Public Const Daf_Yomi_Bably As String = "Daf Yomi Bably"
    Public Const Daily_Mishna_Yomit As String = "Mishna Yomit"
    ''' <summary>
    ''' Each doubled ampersand is two characters in the string. A Windows Forms label or menu item
    ''' with mnemonics on shows it as one '&amp;', while a plain comparison or a file write keeps
    ''' both.
    ''' </summary>
    Public Const Day_a_Month As String = "Day && Month"
    Public Const Day_a_Month_a_Year As String = "Day && Month && Year"
    Public Const Heb_Month_a_Year As String = "Heb Month && Year"
    Public Const Civil_Month_a_Year As String = "Civil Month && Year"
    Public Const Day_of_month As String = "Day of month"
    Public Const Day_of_week As String = "Day of week"
    Public Const Days_from_Hyear_start As String = "Days from Hyear start"
    Public Const Days_from_year_start As String = "Days from year start"
    Public Const Description As String = "Description"
    Public Const Description_Parasha As String = "Description && Parasha"
    Public Const NextParashaIfChag As String = "Next Parasha If Chag"
    Public Const h12h_Closest_minute As String = "12h Closest minute"
    Public Const h12h_Next_minute As String = "12h Next minute"
    Public Const h12h_Previous_mintue As String = "12h Previous mintue"
    Public Const h12h_with_seconds As String = "12h with seconds"
    ''' <summary>
    ''' The ¼ ½ ¾ characters are non-ASCII, so these two values come back intact only through
    ''' storage and encodings that keep Unicode.
    ''' </summary>
    Public Const h12h1_4_1_2_3_4 As String = "12h ¼ ½ ¾"
    Public Const h24h1_4_1_2_3_4 As String = "24h ¼ ½ ¾"
    Public Const h24h_Closest_minute As String = "24h Closest minute"
    Public Const h24h_Next_minute As String = "24h Next minute"
    Public Const h24h_Previous_mintue As String = "24h Previous mintue"
    Public Const h24h_with_seconds As String = "24h with seconds"
    Public Const h24h_15_30_45 As String = "24h 15 30 45"
    Public Const h12h_15_30_45 As String = "12h 15 30 45"
    Public Const FixedText As String = "Fixed Text"
    Public Const Kriat_Hatora As String = "Kriat Hatora"
    Public Const Month As String = "Month"
    Public Const Month_a_Day As String = "Month && Day"
    Public Const Month_a_Day_a_Year As String = "Month && Day && Year"
    Public Const Parasha As String = "Parasha"
    Public Const Personal As String = "Personal"
    Public Const RelativeHour As String = "Relative Hour"
    Public Const Sefirat_Haomer As String = "Sefirat Haomer"
    Public Const Tachanun As String = "Tachanun"
    Public Const Tachanun_Mincha As String = "Tachanun Mincha"
    Public Const Barech_Alenu As String = "Barech Alenu"
    Public Const Mashiv_Haruach As String = "Mashiv Haruach"
    Public Const Moon_Rising As String = "Moon Rising"
    Public Const Moon_Setting As String = "Moon Setting"
    Public Const Moon_Transit As String = "Moon Transit"
    Public Const Real_Tkufa As String = "Real Tkufa"
    Public Const ChagOrChol As String = "ChagOrChol"
    ''' <summary>
    ''' From here through tak_Sunset the values keep underscores and no spaces, so each equals its
    ''' identifier. Tak_Alot alone starts with a capital T, and a case-sensitive match must keep
    ''' that.
    ''' </summary>
    Public Const Tak_Alot As String = "Tak_Alot"
    Public Const tak_Mg As String = "tak_Mg"
    Public Const tak_Motzae As String = "tak_Motzae"
    Public Const tak_Sof_KS As String = "tak_Sof_KS"
    Public Const tak_Sof_KS_GR As String = "tak_Sof_KS_GR"
    Public Const tak_Sof_TF_GR As String = "tak_Sof_TF_GR"
    Public Const tak_Sunrise As String = "tak_Sunrise"
    Public Const tak_Sunset As String = "tak_Sunset"
    Public Const Weekly_Daf_Yomi As String = "Weekly Daf Yomi"
    Public Const Weekly_Mishna_Yomit As String = "Weekly Mishna Yomit"
    Public Const Weeks_numbers As String = "Weeks numbers"
    Public Const Year As String = "Year"
End Class
