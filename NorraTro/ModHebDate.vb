' Implements a Hebrew calendar on Julian Day numbers, along with the texts built on top of it.
' Siman_Year's digit table gives each year a day offset. That offset drives YearDaysCount,
' SetNumDaysMonth and the JdFirstDayOfYear table of year starts, and JdToHebDate and HebDateToJd
' convert in opposite directions through that table, filling it on first use. Chag, Chag_Shabat
' and HebDayName classify and label dates; Parasha and SpecialHaftaraOrMaftir read weekly readings
' from resource tables keyed by YearSimanString and HebWeeksNum; Keriah_Pereq_Pasuq turns those
' keys into aliyah rows. The remaining routines count the Omer and derive molad times and Kiddush
' Levana windows from a mean month. Siman_Year answers 0 while Password_Is_True is false, and the
' year-start table keeps whatever it computed on first use, so that flag must be set before the
' first date conversion.
Option Strict Off
Option Explicit On

Imports CSS

Public Module ModHebDate


    ''' <summary>
    ''' Keys naming the seven optional groups of day labels; each one matches a field of DayNamePro
    ''' that HebDayName consults before adding that group's text to the base label.
    ''' </summary>
    Public Const W_Zioni As String = "Zioni"
    Public Const W_EruvTavshilin As String = "EruvTavshilin"
    Public Const W_YmeRoshChodesh As String = "YmeRoshChodesh"
    Public Const W_ShabatMevarchin As String = "ShabatMevarchin"
    Public Const W_Hilulot As String = "Hilulot"
    Public Const W_Nesieem As String = "Nesieem"
    Public Const W_Shovavim As String = "Shovavim"

    Public Const Omer_NumOnly As String = "NumOnly"
    Public Const Omer_DaysAndWeeks As String = "DaysAndWords"
    Public Const Omer_DaysLaomer As String = "DaysAndWords"

    ''' <summary>
    ''' Results of Chag_Shabat_By_CivilDate. The part before &amp; describes the Hebrew day of the
    ''' given JD and the part after describes the following day; each side is either חול (which also
    ''' covers chol hamoed) or חג-שבת.
    ''' </summary>
    Public Const Ch_Chol_Chol As String = "חול&חול"
    Public Const Ch_Chol_Chag_Shabat As String = "חול&חג-שבת"
    Public Const Ch_Chag_Shabat_Chol As String = "חג-שבת&חול"
    Public Const Ch_Chag_Shabat_Chag_Shabat As String = "חג-שבת&חג-שבת"


    Public Const YorAdarA As Byte = 0
    Public Const YorAdarB As Byte = 1
    Public Const YorAdarAB As Byte = 2

    Public Const AddParashat As String = "Add Parashat"



    ''' <summary>
    ''' Julian Day of 1 Tishrei, indexed by Hebrew year from 1 to 7000; index 0 is never set.
    ''' SetJdFirstDayOfYear fills the table the first time a conversion finds element 1 still zero,
    ''' and it is reused from then on.
    ''' </summary>
    Private JdFirstDayOfYear(7000) As Integer
    Private PPP As String = "٠١٢٣٤٥٦٧٨٩"

    ''' <summary>
    ''' Returns the year-type offset for year Hy as -1, 0 or 1. YearDaysCount adds this offset to
    ''' 354 or 384, and SetNumDaysMonth uses it to set the lengths of Heshvan and Kislev.
    ''' </summary>
    Private Function Siman_Year(ByVal Hy As Short) As Short
        Dim Year As Short
        Static Sim As String
        ' Years at or below zero have no table entry, so they get offset 0, the same as an
        ' unshifted year.
        If Hy <= 0 Then
            If ShowMsgBox Then
            End If
            Return 0
        End If

        ' The table is built only on a call where Password_Is_True holds. Otherwise the static
        ' stays empty, this call answers 0, and the next call tries the build again.
        If Sim = Nothing Then

            If Password_Is_True = False Then
                Return 0
            End If

            Sim = "22012210210212012201202120122012210210212021201220122102012210212012201220120122102210212012021201220122102102120212012021201220122102102120212012201220120122102120122012021221020122102120120212012021221021022102120120212012201221021202120120122012201221021021201220120212012201221021021202120120212210201221021201220122012012210221021201201220122012210210212021201202120122012210210212021201220122012012210212012201202122102012210212012021201202122102102210212012021201220122102102210212"
            Sim += "01220122012210210212012201202120122012210210212021201202122102012210210212021201220122102210212012012201220122102102120212012021201220122102102120212012201220120122102120122012012201220122102120120212012021221021022102120120212012201221021022102120122012201201221021201220120212012201221021021202120120212210201221021021202120122012210221021201201220122012210210212021201202120122012210210212021201202120122012210212012201201220122012210212012012201202122102102210212012021201220122102102210212012201220120122102120122012021201220122102"
            Sim += "102120212012021221020122102102120212012201221020122102120122012201221021021202120120212012201221021021202120120212012201221021201220120122012201221021201201220120212210210221021201202120122012210210221021201220122012012210212012201201220122012210210212021201202122102012210210212021201220122102012210212012201220122102102120212012021201220122102102120212012021201220122102102120212012201220122102120120122012021221021022102120120212012201221021022102120120212012201221021201220120122012201221021021202120120212210201221021021202120122012"
            Sim += "21020122102120122012201201221021202120120212012201221021021202120120212012201221021021202120122012201201221021201220120212210210221021201202120122012210210221021201202120122012210212012201201220122012210210212012201202122102012210210212021201202122102012210212012201220120122102120212012012201220122102102120212012021201220122102102120212012201220120122102120122012021221021022102120120212012201221021022102120120212012201221021021202120122012201221021021201220120212210201221021021202120"
            Sim += "120212210201221021201220122012012210212021201201220122012210210212021201202120122012210210212021201220122012012210212012201201220122102210212012021201220122102102210212012021201220122102102120212012201220122102102120122012021221020122102102120212012021221020122102120120212012201221021202120120122012201221021021202120120212012201221021021202120120212012201221021201220120122012210221021201202120122012210210221021201202120122012210210212021201220122012012210212012201202122102012210210212"
            Sim += "02120120212210201221021201202120122012210210221021201220122012210210212021201202120122012210210212021201202120122012210212012201201220122102210212012012201220122102102210212012021201220122102102120212012201220120122102120122012012201220122102102120212012021221020122102120120212012201221021022102120122012201221021021202120120212012201221021021202120120212012201221021021202120122012210221021201201220122012210210221021201202120122012210210212021201220120122012210212012201201220122012210210212021201202122102012210212012021201220122102"
            Sim += "102210212012201220120122102120212012021201220122102102120212012021201220122102102120212012201221022102102120122012201221021022102120120212012201221021021202120120212012201221021201220120122012201221021021201220120212210201221021201202120120212210210221021201220122012012210212021201201220122012210210212021201202120122012210210212021201220122102012210212012201220122102102210212012021201220122102102120212012021201220122102102120212012201220122102102120122012021221020122102120120212012021"
            Sim += "22102102210212012201220120122102120212012012201220122102102120212012021201220122102102120212012201221020122102120122012201201221022102120120212012201221021021202120120212012201221021021202120122012201221021021201220120212210201221021201202120120212210210221021201202120122012210212021201201220122012210210212012201202120122012210210212021201202122102012210212012201220120122102210212012021201220122102102120212012021201220122102102120212012201220120122102120122012021221020122102120120212012021221021022102120120212012201221021022102120"
            Sim += "1220122012210210212012201202120122012210210212021201202122102012210212012201220120122102210212012012201220122102102120212012021201220122102102120212012201220120122102120122012012201220122102120120212012021221021022102120120212012201221021022102120122012201221021021201220120212012201221021021202120120212210201221021021202120122012210221021201201220122012210210212021201202120122012210210212021201220122012012210212012201201220122012210212012021201202122102102210212012021201220122102102210212"
            Sim += "0122012201201221021201220120212012201221021021202120120212210201221021021202120122012210221021201201220122012210210212021201202120122012210210212021201202120122012210212012201201220122012210212012012201202122102102210212012021201220122102102210212012201220120122102120122012021201220122102102120212012021221020122102102120212012201221020122102120122012201221021021202120120212012201221021021202120120212012201221021021202120122012201221021201201220120212210210221021201202120122012210210221021201220122012012210212012201201220122012"
            Sim += "210210212021201202122102012210210212021201220122102012210212012201220120122102120212012021201220122102102120212012021201220122102102120212012201220122102120120122012021221021022102120120212012201221021022102120120212012201221021201220120122012201221021021201220120212210201221021021202120122012210201221021201220122012012210212021201202120122012210210212021201202120122012210210212021201220122012012210212012201202122102102210212012021201220122102102210212012021201220122102120122012012201"
            Sim += "22012210210212012201202122102012210210212021201202122102012210212012201220120122102120212012012201220122102102120212012021201220122102102120212012201220120122102120122012021221021022102120120212012201221021022102120120212012201221021021202120122012201221021021201220120212210201221021021202120120212210201221021201202120122012210212021201201220122012210210212021201202120122012210210212021201220122012012210212012201201220122102210212012021201220122102102210212012021201220122102102120212012201220120122102120122012021221020122102102120"
            Sim += "2120120212210201221021201202120122012210212021201201220122012210210212021201202120122012210210212021201202120122012210212012201201220122102210212012012201220122102102210212012021201220122102102120212012201220120122102120122012021221020122102102120212012021221020122102120120212012201221021022102120122012201221021021202120120212012201221021021202120120212012201221021201220120122012210221021201201220122012210210221021201202120122012210210212021201220122012012210212012201201220122012210210"
            Sim += "2120212012021221020122102120120212012201221021022102120122012201221021021202120120212012201221021021202120120212012201221021021202120122012210221021201201220122012210210221021201202120122012210210212021201202120122012210212012201201220122012210210212021201202122102012210212012021201220122102102210212012201220120122102120212012021201220122102102120212012021201"
        End If

        ' One character per year, counted from 1 because Mid is 1-based: a digit 0, 1 or 2 becomes
        ' -1, 0 or 1. For a year past the end of the string, Mid returns an empty string, Val
        ' gives 0, and the result is -1.
        Year = Val(Mid(Sim, Hy, 1)) - 1
        Return Year

    End Function

    ''' <summary>
    ''' Leap years are positions 0, 3, 6, 8, 11, 14 and 17 of the 19-year cycle. For example, 5784
    ''' Mod 19 = 8, so 5784 is leap. MoladCivilTime and MoladLuah rely on the same positions when
    ''' they count months in a partial cycle.
    ''' </summary>
    Public Function IsLeap(ByVal Hy As Short) As Boolean
        ' True for leap false for regular
        Select Case Hy Mod 19
            Case 0, 3, 6, 8, 11, 14, 17
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Decides whether the moment SelJD should be described by today's status or by tomorrow's,
    ''' using two sunset-based thresholds. When today is weekday or chol hamoed and tomorrow is not,
    ''' the switch to tomorrow happens 30 minutes before sunset. When today is itself holy, the
    ''' switch waits for the later -8.5 threshold.
    ''' </summary>
    Friend Function Chag_Shabat_By_CivilDate_Time_TP(ByVal SelJD As Double, ByVal TP As PlaceProperties) As String
        Dim EreveShabat As Double
        Dim Day1Result As String
        Dim Day2Result As String
        Dim TimeOfSun As Double
        ' --------------  קודם for earle people
        EreveShabat = Set_Rise_JD(SelJD, TP, "Sun", -0.833, "Setting") - 1 / 48
        '------------

        TimeOfSun = Set_Rise_JD(SelJD, TP, "Sun", -8.5, "Setting")

        ' Both dates are converted with the summer and zone offsets added together. Day2 is
        ' exactly one day later, so the pair describes SelJD's day and the day after it.
        Dim Day1 As Hebrew_Date = JdToHebDate(SelJD, TP.nSummer + TP.nTimeZone)
        Dim Day2 As Hebrew_Date = JdToHebDate(SelJD + 1, TP.nSummer + TP.nTimeZone)
        Day1Result = Chag_Shabat(Day1, TP)
        Day2Result = Chag_Shabat(Day2, TP)
        ' Trace: today is a weekday, tomorrow is Shabbat, and SelJD is 20 minutes before sunset.
        ' SelJD is then later than EreveShabat (sunset minus 30 minutes), so tomorrow's 'שבת' is
        ' returned.
        Select Case Day1Result
            Case Is = "חול", "חוה^מ"
                Select Case Day2Result
                    Case Is = "חול", "חוה^מ"
                        Return Day1Result
                    Case Else
                        If EreveShabat > SelJD Then
                            Return Day1Result
                        Else
                            Return Day2Result

                        End If
                End Select
            Case Else ' חג חל יום אחרון ושבת מותרת ביוצא ממנו - בין איסור
                If TimeOfSun > SelJD Then
                    Return Day1Result
                Else
                    Return Day2Result

                End If

        End Select

    End Function
    ''' <summary>
    ''' Classifies the pair (day of SelJD, next day) into one of the four Ch_ constants, treating
    ''' chol hamoed like a weekday. Unlike Chag_Shabat_By_CivilDate_Time_TP, the time of day never
    ''' changes the answer.
    ''' </summary>
    Friend Function Chag_Shabat_By_CivilDate(ByVal SelJD As Double, ByVal TP As PlaceProperties) As String
        'For Shabat
        Dim TimeOfSun As Double
        TimeOfSun = Set_Rise_JD(SelJD, TP, "Sun", -0.833, "Setting")

        Dim Day1 As Hebrew_Date = JdToHebDate(SelJD, TP.nSummer + TP.nTimeZone)
        Dim Day2 As Hebrew_Date = JdToHebDate(SelJD + 1, TP.nSummer + TP.nTimeZone)
        Dim Day1Result As String = Chag_Shabat(Day1, TP)
        Dim Day2Result As String = Chag_Shabat(Day2, TP)
        Select Case Day1Result
            Case Is = "חול", "חוה^מ"
                Select Case Day2Result
                    Case Is = "חול", "חוה^מ"
                        Return Ch_Chol_Chol
                        ' 1) חול - חול
                    Case Else
                        Return Ch_Chol_Chag_Shabat
                        '   חול -חג-שבת  

                End Select
            Case Else ' חג חל יום אחרון ושבת מותרת ביוצא ממנו - בין איסור  

                Select Case Day2Result
                    Case Is = "חול", "חוה^מ"
                        Return Ch_Chag_Shabat_Chol   '2) חג-שבת-חול
                    Case Else
                        Return Ch_Chag_Shabat_Chag_Shabat   '3) חג-שבת - חג-שבת
                End Select
        End Select

    End Function
    ''' <summary>
    ''' Adds Shabbat on top of Chag. A weekday or chol hamoed that falls on weekday 7 becomes 'שבת',
    ''' while a holy day keeps 'חג' on any weekday. Callers therefore see חג, חוה^מ, חול or שבת.
    ''' </summary>
    Friend Function Chag_Shabat(ByVal SelHebDate As Hebrew_Date, ByVal TP As PlaceProperties) As String
        Dim Day As Short = HebDateToDay(SelHebDate, TP.nSummer + TP.nTimeZone)

        Dim Hag As String = Chag(SelHebDate.Year, SelHebDate.Month, SelHebDate.Day, IsChool(TP))
        Select Case Hag
            Case Is = "חג"
                Return Hag
            Case Is = "חוה^מ", "חול"
                If Day = 7 Then
                    Return "שבת"
                Else
                    Return Hag
                End If
            Case Else
                Return Hag


        End Select


    End Function
    ''' <summary>
    ''' Classifies a Hebrew date as holy day (חג), chol hamoed (חוה^מ) or weekday (חול). The month
    ''' is matched by its name from HebMonthName, so the same day numbers work in leap and regular
    ''' years, and any date not listed stays חול. Chool adds the second days kept abroad: 16 and 23
    ''' Tishrei, 16 and 22 Nisan, and 7 Sivan. Without Chool, 16 Tishrei and 16 Nisan are chol
    ''' hamoed, while 23 Tishrei, 22 Nisan and 7 Sivan stay חול.
    ''' </summary>
    Friend Function Chag(ByVal Hy As Short, ByVal Hm As Short, ByVal Hd As Short, ByVal Chool As Boolean) As String

        Dim Output As String = "חול"
        Dim HMS As String = HebMonthName(Hy, Hm)

        Select Case HMS
            Case Is = "תשרי"
                Select Case Hd
                    Case 1
                        'Rosh Hashana
                        Output = ("חג")
                    Case 2
                        'Rosh Hashana
                        Output = ("חג")
                    Case 9
                        'Erev Yom Kipur
                        Output = ("חול")
                    Case 10
                        Output = "חג"
                    Case 14
                        Output = "חול"
                    Case 15
                        Output = "חג"
                    Case 16
                        If Chool = True Then Output = "חג" Else Output = "חוה^מ"
                    Case 17 To 21
                        Output = "חוה^מ"
                    Case 22
                        Output = ("חג")
                    Case 23
                        If Chool = True Then Output = "חג"
                End Select

            Case Is = "ניסן"
                Select Case Hd
                    Case 14
                        Output = "חול"
                    Case 15
                        'first day of Pesach
                        Output = ("חג")
                    Case 16
                        If Chool = True Then Output = "חג" Else Output = "חוה^מ"
                    Case 17 To 20
                        Output = "חוה^מ"
                    Case 21
                        Output = "חג"

                    Case 22
                        If Chool = True Then Output = "חג"
                End Select
            Case Is = "סיוון"
                Select Case Hd
                    Case 6
                        Output = "חג"

                    Case 5
                        Output = "חול"
                    Case 7
                        If Chool = True Then Output = "חג"
                End Select
            Case Is = "אלול"
                Select Case Hd
                    Case 29
                        Output = "חול"
                End Select
        End Select
        Return Output


    End Function
    ''' <summary>
    ''' Returns the festival name for a holy day or the Tisha B'Av fast, 'אין' when the date has
    ''' none, and '-' when Password_Is_True is false.
    ''' </summary>
    Public Function HagNameByDate(ByVal MyHebDate As Hebrew_Date, ByVal Chool As Boolean) As String
        Dim iRes As String = "אין"

        If Password_Is_True = False Then Return "-"
        ' Folds leap-year months onto regular numbering so one Select covers both kinds of year.
        ' In a leap year Nisan (8) becomes 7, and both Adars end up as 6, which no case handles.
        If IsLeap(MyHebDate.Year) And MyHebDate.Month > 6 Then MyHebDate.Month -= 1
        Select Case MyHebDate.Month

            Case 1 ' תשרי
                If MyHebDate.Day = 1 Then iRes = "א׳ דר״ה"
                If MyHebDate.Day = 2 Then iRes = "ב׳ דר״ה"
                If MyHebDate.Day = 10 Then iRes = "יום כיפור"
                If MyHebDate.Day = 15 Then iRes = "א׳ דסוכות"
                If MyHebDate.Day = 16 And Chool Then iRes = "ב׳ דסוכות"
                ' Chool changes the Shemini Atzeret labels: without it, 22 Tishrei is שמ״ת; with
                ' it, 22 is שמ״ע and 23 is שמ״ת.
                If Chool = False Then
                    If MyHebDate.Day = 22 Then iRes = "שמ״ת"
                Else
                    If MyHebDate.Day = 22 Then iRes = "שמ״ע"
                    If MyHebDate.Day = 23 Then iRes = "שמ״ת"
                End If
            Case 7 ' ניסן
                If MyHebDate.Day = 15 Then iRes = "א׳ דפסח"
                If MyHebDate.Day = 16 And Chool Then iRes = "ב׳ דפסח"
                If MyHebDate.Day = 21 Then iRes = "ז׳ דפסח"
                If MyHebDate.Day = 22 And Chool Then iRes = "ח׳ דפסח"
            Case 9 ' סיוון
                If MyHebDate.Day = 6 Then iRes = "א׳ דשבועות"
                If MyHebDate.Day = 7 And Chool Then iRes = "ב׳ דשבועות"


            Case 11
                ' The weekday is read from the real month, before the leap-year shift.
                If IsLeap(MyHebDate.Year) Then MyHebDate.Month += 1
                Dim Wd As Short = HebDateToDay(MyHebDate, 0)
                ' The fast is on 9 Av unless that day is Shabbat (weekday 7). In that case 10 Av,
                ' which is then Sunday (weekday 1), gets the label.
                If MyHebDate.Day = 9 And Wd <> 7 Then iRes = "צום תשעה באב"
                If MyHebDate.Day = 10 And Wd = 1 Then iRes = "צום תשעה באב"

        End Select

        Return iRes

    End Function

    ''' <summary>
    ''' Maps a book number from a row of the parasha DataView to the book's name, in Hebrew or, when
    ''' Eng, in English. Oleh picks the column: '7' and '4' have their own columns, 'Maftir' reads
    ''' MafBook, 'ByNum' uses index itself as the book number, and everything else (including the
    ''' '1'..'6' passed by Keriah_Pereq_Pasuq) reads 'Book'. Book numbers must lie in 0..5, the
    ''' bounds of both name arrays.
    ''' </summary>
    Public Function GetChumash(ByVal DV As DataView, ByVal index As Short, ByVal Oleh As String, ByVal Eng As Boolean) As String
        Dim ChumashNum As Short
        Dim Chumash(5) As String

        Chumash(0) = ""
        Chumash(1) = "בראשית"
        Chumash(2) = "שמות"
        Chumash(3) = "ויקרא"
        Chumash(4) = "במדבר"
        Chumash(5) = "דברים"

        Dim ChumashEng(5) As String
        ChumashEng(0) = ""
        ChumashEng(1) = "Bereshit"
        ChumashEng(2) = "Shemot"
        ChumashEng(3) = "Vayikra"
        ChumashEng(4) = "Bamidbar"
        ChumashEng(5) = "Devarim"


        Select Case Oleh
            Case "7"
                ChumashNum = Val(DV(index)("7book").ToString)
            Case "4"
                ChumashNum = Val(DV(index)("4book").ToString)
            Case "Maftir"
                ChumashNum = Val(DV(index)("MafBook").ToString)
            Case "ByNum"
                ChumashNum = index
            Case Else
                ChumashNum = Val(DV(index)("Book").ToString)
        End Select

        ' An empty or non-numeric cell gives Val 0, so the row's main 'Book' column is used
        ' instead.
        If ChumashNum = 0 Then ChumashNum = Val(DV(index)("Book").ToString)


        If Eng Then Return ChumashEng(ChumashNum)
        Return Chumash(ChumashNum)


    End Function
    Public Function Translate_Oleh(ByVal Str As String) As String
        Select Case Str
            Case "ראשון"
                Return "aaa"
            Case "שני"
                Return "aaa"
            Case "ראשון"
                Return "aaa"
            Case "ראשון"
                Return "aaa"
            Case "ראשון"
                Return "aaa"
            Case "ראשון"
                Return "aaa"
            Case "ראשון"
                Return "aaa"
            Case Else
                Return "aaa"

        End Select
    End Function
    ''' <summary>
    ''' Builds the Torah reading table for one date, with one row per aliyah: reader label, book,
    ''' and from/to chapter and verse, taken from Parashot_Data1 rows found by exact name. On
    ''' Shabbat it uses the week's parasha plus a maftir row. On other days the HebDayName label is
    ''' mapped to a reading key and a row count, and Monday or Thursday fall back to the coming
    ''' Shabbat's parasha. When no row matches, the table returns with its columns, its date title
    ''' and no rows.
    ''' </summary>
    Friend Function Keriah_Pereq_Pasuq(ByVal MyHebDate As Hebrew_Date, ByVal Chool As Boolean, ByVal TimeZone As Single, ByVal Eng As Boolean, ByVal Mukafin As Boolean) As DataTable
        Static dtParshatHashavua As DataTable
        Static DV As DataView
        Dim Index As Short
        Dim Ans As DataTable
        Dim WD As Short
        Dim Title As String
        Dim MyParasha As String
        Dim Suf As Boolean
        Dim _HayomYomShekal As String
        Dim RowTxt As String
        Dim iRow As Short
        Dim NextHy As Short
        Dim NextHm As Short
        Dim NextHd As Short
        Dim NextHrs As Single
        Dim TitleT As String
        Dim s As String




        ' Loaded once and kept sorted on 'Parasha', because DataView.Find searches the sort key;
        ' every lookup below is an exact match on that column and returns -1 when nothing matches.
        If dtParshatHashavua Is Nothing Then
            dtParshatHashavua = ConvertTextToDataTable(My.Resources.res_Fixed_Texts.Parashot_Data1)
            DV = dtParshatHashavua.DefaultView
            DV.Sort = "Parasha"
        End If

        Dim ShowHayomYomShekal As Boolean = False
        Ans = New DataTable
        WD = HebDateToDay(MyHebDate, TimeZone)
        ' Hebrew date text. It stays as the table name when the reading lookup fails, and it is
        ' the first part of the full name otherwise.
        Title = Gim(MyHebDate.Day, True) & " " & HebMonthName(MyHebDate.Year, MyHebDate.Month) & " " & Gim(MyHebDate.Year, True)
        MyParasha = ""
        Suf = False
        ' The Ashkenaz day label drives the weekday branch below, so its exact strings must match
        ' the Case labels there.
        _HayomYomShekal = HebDayName(MyHebDate, WD, Chool, "אשכנז")
        Dim ResultTable As DataTable = Ans
        ResultTable.TableName = Title
        ResultTable.Columns.Add("הקורא")
        ResultTable.Columns.Add("חומש")
        ResultTable.Columns.Add("מפרק")
        ResultTable.Columns.Add("מפסוק")
        ResultTable.Columns.Add("עד פרק")
        ResultTable.Columns.Add("עד פסוק")

        Select Case WD
            Case 7
                MyParasha = Parasha(MyHebDate, Chool)
                ' Special-Shabbat suffixes are removed so the key matches the plain parasha row.
                ' Their maftir is applied afterwards through SpecialHaftaraOrMaftir.
                MyParasha = MyParasha.Replace(" שקלים", "")
                MyParasha = MyParasha.Replace(" זכור", "")
                MyParasha = MyParasha.Replace(" פרה", "")
                MyParasha = MyParasha.Replace(" החודש", "")
                iRow = 7

                Index = DV.Find((MyParasha))
                If Index = -1 Then Return Ans

                ' Row Oleh-1 reads the columns '<n>Fc', '<n>Fp', '<n>Tc' and '<n>Tp'.
                ' WeekDayNameLang(7) says שבת, so that name is replaced and the seventh reader is
                ' labelled שביעי.
                For Oleh As Short = 1 To iRow
                    Ans.Rows.Add()
                    Ans.Rows(Oleh - 1)(0) = WeekDayNameLang(Oleh, 1).Replace("שבת", "שביעי")
                    Ans.Rows(Oleh - 1)(1) = GetChumash(DV, Index, Oleh.ToString, Eng)
                    Ans.Rows(Oleh - 1)(2) = DV(Index).Item(Oleh.ToString & "Fc")
                    Ans.Rows(Oleh - 1)(3) = DV(Index).Item(Oleh.ToString & "Fp")
                    Ans.Rows(Oleh - 1)(4) = DV(Index).Item(Oleh.ToString & "Tc")
                    Ans.Rows(Oleh - 1)(5) = DV(Index).Item(Oleh.ToString & "Tp")


                Next


                ' The maftir row is row iRow (index 7), appended after the seven aliyot.
                Ans.Rows.Add()
                Ans.Rows(iRow)(0) = "מפטיר"
                ' On Shabbat chol hamoed Sukkot, the maftir is the fourth-aliyah range of that
                ' day's chol hamoed row (days 16 to 20), using the abroad variant when Chool.
                If MyParasha = "שבת חוה״מ סוכות" Then
                    Dim MafIndex As Short
                    Dim MafParasha As String
                    MafParasha = ""
                    Select Case MyHebDate.Day
                        Case 16
                            MafParasha = "א׳ דחוה״מ סוכות"
                        Case 17
                            MafParasha = "ב׳ דחוה״מ סוכות"
                        Case 18
                            MafParasha = "ג׳ דחוה״מ סוכות"
                        Case 19
                            MafParasha = "ד׳ דחוה״מ סוכות"
                        Case 20
                            MafParasha = "ה׳ דחוה״מ סוכות"
                    End Select
                    If Chool Then MafParasha = MafParasha & " בחו״ל"
                    MafIndex = DV.Find((MafParasha))
                    Ans.Rows(iRow)(1) = GetChumash(DV, MafIndex, "Maftir", Eng)
                    Ans.Rows(iRow)(2) = DV(MafIndex).Item("4Fc")
                    Ans.Rows(iRow)(3) = DV(MafIndex).Item("4Fp")
                    Ans.Rows(iRow)(4) = DV(MafIndex).Item("4Tc")
                    Ans.Rows(iRow)(5) = DV(MafIndex).Item("4Tp")
                Else
                    Ans.Rows(iRow)(1) = GetChumash(DV, Index, "Maftir", Eng)
                    Ans.Rows(iRow)(2) = DV(Index).Item("MafFc")
                    Ans.Rows(iRow)(3) = DV(Index).Item("MafFp")
                    Ans.Rows(iRow)(4) = DV(Index).Item("MafTc")
                    Ans.Rows(iRow)(5) = DV(Index).Item("MafTp")
                End If
                ' A special maftir name from the weekly table overrides the regular maftir when a
                ' row with that name exists. If that row's MafFc is empty, only the label gains
                ' the special name and the range written above stays.
                Dim Mafpar1 As String = SpecialHaftaraOrMaftir(MyHebDate, Chool, "מפטיר")
                Dim MafIndex1 As Short = -1
                If Mafpar1 <> "" Then
                    MafIndex1 = DV.Find(Mafpar1)
                End If

                If MafIndex1 >= 0 Then
                    Ans.Rows(iRow)(0) = "מפטיר " & Mafpar1
                    If DV(MafIndex1).Item("MafFc").ToString <> "" Then
                        Ans.Rows(iRow)(0) = "מפטיר "
                        Ans.Rows(iRow)(1) = GetChumash(DV, MafIndex1, "Maftir", Eng)
                        Ans.Rows(iRow)(2) = DV(MafIndex1).Item("MafFc")
                        Ans.Rows(iRow)(3) = DV(MafIndex1).Item("MafFp")
                        Ans.Rows(iRow)(4) = DV(MafIndex1).Item("MafTc")
                        Ans.Rows(iRow)(5) = DV(MafIndex1).Item("MafTp")
                    End If
                End If

            Case Else

                'Check if its a Chag Hayom Tov
                If Chag(MyHebDate.Year, MyHebDate.Month, MyHebDate.Day, Chool) = "חג" Then
                    MyParasha = _HayomYomShekal
                    Suf = True
                    Select Case _HayomYomShekal
                        Case "יום כיפור"
                            iRow = 6
                        Case "שמ״ת"
                            iRow = 7
                        Case Else
                            iRow = 5
                    End Select
                Else
                    Suf = False
                    Select Case _HayomYomShekal
                        Case "פורים"
                            ' Purim is read on the 14th unless Mukafin, and Shushan Purim only
                            ' when Mukafin. The other day jumps to the Monday/Thursday handling,
                            ' as if it had no special reading.
                            If Mukafin = False Then
                                MyParasha = "פורים"
                                iRow = 3
                            Else
                                MyParasha = ""
                                GoTo Shovavim
                            End If
                        Case "שושן פורים"
                            If Mukafin Then
                                MyParasha = "פורים"
                                iRow = 3
                            Else
                                MyParasha = ""
                                GoTo Shovavim
                            End If
                        ' Tisha B'Av sets Suf but has three rows, and the maftir row is only added
                        ' when iRow exceeds 3, so no maftir is appended here.
                        Case "צום תשעה באב", "צום תשעה באב נדחה"
                            MyParasha = "צום תשעה באב"
                            iRow = 3
                            Suf = True
                        Case "א׳ דר״ח", "ב׳ דר״ח", "ר״ח"
                            MyParasha = "ר״ח"
                            iRow = 4
                        Case "צום גדליה", "צום גדליה נדחה", "צום העשירי", "תענית אסתר מוקדם", "תענית אסתר", "צום י״ז בתמוז", "צום י״ז בתמוז נדחה"
                            MyParasha = "תענית ציבור"
                            iRow = 3
                        Case "הושענא רבא"
                            MyParasha = "הושענא רבא"
                            If Chool Then MyParasha = MyParasha & " בחו״ל"
                            iRow = 4

                        Case "חוה״מ סוכות"
                            iRow = 4
                            Select Case MyHebDate.Day
                                Case 16
                                    MyParasha = "א׳ דחוה״מ סוכות"
                                Case 17
                                    MyParasha = "ב׳ דחוה״מ סוכות"
                                Case 18
                                    MyParasha = "ג׳ דחוה״מ סוכות"
                                Case 19
                                    MyParasha = "ד׳ דחוה״מ סוכות"
                                Case 20
                                    MyParasha = "ה׳ דחוה״מ סוכות"
                            End Select
                            If Chool = True Then MyParasha = MyParasha & " בחו״ל"
                        Case "א׳ דחנוכה", "ב׳ דחנוכה", "ג׳ דחנוכה", "ד׳ דחנוכה", "זאת חנוכה"
                            iRow = 3
                            MyParasha = _HayomYomShekal
                        Case "ה׳ דחנוכה ערב ר״ח"
                            iRow = 3
                            MyParasha = "ה׳ דחנוכה"
                        Case "ו׳ דחנוכה", "ו׳ דחנוכה ר״ח"
                            iRow = 4
                            MyParasha = "ו׳ דחנוכה"
                        Case "ז׳ דחנוכה ר״ח", "ז׳ דחנוכה"
                            ' The seventh Chanukah day counts as Rosh Chodesh only on 1 Tevet,
                            ' which adds a fourth aliyah. On 2 Tevet it is read as a plain
                            ' Chanukah day under its own label.
                            If (MyHebDate.Day = 1) Then
                                iRow = 4
                                MyParasha = "ז׳ דחנוכה ר״ח"
                            Else
                                iRow = 3
                                MyParasha = _HayomYomShekal
                            End If

                        Case "חוה״מ פסח"
                            iRow = 4
                            ' The third character (index 2) of the year sign selects one of two
                            ' orders for the chol hamoed Pesach readings. Days 16 and 20 map to
                            ' the same keys in both orders; only days 17 to 19 differ.
                            Dim Txt As String = YearSimanString(MyHebDate.Year)
                            Select Case Txt(2)
                                Case "ה"c
                                    Select Case MyHebDate.Day
                                        Case 16
                                            MyParasha = "תורא"
                                        Case 17
                                            MyParasha = "פסל"
                                        Case 18
                                            MyParasha = "קדש"
                                        Case 19
                                            MyParasha = "בכספא"
                                        Case 20
                                            MyParasha = "במדברא"
                                    End Select
                                Case Else
                                    Select Case MyHebDate.Day

                                        Case 16
                                            MyParasha = "תורא"
                                        Case 17
                                            MyParasha = "קדש"
                                        Case 18
                                            MyParasha = "בכספא"
                                        Case 19
                                            MyParasha = "פסל"
                                        Case 20
                                            MyParasha = "במדברא"
                                    End Select
                            End Select
                        Case Else
' Monday and Thursday readings come from the next Shabbat's parasha. On any other weekday
' MyParasha stays empty, so the lookup below fails and the empty table is returned.
Shovavim:
                            If WD = 2 Or WD = 5 Then
                                ShowHayomYomShekal = True
                                iRow = 3
                                ' Adding 7 - WD days reaches Shabbat: five days from Monday (2)
                                ' and two days from Thursday (5).
                                Dim D As Double = HebDateToJd(MyHebDate, TimeZone) + 7 - WD
                                For IIi As Short = 1 To 2
                                    NJDTHD(D, TimeZone, 0, NextHy, NextHm, NextHd, NextHrs)

                                    ' If that Shabbat falls on 12 to 14 Tishrei, the reading is
                                    ' זאת הברכה. Exit Select leaves the whole label Select,
                                    ' skipping the recomputation after the loop.
                                    If (NextHm = 1 And (NextHd >= 12 And NextHd < 15)) Then
                                        MyParasha = "זאת הברכה"
                                        Exit Select
                                    End If
                                    Dim NextChag As String = Chag(NextHy, NextHm, NextHd, Chool)

                                    ' A Shabbat that is a festival or chol hamoed has no weekly
                                    ' parasha, so the search moves one more week. At most two
                                    ' weeks are added, and D is used as it stands after the second
                                    ' pass.
                                    If NextChag = "חג" Or NextChag = "חוה^מ" Then
                                        D = D + 7
                                    Else
                                        Exit For
                                    End If
                                Next
                                MyHebDate = JdToHebDate(D, TimeZone)
                                MyParasha = ParashaNoAddition(MyHebDate, Chool, 1)
                                ' Shemini Atzeret and Simchat Torah names in the weekly table are
                                ' mapped to the key זאת הברכה, so the lookup finds a reading row.
                                MyParasha = MyParasha.Replace("שמ״ת בשבת", "זאת הברכה")
                                MyParasha = MyParasha.Replace("שמ״ת", "זאת הברכה")
                                MyParasha = MyParasha.Replace("שמ״ע בשבת", "זאת הברכה")
                                MyParasha = MyParasha.Replace("שמ״ע", "זאת הברכה")
                            End If
                    End Select
                End If

                Index = DV.Find(MyParasha)
                If Index = -1 Then Return Ans

                ' Monday/Thursday rows read the 'H<n>' column set and keep the plain weekday names
                ' as labels.
                If ShowHayomYomShekal Then
                    For Oleh As Short = 1 To iRow

                        Ans.Rows.Add()
                        Ans.Rows(Oleh - 1)(1) = GetChumash(DV, Index, Oleh.ToString, Eng)
                        Ans.Rows(Oleh - 1)(0) = WeekDayNameLang(Oleh, 1)
                        Ans.Rows(Oleh - 1)(2) = DV(Index).Item("H" & Oleh.ToString & "Fc").ToString
                        Ans.Rows(Oleh - 1)(3) = DV(Index).Item("H" & Oleh.ToString & "Fp").ToString
                        Ans.Rows(Oleh - 1)(4) = DV(Index).Item("H" & Oleh.ToString & "Tc").ToString
                        Ans.Rows(Oleh - 1)(5) = DV(Index).Item("H" & Oleh.ToString & "Tp").ToString
                    Next Oleh

                Else

                    For Oleh As Short = 1 To iRow
                        Ans.Rows.Add()
                        Ans.Rows(Oleh - 1)(0) = WeekDayNameLang(Oleh, 1).Replace("שבת", "שביעי")
                        Ans.Rows(Oleh - 1)(1) = GetChumash(DV, Index, Oleh.ToString, Eng)
                        Ans.Rows(Oleh - 1)(2) = DV(Index).Item(Oleh.ToString & "Fc")
                        Ans.Rows(Oleh - 1)(3) = DV(Index).Item(Oleh.ToString & "Fp")
                        Ans.Rows(Oleh - 1)(4) = DV(Index).Item(Oleh.ToString & "Tc")
                        Ans.Rows(Oleh - 1)(5) = DV(Index).Item(Oleh.ToString & "Tp")

                    Next
                    ' The maftir is appended only for keys that set Suf and have more than three
                    ' aliyot.
                    If Suf = True And iRow > 3 Then
                        Ans.Rows.Add()
                        Ans.Rows(iRow)(0) = "מפטיר"
                        Ans.Rows(iRow)(1) = GetChumash(DV, Index, "Maftir", Eng)
                        Ans.Rows(iRow)(2) = DV(Index).Item("MafFc")
                        Ans.Rows(iRow)(3) = DV(Index).Item("MafFp")
                        Ans.Rows(iRow)(4) = DV(Index).Item("MafTc")
                        Ans.Rows(iRow)(5) = DV(Index).Item("MafTp")
                    End If
                End If
        End Select
        ResultTable = Nothing
        Dim dd As DataTable = Ans
        ' TitleT prefers the row's own 'קריאה' text. Otherwise it builds a Monday/Thursday title
        ' or 'פרשת' plus the display name from ChangeParashaName.
        If Index >= 0 Then
            Dim NewParasha As String = ChangeParashaName(MyParasha, Eng)
            TitleT = DV(Index)("קריאה").ToString.Trim

            If TitleT = "" Then
                If ShowHayomYomShekal Then
                    TitleT = NewParasha & " לשני וחמישי"
                Else

                    TitleT = "פרשת " & NewParasha
                End If
            End If

            With dd
                .TableName = ""

                .TableName &= Title & " \ "

                .TableName &= _HayomYomShekal & " \ "
                .TableName &= TitleT & " \ "
                .TableName &= NewParasha

            End With
        Else
            dd.TableName = Title
        End If
        If dd.Rows.Count > 0 Then

            ' Blank chapter cells inherit the last chapter seen, scanning columns 2 and 4 row by
            ' row. For example, a row with from-chapter 'ב' and an empty to-chapter gets 'ב', and
            ' an empty from-chapter in the next row gets it too. Verse columns are not filled.
            Dim XX As String = dd.Rows(0)(2).ToString

            For X As Short = 0 To dd.Rows.Count - 1
                For I As Short = 2 To 4 Step 2
                    RowTxt = dd.Rows(X)(I).ToString()
                    If RowTxt.Trim = "" Then
                        dd.Rows(X)(I) = XX
                    Else
                        XX = dd.Rows(X)(I)
                    End If

                Next I
            Next X
            ' For English output, every chapter and verse cell is passed through ArcGimNoElef.
            If Eng Then
                For X As Short = 0 To dd.Rows.Count - 1
                    For I As Short = 2 To 5
                        s = dd.Rows(X)(I).ToString

                        dd.Rows(X)(I) = ArcGimNoElef(s)
                    Next
                Next

            End If
        End If
        dd = Nothing
        Return Ans

    End Function


    ''' <summary>
    ''' Returns 353, 354 or 355 days for a regular year and 383, 384 or 385 for a leap year, by
    ''' adding the Siman_Year offset. The month lengths from SetNumDaysMonth sum to the same totals.
    ''' </summary>
    Public Function YearDaysCount(ByVal Hyear As Short) As Short
        ' Jewish year days count

        ' Leap if Leap = TRUE regular if FALSE

        Dim Leap As Boolean

        Leap = IsLeap(Hyear)

        If Leap = False Then YearDaysCount = 354 + Siman_Year(Hyear)

        If Leap = True Then YearDaysCount = 384 + Siman_Year(Hyear)

    End Function
    ''' <summary>
    ''' Caches the month lengths of the last year requested in statics shared by all callers, and
    ''' recomputes them only when Hyear changes. Month 13 of a regular year returns 0; month 0 is
    ''' never set, so it also returns 0.
    ''' </summary>
    Public Function HebMonthDaysCount(ByVal Hyear As Short, ByVal Hmonth As Short) As Short

        ' Hebrew month days count

        Static SaveHy As Short = -9999
        Static Mf1(13) As Short

        If SaveHy <> Hyear Then
            SetNumDaysMonth(Hyear, Mf1)
            SaveHy = Hyear

        End If

        Return Mf1(Hmonth)
    End Function

    ''' <summary>
    ''' Fills MonthDaysNum(1..13) in place, so the array needs at least 14 elements. Regular years
    ''' alternate 30/29 from Tishrei (30) to Elul (29), and month 13 is set to 0. Leap years
    ''' alternate the same way, but from month 6 on the parity shifts by one, so Adar A (6) has 30
    ''' days, Adar B (7) has 29, and Nisan (8) has 30.
    ''' </summary>
    Public Sub SetNumDaysMonth(ByVal Hy As Short, ByRef MonthDaysNum As Short())
        'Set Number of days in month
        Dim Hm As Short
        Dim Leap As Boolean
        Dim KH1 As Short
        Leap = IsLeap(Hy)

        If Leap = False Then
            For Hm = 1 To 12 'Define the days of m in month
                If Hm Mod 2 = 0 Then MonthDaysNum(Hm) = 29
                If Hm Mod 2 = 1 Then MonthDaysNum(Hm) = 30
            Next Hm
            MonthDaysNum(13) = 0 'If Hm = 13 then no such month
        Else
            If Leap = True Then
                For Hm = 1 To 13 'Define the days in adar aleph
                    KH1 = 0
                    If Hm < 6 Then
                        KH1 = 0
                    Else
                        KH1 = 1
                    End If
                    If (Hm + KH1) Mod 2 = 0 Then MonthDaysNum(Hm) = 29
                    If (Hm + KH1) Mod 2 = 1 Then MonthDaysNum(Hm) = 30
                Next Hm
            End If
        End If

        'Check Speciel Hebrew year
        Select Case (Siman_Year(Hy) + 1)
            Case 0
                'חסר
                MonthDaysNum(2) = 29 'Heshvan
                MonthDaysNum(3) = 29 'Kislev
            Case 2
                'שלם
                MonthDaysNum(2) = 30 'Heshvan
                MonthDaysNum(3) = 30 'Kislev
        End Select


    End Sub
    ''' <summary>
    ''' Computes a cumulative sum: year 1 starts at JD 347998, and each later start adds
    ''' YearDaysCount of the year before, up to year 7000. The values reflect Siman_Year at the
    ''' moment of the call, and the table is not rebuilt once element 1 is set.
    ''' </summary>
    Private Sub SetJdFirstDayOfYear()

        Dim iHy As Short

        JdFirstDayOfYear(1) = 347998
        For iHy = 1 To 6999 'Check Correction
            JdFirstDayOfYear(iHy + 1) = JdFirstDayOfYear(iHy) + YearDaysCount(iHy)
        Next iHy
    End Sub

    ''' <summary>
    ''' Builds the year sign used as a column key in the parasha tables. It joins Gim of the weekday
    ''' of 1 Tishrei, a letter for the year-type offset (-1 ח, 0 כ, 1 ש) and Gim of the weekday of
    ''' 15 Nisan, then strips the ׳ mark. Nisan is month 8 in a leap year and 7 otherwise.
    ''' </summary>
    Public Function YearSimanString(ByVal Hy As Short) As String
        'Return the sign of the year
        Dim SimanYear As Short = Siman_Year(Hy)   'The letter of the Siman of the Year
        Dim SimanYearLetter As String = ""

        Select Case SimanYear
            Case Is = -1
                SimanYearLetter = "ח"
            Case Is = 0
                SimanYearLetter = "כ"
            Case Is = 1
                SimanYearLetter = "ש"
        End Select

        'Get First day of Tishre 
        Dim A1 As Short = JdToDay(HebDateToJd(HebrewDate(Hy, 1, 1, 12), 0), 0)
        Dim A2 As Short
        If Not IsLeap(Hy) Then
            'Get the day of Pesach
            A2 = JdToDay(HebDateToJd(HebrewDate(Hy, 7, 15, 12), 0), 0)
        Else
            'Get the day of Pesach
            A2 = JdToDay(HebDateToJd(HebrewDate(Hy, 8, 15, 12), 0), 0)
        End If
        Return (Gim(A1, True) & SimanYearLetter & Gim(A2, True)).Replace("׳", "")
    End Function
    ''' <summary>
    ''' Converts a Julian Day to Hebrew year, month, day and hours using the JdFirstDayOfYear table
    ''' and SetNumDaysMonth. JD is shifted by TimeZone hours before the day is taken, and Hours is
    ''' Fnw1 of JD + 0.5, times 24.
    ''' </summary>
    Public Function JdToHebDate(ByVal JD As Double, ByVal TimeZone As Single) As Hebrew_Date
        ' Get Jewish Day JHebDt.Day, month JHebDt.Month & year JHebDt.Year
        Dim NMD As Double
        Dim JHebDt As Hebrew_Date
        Dim A As Double
        Dim JdFirstDayMonth As Double
        Dim DayOfYear As Integer
        Dim MonthNumber As Short
        Dim TheNumberOfMonths As Short
        Dim MonthDaysNum(13) As Short
        Dim HmMf1 As Integer

        Dim P As Integer
        Dim Q As Double


        '----------- Keeping Date

        If JdFirstDayOfYear(1) = Nothing Then SetJdFirstDayOfYear()

        ' JD is clamped to [347997.5, 2540000]. Dates before year 1 therefore map to its first
        ' day, and later dates map to the upper limit instead of indexing past the table.
        NMD = 2540000
        A = 347997.5

        If JD >= NMD Then
            JD = NMD
        End If


        If JD < A Then
            JD = A
        End If

        ' Shifts to local time before truncating. HebDateToJd subtracts the same offset, so the
        ' two functions round-trip when given the same TimeZone.
        JD = JD + TimeZone / 24

        JHebDt.Hours = Fnw1(JD + 0.5) * 24

        'Find the year’s number
        P = CInt(Int(JD + 0.5))
        DayOfYear = P - 347998
        Q = 365.2422118946605
        JHebDt.Year = CShort(CInt(DayOfYear / Q) + 2)
        JdFirstDayMonth = JdFirstDayOfYear(JHebDt.Year) - 347998
        While DayOfYear < JdFirstDayMonth
            JHebDt.Year -= 1
            JdFirstDayMonth = JdFirstDayOfYear(JHebDt.Year) - 347998
        End While

        'Find the Hebrew month
        SetNumDaysMonth(JHebDt.Year, MonthDaysNum)

        HmMf1 = CInt(JdFirstDayMonth)
        If IsLeap(JHebDt.Year) = True Then
            TheNumberOfMonths = 13
        Else
            TheNumberOfMonths = 12
        End If
        ' Walks the month lengths from the year start. HmMf1 ends as the day count at the start of
        ' the month found, which gives the day of the month below.
        For MonthNumber = 1 To TheNumberOfMonths
            JHebDt.Month = MonthNumber
            If DayOfYear < HmMf1 + MonthDaysNum(MonthNumber) Then Exit For
            HmMf1 = HmMf1 + MonthDaysNum(MonthNumber)
        Next MonthNumber

        'Find the day in month
        JHebDt.Day = CShort(DayOfYear - HmMf1 + 1)
        Return JHebDt

    End Function
    ''' <summary>
    ''' ByRef wrapper of JdToHebDate with Summer added to the zone. When JD equals 1.0E+50 it
    ''' returns at once, and the outputs keep whatever values the caller passed in.
    ''' </summary>
    Public Sub NJDTHD(ByVal JD As Double, ByVal TimeZone As Single, ByVal Summer As Short, ByRef Hy As Short, ByRef Hm As Short, ByRef Hd As Short, ByRef Hrs As Single)
        'Get Jewish Day, month & year

        If JD = 1.0E+50 Then Exit Sub
        Dim JHebDt As Hebrew_Date
        JHebDt = JdToHebDate(JD, TimeZone + Summer)
        Hy = JHebDt.Year
        Hm = JHebDt.Month
        Hd = JHebDt.Day

        Hrs = JHebDt.Hours

    End Sub

    ''' <summary>
    ''' Inverse of JdToHebDate: it takes the year start from the table, adds the lengths of earlier
    ''' months, adds Day - 1, then adds the hour offset. Hours 12 at zone 0 gives the table's
    ''' integer value; for example, 1 Tishrei of year 1 at 12:00 gives 347998.
    ''' </summary>
    Public Function HebDateToJd(ByVal HebDate As Hebrew_Date, ByVal TimeZone As Single) As Double
        'Get the Jewish Date and return the Jd
        Dim I As Short
        Dim JdFirstDayMonth As Double
        If JdFirstDayOfYear(1) = Nothing Then SetJdFirstDayOfYear()

        JdFirstDayMonth = JdFirstDayOfYear(HebDate.Year)
        Dim MonthDaysNum(13) As Short
        SetNumDaysMonth(HebDate.Year, MonthDaysNum)


        For I = 1 To HebDate.Month - 1
            JdFirstDayMonth = JdFirstDayMonth + MonthDaysNum(I)
        Next I

        JdFirstDayMonth = JdFirstDayMonth + HebDate.Day - 1
        ' Hours relative to noon, corrected by the zone. For instance, Hours 18 at zone 2 adds (18
        ' - 12 - 2)/24 = 1/6 day.
        JdFirstDayMonth = JdFirstDayMonth + (HebDate.Hours - 12 - CDbl(TimeZone)) / 24


        Return JdFirstDayMonth

    End Function
    Public Function HebDateToDate(ByVal HebDate As Hebrew_Date, ByVal TimeZone As Single) As Date
        Dim iJd As Double = HebDateToJd(HebDate, TimeZone)
        Return JdToDate(iJd, TimeZone)

    End Function

    ''' <summary>
    ''' Keeps a month's identity when moving between years of different kinds. From leap to regular,
    ''' months 7 and above move down one, so Nisan 8 becomes 7 and Adar B 7 becomes Adar 6. From
    ''' regular to leap, months 6 and above move up one, so Adar 6 becomes Adar B 7.
    ''' </summary>
    Public Function KeepSameHebMonth(ByVal LastHyear As Short, ByVal NewHyear As Short, ByVal Hmonth As Short) As Short

        ' if last Hebrew year was Leap and new year is simple
        ' and the Hebrew month is after Adar return the month one back

        If SignYear(NewHyear) = "פשוטה" And SignYear(LastHyear) = "מעוברת" And Hmonth > 6 Then
            Return CShort(Hmonth - 1)
        ElseIf (SignYear(NewHyear) = "מעוברת" And SignYear(LastHyear) = "פשוטה") And Hmonth > 5 Then

            ' if last Hebrew year is simple and new year is Leap
            ' and the Hebrew month is Adar or later return the month one forward
            Return CShort(Hmonth + 1)
        End If

        Return Hmonth

    End Function
    Public Function HebDateToCivilDate(ByVal HebDate As Hebrew_Date, ByVal TimeZone As Single) As Civil_Date
        Dim JD As Double
        JD = HebDateToJd(HebDate, TimeZone)
        Return JdToCivilDate(JD, TimeZone)

    End Function

    Public Function HebDateToDay(ByVal HebDate As Hebrew_Date, ByVal TimeZone As Single) As Short
        Dim JD As Double
        JD = HebDateToJd(HebDate, TimeZone)
        Return JdToDay(JD, TimeZone)

    End Function
    Public Function HebrewDate(ByVal Hy As Short, ByVal Hm As Short, ByVal Hd As Short, ByVal Hrs As Double) As Hebrew_Date
        Dim Result As Hebrew_Date
        Result.Year = Hy
        Result.Month = Hm
        Result.Day = Hd
        Result.Hours = Hrs
        Return Result
    End Function

    ''' <summary>
    ''' Mode 0 gives the day, 'ב' plus the month, and the year; Mode 1 leaves out the year; any
    ''' other Mode returns an empty string. A year at or below zero from the conversion is shown as
    ''' before creation.
    ''' </summary>
    Public Function HebDate(ByVal JD As Double, ByVal TP As PlaceProperties, ByVal Mode As Short) As String
        Dim Hdt As String = ""
        Dim Hm As Short
        Dim Hy As Short
        Dim HebDT1 As Short
        Dim HebDT2 As Single
        NJDTHD(JD, TP.nTimeZone, CShort(TP.nSummer), Hy, Hm, HebDT1, HebDT2)
        If Hy <= 0 Then
            Hdt = "לפני הבריאה"
        Else
            Dim M As String = HebMonthName(Hy, Hm)
            Dim SYear As String = Gim(Hy, True)
            Select Case Mode
                Case 0

                    Hdt = Gim(HebDT1, True) & " ב" & M & " " & SYear

                Case 1
                    Hdt = Gim(HebDT1, True) & " ב" & M

            End Select
        End If
        Return Hdt
    End Function
    ''' <summary>
    ''' Month name plus year text, with the 'התש' prefix of Gim's long year text shortened to 'תש'.
    ''' </summary>
    Public Function Heb_Month_a_Year(ByVal JD As Double, ByVal TP As PlaceProperties) As String
        Dim HebDT1 As Short
        Dim Hm As Short
        Dim Hy As Short
        Dim HebDT2 As Single
        NJDTHD(JD, TP.nTimeZone, CShort(TP.nSummer), Hy, Hm, HebDT1, HebDT2)

        If Hy <= 0 Then
            Return "לפני הבריאה"
        Else
            Return HebMonthName(Hy, Hm) & " " & Gim(Hy, False).Replace("התש", "תש")

        End If
    End Function

    ''' <summary>
    ''' Scans dtDescriptionDictionary for the first row whose trimmed Source equals the trimmed
    ''' input, and returns its Hebrew column for SelLanguage 1 or its English column for 0. For any
    ''' other language, or when no row matches, Str comes back unchanged.
    ''' </summary>
    Friend Function Translate_Day_Description(ByVal Str As String, ByVal SelLanguage As Byte) As String
        Dim Index As Short
        Dim Day_Description_Row As DataRow
        Dim Source As String
        Dim Result As String = Str
        For Index = 0 To dtDescriptionDictionary.Rows.Count - 1
            Day_Description_Row = dtDescriptionDictionary.Rows(Index)
            Source = Day_Description_Row("Source").ToString.Trim
            If Source = Str.Trim Then
                Select Case SelLanguage
                    Case 1       'St.Hebrew
                        Result = Day_Description_Row("Hebrew")
                    Case 0    ' English
                        Result = Day_Description_Row("English")
                End Select
                Exit For
            End If
        Next Index
        Return Result
    End Function

    ''' <summary>
    ''' Looks up a reading key in its own cached, sorted copy of Parashot_Data1 and returns the
    ''' row's 'English' or 'Hebrew' display name. A key with no row is returned unchanged, so
    ''' callers may pass any text.
    ''' </summary>
    Friend Function ChangeParashaName(ByVal MyParasha As String, ByVal Eng As Boolean) As String
        Static dtParshatHashavua As DataTable
        Static DV As DataView

        If dtParshatHashavua Is Nothing Then
            dtParshatHashavua = ConvertTextToDataTable(My.Resources.res_Fixed_Texts.Parashot_Data1)
            DV = dtParshatHashavua.DefaultView
            DV.Sort = "Parasha"
        End If

        Dim Index As Short = DV.Find(MyParasha)
        If Index = -1 Then Return MyParasha
        If Eng Then Return DV(Index)("English").ToString
        Return DV(Index)("Hebrew").ToString

    End Function

    Public Function SignYear(ByVal Hyear As Short) As String
        If IsLeap(Hyear) Then
            Return "מעוברת"
        Else
            Return "פשוטה"
        End If


    End Function

    ''' <summary>
    ''' With Language 1, gives the Hebrew day, month and year, dropping the first two characters of
    ''' Gim's year text. With any other value, gives the numeric day, the English month name and the
    ''' numeric year, joined by '-'. Both conversions use zone 0.
    ''' </summary>
    Public Function DateToHebDateStr(ByVal MyDate As Date, ByVal Language As Byte) As String
        Dim CurrentHebDate As Hebrew_Date
        Dim SY As String
        Dim JD As Double = DateToJD(MyDate, 0)
        CurrentHebDate = JdToHebDate(JD, 0)
        Select Case Language
            Case 1
                SY = Gim(CurrentHebDate.Year, True)
                Return Gim(CurrentHebDate.Day, True) & " " & HebMonthName(CurrentHebDate.Year, CurrentHebDate.Month) & " " & SY.Substring(2, SY.Length - 2)


            Case Else
                Return CurrentHebDate.Day & "-" & HebMonthNameEng(CurrentHebDate.Year, CurrentHebDate.Month) & "-" & CurrentHebDate.Year

        End Select
    End Function
    Public Function DateToHebrew_Date(ByVal MyDate As Date, ByVal TimeZone As Single) As Hebrew_Date
        Dim JD As Double = DateToJD(MyDate, TimeZone)
        Return JdToHebDate(JD, TimeZone)


    End Function

    Public Function CivilDateToHebrew_Date(ByVal MyDate As Civil_Date, ByVal TimeZone As Single) As Hebrew_Date
        Dim JD As Double = CivilDateToJD(MyDate, TimeZone)
        Return JdToHebDate(JD, TimeZone)

    End Function


    Public Function GetMonthsInYear(ByVal Hyear As Short) As Short
        If IsLeap(Hyear) Then
            Return 13
        Else
            Return 12
        End If


    End Function

    ''' <summary>
    ''' Builds a caption for a span of Hebrew dates: one month name, or 'first - last' when the
    ''' names differ, with 'מנחם ' removed. When withYear is set, it appends the first year without
    ''' 'ה׳' and, if the last year differs, '-' plus the last three characters of the last year.
    ''' </summary>
    Public Function HebrewMonthTitle(ByVal FirstDayHebDate As Hebrew_Date, ByVal LastDayHebDate As Hebrew_Date, ByVal withYear As Boolean) As String
        Dim LastMonth As String = HebMonthName(FirstDayHebDate.Year, FirstDayHebDate.Month)
        LastMonth = LastMonth.Replace("מנחם ", "")
        Dim FirstYear As String = Gim(FirstDayHebDate.Year, True)
        FirstYear = FirstYear.Replace("ה׳", "")
        Dim FirstMonth As String
        Dim LastYear As String

        FirstMonth = LastMonth
        LastMonth = HebMonthName(LastDayHebDate.Year, LastDayHebDate.Month)
        LastMonth = LastMonth.Replace("מנחם ", "")
        LastYear = Gim(LastDayHebDate.Year, True)
        LastYear = LastYear.Replace("ה׳", "")
        If LastYear = FirstYear Then
            LastYear = ""
        Else
            LastYear = "-" & Right(LastYear, 3)
        End If
        If FirstMonth <> LastMonth Then FirstMonth = FirstMonth & " - " & LastMonth
        If withYear Then FirstMonth = FirstMonth & " " & FirstYear & LastYear

        Return FirstMonth

    End Function
    ''' <summary>
    ''' Index 0 holds a generic label and the last index an empty string. In a leap year, months 6
    ''' and 7 are the two Adars, which moves Nisan to 8. Month numbers above 13 for a regular year,
    ''' or above 14 for a leap year, fall outside the arrays.
    ''' </summary>
    Public Function HebMonthName(ByVal Hyear As Short, ByVal Hmonth As Short) As String


        Static HebMonths As String() = {"חודש", "תשרי", "מרחשוון", "כסליו", "טבת", "שבט", "אדר", "ניסן", "אייר", "סיוון", "תמוז", "מנחם אב", "אלול", ""}
        Static HebMonths1 As String() = {"חודש", "תשרי", "מרחשוון", "כסליו", "טבת", "שבט", "אדר א'", "אדר ב'", "ניסן", "אייר", "סיוון", "תמוז", "מנחם אב", "אלול", ""}


        If IsLeap(Hyear) Then
            Return HebMonths1(Hmonth)
        Else
            Return HebMonths(Hmonth)
        End If

    End Function
    ''' <summary>
    ''' Reverse of HebMonthName by exact text. An unknown name returns 0, the same value as the
    ''' generic label at index 0.
    ''' </summary>
    Public Function HebMonthNumber(ByVal Hyear As Short, ByVal HmonthName As String) As Short

        Static HebMonths As String() = {"חודש", "תשרי", "מרחשוון", "כסליו", "טבת", "שבט", "אדר", "ניסן", "אייר", "סיוון", "תמוז", "מנחם אב", "אלול", ""}
        Static HebMonths1 As String() = {"חודש", "תשרי", "מרחשוון", "כסליו", "טבת", "שבט", "אדר א'", "אדר ב'", "ניסן", "אייר", "סיוון", "תמוז", "מנחם אב", "אלול", ""}


        Dim Yes As Short
        If IsLeap(Hyear) Then

            For Yes = 0 To HebMonths1.Length - 1
                If HmonthName = HebMonths1(Yes) Then Return Yes
            Next Yes

        Else

            For Yes = 0 To HebMonths.Length - 1
                If HmonthName = HebMonths(Yes) Then Return Yes
            Next Yes

        End If
        Return 0


    End Function

    Public Function HebMonthNameEng(ByVal Hyear As Short, ByVal Hmonth As Short) As String


        Dim HebMonths As String() = {"Month", "Tishre", "Heshvan", "Kislev", "Teveth", "Shevat", "Adar", "Nisan", "Iyyar", "Sivan", "Tamuz", "Av", "Elul", "", Nothing}

        Select Case IsLeap(Hyear)
            Case True
                ' For a leap year the array shifts upward from the top down, 13 from 12 through 8
                ' from 7, so no entry is overwritten before it is copied. Months 6 and 7 then
                ' become the two Adars, and the extra 15th slot supplies index 14.
                For IL As Short = 13 To 8 Step -1
                    HebMonths(IL) = HebMonths(IL - 1)
                Next
                HebMonths(6) = "Adar A"
                HebMonths(7) = "Adar B"
                HebMonths(14) = ""
        End Select
        Return HebMonths(Hmonth)

    End Function

    Public Function HebMonthsCount(ByVal Hyear As Short)

        Select Case IsLeap(Hyear)
            Case True
                Return 13
            Case False
                Return 12
        End Select
    End Function
    ''' <summary>
    ''' Tests whether the date lies inside a season bounded by month*100+day values, after leap
    ''' months are folded so Nisan is 7. Without Chool the season runs from 7 Heshvan (207) to 15
    ''' Nisan (715). With Chool it starts at the Hebrew date of TkufatShemuel(Hy, 0) plus 59 days
    ''' and ends at 14 Nisan (714). Paths that reach End Function without a Return yield False.
    ''' </summary>
    Public Function שאילת_גשמים(ByVal Hy As Short, ByVal Hm As Short, ByVal Hd As Short, ByVal Hrs As Single, ByVal Chool As Boolean) As Boolean
        Dim Dt As Hebrew_Date
        Dim TekufatNisan As Double
        If IsLeap(Hy) And Hm > 6 Then Hm -= 1
        If Chool = False Then
            If Hm * 100 + Hd >= 207 And Hm * 100 + Hd <= 715 Then
                Return True
            Else

            End If
        Else
            TekufatNisan = TkufatShemuel(Hy, 0) + 59
            ' The start date is converted at zone 2 whatever the caller's location. When Hrs is
            ' past 17, the start moves one day later.
            Dt = JdToHebDate(TekufatNisan, 2)
            If Hrs > 17 Then
                TekufatNisan += 1
                Dt = JdToHebDate(TekufatNisan, 2)
            End If
            If Hm * 100 + Hd >= Dt.Month * 100 + Dt.Day And Hm * 100 + Hd <= 714 Then
                Return True
            Else

            End If
        End If
    End Function


    ''' <summary>
    ''' Parses a '|'-separated settings string into DayNamePro. An empty string returns a default
    ''' value with every flag False. A string with fewer than 14 parts is treated as invalid, and
    ''' only EruvTavshilin is switched on.
    ''' </summary>
    Public Function StringToDayNamePro(ByVal str As String) As DayNamePro
        Dim Parts() As String = Split(str, "|")
        Dim Sgit As DayNamePro
        If str = "" Then Return Sgit

        If Parts.Length < 14 Then
            'Error Input - Set Default

            Sgit.EruvTavshilin = True
            Sgit.Hilulot = False
            Sgit.Nesieem = False
            Sgit.ShabatMevarchin = False
            Sgit.YmeRoshChodesh = False
            Sgit.Zioni = False
            Sgit.Shovavim = False
            Return Sgit
        End If


        ' Values sit at the odd positions 1, 3, …, 13 of the split. With Option Strict Off each
        ' text converts implicitly to Boolean, so it must read True, False or a number.
        Sgit.EruvTavshilin = Parts(1)
        Sgit.Hilulot = Parts(3)
        Sgit.Nesieem = Parts(5)
        Sgit.ShabatMevarchin = Parts(7)
        Sgit.YmeRoshChodesh = Parts(9)
        Sgit.Zioni = Parts(11)
        Sgit.Shovavim = Parts(13)
        Return Sgit

    End Function
    ''' <summary>
    ''' Appends the eruv label to C on the days listed here and returns C unchanged otherwise. With
    ''' Chool: Wednesday (Wd 4) on 14 or 21 Tishrei and on 14 or 20 Nisan. In every place: Thursday
    ''' (Wd 5) on 20 Nisan or 5 Sivan, and Wednesday on 29 Elul.
    ''' </summary>
    Public Function EruvTavshilin(ByVal Hdate As Hebrew_Date, ByVal Wd As Short, ByVal Chool As Boolean, ByVal C As String) As String
        Dim Cc As Short
        Dim DayNum As Short
        Dim Gam As Short
        Dim D As Short
        Dim HebMonthNameStr As String = Replace(HebMonthName(Hdate.Year, Hdate.Month), "'", "")
        Select Case HebMonthNameStr


            Case Is = "תשרי"
                If Chool = True Then
                    If Wd = 4 Then
                        Dim FeastDay As Boolean = Hdate.Day = 14 Or Hdate.Day = 21
                        If FeastDay Then C = AddComma(C, "עירוב תבשילין")
                    End If
                End If
            Case Is = "ניסן"
                If Chool = True Then
                    If Wd = 4 Then
                        D = Hdate.Day

                        Select Case D - 14
                            Case 0, 6
                                C = AddComma(C, "עירוב תבשילין")
                        End Select
                    End If
                End If

                If Wd = 5 Then
                    DayNum = Hdate.Day
                    If DayNum = 20 Then
                        C = AddComma(C, "עירוב תבשילין")
                    End If
                End If
            Case Is = "סיוון", "סיון"
                If Wd = 5 Then
                    Gam = Hdate.Day
                    If Gam = 5 Then
                        C = AddComma(C, "עירוב תבשילין")
                    End If
                End If
            Case Is = "אלול"
                If Wd = 4 Then
                    Cc = Hdate.Day
                    If Cc = 29 Then C = AddComma(C, "עירוב תבשילין")
                End If
        End Select
        Return (C)

    End Function
    ''' <summary>
    ''' Appends the blessing-of-the-month label on a Shabbat from day 23 to 29 of any month except
    ''' Elul; day 30 is excluded.
    ''' </summary>
    Public Function Mevarchin(ByVal Hdate As Hebrew_Date, ByVal Wd As Short, ByVal C As String) As String
        Dim HebMonthStr As String = HebMonthName(Hdate.Year, Hdate.Month)
        Select Case HebMonthStr
            Case "אלול"
            Case Else
                If Hdate.Day >= 23 And Hdate.Day <> 30 And Wd = 7 Then
                    C = AddComma(C, "מברכין החודש")
                End If
        End Select
        Return C

    End Function

    ''' <summary>
    ''' Appends a memorial label on fixed days: 11 and 20 Heshvan, 20 Tevet, 4 and 10 Shevat, 13
    ''' Nisan, 14 and 18 Iyar, 15 and 21 Tammuz, 5 Av, and 13 and 24 Elul. Branches that only read
    ''' the day add nothing. Apostrophes are stripped from the month name so leap-year Adar names
    ''' match.
    ''' </summary>
    Public Function Hilulot(ByVal Hdate As Hebrew_Date, ByVal Wd As Short, ByVal C As String) As String
        Dim HebMonthNameStr As String = Replace(HebMonthName(Hdate.Year, Hdate.Month), "'", "")

        Select Case HebMonthNameStr
            Case Is = "תשרי"
                Dim A1 As Short = Hdate.Day

            Case Is = "מרחשוון", "חשוון"
                Dim A1 As Short = Hdate.Day
                If A1 = 11 Then
                    C = AddComma(C, "יום פטירת רחל אמנו")
                ElseIf A1 = 20 Then
                    C = AddComma(C, "הילו' רבי מרדכי שרעבי זיע״א")
                End If
            Case Is = "כסליו", "כסלו"

            Case Is = "טבת"
                Dim A1 As Short = Hdate.Day
                If A1 = 20 Then C = AddComma(C, "הילולת הרמב״ם זיע״א")
            Case Is = "שבט"
                Dim A1 As Short = Hdate.Day
                Select Case A1 - 4
                    Case 0
                        C = AddComma(C, "הילולת הבבא סאלי זיע״א")
                    Case 6
                        C = AddComma(C, "הילולת הרש״ש זיע״א")
                End Select

            Case Is = "אדר א"
                Dim A1 As Short = Hdate.Day
            Case "אדר", "אדר ב"
                Dim A1 As Short = Hdate.Day
            Case Is = "ניסן"
                Dim A1 As Short = Hdate.Day
                If A1 = 1 Then
                ElseIf A1 = 13 Then
                    C = AddComma(C, "הילולת מרן הבית יוסף זיע״א")
                End If
            Case Is = "אייר"
                Dim A1 As Short = Hdate.Day
                Select Case A1 - 14
                    Case 0
                        C = AddComma(C, "הילולת רבי מאיר בעל הנס זיע״א")
                    Case 4
                        C = AddComma(C, "הילולת רשב״י זיע״א")


                End Select
            Case Is = "סיוון", "סיון"
                Dim A1 As Short = Hdate.Day
            Case Is = "תמוז"
                Dim A1 As Short = Hdate.Day
                Select Case A1 - 15
                    Case 0
                        C = AddComma(C, "הילולת ״אור החיים״ הקדוש זיע״א")
                    Case 6
                        C = AddComma(C, "הילולת הצדיק משטפנשט זיע״א")
                End Select

            Case Is = "אב", "מנחם אב"
                Dim A1 As Short = Hdate.Day
                If A1 = 5 Then C = AddComma(C, "הילולת האר״י הקדוש זיע״א")


            Case Is = "אלול"
                Dim A1 As Short = Hdate.Day
                If A1 = 13 Then
                    C = AddComma(C, "הילולת הבן איש חי זיע״א")
                ElseIf A1 = 24 Then
                    C = AddComma(C, "הילולת החפץ חיים זיע״א")
                End If

        End Select


        Return C

    End Function

    ''' <summary>
    ''' On a Shabbat from day 23 on, outside Elul, appends the weekday(s) of the coming Rosh
    ''' Chodesh. After a 29-day month that is only day 1 of the next month; after a 30-day month it
    ''' is day 30 and then day 1.
    ''' </summary>
    Public Function YmeRoshChodedh(ByVal Hdate As Hebrew_Date, ByVal Wd As Short, ByVal Chool As Boolean, ByVal C As String) As String
        Dim HMD As Short
        Dim D2 As New Hebrew_Date With {.Year = Hdate.Year, .Hours = 12}
        Dim DD As String
        Dim D1 As Byte
        Dim HebMonthStr As String = HebMonthName(Hdate.Year, Hdate.Month)
        Select Case HebMonthStr
            Case Is = "אלול"
                Return C

            Case Else
                If Hdate.Day >= 23 And Wd = 7 Then
                    HMD = HebMonthDaysCount(Hdate.Year, Hdate.Month)
                    If HMD = 29 Then
                        D2.Month = CShort(Hdate.Month + 1)
                        D2.Day = 1
                        ' Weekday of day 1 of the next month, converted with Gim. Elul is excluded
                        ' above and is always the last month, so Month + 1 never goes past the
                        ' year's month count.
                        DD = "ר""ח ביום " & Gim(HebDateToDay(D2, 0), True)
                        C = AddComma(C, DD)
                    Else
                        D2.Month = Hdate.Month
                        D2.Day = 30
                        D1 = HebDateToDay(D2, 0)
                        DD = "ר""ח ביום " & Gim(D1, True)
                        D2.Month = CShort(Hdate.Month + 1)
                        D2.Day = 1
                        D1 = HebDateToDay(D2, 0)
                        DD = DD & " וביום " & Gim(D1, True)
                        C = AddComma(C, DD)

                    End If
                End If
        End Select
        Return C

    End Function

    ''' <summary>
    ''' Builds the day label for a Hebrew date and weekday Wd, where 7 is Shabbat. A first pass sets
    ''' Rosh Chodesh labels from the day number. The month Select then replaces them with fixed-date
    ''' festivals, fasts and rite-dependent labels. Finally, optional groups are appended according
    ''' to flags parsed from DayNameProString. SelNusach is compared by exact text or by
    ''' Contains("אשכנז"), and Keriah_Pereq_Pasuq switches on these exact output strings.
    ''' </summary>
    Public Function HebDayName(ByVal Hdate As Hebrew_Date, ByVal Wd As Short, ByVal Chool As Boolean, Optional ByVal SelNusach As String = "אשכנז", Optional ByVal DayNameProString As String = "") As String

        Dim C As String = ""
        Dim DayNamePro As DayNamePro = StringToDayNamePro(DayNameProString)
        Dim A1 As Short
        Dim Y1 As Short


        Dim parts() As String
        Dim ParashaNow As String
        Dim _HayomYomShekal As Object

        Dim Today As Short = Hdate.Day
        Select Case Today
            Case 29
                C = "ערב ר״ח"
                If Wd = 7 Then
                End If
            Case 30
                C = "א׳ דר״ח"
                If Wd = 7 Then C = "שבת ר״ח"
            Case 1
                ' The previous month's length decides the numbering: after a 30-day month, day 1
                ' is the second day of Rosh Chodesh. For Tishrei the month-0 lookup yields 0, but
                ' the Tishrei case below overrides the label anyway.
                Dim D1 As Short = HebMonthDaysCount(Hdate.Year, Hdate.Month - 1)
                If D1 = 30 Then
                    C = "ב׳ דר״ח"
                Else
                    C = "ר״ח"
                End If
                If Wd = 7 Then C = "שבת ר״ח"
        End Select
        ' From here a matching month case replaces any C set above; only the Tammuz and Av cases
        ' append to it. Apostrophes are stripped so leap-year Adar names match the Case texts.
        Dim HebMonthNameStr As String = Replace(HebMonthName(Hdate.Year, Hdate.Month), "'", "")
        Select Case HebMonthNameStr
            Case "תשרי"
                Dim A2 As Short = Hdate.Day
                ' Cases are Day - 1. Case 2 is 3 Tishrei, a fast unless Shabbat, where C is
                ' cleared. Case 3 is 4 Tishrei, which carries the fast only when it is Sunday (Wd
                ' 1) and is cleared otherwise.
                Select Case A2 - 1
                    Case 0
                        If Wd = 7 Then C = "א׳ דר״ה בשבת" Else C = "א׳ דר״ה"

                    Case 1
                        C = "ב׳ דר״ה"

                    Case 2
                        If Wd = 7 Then C = "" Else C = "צום גדליה"

                    Case 3
                        If Wd <> 1 Then C = "" Else C = "צום גדליה נדחה"
                    Case 8
                        C = "ערב יום כיפור"
                    Case 9
                        C = "יום כיפור"
                    Case 13
                        C = "ערב סוכות"
                    Case 14
                        If Wd = 7 Then C = "א׳ דסוכות בשבת" Else C = "א׳ דסוכות"
                    Case 15 To 19
                        If Hdate.Day = 16 And Chool Then
                            C = "ב׳ דסוכות"
                        Else
                            If Wd = 7 Then C = "שבת חוה״מ סוכות" Else C = "חוה״מ סוכות"
                        End If

                    Case 20
                        C = "הושענא רבא"
                    Case 21
                        If Chool Then C = "שמ״ע" Else C = "שמ״ת"
                    Case 22
                        If Chool Then
                            C = "שמ״ת"
                        Else
                            C = "אסרו חג"
                        End If
                End Select
            Case "מרחשוון", "חשוון"
                If SelNusach.Contains("אשכנז") Then
                    ' Ashkenaz fasts: a Monday (Wd 2) falling on day 5, 6, 8 or 10 gets the first
                    ' label and on day 12, 13, 15 or 17 the second. A Thursday (Wd 5) on day 8, 9,
                    ' 11 or 13 gets its own label.
                    Select Case Wd - 2
                        Case 0
                            Select Case Hdate.Day - 5
                                Case 0, 1, 3, 5
                                    C = "תענית שני קמא"
                                Case 7, 8, 10, 12
                                    C = "תענית שני בתרא"
                            End Select
                        Case 3
                            Select Case Hdate.Day - 8
                                Case 0, 1, 3, 5
                                    C = "תענית חמישי"
                            End Select
                    End Select
                End If

                A1 = Hdate.Day
                If A1 = 61 Then
                    'בערב אומרים ברכת “ותן טל ומטר” או ברך עלינו)
                    If SelNusach = "ספרדי" Then
                        C = "בערב אומרים ברך עלינו"
                    Else
                        C = "בערב אומרים ותן טל ומטר"
                    End If
                ElseIf A1 = 7 Then
                    If Chool = False Then C = "שאילת גשמים בא״י"
                End If

            Case "כסליו", "כסלו"

                ' Day - 19: days 25 to 28 Kislev become Chanukah days 1 to 4 through Gim(A2 - 5).
                ' Day 29 adds the eve of Rosh Chodesh, and day 30 adds Rosh Chodesh. Day 19 is
                ' labelled only for the חבד rite.
                Dim A2 As Short = Hdate.Day - 19

                Select Case A2
                    Case 0
                        If SelNusach = "חבד" Then C = "חג הגאולה"
                    Case 6, 7, 8, 9
                        C = Gim(A2 - 5, True) & " דחנוכה"
                    Case 10
                        C = Gim(A2 - 5, True) & " דחנוכה ערב ר״ח"
                    Case 11
                        C = Gim(A2 - 5, True) & " דחנוכה ר״ח"
                End Select
            Case Is = "טבת"
                ' Kislev's length shifts the Chanukah numbering in Tevet. With a 29-day Kislev, 1
                ' Tevet is day 6 and 3 Tevet the eighth day. With a 30-day Kislev, 1 Tevet is day
                ' 7, 2 Tevet the eighth, and 3 Tevet gets an empty label.
                Y1 = HebMonthDaysCount(Hdate.Year, 3)
                A1 = CShort(Y1 - 29)
                Select Case Hdate.Day - 1
                    Case 0
                        C = Gim(Hdate.Day + A1 + 5, True) & " דחנוכה ר״ח"
                    Case 1
                        If Y1 = 30 Then
                            C = "זאת חנוכה"
                        Else
                            C = "ז׳ דחנוכה"
                        End If

                    Case 2
                        If Y1 = 30 Then
                            C = ""
                        Else
                            C = "זאת חנוכה"
                        End If
                    Case 9
                        C = "צום העשירי"
                End Select
            Case Is = "שבט"
                Select Case Hdate.Day
                    Case 15
                        C = "ראש השנה לאילנות"
                End Select
            Case Is = "אדר א"
                Select Case Hdate.Day - 14
                    Case 0
                        C = "פורים קטן"
                    Case 1
                        C = "שושן פורים קטן"
                End Select
            Case "אדר", "אדר ב"
                ' Day - 11: 11 Adar gets the early fast only on Thursday (Wd 5), 13 Adar gets the
                ' fast unless it is Shabbat, then come Purim on 14 and Shushan Purim on 15. In a
                ' leap year these dates fall in Adar B.
                Select Case Hdate.Day - 11
                    Case 0
                        If Wd = 5 Then C = "תענית אסתר מוקדם"
                    Case 2
                        If Wd <> 7 Then C = "תענית אסתר"
                    Case 3
                        C = "פורים"
                    Case 4
                        C = "שושן פורים"

                End Select
            Case Is = "ניסן"
                ' Cases are Day - 1. The Nesieem flag labels days 1 to 12, and 12 Nisan on a
                ' Thursday gets an extra evening note. 13 Nisan gets its evening note unless it is
                ' Friday, and 14 Nisan has a separate text when it is Shabbat.
                Select Case Hdate.Day - 1
                    Case 0
                        If DayNamePro.Nesieem Then
                            C = "ר״ח, ברכת האילנות, פרשת הנשיאים יום א׳"
                        Else
                            C = "ר״ח"

                        End If
                    Case 1 To 10
                        If DayNamePro.Nesieem Then C = "פ. הנשיאים יום " & Gim(Hdate.Day, True)


                    Case 11
                        If Wd = 5 Then
                            If DayNamePro.Nesieem Then C = "פ. הנשיאים יום י״ב, בערב ביעור חמץ"
                        Else
                            If DayNamePro.Nesieem Then C = "פ. הנשיאים יום י״ב"
                        End If


                    Case 12
                        If Wd <> 6 Then C = "בערב בדיקת חמץ"
                    Case 13
                        If Wd = 7 Then C = "ערב פסח שחל בשבת" Else C = "ערב פסח"

                    Case 14
                        If Wd = 7 Then C = "א׳ דפסח בשבת" Else C = "א׳ דפסח"
                    Case 15 To 19
                        If Hdate.Day = 16 And Chool Then
                            C = "ב׳ דפסח"
                        Else
                            If Wd = 7 Then C = "שבת חוה״מ פסח" Else C = "חוה״מ פסח"
                        End If
                    Case 20
                        C = "ז׳ דפסח"
                    Case 21
                        If Chool Then C = "ח׳ דפסח" Else C = "אסרו חג"


                    ' Cases 25 to 27 are 26 to 28 Nisan. With Zioni set, the label goes on 26
                    ' Nisan only if Thursday, on 27 unless Friday or Sunday, and on 28 only if
                    ' Monday.
                    Case 25
                        If DayNamePro.Zioni And Wd = 5 Then C = "יום השואה והגבורה"
                    Case 26
                        If DayNamePro.Zioni Then

                            If Wd <> 6 And Wd <> 1 Then
                                C = "יום השואה והגבורה"
                            End If
                        End If
                    Case 27
                        If DayNamePro.Zioni Then

                            If Wd = 2 Then
                                C = "יום השואה והגבורה"
                            End If
                        End If
                End Select


            Case Is = "אייר"
                If SelNusach.Contains("אשכנז") Then
                    ' Ashkenaz fasts in Iyar: a Monday on day 5, 7, 8 or 10 gets the first label
                    ' and on day 12, 14, 15 or 17 the second; a Thursday on day 8, 10, 11 or 13
                    ' gets its own label.
                    Select Case Wd - 2
                        Case 0
                            Select Case Hdate.Day - 5
                                Case 0, 2, 3, 5
                                    C = "תענית שני קמא"
                                Case 7, 9, 10, 12
                                    C = "תענית שני בתרא"
                            End Select
                        Case 3
                            Select Case Hdate.Day - 8
                                Case 0, 2, 3, 5
                                    C = "תענית חמישי"
                            End Select
                    End Select
                End If
                If DayNamePro.Zioni Then

                    ' Day - 2 with Zioni set. On 2 Iyar a Wednesday, and on 3 Iyar a Wednesday,
                    ' get the early memorial label; on 3 or 4 Iyar a Thursday gets the early
                    ' independence label. On 4 Iyar Monday to Wednesday is memorial day. On 5 Iyar
                    ' Monday is the late memorial day and Wednesday is independence day. On 6 Iyar
                    ' Tuesday is independence day, and 28 Iyar has its fixed label.
                    Select Case Hdate.Day - 2
                        Case 0
                            If Wd = 4 Then
                                C = "יום הזכרון מוקדם"
                            End If
                        Case 1
                            Select Case Wd - 4
                                Case 0
                                    C = "יום הזכרון מוקדם"
                                Case 1
                                    C = "יום העצמאות מוקדם"
                            End Select

                        Case 2
                            Select Case Wd - 2
                                Case 0, 1, 2
                                    C = "יום הזכרון"
                                Case 3
                                    C = "יום העצמאות מוקדם"
                            End Select

                        Case 3
                            Select Case Wd - 2
                                Case 0
                                    C = "יום הזכרון מאוחר"
                                Case 2
                                    C = "יום העצמאות"
                            End Select

                        Case 4
                            Select Case Wd
                                Case 3
                                    C = "יום העצמאות"
                            End Select

                        Case 26
                            C = "יום שחרור ירושלים"
                    End Select
                End If

                ' 14 and 18 Iyar are set last, so they replace any fast or Zioni label for the
                ' same day.
                Select Case Hdate.Day - 14
                    Case 0
                        C = "פסח שני"
                    Case 4
                        C = "ל״ג בעומר"
                End Select

            Case Is = "סיוון", "סיון"
                Select Case Hdate.Day - 5
                    Case 0
                        C = "ערב שבועות"
                    Case 1
                        C = "א׳ דשבועות"
                    Case 2
                        If Chool Then C = "ב׳ דשבועות" Else C = "אסרו חג"
                End Select

            Case Is = "תמוז"
                ' Fasts postponed from Shabbat: 17 Tammuz carries the fast unless it is Shabbat,
                ' and 18 Tammuz only when it is Sunday. The Av case below follows the same pattern
                ' for 8 to 10 Av.
                Select Case Hdate.Day - 17
                    Case 0
                        If Wd <> 7 Then C = C & "צום י״ז בתמוז"
                    Case 1
                        If Wd = 1 Then C = C & "צום י״ז בתמוז נדחה"
                End Select

            Case "אב", "מנחם אב"
                Select Case Hdate.Day - 8
                    Case 0
                        If Wd <> 7 Then C = C & "ערב תשעה באב"
                    Case 1
                        If Wd <> 7 Then C = C & "צום תשעה באב"
                    Case 2
                        If Wd = 1 Then C = C & "צום תשעה באב נדחה"
                    Case 7
                        C = "ט״ו באב"
                End Select
            Case Is = "אלול"
                ' Day - 2. For the ספרדי rite, selichot start on 2 Elul, or on 3 Elul when that
                ' day is Sunday. Other rites get their first selichot label on the Sunday that
                ' falls between 21 and 26 Elul. 29 Elul is the eve of Rosh Hashana.
                Select Case Hdate.Day - 2
                    Case 0
                        If Wd <> 7 And SelNusach = "ספרדי" Then C = "התחלת סליחות לספרדים"
                    Case 1
                        If Wd = 1 And SelNusach = "ספרדי" Then C = "התחלת סליחות לספרדים"

                    Case 19 To 24
                        If Wd = 1 And SelNusach <> "ספרדי" Then C = "א׳ דסליחות"
                    Case 27
                        C = "ערב ראש השנה"
                End Select
            Case Else
        End Select
        ' Optional labels are appended after the base label in a fixed order, each only when its
        ' flag is set. With an empty DayNameProString every flag is False.
        If DayNamePro.EruvTavshilin Then C = EruvTavshilin(Hdate, Wd, Chool, C)
        If DayNamePro.ShabatMevarchin Then C = Mevarchin(Hdate, Wd, C)

        If DayNamePro.Hilulot Then C = Hilulot(Hdate, Wd, C)
        If DayNamePro.YmeRoshChodesh Then C = YmeRoshChodedh(Hdate, Wd, Chool, C)
        ' On Monday or Thursday, Parasha returns the row of the week containing the date, which is
        ' the coming Shabbat's row because HebWeeksNum starts weeks on Sunday. A first word among
        ' the six listed names adds the label.
        If DayNamePro.Shovavim Then
            If (Wd = 2 Or Wd = 5) Then
                ParashaNow = Parasha(Hdate, Chool)
                parts = Split(ParashaNow, " ")
                Select Case parts(0)
                    Case "שמות", "וארא", "בא", "בשלח", "יתרו", "משפטים"
                        _HayomYomShekal = "שובבי״ם"
                        C = AddComma(C, _HayomYomShekal)
                    Case Else
                End Select
            End If
        End If
        Return C
    End Function

    Public Function AddComma(ByVal SrcStr As String, ByVal AddStr As String) As String
        If SrcStr <> "" Then
            SrcStr = SrcStr & ", " & AddStr
        Else
            SrcStr = AddStr
        End If
        Return SrcStr
    End Function
    ''' <summary>
    ''' English parasha name plus a '/' suffix for the special Shabbat named in the weekly table's
    ''' maftir column. Names not listed add nothing.
    ''' </summary>
    Public Function ParashaEng(ByVal Hdate As Hebrew_Date, ByVal Chool As Boolean) As String
        Dim Par1 As String = ParashaNoAddition(Hdate, Chool, 1)

        Dim Par As String = SpecialHaftaraOrMaftir(Hdate, Chool, "מפטיר")

        Par1 = ChangeParashaName(Par1, True)
        Select Case Par
            Case Is = "פרשת שקלים"
                Par1 = Par1 & "/Shekalim"

            Case "פרשת זכור"
                Par1 = Par1 & "/Zachor"
            Case "פרשת פרה"
                Par1 = Par1 & "/Parah"


            Case "פרשת החודש"
                Par1 = Par1 & "/Hachodesh"
            Case "שבת הגדול"
                Par1 = Par1 & "/Hagadol"

            Case "שובה"
                Par1 = Par1 & "/Shuvah"
        End Select
        Return Par1

    End Function
    ''' <summary>
    ''' Counts weeks from the week of 1 Tishrei, with each new week starting on Sunday. Example:
    ''' when 1 Tishrei is Thursday (5), 3 Tishrei gives (2+5-1)/7, which truncates to 0, and 4
    ''' Tishrei (Sunday) gives (3+5-1)/7 = 1. Both JDs use noon at zone 0, so their difference is a
    ''' whole number of days.
    ''' </summary>
    Public Function HebWeeksNum(ByVal MyHebDate As Hebrew_Date) As Short
        Dim D As Integer = HebDateToJd(HebrewDate(MyHebDate.Year, 1, 1, 12), 0)
        Dim SimanYear As Short = JdToDay(D, 0)
        Dim DayOfYear As Integer = HebDateToJd(HebrewDate(MyHebDate.Year, MyHebDate.Month, MyHebDate.Day, 12), 0)
        Dim WeeksNum As Short = DayOfYear - D + SimanYear - 1
        Return Int(WeeksNum / 7)


    End Function
    ''' <summary>
    ''' Returns the weekly reading text for the date from Parashot_14_Kinds1, or 'P-P' when
    ''' Password_Is_True is false. The table is loaded once into a static.
    ''' </summary>
    Public Function Parasha(ByVal MyHebDate As Hebrew_Date, ByVal Chool As Boolean) As String
        Static dtParshatHashavua As DataTable
        If Password_Is_True = False Then Return "P-P"
        If dtParshatHashavua Is Nothing Then
            dtParshatHashavua = ConvertTextToDataTable(My.Resources.res_Fixed_Texts.Parashot_14_Kinds1)
        End If

        Dim WeeksNum As Short = HebWeeksNum(MyHebDate)


        Dim SimanYear As String = YearSimanString(MyHebDate.Year)
        If IsLeap(MyHebDate.Year) = False Then
            SimanYear = SimanYear & " פשוטה"
        ElseIf IsLeap(MyHebDate.Year) = True Then
            SimanYear = SimanYear & " מעוברת"
        End If

        ' The row is the week number and the column is the year sign plus ' פשוטה' or ' מעוברת'.
        ' With Chool, a non-blank column with ' חו״ל' appended to the name overrides the regular
        ' one.
        Parasha = dtParshatHashavua.Rows(CInt(WeeksNum))(SimanYear)
        If Chool Then
            Dim Parasha_Chool As String
            Parasha_Chool = dtParshatHashavua.Rows(CInt(WeeksNum))(SimanYear & " חו״ל").ToString
            If Parasha_Chool.Trim <> "" Then Parasha = Parasha_Chool
        End If

        Parasha = Parasha.Trim
    End Function
    ''' <summary>
    ''' Uses the same table and row/column scheme as Parasha but reads the column named with
    ''' HaftaraOrMaftir appended, for example 'מפטיר'. Blank cells come back as an empty string,
    ''' which Keriah_Pereq_Pasuq treats as no special maftir.
    ''' </summary>
    Friend Function SpecialHaftaraOrMaftir(ByVal MyHebDate As Hebrew_Date, ByVal Chool As Boolean, ByVal HaftaraOrMaftir As String) As String
        Static dtSpecialHaftarah As DataTable
        If dtSpecialHaftarah Is Nothing Then dtSpecialHaftarah = ConvertTextToDataTable(My.Resources.res_Fixed_Texts.Parashot_14_Kinds1)
        Dim WeeksNum As Short = HebWeeksNum(MyHebDate)

        Dim SimanYear As String = YearSimanString(MyHebDate.Year)
        If IsLeap(MyHebDate.Year) = False Then
            SimanYear = SimanYear & " פשוטה"
        ElseIf IsLeap(MyHebDate.Year) = True Then
            SimanYear = SimanYear & " מעוברת"
        End If

        Return dtSpecialHaftarah.Rows(CInt(WeeksNum))(SimanYear & " " & HaftaraOrMaftir).ToString.Trim
    End Function
    ''' <summary>
    ''' Reduces the weekly text to a single parasha key: it strips the special-Shabbat suffixes and
    ''' maps combined or abbreviated readings to one name, then converts that key to its Hebrew (1)
    ''' or English (0) display name. Any other TextLang returns the stripped key.
    ''' </summary>
    Public Function OnlyOneParasha(ByVal Hdate As Hebrew_Date, ByVal Chool As Boolean, ByVal TextLang As Byte) As String
        'SelLang 1 =>> Hebrew 0 => English
        Dim Output As String = ""

        Output = Parasha(Hdate, Chool)
        Output = Output.Replace(" זכור", "")
        Output = Output.Replace(" שקלים", "")
        Output = Output.Replace(" פרה", "")
        Output = Output.Replace(" החודש", "")
        Output = Output.Replace(" הגדול", "")
        Output = Output.Replace("בה״ב", "בהר")
        Output = Output.Replace("ויקהל פקודי", "ויקהל")
        Output = Output.Replace("חוקת בלק", "חוקת")
        Output = Output.Replace("מטות מסעי", "מטות")
        Output = Output.Replace("נצבים וילך", "נצבים")
        Output = Output.Replace("תז״מ", "תזריע")
        Output = Output.Replace("אח״ק", "אח״מ")
        Output = Output.Replace(" שובה", "")


        Select Case TextLang
            Case 1 ' Hebrew
                Output = ChangeParashaName(Output, False)
            Case 0 ' English
                Output = ChangeParashaName(Output, True)
        End Select
        Return Output

    End Function
    ''' <summary>
    ''' Strips only the special-Shabbat suffixes and keeps combined readings intact. TextLang 1
    ''' returns the Hebrew key as is, and 0 returns the English name without '/Shuvah'.
    ''' </summary>
    Public Function ParashaNoAddition(ByVal Hdate As Hebrew_Date, ByVal Chool As Boolean, ByVal TextLang As Byte) As String
        'SelLang 1 =>> Hebrew 0 => English
        Dim Output As String = ""

        Output = Parasha(Hdate, Chool)
        Output = Output.Replace(" זכור", "")
        Output = Output.Replace(" שקלים", "")
        Output = Output.Replace(" פרה", "")
        Output = Output.Replace(" החודש", "")
        Output = Output.Replace(" הגדול", "")
        Output = Output.Replace(" שובה", "")


        Select Case TextLang
            Case 1 ' Hebrew

            Case 0 ' English
                Output = ChangeParashaName(Output, True)
                Output = Output.Replace("/Shuvah", "")
        End Select
        Return Output

    End Function
    ''' <summary>
    ''' Formats a Chanukah reading text that names each Torah scroll. On Shabbat the week's parasha
    ''' comes first and the Chanukah reading second. On day 30 or 1, the Rosh Chodesh reading is
    ''' inserted as its own scroll, which replaces the Shabbat text built above.
    ''' </summary>
    Private Function ChanukaKriaa(ByVal CholKriaa As String, ByVal Wd As Short, ByVal Hdate As Hebrew_Date, ByVal Chool As Boolean, ByVal EngState As Boolean) As String
        ChanukaKriaa = CholKriaa
        'Keriah of 2 Seferim in Shabat
        If Wd = 7 Then
            ChanukaKriaa = "ספר א' - " & Parasha(Hdate, Chool).Replace(" חנוכה", "")
            ChanukaKriaa = ChanukaKriaa & vbCrLf & "ספר ב' - " & CholKriaa
            If EngState Then
                ChanukaKriaa = "Sefer A - " & ParashaEng(Hdate, Chool)
                ChanukaKriaa = ChanukaKriaa & vbCrLf & "Sefer B - " & CholKriaa
            End If

        End If
        'Keriah of 2 Seferim in Rosh Hodesh
        If Hdate.Day = 30 Or Hdate.Day = 1 Then
            If Wd = 7 Then
                If EngState Then
                    ChanukaKriaa = "Sefer A - " & ParashaEng(Hdate, Chool)
                    ChanukaKriaa = ChanukaKriaa & vbCrLf & "Sefer B - Tzav Et Bne Israel"
                    ChanukaKriaa = ChanukaKriaa & "(Bamidbar 28,1)"
                    ChanukaKriaa = ChanukaKriaa & vbCrLf & "Sefer C - " & CholKriaa
                Else
                    ChanukaKriaa = "ספר א' - " & Parasha(Hdate, Chool).Replace(" חנוכה", "")
                    ChanukaKriaa = ChanukaKriaa & vbCrLf & "ספר ב' - צו את בני ישראל"
                    ChanukaKriaa = ChanukaKriaa & "(במדבר כח,א)"
                    ChanukaKriaa = ChanukaKriaa & vbCrLf & "ספר ג' - " & CholKriaa
                End If
            Else
                If EngState Then
                    ChanukaKriaa = "Sefer A - Tzav Et Bne Israel"
                    ChanukaKriaa = ChanukaKriaa & "(Bamidbar 28,1)"
                    ChanukaKriaa = ChanukaKriaa & vbCrLf & "Sefer B - " & CholKriaa
                Else
                    ChanukaKriaa = "ספר א' - צו את בני ישראל"
                    ChanukaKriaa = ChanukaKriaa & "(במדבר כח,א)"
                    ChanukaKriaa = ChanukaKriaa & vbCrLf & "ספר ב' - " & CholKriaa
                End If
            End If
        End If
    End Function


    ''' <summary>
    ''' Returns the mean molad as a JD. It counts months since the base value: whole 19-year cycles
    ''' times 235, plus 12 or 13 for each earlier year of the current cycle, plus Hm - 1, then
    ''' multiplies by the mean month. Example: Hy 5784 gives 304 cycles (71440 months) and 7 earlier
    ''' years with leaps at 3 and 6 (86 months), so 71526 + Hm - 1 months.
    ''' </summary>
    Public Function MoladCivilTime(ByRef Hy As Short, ByRef Hm As Short) As Double
        Dim I5 As Double
        Dim Jd1 As Double = 347997.38287037
        Dim YimNahp As Short
        Dim I As Short
        Dim Ram19 As Short = CShort(Int(((Hy) - 1) / 19))
        Dim Rav18 As Short = CShort(Hy - 1 - Ram19 * 19)
        YimNahp = 0
        For I = 1 To Rav18
            YimNahp = YimNahp + 12
            If IsLeap(I) = True Then YimNahp = YimNahp + 1
        Next I

        I5 = Ram19 * 235 + YimNahp + Hm - 1

        Dim DifBeMolot As Double = 29.53059413580247
        Return Jd1 + I5 * DifBeMolot

    End Function

    ''' <summary>
    ''' Computes the molad weekday, hour and parts for display, returning the raw day count in
    ''' DaysF1. The month count is the same as in MoladCivilTime.
    ''' </summary>
    Public Sub MoladLuah(ByRef Hy As Short, ByRef Hm As Short, ByRef DayMol As Short, ByRef HoursMol As Short, ByRef HelekMol As Short, ByRef DaysF1 As Double)

        Dim Ram19 As Short = CShort(Int(((Hy) - 1) / 19))
        Dim I5 As Double
        Dim YimNahp As Short
        Dim I As Short
        Dim Rav18 As Short = CShort(Hy - 1 - Ram19 * 19)
        YimNahp = 0
        For I = 1 To Rav18
            YimNahp = YimNahp + 12
            If IsLeap(I) = True Then YimNahp = YimNahp + 1
        Next I

        I5 = Ram19 * 235 + YimNahp + Hm - 1

        Dim DifBeMolot As Double = 29.53059413580247
        ' Adds 5 hours and 204 parts, at 1080 parts per hour, to the month count times the mean
        ' month.
        DaysF1 = I5 * DifBeMolot + CDbl(5 / 24) + CDbl(204 / 24 / 1080)
        Dim Mytim As New PlaceProperties
        Mytim.nTimeZone = 2
        Mytim.nSummer = 0
        DayMol = CShort(JdToDay(DaysF1 + 1.41666666 - 2, Mytim.nSummer + Mytim.nTimeZone))

        Dim DayMolF1 As Double = Fnw1(DaysF1)

        HoursMol = CShort(Int(DayMolF1 * 24))
        ' Parts are the remainder after whole hours, in units of 1/1080 hour. CShort rounds, so
        ' 1080 can appear; it is carried into the hour, an hour of 24 carries into the next day,
        ' and day 8 wraps to 1. Example: a fraction of 0.5 gives 12 hours and 0 parts.
        HelekMol = CShort((DayMolF1 - HoursMol / 24) * 24 * 1080)
        If HelekMol = 1080 Then
            HelekMol = 0
            HoursMol += 1

        End If
        If HoursMol = 24 Then
            HoursMol = 0
            DayMol += 1
        End If
        If DayMol = 8 Then DayMol = 1
    End Sub

    ''' <summary>
    ''' Returns the sefirah pair for Omer day 1 to 49, or an empty string for 0 or above 49. The day
    ''' within the week picks the first name and the week number the second. Example: 10 gives week
    ''' 2 and day 3, so 'תפארת שבגבורה'; 7 gives day 0, read as 7, so 'מלכות שבחסד'.
    ''' </summary>
    Public Function Sphirot(ByVal Num As Short) As String
        Dim I5 As Short
        Dim Rav19 As Short
        If Num = 0 Or Num > 49 Then Return ""


        Dim Sphira1 As String() = {"", "חסד", "גבורה", "תפארת", "נצח", "הוד", "יסוד", "מלכות"}

        Rav19 = CShort(Int(((CDbl(Num) - 1) / 7) + 1))
        I5 = CShort(Num Mod 7)
        If I5 = 0 Then I5 = 7
        Return Sphira1(I5) & " שב" & Sphira1(Rav19)


    End Function
    ''' <summary>
    ''' Builds the Omer count sentence for day Num in the chosen rite, or an empty string for 0,
    ''' above 49, or a rite not listed. Example: 23 gives 'עשרים' and 'ושלושה' with 'יום', then
    ''' Int(23/7) = 3 weeks and remainder 2 give 'שלשה שבועות' and 'ושני ימים'.
    ''' </summary>
    Public Function SphiratHaomer(ByVal Num As Short, ByVal נוסח As String) As String
        Dim Result As String = ""
        If Num = 0 Or Num > 49 Then Return Result
        Dim Sphira0 As String() = {"", "שבוע אחד", "שני שבועות", "שלשה שבועות", "ארבעה שבועות", "חמשה שבועות", "ששה שבועות", "שבעה שבועות"}
        Dim Sphira1 As String() = {"", "יום אחד", "שני ימים", "שלשה ימים", "ארבעה ימים", "חמשה ימים", "ששה ימים", "שבעה ימים", "שמנה ימים", "תשעה ימים", "עשרה ימים", "אחד עשר יום", "שנים עשר יום", "שלשה עשר יום", "ארבעה עשר יום", "חמשה עשר יום", "ששה עשר יום", "שבעה עשר יום", "שמונה עשר יום", "תשעה עשר יום"}
        Dim Sphira2 As String() = {"", "עשר", "עשרים", "שלושים", "ארבעים"}
        Dim Sphira3 As String() = {"", "אחד", "שנים", "שלושה", "ארבעה", "חמשה", "ששה", "שבעה", "שמונה", "תשעה"}
        Dim Re1 As String = ""
        Dim Re2 As String = ""
        Dim Re3 As String = ""
        Dim Re As String = " "


        Dim Day As Short = CShort(Int(Num / 7))


        Dim NumOnly As Short = CShort(Num Mod 7)
        Re1 = "היום "

        If Num < 20 Then
            Re1 = Re1 & Sphira1(Num)
        Else
            Re1 = Re1 & Re & Sphira2(Int(Num / 10))
            Dim Units As Short = CShort(Num Mod 10)
            If Units > 0 Then Re1 = Re1 & Re & "ו" & Sphira3(Units)
            Re1 = Re1 & Re & "יום"
        End If

        ' The week clause is added only from day 7 on, when at least one full week exists. The
        ' ספרדי rite places 'לעומר' before it, while the other rites end with 'לעומר' or 'בעומר'.
        If Num > 6 Then

            Re2 = "שהם" & Re
            Re3 = Sphira0(Day) & Re
            If NumOnly > 0 Then Re3 = Re3 & "ו" & Sphira1(NumOnly) & Re
        End If

        Select Case נוסח
            Case "ספרד", "חבד"
                Result = Re1 & Re & Re2 & Re3 & Re & "לעומר"
            Case "אשכנז"
                Result = Re1 & Re & Re2 & Re3 & Re & "בעומר"
            Case "ספרדי"
                Result = Re1 & Re & "לעומר" & Re & Re2 & Re & Re3
        End Select
        ' Joining with Re leaves runs of spaces where parts are empty, and these two replaces
        ' shrink those runs.
        Result = Result.Replace("   ", " ")
        Result = Result.Replace("  ", " ")
        Return Result

    End Function
    ''' <summary>
    ''' Formats the molad of month Hm in year Hy from MoladLuah. ucDaily picks a compact sentence
    ''' form instead of the two-line title form. MyLanguage 1 or 5 selects Hebrew wording; any other
    ''' value selects English.
    ''' </summary>
    Public Function MoladString(ByVal Hy As Short, ByVal Hm As Short, ByVal MyLanguage As Byte, Optional ByVal ucDaily As Boolean = False) As String


        Dim Hel As Short
        Dim DayMol As Short
        Dim HoursMol As Short
        Dim HelekMol As Short

        Dim DaysF1 As Double
        Dim HHH5 As Short
        Dim Bov As Short
        MoladLuah(Hy, Hm, DayMol, HoursMol, HelekMol, DaysF1)
        ' 18 parts make a minute (1080 per hour), so Bov holds the minutes and Hel the leftover
        ' parts. Example: 500 parts give 27 minutes and 14 parts.
        Bov = CShort(Int(HelekMol / 18))

        Hel = CShort(HelekMol - Bov * 18)

        HHH5 = HoursMol
        ' For display the hour is shifted by 6: HoursMol 3 shows as 21, and 15 shows as 9. Day or
        ' night is judged from HoursMol before the shift, with 12 and above counting as day.
        If HoursMol <= 6 Then
            HHH5 = CShort(HoursMol + 18)
        Else
            HHH5 = CShort(HoursMol - 6)
        End If
        Dim Day_Or_Night As String
        If HoursMol >= 12 Then Day_Or_Night = "יום" Else Day_Or_Night = "ליל"

        If ucDaily = False Then

            MoladString = "מולד  " & HebMonthName(Hy, Hm) & vbCrLf
            Select Case MyLanguage


                Case 1, 5
                    MoladString = MoladString & Day_Or_Night & " " & WeekDayNameLang(Int(DayMol), MyLanguage)

                Case Else
                    MoladString = MoladString & WeekDayNameLang(Int(DayMol), MyLanguage) & vbCrLf

            End Select


            ' The date only carries the hour and minute for Format; its year and day are never
            ' shown.
            Dim MoladDT As New Date(2000, 1, 1)
            MoladDT = MoladDT.AddHours(CDbl(HHH5))
            MoladDT = MoladDT.AddMinutes(CDbl(Bov))

            MoladString = MoladString & Format(MoladDT, " H:mm")
            MoladString = MoladString & "  " & CStr(Hel) & " חלק'"
        Else

            MoladString = "המולד "
            Select Case MyLanguage


                Case 1, 5
                    MoladString = MoladString & Day_Or_Night & " " & WeekDayNameLang(Int(DayMol), MyLanguage) & " "

                Case Else
                    MoladString = MoladString & "will be on " & WeekDayNameLang(Int(DayMol), MyLanguage) & " "

            End Select

            Dim MoladDT As New Date(2000, 1, 1)
            MoladDT = MoladDT.AddHours(CDbl(HHH5))
            MoladDT = MoladDT.AddMinutes(CDbl(Bov))

            Select Case MyLanguage

                Case 1, 5
                    MoladString = MoladString & vbCrLf & "בשעה" & Format(MoladDT, " H:mm") & " "
                    MoladString = MoladString & "ו - " & CStr(Hel) & " חלקים"

                Case Else
                    MoladString = MoladString & Format(MoladDT, "H:mm") & "o'clock "
                    MoladString = MoladString & CStr(Hel) & " chalakim"

            End Select

        End If
    End Function


    ''' <summary>
    ''' Searches for the first evening from which the text may be recited, starting three days after
    ''' the molad. Each pass converts the candidate to local civil time and compares it with sunset.
    ''' If that does not settle it, the pass checks a moonset time, and otherwise moves half a day
    ''' and repeats until one of the exits is taken.
    ''' </summary>
    Public Function Begin_Kiddush_3(ByVal Hy As Short, ByVal Hm As Short, ByVal TP As PlaceProperties, ByVal MyLanguage As Byte) As Date_And_Message

        Dim JD As Double
        Dim TimeOfSun As Double
        Dim iSun1 As Double
        Dim Day As Short

        Dim Hy1 As Short
        Dim Hm1 As Short
        Dim Hd1 As Short
        Dim Hel1 As Single
        Dim Hd2 As Short
        Dim Hm2 As Short
        Dim Hy2 As Short
        Dim Hel2 As Single
        Dim Out As New Date_And_Message

        JD = MoladCivilTime(Hy, Hm)
        ' Molad minus 21 minutes (21/24/60 day); the next line adds 72 hours to give the first
        ' candidate.
        JD = JD - 21 / 24 / 60
        JD = JD + 72 / 24

        While True
            Day = JdToDay(JD, TP.nSummer + TP.nTimeZone)

            Dim a1 As Boolean = False

            ' Weekday 6 moves the candidate on by a day and forces the plain evening answer.
            If Day = 6 Then
                JD = JD + 1
                a1 = True
            End If


            NJDTLD(JD, TP.nTimeZone, CShort(TP.nSummer), Hy1, Hm1, Hd1, Hel1)

            Out.dDate = (CivilDate(Hy1, Hm1, Hd1, Hel1))

            TimeOfSun = Set_Rise_JD(JD, TP, "Sun", -0.833, "Rising")
            iSun1 = Set_Rise_JD(JD, TP, "Sun", -0.833, "Setting")

            NJDTLD(iSun1, TP.nTimeZone, CShort(TP.nSummer), Hy2, Hm2, Hd2, Hel2)


            ' If the candidate's local time comes before that day's sunset, the evening answer
            ' holds; the comparison is between hours from NJDTLD.
            If Hel1 < Hel2 Or a1 Then
                Out.tText = "מברכין הלבנה בערב"
                Exit While
            End If
            ' Otherwise the moon must set after the candidate at a parallax-dependent altitude for
            ' the start time to be given; if it does not, the candidate moves half a day.
            Dim Kiddush1 As Double = 0.7275 * MoonParallax(JD, TP) - 0.5667
            Dim TimeOfMoonKid As Double = Set_Rise_JD(JD, TP, "Moon", Kiddush1, "Setting")

            If TimeOfMoonKid > JD Then
                If a1 Then
                    Out.tText = "מברכין הלבנה בערב"
                Else
                    Out.tText = "מברכין הלבנה בערב החל מ-" & Format(HoursToDate(Hel1), "H:mm")
                End If

                Exit While
            End If
            JD = JD + 0.5
        End While
        Return (Out)

    End Function
    ''' <summary>
    ''' Same as Begin_Kiddush_3, but with a single candidate seven days after the molad (minus 21
    ''' minutes) and no moon test. The answer is the evening, moved on a day from weekday 6, or an
    ''' explicit start time when the candidate is after sunset.
    ''' </summary>
    Public Function Begin_Kiddush_7(ByVal Hy As Short, ByVal Hm As Short, ByVal TP As PlaceProperties, ByVal MyLanguage As Byte) As Date_And_Message
        Dim JD As Double
        Dim Day As Short
        Dim Hy1 As Short
        Dim Hm1 As Short
        Dim Hd1 As Short
        Dim Hd2 As Short
        Dim Hm2 As Short
        Dim Hy2 As Short
        Dim Hel2 As Single
        Dim Out As New Date_And_Message

        JD = MoladCivilTime(Hy, Hm)
        JD = JD - 21 / 24 / 60

        JD = JD + 168 / 24
        Day = JdToDay(JD, TP.nSummer + TP.nTimeZone)

        Dim a1 As Boolean = False
        Dim HelekDayiHayom As Single

        If Day = 6 Then
            JD = JD + 1
            a1 = True
        End If

        NJDTLD(JD, TP.nTimeZone, CShort(TP.nSummer), Hy1, Hm1, Hd1, HelekDayiHayom)

        Out.dDate = (CivilDate(Hy1, Hm1, Hd1, HelekDayiHayom))
        Dim TimeOfSun1 As Double = Set_Rise_JD(JD, TP, "Sun", -0.833, "Rising")
        Dim TimeOfSun2 As Double = Set_Rise_JD(JD, TP, "Sun", -0.833, "Setting")
        NJDTLD(TimeOfSun2, TP.nTimeZone, CShort(TP.nSummer), Hy2, Hm2, Hd2, Hel2)

        If HelekDayiHayom < Hel2 Then
            Out.tText = "מברכין הלבנה בערב"
        Else
            If a1 Then
                Out.tText = "מברכין הלבנה בערב"
            Else

                Out.tText = "מברכין הלבנה בערב החל מ-" & Format(HoursToDate(HelekDayiHayom), "H:mm")
            End If
        End If

        Return (Out)
    End Function
    ''' <summary>
    ''' Finds the last time for the recitation, half a mean month after the molad minus 21 minutes.
    ''' The candidate's local hour is compared with that day's sunset and sunrise. Depending on the
    ''' weekday, the result is a clock time or 'all night', with the reported date moved back one or
    ''' two days when the deadline would otherwise fall on weekday 6 or 7.
    ''' </summary>
    Public Function End_Kiddush(ByVal Hy As Short, ByVal Hm As Short, ByVal TP As PlaceProperties, ByVal MyLanguage As Byte) As Date_And_Message
        Dim JD As Double
        Dim TimeOfSun As Double
        Dim iSun1 As Double
        Dim Heloki As Single
        Dim Day As Short
        Dim Hy1 As Short
        Dim Hm1 As Short
        Dim Hd1 As Short
        Dim HalakimJad2 As Single
        Dim Hd2 As Short
        Dim Hm2 As Short
        Dim Hy2 As Short
        Dim Hd3 As Short
        Dim Hm3 As Short
        Dim Hy3 As Short
        Dim Hel3 As Single
        Dim Out As New Date_And_Message
        JD = MoladCivilTime(Hy, Hm)
        JD = JD - 21 / 24 / 60

        JD = JD + 29.53059413580247 / 2
        Day = JdToDay(JD, TP.nSummer + TP.nTimeZone)

        NJDTLD(JD, TP.nTimeZone, CShort(TP.nSummer), Hy1, Hm1, Hd1, Heloki)
        TimeOfSun = Set_Rise_JD(JD, TP, "Sun", -0.833, "Rising")
        iSun1 = Set_Rise_JD(JD, TP, "Sun", -0.833, "Setting")

        NJDTLD(iSun1, TP.nTimeZone, CShort(TP.nSummer), Hy2, Hm2, Hd2, HalakimJad2)
        NJDTLD(TimeOfSun, TP.nTimeZone, CShort(TP.nSummer), Hy3, Hm3, Hd3, Hel3)

        ' After sunset: on weekday 6 the whole previous night is given and the date moves back a
        ' day; otherwise the exact time is shown.
        If (Heloki > HalakimJad2) Then
            If Day = 6 Then
                Out.tText = "ס^ז קידוש לבנה כל הלילה"
                JD = JD - 1
            Else

                Out.tText = Format(HoursToDate(Heloki), "H:mm") & " ס^ז קידוש לבנה"

            End If
        Else
            ' In daylight, the whole night before is given, moving back two days from weekday 7
            ' and one otherwise. Before sunrise, weekday 7 also moves back two days, and any other
            ' day shows the time as before dawn.
            If Heloki > Hel3 Then

                Out.tText = "ס^ז קידוש לבנה כל הלילה"
                If Day = 7 Then JD = JD - 2 Else JD = JD - 1

            Else
                If Day = 7 Then
                    JD = JD - 2
                    Out.tText = "ס^ז קידוש לבנה כל הלילה"
                Else
                    Out.tText = Format(HoursToDate(Heloki), "H:mm") & " לפנות בוקר ס^ז קידוש לבנה"
                End If
            End If
        End If
        NJDTLD(JD, TP.nTimeZone, CShort(TP.nSummer), Hy1, Hm1, Hd1, Heloki)
        Out.dDate = (CivilDate(Hy1, Hm1, Hd1, Heloki))

        ' The '^' markers in the text become '״', so the stored abbreviation is displayed with the
        ' standard mark.
        Out.tText = Out.tText.Replace("^", "״")
        Return (Out)

    End Function
End Module
