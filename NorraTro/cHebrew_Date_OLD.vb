''' <summary>
''' Converts between Gregorian dates, whole day numbers and Hebrew calendar dates, and formats the
''' results as Hebrew letter numerals, month and weekday names and weekly readings. The constructor
''' fills a per-instance table of year-start day numbers by adding up year lengths. Each year length
''' comes from the 19-year leap rule in IsLeap and a per-year type digit read by Siman_Year.
''' JdToHdate and HdateToJd walk month lengths from SetNumDaysMonth, starting from that table.
''' Hebrew dates travel between methods as "day/month/year" text, which the wrapper methods split
''' back into numbers. Parasha combines these pieces to pick a row and column in a fixed reading
''' table.
''' </summary>
Class cHebrew_Date_OLD
    ''' <summary>
    ''' Entries 1..7000 hold the day number of the first day of each Hebrew year, written once by
    ''' SetJdFirstDayOfYear. Entry 0 is never written. Every conversion indexes this array by year,
    ''' so any year outside 0..7000 raises IndexOutOfRangeException.
    ''' </summary>
    Dim JdFirstDayOfYear(7000) As Integer 'index = Hebrew year

    ''' <summary>
    ''' Carries a Hebrew date as plain numbers. DateToHebrew_Date and Jd_To_Hebrew_Date fill Day,
    ''' Month and Year, and Parasha reads those three fields.
    ''' </summary>
    Public Structure Hebrew_Date
        Dim Day As Short
        Dim Month As Short
        Dim Year As Short
        Dim Hours As Single
    End Structure

    ''' <summary>
    ''' The year-start table is built immediately because JdToHdate, HdateToJd and everything
    ''' layered on them index it; an instance is therefore usable as soon as it is constructed.
    ''' </summary>
    Public Sub New()
        Call SetJdFirstDayOfYear()
    End Sub

    ''' <summary>
    ''' Reads the digit at 1-based position Hy and subtracts 1, so the characters 0, 1 and 2 become
    ''' -1, 0 and 1; a 2 at position Hy yields 1, a complete year. The string lives in a Static
    ''' local of an instance method, so it is assembled on the first call and reused by later calls
    ''' on the same instance.
    ''' </summary>
    Private Function Siman_Year(Hy As Short) As Short
        'returns -1 for a deficient year, 0 for a regular year and 1 for a complete year

        Static Siman_Year_Str As String

        ' Year 0 has no position in the 1-based string, and Mid rejects a start of 0, so year 0 is
        ' answered with 0 before Mid is reached.
        If Hy = 0 Then MsgBox("Hy=0") : Return 0

        ' Nothing marks the first call on this instance, so the long concatenation below runs only
        ' once.
        If Siman_Year_Str = Nothing Then
            ' One type digit per year, starting with year 1; each following statement appends the
            ' digits of later years in order, so character n always belongs to year n.
            Siman_Year_Str = "22012210210212012201202120122012210210212021201220122102012210212012201220120122102210212012021201220122102102120212012021201220122102102120212012201220120122102120122012021221020122102120120212012021221021022102120120212012201221021202120120122012201221021021201220120212012201221021021202120120212210201221021201220122012012210221021201201220122012210210212021201202120122012210210212021201220122012012210212012201202122102012210212012021201202122102102210212012021201220122102102210212"
            Siman_Year_Str += "01220122012210210212012201202120122012210210212021201202122102012210210212021201220122102210212012012201220122102102120212012021201220122102102120212012201220120122102120122012012201220122102120120212012021221021022102120120212012201221021022102120122012201201221021201220120212012201221021021202120120212210201221021021202120122012210221021201201220122012210210212021201202120122012210210212021201202120122012210212012201201220122012210212012012201202122102102210212012021201220122102102210212012201220120122102120122012021201220122102"
            Siman_Year_Str += "102120212012021221020122102102120212012201221020122102120122012201221021021202120120212012201221021021202120120212012201221021201220120122012201221021201201220120212210210221021201202120122012210210221021201220122012012210212012201201220122012210210212021201202122102012210210212021201220122102012210212012201220122102102120212012021201220122102102120212012021201220122102102120212012201220122102120120122012021221021022102120120212012201221021022102120120212012201221021201220120122012201221021021202120120212210201221021021202120122012"
            Siman_Year_Str += "21020122102120122012201201221021202120120212012201221021021202120120212012201221021021202120122012201201221021201220120212210210221021201202120122012210210221021201202120122012210212012201201220122012210210212012201202122102012210210212021201202122102012210212012201220120122102120212012012201220122102102120212012021201220122102102120212012201220120122102120122012021221021022102120120212012201221021022102120120212012201221021021202120122012201221021021201220120212210201221021021202120"
            Siman_Year_Str += "120212210201221021201220122012012210212021201201220122012210210212021201202120122012210210212021201220122012012210212012201201220122102210212012021201220122102102210212012021201220122102102120212012201220122102102120122012021221020122102102120212012021221020122102120120212012201221021202120120122012201221021021202120120212012201221021021202120120212012201221021201220120122012210221021201202120122012210210221021201202120122012210210212021201220122012012210212012201202122102012210210212"
            Siman_Year_Str += "02120120212210201221021201202120122012210210221021201220122012210210212021201202120122012210210212021201202120122012210212012201201220122102210212012012201220122102102210212012021201220122102102120212012201220120122102120122012012201220122102102120212012021221020122102120120212012201221021022102120122012201221021021202120120212012201221021021202120120212012201221021021202120122012210221021201201220122012210210221021201202120122012210210212021201220120122012210212012201201220122012210210212021201202122102012210212012021201220122102"
            Siman_Year_Str += "102210212012201220120122102120212012021201220122102102120212012021201220122102102120212012201221022102102120122012201221021022102120120212012201221021021202120120212012201221021201220120122012201221021021201220120212210201221021201202120120212210210221021201220122012012210212021201201220122012210210212021201202120122012210210212021201220122102012210212012201220122102102210212012021201220122102102120212012021201220122102102120212012201220122102102120122012021221020122102120120212012021"
            Siman_Year_Str += "22102102210212012201220120122102120212012012201220122102102120212012021201220122102102120212012201221020122102120122012201201221022102120120212012201221021021202120120212012201221021021202120122012201221021021201220120212210201221021201202120120212210210221021201202120122012210212021201201220122012210210212012201202120122012210210212021201202122102012210212012201220120122102210212012021201220122102102120212012021201220122102102120212012201220120122102120122012021221020122102120120212012021221021022102120120212012201221021022102120"
            Siman_Year_Str += "1220122012210210212012201202120122012210210212021201202122102012210212012201220120122102210212012012201220122102102120212012021201220122102102120212012201220120122102120122012012201220122102120120212012021221021022102120120212012201221021022102120122012201221021021201220120212012201221021021202120120212210201221021021202120122012210221021201201220122012210210212021201202120122012210210212021201220122012012210212012201201220122012210212012021201202122102102210212012021201220122102102210212"
            Siman_Year_Str += "0122012201201221021201220120212012201221021021202120120212210201221021021202120122012210221021201201220122012210210212021201202120122012210210212021201202120122012210212012201201220122012210212012012201202122102102210212012021201220122102102210212012201220120122102120122012021201220122102102120212012021221020122102102120212012201221020122102120122012201221021021202120120212012201221021021202120120212012201221021021202120122012201221021201201220120212210210221021201202120122012210210221021201220122012012210212012201201220122012"
            Siman_Year_Str += "210210212021201202122102012210210212021201220122102012210212012201220120122102120212012021201220122102102120212012021201220122102102120212012201220122102120120122012021221021022102120120212012201221021022102120120212012201221021201220120122012201221021021201220120212210201221021021202120122012210201221021201220122012012210212021201202120122012210210212021201202120122012210210212021201220122012012210212012201202122102102210212012021201220122102102210212012021201220122102120122012012201"
            Siman_Year_Str += "22012210210212012201202122102012210210212021201202122102012210212012201220120122102120212012012201220122102102120212012021201220122102102120212012201220120122102120122012021221021022102120120212012201221021022102120120212012201221021021202120122012201221021021201220120212210201221021021202120120212210201221021201202120122012210212021201201220122012210210212021201202120122012210210212021201220122012012210212012201201220122102210212012021201220122102102210212012021201220122102102120212012201220120122102120122012021221020122102102120"
            Siman_Year_Str += "2120120212210201221021201202120122012210212021201201220122012210210212021201202120122012210210212021201202120122012210212012201201220122102210212012012201220122102102210212012021201220122102102120212012201220120122102120122012021221020122102102120212012021221020122102120120212012201221021022102120122012201221021021202120120212012201221021021202120120212012201221021201220120122012210221021201201220122012210210221021201202120122012210210212021201220122012012210212012201201220122012210210"
            Siman_Year_Str += "2120212012021221020122102120120212012201221021022102120122012201221021021202120120212012201221021021202120120212012201221021021202120122012210221021201201220122012210210221021201202120122012210210212021201202120122012210212012201201220122012210210212021201202122102012210212012021201220122102102210212012201220120122102120212012021201220122102102120212012021201"
        End If

        Return Val(Mid(Siman_Year_Str, Hy, 1)) - 1
    End Function

    ''' <summary>
    ''' Seven of every nineteen years are leap: those whose remainder mod 19 is 0, 3, 6, 8, 11, 14
    ''' or 17. For example, 5784 Mod 19 = 8, so that year is leap, and 5778 Mod 19 = 2, so it is
    ''' not.
    ''' </summary>
    Public Function IsLeap(Hy As Short) As Boolean
        Select Case Hy Mod 19
            Case 3, 8, 11, 14, 17, 0, 6
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' A base of 354 or 384 shifted by the year type gives 353, 354 or 355 days, or 383, 384 or 385
    ''' days. These totals equal the sums of the month lengths set by SetNumDaysMonth. That match
    ''' keeps the year starts in JdFirstDayOfYear consistent with the month walks in JdToHdate and
    ''' HdateToJd.
    ''' </summary>
    Private Function MyDaysOfYear(Hy As Short) As Short
        Select Case IsLeap(Hy)
            Case False
                Return 354 + Siman_Year(Hy)
            Case True
                Return 384 + Siman_Year(Hy)
        End Select
    End Function

    ''' <summary>
    ''' Parameters and result are untyped and converted at run time. Hmonth indexes the 0..13 array,
    ''' so month 13 of an ordinary year returns 0, as does month 0, whose slot is never written.
    ''' </summary>
    Public Function DaysOfMonth(Hyear, Hmonth)
        Dim MonthNumDays(13) As Short
        SetNumDaysMonth(Hyear, MonthNumDays)
        Return MonthNumDays(Hmonth)
    End Function

    ''' <summary>
    ''' Writes indices 1..13 of the caller's array, which needs at least 14 elements; index 0 is
    ''' left alone. It works in two passes: first a 30/29 alternation by parity, then an adjustment
    ''' of months 2 and 3 for the year type.
    ''' </summary>
    Public Sub SetNumDaysMonth(Hy As Short, ByRef MonthDaysNum() As Short)

        Dim i As Short, OffPre6 As Short
        ' Ordinary year: odd months get 30 days and even months get 29, which totals 354 before
        ' the adjustment. Month 13 is set to 0 so that DaysOfMonth and any walk over 13 months see
        ' no thirteenth month.
        If IsLeap(Hy) = False Then
            For i = 1 To 12
                If i Mod 2 = 0 Then MonthDaysNum(i) = 29
                If i Mod 2 = 1 Then MonthDaysNum(i) = 30
            Next
            MonthDaysNum(13) = 0
        ElseIf IsLeap(Hy) = True Then   'leap year
            For i = 1 To 13
                OffPre6 = 0
                If i < 6 Then
                    OffPre6 = 0
                Else
                    OffPre6 = 1
                End If
                If (i + OffPre6) Mod 2 = 0 Then MonthDaysNum(i) = 29
                If (i + OffPre6) Mod 2 = 1 Then MonthDaysNum(i) = 30
            Next
        End If

        ' Only months 2 and 3 change. A deficient year makes both 29 days, one day fewer than
        ' regular. A complete year makes both 30 days, one day more. A regular year keeps 29 and
        ' 30.
        Select Case Siman_Year(Hy)
            Case -1 'deficient year
                MonthDaysNum(2) = 29
                MonthDaysNum(3) = 29
            Case 0 'regular year

            Case 1 'complete year
                MonthDaysNum(2) = 30
                MonthDaysNum(3) = 30
        End Select
    End Sub

    ''' <summary>
    ''' Chains year starts: each entry is the previous entry plus that year's length from
    ''' MyDaysOfYear. A wrong type digit for one year therefore shifts the start of every later
    ''' year. Summing years 1..6999 fills entries 2..7000.
    ''' </summary>
    Private Sub SetJdFirstDayOfYear()
        ' The start of year 1. JdToHdate subtracts this same constant, so all of its offsets are
        ' counted from this day.
        JdFirstDayOfYear(1) = 347998
        For i As Short = 1 To 6999
            JdFirstDayOfYear(i + 1) = JdFirstDayOfYear(i) + MyDaysOfYear(i)
        Next
    End Sub

    ''' <summary>
    ''' Builds a three-letter year code from three parts: the weekday of month 1 day 1, the
    ''' year-type letter, and the weekday of day 15 of month 7 in an ordinary year or month 8 in a
    ''' leap year. Weekdays are 1..7 with Sunday = 1, from JdToDay. Gim turns each weekday into one
    ''' letter followed by a geresh, which the final Replace strips. Example: start on day 5, a
    ''' regular year, and that 15th on day 7 give ה׳ + כ + ז׳, which becomes הכז, one of the codes
    ''' Parasha matches.
    ''' </summary>
    Public Function YearSimanString(Hy As Short) As String
        Dim Shana_Number = Siman_Year(Hy) 'returns -1 to 1
        Dim siman_year_tusqa_letter As String = ""
        Select Case Shana_Number
            Case -1 : siman_year_tusqa_letter = "ח"
            Case 0 : siman_year_tusqa_letter = "כ"
            Case 1 : siman_year_tusqa_letter = "ש"
        End Select

        Dim Shana_beginDD As Short = JdToDay(HdateToJd(Hy, 1, 1))

        Dim Shana_endDD As Short

        ' In a leap year HebMonthName shifts months 7..12 up by one to make room for the second
        ' Adar, so month 8 there is the slot that month 7 holds in an ordinary year.
        Select Case IsLeap(Hy)
            Case False
                Shana_endDD = JdToDay(HdateToJd(Hy, 7, 15))
            Case True
                Shana_endDD = JdToDay(HdateToJd(Hy, 8, 15))
        End Select

        Return (Gim(Shana_beginDD) + siman_year_tusqa_letter + Gim(Shana_endDD)).Replace("׳", "")

    End Function

    ''' <summary>
    ''' Maps a day number to "day/month/year" text in three steps. First it estimates the year. Then
    ''' it steps back through JdFirstDayOfYear until a year start is at or before the day. Finally
    ''' it subtracts month lengths from SetNumDaysMonth until the remaining offset falls inside a
    ''' month.
    ''' </summary>
    Public Function JdToHdate(JD As Integer) As String ' returns heb date as string Dd/mm/yyyy
        ' A day number of 0 returns early without touching the table, so callers that split the
        ' text get zeros.
        If JD = 0 Then Return "0/0/0"

        Dim MonthNumDays(13) As Short
        Dim Dh As Integer
        Dim MonthEastNumday_UpTo_CurMh As Integer 'Julian days until 1 of target month (begin)
        Dim Hy, Hm, Hd As Short
        Dim DaysToYear As Double
        Dim DaysOfYear As Double

        ' Dh and DaysToYear are both measured from the start of year 1, so they can be compared
        ' directly.
        Dh = JD - 347998

        DaysOfYear = 365.2422118946605
        ' The day count is divided by the average year length and 2 is added, because the loop
        ' below can only step downward. Example: Dh = 2110020 gives about 5777.04; CInt gives
        ' 5777, so the first guess is 5779.
        Hy = CInt(Dh / DaysOfYear) + 2
        DaysToYear = JdFirstDayOfYear(Hy) - 347998
        ' Stops at the first year whose start offset is at or below Dh; that is the year
        ' containing the day.
        Do While Dh < DaysToYear 'the guess is past the date - step back one year
            Hy = Hy - 1
            DaysToYear = JdFirstDayOfYear(Hy) - 347998
        Loop
        SetNumDaysMonth(Hy, MonthNumDays)
        ' Starts the running offset at the year start; each completed month's length is then added
        ' to it.
        MonthEastNumday_UpTo_CurMh = DaysToYear
        Dim MonthsNum As Short
        If IsLeap(Hy) = True Then
            MonthsNum = 13
        Else
            MonthsNum = 12
        End If

        Dim i As Short
        ' The loop covers 13 months only in a leap year, so the zero-length month 13 of an
        ' ordinary year is never visited.
        For i = 1 To MonthsNum
            Hm = i
            ' Exits when Dh lies before the end of month i; Hm already holds i at that point.
            If Dh < MonthEastNumday_UpTo_CurMh + MonthNumDays(i) Then Exit For
            MonthEastNumday_UpTo_CurMh = MonthEastNumday_UpTo_CurMh + MonthNumDays(i)
        Next
        ' The day is the offset into the month plus 1, so a Dh equal to the month's first offset
        ' gives day 1.
        Hd = Dh - MonthEastNumday_UpTo_CurMh + 1
        Return Hd.ToString & "/" & Hm.ToString & "/" & Hy.ToString
    End Function

    ''' <summary>
    ''' Inverse of JdToHdate. The result is the year start, plus the full lengths of months 1..Hm-1,
    ''' plus Hd-1. Example: month 3, day 10 of a regular year adds 30 + 29 + 9 = 68 days to
    ''' JdFirstDayOfYear(Hy). Month 1 adds no month lengths, and a day beyond the month's length
    ''' carries on into the following month's days.
    ''' </summary>
    Public Function HdateToJd(Hy As Short, Hm As Short, Hd As Short) As Integer
        Dim HdateToJd_r As Integer = JdFirstDayOfYear(Hy)
        Dim MonthNumDays(13) As Short
        SetNumDaysMonth(Hy, MonthNumDays)
        For i As Short = 1 To Hm - 1               'end at Hm-1 because in next line we add the number of days less than hd
            HdateToJd_r = HdateToJd_r + MonthNumDays(i)
        Next
        HdateToJd_r = HdateToJd_r + (Hd - 1)
        Return HdateToJd_r
    End Function

    ''' <summary>
    ''' Maps remainder 0 of (JD - 5) Mod 7 to 7, giving weekdays 1..7 with Sunday = 1, the numbering
    ''' Parasha and WeekDayNameLang use. Example: DateToJD turns 2017-09-21 into 2458018; 2458013
    ''' Mod 7 = 5, which is Thursday and agrees with the note below.
    ''' </summary>
    Public Function JdToDay(JD As Integer) As Short
        '     תשרי 1 2017-09-21 היה יום חמישי

        Dim JdToDay_r As Short = (JD - 5) Mod 7
        If JdToDay_r = 0 Then
            Return 7
        Else
            Return JdToDay_r
        End If

    End Function

    ''' <summary>
    ''' Produces the day number at local noon with zero zone and summer offsets. The noon half-day
    ''' cancels the .5 that JDg and JDj return, so the result is whole. Example: 2017-09-21 gives
    ''' 2458017.5 + 12/24 = 2458018. The Double is converted to Integer on return.
    ''' </summary>
    Public Function DateToJD(MyDate As Date) As Integer 'gives me int not single
        Dim S_JD As Double
        With MyDate
            LDTNJD(S_JD, 0, 0, .Year, .Month, .Day, 12)
        End With
        Return S_JD
    End Function

    ''' <summary>
    ''' Formats a Gregorian date as Hebrew day letters, month name and year letters. It splits
    ''' JdToHdate's text, where part 0 is the day, part 1 the month and part 2 the year.
    ''' </summary>
    Public Function DateToHebDate(MyDate As Date) As String
        Dim S_JD As Integer = DateToJD(MyDate)
        Dim S_Hebrew_Date = Split(JdToHdate(S_JD), "/")
        ' Gim(5778) returns ה׳תשע״ח. The Substring below drops the first two characters, the
        ' thousands letter and its geresh, which leaves תשע״ח.
        Dim Gim_Month As String = Gim(Val(S_Hebrew_Date(2)))
        Dim Gim_Day As String = Gim(Val(S_Hebrew_Date(0)))
        ' Two-letter days come back from Gim with a gershayim, so 15 becomes ט״ו and then טו here.
        ' Single-letter days keep their geresh: day 1 stays א׳.
        Gim_Day = Gim_Day.Replace("״", "")
        ' HebMonthName needs the year as well as the month, because the month numbering after
        ' month 5 depends on whether the year is leap.
        Return Gim_Day & " " & HebMonthName(Val(S_Hebrew_Date(2)), Val(S_Hebrew_Date(1))) & " " & Gim_Month.Substring(2, Gim_Month.Length - 2)
    End Function

    ''' <summary>
    ''' Parses JdToHdate's text back into numbers with Val, and Short fields receive the results.
    ''' Hours keeps its default value of 0.
    ''' </summary>
    Public Function DateToHebrew_Date(MyDate As Date) As Hebrew_Date
        Dim S_JD As Integer = DateToJD(MyDate)
        Dim S_Hebrew_Date = Split(JdToHdate(S_JD), "/")

        DateToHebrew_Date.Year = Val(S_Hebrew_Date(2))
        DateToHebrew_Date.Day = Val(S_Hebrew_Date(0))
        DateToHebrew_Date.Month = Val(S_Hebrew_Date(1))
    End Function

    ''' <summary>
    ''' Same parsing as DateToHebrew_Date, but starting from a day number instead of a Date, so it
    ''' skips the noon conversion.
    ''' </summary>
    Public Function Jd_To_Hebrew_Date(Jd As Integer) As Hebrew_Date
        Dim S_Hebrew_Date = Split(JdToHdate(Jd), "/")

        Jd_To_Hebrew_Date.Year = Val(S_Hebrew_Date(2))
        Jd_To_Hebrew_Date.Day = Val(S_Hebrew_Date(0))
        Jd_To_Hebrew_Date.Month = Val(S_Hebrew_Date(1))
    End Function

    ''' <summary>
    ''' Out-parameter form of JdToHdate. The day, month and year are parsed from the text into the
    ''' ByRef arguments; Hrs is not assigned here.
    ''' </summary>
    Public Sub NJDTHD(JD As Integer, ByRef Hy As Short, ByRef Hm As Short, ByRef Hd As Short, ByRef Hrs As Single)
        Dim HD_r As String
        HD_r = JdToHdate(JD) 'returns Dd/mm/yyyy
        Dim HB_d() As String = Split(HD_r, "/") 'split Hebrew date
        Hd = Val(HB_d(0))
        Hm = Val(HB_d(1))
        Hy = Val(HB_d(2))
    End Sub

    ''' <summary>
    ''' ByRef wrapper around HdateToJd. Only JD is written; the three date arguments are only read.
    ''' </summary>
    Public Sub HDTNJD(ByRef JD As Integer, ByRef Hy As Short, ByRef Hm As Short, ByRef Hd As Short)
        JD = HdateToJd(Hy, Hm, Hd)
    End Sub

    Public Function HebMonthName(Hyear As Short, Hmonth As Short) As String
        '    Hyear : year by Hebrew epoch
        '    Hmonth : month number in year ( same as Gregorian , from 1 to 13 )
        '    The functions checks if the year is leap or not and returns the month
        '    name from a list of 12 or 13 names HbM() .

        Dim HbM(14) As String, Mnum As Short
        ' Slot 0 holds a generic word, so month 0 returns it instead of a blank.
        HbM(0) = "חודש"
        HbM(1) = "תשרי"
        HbM(2) = "מרחשוון"
        HbM(3) = "כסליו"
        HbM(4) = "טבת"
        HbM(5) = "שבט"
        HbM(6) = "אדר"
        HbM(7) = "ניסן"
        HbM(8) = "אייר"
        HbM(9) = "סיוון"
        HbM(10) = "תמוז"
        HbM(11) = "מנחם אב"
        HbM(12) = "אלול"

        HbM(13) = ""
        ' The copy runs from 13 down to 8 so that each slot is read before it is overwritten.
        ' Afterwards the names from month 7 through the last month sit at 8..13, and slots 6 and 7
        ' receive the two Adar names. Example: month 8 of a leap year returns the name that month
        ' 7 has in an ordinary year.
        If IsLeap(Hyear) = True Then ' leap year, add Adar Sheni
            For Mnum = 13 To 8 Step -1
                HbM(Mnum) = HbM(Mnum - 1)
            Next
            HbM(6) = "אדר א'"
            HbM(7) = "אדר ב'"
            HbM(14) = ""
        End If
        ' Slots 13 and 14 can be blank. Any month above 14 raises IndexOutOfRangeException because
        ' the array ends at 14.
        Return HbM(Hmonth)
    End Function

    ''' <summary>
    ''' Writes a number as Hebrew letters. The parts are an optional thousands letter with a geresh,
    ''' a leading ת for 400, greedy letters for the rest, the 15/16 substitutions, and a gershayim
    ''' before the final letter. Example for 5778: thousands 5 gives ה׳; 778 - 400 = 378 gives ת;
    ''' then 300 gives ש, 70 gives ע and 8 gives ח. Three letters follow the geresh, so ״ goes
    ''' before the last one: ה׳תשע״ח.
    ''' </summary>
    Public Function Gim(Number As Short) As String

        Dim I As Short, Tst As Short, GimA As Short, NigdiItem(22) As String
        Dim GimT As String = ""
        Dim GimBase As String = ""
        Dim MinusMark As Short

        ' Special cases come first. Anything above 9999 gives ####, and 0 gives a fixed phrase. A
        ' negative number is converted from its absolute value and gets "-" appended after the
        ' letters.
        Select Case Number
            Case Is > 9999 : GimBase = "####"
            Case 0 : GimBase = "לפני הבריאה"
            Case Else
                If Number < 0 Then
                    MinusMark = -1
                    Number = Math.Abs(Number)
                End If
                Dim AlfBeit As String = "אבגדהוזחטיכלמנסעפצקרשת"

                'הגדרת סוגי המחוונים הדרושים - בגימטריה
                For I = 1 To 9
                    NigdiItem(I) = CStr(I)
                Next I
                ' Builds a value table parallel to AlfBeit. Positions 1..9 hold 1..9, 10..18 hold
                ' 10..90, and 19..22 hold 100..400, so NigdiItem(I) is the value of the I-th
                ' letter. The values are stored as strings and converted to Short when read.
                For I = 1 To 9
                    NigdiItem(I + 9) = CStr(I * 10)
                Next I
                For I = 1 To 4
                    NigdiItem(I + 18) = CStr(I * 100)
                Next I

                ' The thousands digit is 1..9, since Number is at most 9999 here, and it selects a
                ' letter by position, e.g. 5 gives ה.
                GimA = Int(Number / 1000)
                If GimA >= 1 Then GimT = Mid(AlfBeit, GimA, 1) & "׳"
                Tst = Number Mod 1000

                ' An exact multiple of 1000 is written in words. 1000 becomes " אלף" without its
                ' letter, and 3000 becomes ג׳ אלפים.
                If Tst = 0 Then
                    If GimA = 1 Then GimBase = " אלף"
                    If GimA > 1 Then GimBase = GimT & " אלפים"
                    If MinusMark = -1 Then GimBase = GimBase & "-"
                Else
                    ' One 400 is taken up front, and the greedy loop may take another. This gives
                    ' values from 800 up two ת: for example, 900 becomes ת, then 500 becomes ת
                    ' again, then 100 becomes ק, giving תתק.
                    If Tst >= 400 Then
                        GimT = GimT & "ת"
                        Tst = Tst - 400
                    End If
                    ' Greedy from the largest value down, with each letter used at most once per
                    ' pass. That is enough because every remainder in the hundreds, tens and units
                    ' needs only one letter. Example: 378 becomes ש (300), then ע (70), then ח
                    ' (8).
                    For I = 22 To 0 Step -1
                        GimA = NigdiItem(I)
                        ' Index 0 has no letter, so the loop ends there before any comparison.
                        If I = 0 Then Exit For
                        If Tst >= GimA Then
                            GimT = GimT & Mid(AlfBeit, I, 1)
                            Tst = Tst - GimA
                        End If
                    Next I
                    ' A remainder of 15 or 16 comes out as יה or יו and is rewritten as טו or טז.
                    ' Only the last two letters are checked, so 115 also becomes קטו.
                    If Len(GimT) > 1 Then
                        If Mid(GimT, Len(GimT), 1) = "ה" And Mid(GimT, Len(GimT) - 1, 1) = "י" Then GimT = Left(GimT, Len(GimT) - 2) & "טו"
                        If Mid(GimT, Len(GimT), 1) = "ו" And Mid(GimT, Len(GimT) - 1, 1) = "י" Then GimT = Left(GimT, Len(GimT) - 2) & "טז"
                    End If
                    ' GPos is the position of the thousands geresh, or 0 if there is none. When at
                    ' least two letters follow it, ״ is inserted before the final letter, e.g. טו
                    ' becomes ט״ו and ה׳תשעח becomes ה׳תשע״ח. With one letter after the geresh, as
                    ' in 5001 = ה׳א, nothing is inserted.
                    Dim GPos As Short = InStr(GimT, "׳")
                    If Len(GimT) - GPos >= 2 Then GimT = Left(GimT, Len(GimT) - 1) & "״" & Right(GimT, 1)
                    ' A lone letter gets a geresh instead, e.g. 5 becomes ה׳. YearSimanString
                    ' relies on this and strips the geresh again.
                    If Len(GimT) = 1 Then GimT = GimT & "׳"
                    GimBase = GimT
                    If MinusMark = -1 Then GimBase = GimBase & "-"
                End If
        End Select
        Return GimBase

    End Function

    ''' <summary>
    ''' Reverses Gim for strings that begin with a thousands letter and a geresh. It splits at the
    ''' geresh, multiplies the first part by 1000, and adds the LetterValue of each character of the
    ''' second part; ״ counts as 0. Example: ה׳תשע״ח gives 5 × 1000 + 400 + 300 + 70 + 8 = 5778.
    ''' When the second character is not a geresh, a message is shown and the function returns 0.
    ''' </summary>
    Public Function ArcGim(GimStr As String) As Short
        Dim ArcGim_r As Short
        '** Currently ArcGim only handles numbers >= 1000

        If GimStr.Substring(1, 1) <> "׳" Then
            MsgBox("ArcGim לא חושב")
            Exit Function
        End If

        Dim Junk() As String = Split(GimStr, "׳")
        ArcGim_r = LetterValue(Junk(0)) * 1000
        For i As Short = 0 To Junk(1).Length - 1
            ArcGim_r += LetterValue(Junk(1).Substring(i, 1))
        Next i
        ArcGim = ArcGim_r
    End Function

    ' ************ Convert Hebrew letter to number ************
    Public Function LetterValue(Letter As String) As Short

        ' Only the 22 base letters have values. The empty string, final letter forms, punctuation
        ' and multi-character input all return 0, which lets ArcGim pass over ״.
        Select Case Letter
            Case "" : Return 0
            Case "א" : Return 1
            Case "ב" : Return 2
            Case "ג" : Return 3
            Case "ד" : Return 4
            Case "ה" : Return 5
            Case "ו" : Return 6
            Case "ז" : Return 7
            Case "ח" : Return 8
            Case "ט" : Return 9
            Case "י" : Return 10
            Case "כ" : Return 20
            Case "ל" : Return 30
            Case "מ" : Return 40
            Case "נ" : Return 50
            Case "ס" : Return 60
            Case "ע" : Return 70
            Case "פ" : Return 80
            Case "צ" : Return 90
            Case "ק" : Return 100
            Case "ר" : Return 200
            Case "ש" : Return 300
            Case "ת" : Return 400
            Case Else
                Return 0
        End Select

    End Function

    Public Function LmonthNameEng(ByRef l As Short) As String
        ' The list runs backwards in 4-character steps, so 50 - l*4 is the start of month l. For l
        ' = 1 the start is 46 and the result is "Jan"; for l = 12 the start is 2 and the result is
        ' "Dec".
        Return Mid(" Dec Nov Oct Sep Aug Jul Jun May Apr Mar Feb Jan", 50 - l * 4, 3)
    End Function

    ''' <summary>
    ''' Turns a Gregorian date into a day number at midnight, hence the .5. January and February
    ''' become months 13 and 14 of the previous year, which puts the leap day at the end of the
    ''' counted year. (153*Lm - 457)\5 counts the days from March up to Lm: 0 for March and 31 for
    ''' April. The two century terms drop three leap days every 400 years. Example for 2017-09-21:
    ''' 21 + 184 + 736709 - 20 + 5 + 1721118.5 = 2458017.5.
    ''' </summary>
    Public Function JDg(Ly As Short, Lm As Short, Ld As Short) As Double
        ' Ly and Lm are ByVal, so this shift changes only the local copies, not the caller's
        ' values.
        If Lm < 3 Then
            Lm += 12
            Ly -= 1
        End If
        Return Ld + (153 * Lm - 457) \ 5 + Int(365.25 * Ly) - Int(Ly * 0.01) + Int(Ly * 0.0025) + 1721118.5
    End Function
    ''' <summary>
    ''' Same month shift and count as JDg, but without the century corrections and with its own
    ''' constant. LDTNJD uses it for dates up to 1582-10-04.
    ''' </summary>
    Public Function JDj(Ly As Short, Lm As Short, Ld As Short) As Double
        If Lm < 3 Then
            Lm = Lm + 12
            Ly = Ly - 1
        End If
        Return Ld + (153 * Lm - 457) \ 5 + Int(365.25 * Ly) + 1721116.5
    End Function

    Public Sub LDTNJD(ByRef JD As Double, TimeZone As Single, Summer As Short, Ly As Short, Lm As Short, Ld As Short, hrs As Single)
        ' Packs the date as year + month/100 + day/10000 so that one comparison picks the
        ' calendar. For 1582-10-05 the value is 1582.1005, above the limit, so JDg is used.
        ' 1582-10-04 equals the limit, so JDj is used.
        If Ly + Lm / 100 + Ld / 10000 > 1582.1004 Then
            JD = JDg(Ly, Lm, Ld)
        Else
            JD = JDj(Ly, Lm, Ld)
        End If

        ' The local hour, less the zone and summer offsets, is added as a fraction of a day.
        ' Example: hrs 12, TimeZone 2 and Summer 1 add 9/24 = 0.375. DateToJD passes 12, 0 and 0,
        ' which adds exactly 0.5.
        JD += (hrs - TimeZone - Summer) / 24
    End Sub

    ''' <summary>
    ''' Wraps the value into 0 ≤ result &lt; 24. Int rounds toward negative infinity, so 26.5 gives
    ''' 2.5 and -1 gives 23.
    ''' </summary>
    Public Function FNW24(ByRef W) As Double    'converts W to range 0-23
        Return W - Int(W / 24) * 24
    End Function

    ''' <summary>
    ''' Int floors, so a negative value still yields a fraction between 0 and 1: -0.25 gives 0.75.
    ''' </summary>
    Public Function Fnw1(ByRef W) As Double 'returns only fraction part of W
        Return W - Int(CDbl(W))
    End Function

    ''' <summary>
    ''' Inverse of LDTNJD: splits a day number into a local calendar date and an hour. Trace with JD
    ''' 2458018 and zero offsets: Hours = 0.5 × 24 = 12; TS = 2458018; T5 = 16; T4 = 2458031; T3 =
    ''' 2459555; T2 = 6733; T1 = 2459228; L5 = 10; Nod = 21; Mon = 9; Yea = 2018 - 1 = 2017. The
    ''' result is 2017-09-21 at 12.
    ''' </summary>
    Public Sub NJDTLD(JD As Double, TimeZone As Single, Summer As Short, ByRef Ly As Short, ByRef Lm As Short, ByRef Ld As Short, ByRef Hours As Single)
        Dim TS As Integer ' int number of julian days
        Dim T1 As Integer, T2 As Integer, T3 As Integer, T4 As Integer
        Dim T5 As Integer, L5 As Integer, Nod As Integer, Mon As Integer
        Dim Yea As Integer


        ' For input outside this range the procedure returns without assigning any output
        ' argument.
        If Math.Abs(JD) > 10000000000.0# Then Exit Sub

        ' Day numbers change at noon, so adding 0.5 makes the fraction count from midnight. The
        ' zone and summer offsets are added next, and FNW24 wraps results such as 25 back to 1.
        Hours = Fnw1(JD + 0.5) * 24 + TimeZone + Summer
        Hours = FNW24(Hours)

        ' Convert JD to year, month & day, Note: JD 0 = January 1, 4713 B.C
        TS = Int(JD + (TimeZone + Summer) / 24 + 0.5)    'fixing

        ' 2299161 is what DateToJD yields for 1582-10-15 (JDg gives 2299160.5, plus 0.5). From
        ' that day on, the Gregorian correction applies, which matches the switch point in LDTNJD.
        If TS >= 2299161 Then
            ' T5 estimates the 100-year periods since the reference day, and T4 adds them back
            ' less one per four. This undoes the Gregorian leap-day omissions so the remaining
            ' steps can use plain 365.25-day years.
            T5 = Int((TS - 1867216 - 0.25) / 36524.25)
            T4 = TS + 1 + T5 - Int(0.25 * T5)
        Else
            T4 = TS
        End If
        T3 = T4 + 1524
        ' T2 counts 365.25-day years and T1 is the day count at the start of year T2. L5 then
        ' counts 30.6001-day months into that March-based year, and Nod is the day left over.
        T2 = Int(6680.0# + ((T3 - 2439870) - 122.1) / 365.25)
        T1 = 365 * T2 + Int(0.25 * T2)
        L5 = Int((T3 - T1) / 30.6001)
        Nod = T3 - T1 - Int(30.6001 * L5)
        Mon = L5 - 1
        ' L5 counts March as 4, so Mon above 12 wraps round to January or February. Those two
        ' months belong to year T2 - 4715, and March through December belong to the year before.
        If Mon > 12 Then Mon = Mon - 12
        Yea = T2 - 4715
        If Mon > 2 Then Yea = Yea - 1


        ' The ByRef outputs are written only here, after all the arithmetic is done.
        Lm = Mon
        Ld = Nod
        Ly = Yea

    End Sub

    ''' <summary>
    ''' Returns 13 when SignYear returns מעוברת, the same word Parasha's table uses to label its
    ''' leap-year columns, and 12 otherwise. The result is untyped.
    ''' </summary>
    Public Function MonthsNum(Hyear As Short)
        If SignYear(Hyear) = "מעוברת" Then
            MonthsNum = 13
        Else
            MonthsNum = 12
        End If
    End Function

    ''' <summary>
    ''' Looks up the weekly reading for the week that holds Hdate. The row is the week number within
    ''' the year, counted in Sunday-to-Saturday weeks. The column is the year's code from
    ''' YearSimanString: 1..7 for ordinary years and 8..14 for leap years, as labelled in row 0.
    ''' Hdate is a structure passed ByVal, so the changes made for the "-" case stay inside this
    ''' call.
    ''' </summary>
    Public Function Parasha(Hdate As Hebrew_Date, Chool As Boolean) As String
        ' Takes the date to check (Hebrew date) Hdate
        ' and returns the name of the parasha of the week that holds it

        Static Parashot_String(58) As String

        Dim ParIndex As Short, JdFirstDayBc As Short, HdateJD As Integer, MyYearSimanLetters As String
        Dim WeekNumInYear As Short, ShanaBeginBc As Short
        Dim ParashaString() As String = Nothing
        Dim Parashat_Dr As String

        ' The table is a Static local filled on the first call on an instance. Each row is one
        ' tab-separated string: field 0 is the row number and fields 1..14 are the readings for
        ' each year code.
        If Parashot_String(0) = "" Then
            ' Row 0 only labels the columns, and its codes match the Select Case branches below.
            ' WeekNumInYear is at least 1, so this row is never looked up.
            Parashot_String(0) = "0" & vbTab & "זחא פשוטה" & vbTab & "זשג פשוטה" & vbTab & "הכז פשוטה" _
                               & vbTab & "השא פשוטה" & vbTab & "גכה פשוטה" & vbTab & "בשה פשוטה" & vbTab & "בחג פשוטה" & vbTab & "זחג מעוברת" & vbTab & "זשה מעוברת" & vbTab & "החא מעוברת" _
                               & vbTab & "השג מעוברת" & vbTab & "גכז מעוברת" & vbTab & "בשז מעוברת" & vbTab & "בחה מעוברת"
            Parashot_String(1) = "1" & vbTab & "א' דר^ה" & vbTab & "א' דר^ה" & vbTab & "האזינו שובה" _
                               & vbTab & "האזינו שובה" & vbTab & "וילך שובה" & vbTab & "וילך שובה" & vbTab & "וילך שובה" & vbTab & "א' דר^ה" & vbTab & "א' דר^ה" _
                               & vbTab & "האזינו שובה" & vbTab & "האזינו שובה" & vbTab & "וילך שובה" & vbTab & "וילך שובה" & vbTab & "וילך שובה"
            Parashot_String(2) = "2" & vbTab & "האזינו שובה" & vbTab & "האזינו שובה" & vbTab & "יום הכיפורים" _
                               & vbTab & "יום הכיפורים" & vbTab & "האזינו" & vbTab & "האזינו" & vbTab & "האזינו" & vbTab & "האזינו שובה" & vbTab & "האזינו שובה" _
                               & vbTab & "יום הכיפורים" & vbTab & "יום הכיפורים" & vbTab & "האזינו" & vbTab & "האזינו" & vbTab & "האזינו"
            Parashot_String(3) = "3" & vbTab & "א' דסוכות" & vbTab & "א' דסוכות" & vbTab & "חוה^מ סוכות" _
                               & vbTab & "חוה^מ סוכות" & vbTab & "חוה^מ סוכות" & vbTab & "חוה^מ סוכות" & vbTab & "חוה^מ סוכות" & vbTab & "א' דסוכות" & vbTab & "א' דסוכות" _
                               & vbTab & "חוה^מ סוכות" & vbTab & "חוה^מ סוכות" & vbTab & "חוה^מ סוכות" & vbTab & "חוה^מ סוכות" & vbTab & "חוה^מ סוכות"
            Parashot_String(4) = "4" & vbTab & "שמ^ת #Chool# שמ^ע" & vbTab & "שמ^ת #Chool# שמ^ע" _
                               & vbTab & "בראשית" & vbTab & "בראשית" & vbTab & "בראשית" & vbTab & "בראשית" & vbTab & "בראשית" _
                               & vbTab & "שמ^ת #Chool# שמ^ע" & vbTab & "שמ^ת #Chool# שמ^ע" & vbTab & "בראשית" & vbTab & "בראשית" & vbTab & "בראשית" & vbTab & "בראשית" & vbTab & "בראשית"
            Parashot_String(5) = "5" & vbTab & "בראשית" & vbTab & "בראשית" & vbTab & "נח" _
                               & vbTab & "נח" & vbTab & "נח" & vbTab & "נח" & vbTab & "נח" & vbTab & "בראשית" & vbTab & "בראשית" _
                               & vbTab & "נח" & vbTab & "נח" & vbTab & "נח" & vbTab & "נח" & vbTab & "נח"
            Parashot_String(6) = "6" & vbTab & "נח" & vbTab & "נח" & vbTab & "לך לך" _
                               & vbTab & "לך לך" & vbTab & "לך לך" & vbTab & "לך לך" & vbTab & "לך לך" & vbTab & "נח" & vbTab & "נח" _
                               & vbTab & "לך לך" & vbTab & "לך לך" & vbTab & "לך לך" & vbTab & "לך לך" & vbTab & "לך לך"
            Parashot_String(7) = "7" & vbTab & "לך לך" & vbTab & "לך לך" & vbTab & "וירא" _
                               & vbTab & "וירא" & vbTab & "וירא" & vbTab & "וירא" & vbTab & "וירא" & vbTab & "לך לך" & vbTab & "לך לך" _
                               & vbTab & "וירא" & vbTab & "וירא" & vbTab & "וירא" & vbTab & "וירא" & vbTab & "וירא"
            Parashot_String(8) = "8" & vbTab & "וירא" & vbTab & "וירא" & vbTab & "חיי שרה" _
                               & vbTab & "חיי שרה" & vbTab & "חיי שרה" & vbTab & "חיי שרה" & vbTab & "חיי שרה" & vbTab & "וירא" & vbTab & "וירא" _
                               & vbTab & "חיי שרה" & vbTab & "חיי שרה" & vbTab & "חיי שרה" & vbTab & "חיי שרה" & vbTab & "חיי שרה"
            Parashot_String(9) = "9" & vbTab & "חיי שרה" & vbTab & "חיי שרה" & vbTab & "תולדות" _
                               & vbTab & "תולדות" & vbTab & "תולדות" & vbTab & "תולדות" & vbTab & "תולדות" & vbTab & "חיי שרה" & vbTab & "חיי שרה" _
                               & vbTab & "תולדות" & vbTab & "תולדות" & vbTab & "תולדות" & vbTab & "תולדות" & vbTab & "תולדות"
            Parashot_String(10) = "10" & vbTab & "תולדות" & vbTab & "תולדות" & vbTab & "ויצא" _
                               & vbTab & "ויצא" & vbTab & "ויצא" & vbTab & "ויצא" & vbTab & "ויצא" & vbTab & "תולדות" & vbTab & "תולדות" _
                               & vbTab & "ויצא" & vbTab & "ויצא" & vbTab & "ויצא" & vbTab & "ויצא" & vbTab & "ויצא"
            Parashot_String(11) = "11" & vbTab & "ויצא" & vbTab & "ויצא" & vbTab & "וישלח" _
                               & vbTab & "וישלח" & vbTab & "וישלח" & vbTab & "וישלח" & vbTab & "וישלח" & vbTab & "ויצא" & vbTab & "ויצא" _
                               & vbTab & "וישלח" & vbTab & "וישלח" & vbTab & "וישלח" & vbTab & "וישלח" & vbTab & "וישלח"
            Parashot_String(12) = "12" & vbTab & "וישלח" & vbTab & "וישלח" & vbTab & "וישב" _
                               & vbTab & "וישב" & vbTab & "וישב" & vbTab & "וישב" & vbTab & "וישב" & vbTab & "וישלח" & vbTab & "וישלח" _
                               & vbTab & "וישב" & vbTab & "וישב" & vbTab & "וישב" & vbTab & "וישב" & vbTab & "וישב"
            Parashot_String(13) = "13" & vbTab & "וישב חנוכה" & vbTab & "וישב חנוכה" & vbTab & "מקץ חנוכה" _
                               & vbTab & "מקץ חנוכה" & vbTab & "מקץ חנוכה" & vbTab & "מקץ חנוכה" & vbTab & "מקץ חנוכה" & vbTab & "וישב חנוכה" & vbTab & "וישב חנוכה" _
                               & vbTab & "מקץ חנוכה" & vbTab & "מקץ חנוכה" & vbTab & "מקץ חנוכה" & vbTab & "מקץ חנוכה" & vbTab & "מקץ חנוכה"
            Parashot_String(14) = "14" & vbTab & "מקץ" & vbTab & "מקץ זאת חנוכה" & vbTab & "ויגש" _
                               & vbTab & "ויגש" & vbTab & "ויגש" & vbTab & "ויגש" & vbTab & "ויגש" & vbTab & "מקץ" & vbTab & "מקץ זאת חנוכה" _
                               & vbTab & "ויגש" & vbTab & "ויגש" & vbTab & "ויגש" & vbTab & "ויגש" & vbTab & "ויגש"
            Parashot_String(15) = "15" & vbTab & "ויגש" & vbTab & "ויגש" & vbTab & "ויחי" _
                               & vbTab & "ויחי" & vbTab & "ויחי" & vbTab & "ויחי" & vbTab & "ויחי" & vbTab & "ויגש" & vbTab & "ויגש" _
                               & vbTab & "ויחי" & vbTab & "ויחי" & vbTab & "ויחי" & vbTab & "ויחי" & vbTab & "ויחי"
            Parashot_String(16) = "16" & vbTab & "ויחי" & vbTab & "ויחי" & vbTab & "שמות" _
                               & vbTab & "שמות" & vbTab & "שמות" & vbTab & "שמות" & vbTab & "שמות" & vbTab & "ויחי" & vbTab & "ויחי" _
                               & vbTab & "שמות" & vbTab & "שמות" & vbTab & "שמות" & vbTab & "שמות" & vbTab & "שמות"
            Parashot_String(17) = "17" & vbTab & "שמות" & vbTab & "שמות" & vbTab & "וארא" _
                               & vbTab & "וארא" & vbTab & "וארא" & vbTab & "וארא" & vbTab & "וארא" & vbTab & "שמות" & vbTab & "שמות" _
                               & vbTab & "וארא" & vbTab & "וארא" & vbTab & "וארא" & vbTab & "וארא" & vbTab & "וארא"
            Parashot_String(18) = "18" & vbTab & "וארא" & vbTab & "וארא" & vbTab & "בא" _
                               & vbTab & "בא" & vbTab & "בא" & vbTab & "בא" & vbTab & "בא" & vbTab & "וארא" & vbTab & "וארא" _
                               & vbTab & "בא" & vbTab & "בא" & vbTab & "בא" & vbTab & "בא" & vbTab & "בא"
            Parashot_String(19) = "19" & vbTab & "בא" & vbTab & "בא" & vbTab & "בשלח שירה" _
                               & vbTab & "בשלח שירה" & vbTab & "בשלח שירה" & vbTab & "בשלח שירה" & vbTab & "בשלח שירה" & vbTab & "בא" & vbTab & "בא" _
                               & vbTab & "בשלח שירה" & vbTab & "בשלח שירה" & vbTab & "בשלח שירה" & vbTab & "בשלח שירה" & vbTab & "בשלח שירה"
            Parashot_String(20) = "20" & vbTab & "בשלח שירה" & vbTab & "בשלח שירה" & vbTab & "יתרו" _
                               & vbTab & "יתרו" & vbTab & "יתרו" & vbTab & "יתרו" & vbTab & "יתרו" & vbTab & "בשלח שירה" & vbTab & "בשלח שירה" _
                               & vbTab & "יתרו" & vbTab & "יתרו" & vbTab & "יתרו" & vbTab & "יתרו" & vbTab & "יתרו"
            Parashot_String(21) = "21" & vbTab & "יתרו" & vbTab & "יתרו" & vbTab & "משפטים שקלים" _
                               & vbTab & "משפטים" & vbTab & "משפטים שקלים" & vbTab & "משפטים שקלים" & vbTab & "משפטים שקלים" & vbTab & "יתרו" & vbTab & "יתרו" _
                               & vbTab & "משפטים" & vbTab & "משפטים" & vbTab & "משפטים" & vbTab & "משפטים" & vbTab & "משפטים"
            Parashot_String(22) = "22" & vbTab & "משפטים שקלים" & vbTab & "משפטים שקלים" & vbTab & "תרומה" _
                               & vbTab & "תרומה שקלים" & vbTab & "תרומה" & vbTab & "תרומה" & vbTab & "תרומה" & vbTab & "משפטים" & vbTab & "משפטים" _
                               & vbTab & "תרומה" & vbTab & "תרומה" & vbTab & "תרומה" & vbTab & "תרומה" & vbTab & "תרומה"
            Parashot_String(23) = "23" & vbTab & "תרומה זכור" & vbTab & "תרומה" & vbTab & "תצוה זכור" _
                               & vbTab & "תצוה זכור" & vbTab & "תצוה זכור" & vbTab & "תצוה זכור" & vbTab & "תצוה זכור" & vbTab & "תרומה" & vbTab & "תרומה" _
                               & vbTab & "תצוה" & vbTab & "תצוה" & vbTab & "תצוה" & vbTab & "תצוה" & vbTab & "תצוה"
            Parashot_String(24) = "24" & vbTab & "תצוה" & vbTab & "תצוה זכור" & vbTab & "כי תשא" _
                               & vbTab & "כי תשא" & vbTab & "כי תשא פרה" & vbTab & "כי תשא פרה" & vbTab & "כי תשא פרה" & vbTab & "תצוה" & vbTab & "תצוה" _
                               & vbTab & "כי תשא" & vbTab & "כי תשא" & vbTab & "כי תשא" & vbTab & "כי תשא" & vbTab & "כי תשא"
            Parashot_String(25) = "25" & vbTab & "כי תשא פרה" & vbTab & "כי תשא פרה" & vbTab & "ויקהל פקודי פרה" _
                               & vbTab & "ויקהל פרה" & vbTab & "ויקהל פקודי החודש" & vbTab & "ויקהל פקודי החודש" & vbTab & "ויקהל פקודי החודש" & vbTab & "כי תשא" & vbTab & "כי תשא" _
                               & vbTab & "ויקהל" & vbTab & "ויקהל" & vbTab & "ויקהל שקלים" & vbTab & "ויקהל שקלים" & vbTab & "ויקהל שקלים"
            Parashot_String(26) = "26" & vbTab & "ויקהל פקודי החודש" & vbTab & "ויקהל פקודי החודש" & vbTab & "ויקרא החודש" _
                               & vbTab & "פקודי החודש" & vbTab & "ויקרא" & vbTab & "ויקרא" & vbTab & "ויקרא" & vbTab & "ויקהל שקלים" & vbTab & "ויקהל שקלים" _
                               & vbTab & "פקודי שקלים" & vbTab & "פקודי שקלים" & vbTab & "פקודי" & vbTab & "פקודי" & vbTab & "פקודי"
            Parashot_String(27) = "27" & vbTab & "ויקרא" & vbTab & "ויקרא" & vbTab & "צו הגדול" _
                               & vbTab & "ויקרא" & vbTab & "צו הגדול" & vbTab & "צו הגדול" & vbTab & "צו הגדול" & vbTab & "פקודי" & vbTab & "פקודי" _
                               & vbTab & "ויקרא זכור" & vbTab & "ויקרא" & vbTab & "ויקרא זכור" & vbTab & "ויקרא זכור" & vbTab & "ויקרא זכור"
            Parashot_String(28) = "28" & vbTab & "צו הגדול" & vbTab & "צו הגדול" & vbTab & "א' דפסח" _
                               & vbTab & "צו הגדול" & vbTab & "חוה^מ פסח" & vbTab & "חוה^מ פסח" & vbTab & "חוה^מ פסח" & vbTab & "ויקרא זכור" & vbTab & "ויקרא זכור" _
                               & vbTab & "צו" & vbTab & "צו זכור" & vbTab & "צו" & vbTab & "צו" & vbTab & "צו פרה"
            Parashot_String(29) = "29" & vbTab & "ז' דפסח" & vbTab & "חוה^מ פסח" & vbTab & "שמיני #Chool# ח' דפסח" _
                               & vbTab & "ז' דפסח" & vbTab & "שמיני" & vbTab & "שמיני" & vbTab & "שמיני" & vbTab & "צו פרה" & vbTab & "צו פרה" _
                               & vbTab & "שמיני פרה" & vbTab & "שמיני פרה" & vbTab & "שמיני פרה" & vbTab & "שמיני פרה" & vbTab & "שמיני החודש"
            Parashot_String(30) = "30" & vbTab & "שמיני" & vbTab & "שמיני" & vbTab & "תז^מ #Chool# שמיני" _
                               & vbTab & "שמיני" & vbTab & "תז^מ" & vbTab & "תז^מ" & vbTab & "תז^מ" & vbTab & "שמיני החודש" & vbTab & "שמיני החודש" _
                               & vbTab & "תזריע החודש" & vbTab & "תזריע החודש" & vbTab & "תזריע החודש" & vbTab & "תזריע החודש" & vbTab & "תזריע"
            Parashot_String(31) = "31" & vbTab & "תז^מ" & vbTab & "תז^מ" & vbTab & "אח^ק #Chool# תז^מ" _
                               & vbTab & "תז^מ" & vbTab & "אח^ק" & vbTab & "אח^ק" & vbTab & "אח^ק" & vbTab & "תזריע" & vbTab & "תזריע" _
                               & vbTab & "מצורע" & vbTab & "מצורע" & vbTab & "מצורע הגדול" & vbTab & "מצורע הגדול" & vbTab & "מצורע הגדול"
            Parashot_String(32) = "32" & vbTab & "אח^ק" & vbTab & "אח^ק" & vbTab & "אמור #Chool# אח^ק" _
                               & vbTab & "אח^ק" & vbTab & "אמור" & vbTab & "אמור" & vbTab & "אמור" & vbTab & "מצורע הגדול" & vbTab & "מצורע הגדול" _
                               & vbTab & "אח^מ הגדול" & vbTab & "אח^מ הגדול" & vbTab & "א' דפסח" & vbTab & "א' דפסח" & vbTab & "חוה^מ פסח"
            Parashot_String(33) = "33" & vbTab & "אמור" & vbTab & "אמור" & vbTab & "בהר #Chool# אמור" _
                               & vbTab & "אמור" & vbTab & "בה^ב" & vbTab & "בה^ב" & vbTab & "בה^ב" & vbTab & "חוה^מ פסח" & vbTab & "חוה^מ פסח" _
                               & vbTab & "ז' דפסח" & vbTab & "חוה^מ פסח" & vbTab & "אח^מ #Chool# שמיני דפסח" & vbTab & "אח^מ #Chool# שמיני דפסח" & vbTab & "אח^מ"
            Parashot_String(34) = "34" & vbTab & "בה^ב" & vbTab & "בה^ב" & vbTab & "בחוקותי #Chool# בה^ב" _
                               & vbTab & "בה^ב" & vbTab & "במדבר" & vbTab & "במדבר" & vbTab & "במדבר" & vbTab & "אח^מ" & vbTab & "אח^מ" _
                               & vbTab & "קדושים" & vbTab & "קדושים" & vbTab & "קדושים #Chool# אח^מ" & vbTab & "קדושים #Chool# אח^מ" & vbTab & "קדושים"
            Parashot_String(35) = "35" & vbTab & "במדבר" & vbTab & "במדבר" & vbTab & "במדבר" _
                               & vbTab & "במדבר" & vbTab & "נשא #Chool# ב' דשבועות" & vbTab & "נשא #Chool# ב' דשבועות" & vbTab & "נשא" & vbTab & "קדושים" & vbTab & "קדושים" _
                               & vbTab & "אמור" & vbTab & "אמור" & vbTab & "אמור #Chool# קדושים" & vbTab & "אמור #Chool# קדושים" & vbTab & "אמור"
            Parashot_String(36) = "36" & vbTab & "נשא" & vbTab & "נשא" & vbTab & "נשא" _
                               & vbTab & "נשא" & vbTab & "בהעלותך #Chool# נשא" & vbTab & "בהעלותך #Chool# נשא" & vbTab & "בהעלותך" & vbTab & "אמור" & vbTab & "אמור" _
                               & vbTab & "בהר" & vbTab & "בהר" & vbTab & "בהר #Chool# אמור" & vbTab & "בהר #Chool# אמור" & vbTab & "בהר"
            Parashot_String(37) = "37" & vbTab & "בהעלותך" & vbTab & "בהעלותך" & vbTab & "בהעלותך" _
                               & vbTab & "בהעלותך" & vbTab & "שלח #Chool# בהעלותך" & vbTab & "שלח #Chool# בהעלותך" & vbTab & "שלח" & vbTab & "בהר" & vbTab & "בהר" _
                               & vbTab & "בחוקותי" & vbTab & "בחוקותי" & vbTab & "בחוקותי #Chool# בהר" & vbTab & "בחוקותי #Chool# בהר" & vbTab & "בחוקותי"
            Parashot_String(38) = "38" & vbTab & "שלח" & vbTab & "שלח" & vbTab & "שלח" _
                               & vbTab & "שלח" & vbTab & "קרח #Chool# שלח" & vbTab & "קרח #Chool# שלח" & vbTab & "קרח" & vbTab & "בחוקותי" & vbTab & "בחוקותי" _
                               & vbTab & "במדבר" & vbTab & "במדבר" & vbTab & "במדבר #Chool# בחוקותי" & vbTab & "במדבר #Chool# בחוקותי" & vbTab & "במדבר"
            Parashot_String(39) = "39" & vbTab & "קרח" & vbTab & "קרח" & vbTab & "קרח" _
                               & vbTab & "קרח" & vbTab & "חוקת #Chool# קרח" & vbTab & "חוקת #Chool# קרח" & vbTab & "חוקת" & vbTab & "במדבר" & vbTab & "במדבר" _
                               & vbTab & "נשא" & vbTab & "נשא" & vbTab & "נשא #Chool# במדבר" & vbTab & "נשא #Chool# במדבר" & vbTab & "נשא #Chool# ב' דשבועות"
            Parashot_String(40) = "40" & vbTab & "חוקת" & vbTab & "חוקת" & vbTab & "חוקת" _
                               & vbTab & "חוקת" & vbTab & "בלק #Chool# חוקת בלק" & vbTab & "בלק #Chool# חוקת בלק" & vbTab & "בלק" & vbTab & "נשא" & vbTab & "נשא #Chool# ב' דשבועות" _
                               & vbTab & "בהעלותך" & vbTab & "בהעלותך" & vbTab & "בהעלותך #Chool# נשא" & vbTab & "בהעלותך #Chool# נשא" & vbTab & "בהעלותך #Chool# נשא"
            Parashot_String(41) = "41" & vbTab & "בלק" & vbTab & "בלק" & vbTab & "בלק" _
                               & vbTab & "בלק" & vbTab & "פינחס" & vbTab & "פינחס" & vbTab & "פינחס" & vbTab & "בהעלותך" & vbTab & "בהעלותך #Chool# נשא" _
                               & vbTab & "שלח" & vbTab & "שלח" & vbTab & "שלח #Chool# בהעלותך" & vbTab & "שלח #Chool# בהעלותך" & vbTab & "שלח #Chool# בהעלותך"
            Parashot_String(42) = "42" & vbTab & "פינחס" & vbTab & "פינחס" & vbTab & "פינחס" _
                               & vbTab & "פינחס" & vbTab & "מטות מסעי" & vbTab & "מטות מסעי" & vbTab & "מטות מסעי" & vbTab & "שלח" & vbTab & "שלח #Chool# בהעלותך" _
                               & vbTab & "קרח" & vbTab & "קרח" & vbTab & "קרח #Chool# שלח" & vbTab & "קרח #Chool# שלח" & vbTab & "קרח #Chool# שלח"
            Parashot_String(43) = "43" & vbTab & "מטות מסעי" & vbTab & "מטות מסעי" & vbTab & "מטות מסעי" _
                               & vbTab & "מטות מסעי" & vbTab & "דברים חזון" & vbTab & "דברים חזון" & vbTab & "דברים חזון" & vbTab & "קרח" & vbTab & "קרח #Chool# שלח" _
                               & vbTab & "חוקת" & vbTab & "חוקת" & vbTab & "חוקת #Chool# קרח" & vbTab & "חוקת #Chool# קרח" & vbTab & "חוקת #Chool# קרח"
            Parashot_String(44) = "44" & vbTab & "דברים חזון" & vbTab & "דברים חזון" & vbTab & "דברים חזון" _
                               & vbTab & "דברים חזון" & vbTab & "ואתחנן" & vbTab & "ואתחנן" & vbTab & "ואתחנן" & vbTab & "חוקת" & vbTab & "חוקת #Chool# קרח" _
                               & vbTab & "בלק" & vbTab & "בלק" & vbTab & "בלק #Chool# חוקת" & vbTab & "בלק #Chool# חוקת" & vbTab & "בלק #Chool# חוקת בלק"
            Parashot_String(45) = "45" & vbTab & "ואתחנן" & vbTab & "ואתחנן" & vbTab & "ואתחנן" _
                               & vbTab & "ואתחנן" & vbTab & "עקב" & vbTab & "עקב" & vbTab & "עקב" & vbTab & "בלק" & vbTab & "בלק #Chool# חוקת בלק" _
                               & vbTab & "פינחס" & vbTab & "פינחס" & vbTab & "פינחס #Chool# בלק" & vbTab & "פינחס #Chool# בלק" & vbTab & "פינחס"
            Parashot_String(46) = "46" & vbTab & "עקב" & vbTab & "עקב" & vbTab & "עקב" _
                               & vbTab & "עקב" & vbTab & "ראה" & vbTab & "ראה" & vbTab & "ראה" & vbTab & "פינחס" & vbTab & "פינחס" _
                               & vbTab & "מטות" & vbTab & "מטות" & vbTab & "מטות #Chool# פינחס" & vbTab & "מטות #Chool# פינחס" & vbTab & "מטות מסעי"
            Parashot_String(47) = "47" & vbTab & "ראה" & vbTab & "ראה" & vbTab & "ראה" _
                               & vbTab & "ראה" & vbTab & "שופטים" & vbTab & "שופטים" & vbTab & "שופטים" & vbTab & "מטות מסעי" & vbTab & "מטות מסעי" _
                               & vbTab & "מסעי" & vbTab & "מסעי" & vbTab & "מסעי #Chool# מטות מסעי" & vbTab & "מסעי #Chool# מטות מסעי" & vbTab & "דברים חזון"
            Parashot_String(48) = "48" & vbTab & "שופטים" & vbTab & "שופטים" & vbTab & "שופטים" _
                               & vbTab & "שופטים" & vbTab & "כי תצא" & vbTab & "כי תצא" & vbTab & "כי תצא" & vbTab & "דברים חזון" & vbTab & "דברים חזון" _
                               & vbTab & "דברים חזון" & vbTab & "דברים חזון" & vbTab & "דברים חזון" & vbTab & "דברים חזון" & vbTab & "ואתחנן"
            Parashot_String(49) = "49" & vbTab & "כי תצא" & vbTab & "כי תצא" & vbTab & "כי תצא" _
                               & vbTab & "כי תצא" & vbTab & "כי תבוא" & vbTab & "כי תבוא" & vbTab & "כי תבוא" & vbTab & "ואתחנן" & vbTab & "ואתחנן" _
                               & vbTab & "ואתחנן" & vbTab & "ואתחנן" & vbTab & "ואתחנן" & vbTab & "ואתחנן" & vbTab & "עקב"
            Parashot_String(50) = "50" & vbTab & "כי תבוא" & vbTab & "כי תבוא" & vbTab & "כי תבוא" _
                               & vbTab & "כי תבוא" & vbTab & "נצבים וילך" & vbTab & "נצבים וילך" & vbTab & "נצבים וילך" & vbTab & "עקב" & vbTab & "עקב" _
                               & vbTab & "עקב" & vbTab & "עקב" & vbTab & "עקב" & vbTab & "עקב" & vbTab & "ראה"
            Parashot_String(51) = "51" & vbTab & "נצבים" & vbTab & "נצבים וילך" & vbTab & "נצבים" _
                               & vbTab & "נצבים" & vbTab & "א' דר^ה" & vbTab & "א' דר^ה" & vbTab & "האזינו שובה" & vbTab & "ראה" & vbTab & "ראה" _
                               & vbTab & "ראה" & vbTab & "ראה" & vbTab & "ראה" & vbTab & "ראה" & vbTab & "שופטים"
            ' A "-" marks a week number that does not exist for that year code. Parasha then
            ' answers with the reading for the first week of the following year.
            Parashot_String(52) = "52" & vbTab & "וילך שובה" & vbTab & "האזינו שובה" & vbTab & "וילך שובה" _
                               & vbTab & "וילך שובה" & vbTab & "-" & vbTab & "-" & vbTab & "-" & vbTab & "שופטים" & vbTab & "שופטים" _
                               & vbTab & "שופטים" & vbTab & "שופטים" & vbTab & "שופטים" & vbTab & "שופטים" & vbTab & "כי תצא"
            Parashot_String(53) = "53" & vbTab & "-" & vbTab & "-" & vbTab & "-" _
                               & vbTab & "-" & vbTab & "-" & vbTab & "-" & vbTab & "-" & vbTab & "כי תצא" & vbTab & "כי תצא" _
                               & vbTab & "כי תצא" & vbTab & "כי תצא" & vbTab & "כי תצא" & vbTab & "כי תצא" & vbTab & "כי תבוא"
            Parashot_String(54) = "54" & vbTab & "-" & vbTab & "-" & vbTab & "-" _
                               & vbTab & "-" & vbTab & "-" & vbTab & "-" & vbTab & "-" & vbTab & "כי תבוא" & vbTab & "כי תבוא" _
                               & vbTab & "כי תבוא" & vbTab & "כי תבוא" & vbTab & "כי תבוא" & vbTab & "כי תבוא" & vbTab & "נצבים וילך"
            Parashot_String(55) = "55" & vbTab & "-" & vbTab & "-" & vbTab & "-" _
                               & vbTab & "-" & vbTab & "-" & vbTab & "-" & vbTab & "-" & vbTab & "נצבים וילך" & vbTab & "נצבים וילך" _
                               & vbTab & "נצבים" & vbTab & "נצבים וילך" & vbTab & "נצבים" & vbTab & "נצבים" & vbTab & "א' דר^ה"
            Parashot_String(56) = "56" & vbTab & "-" & vbTab & "-" & vbTab & "-" _
                               & vbTab & "-" & vbTab & "-" & vbTab & "-" & vbTab & "-" & vbTab & "האזינו שובה" & vbTab & "א' דר^ה" _
                               & vbTab & "וילך שובה" & vbTab & "האזינו שובה" & vbTab & "וילך שובה" & vbTab & "וילך שובה" & vbTab & "-"

        End If

        ' HdateJD is the day number of month 1 day 1, and JdFirstDayBc is that day's weekday, with
        ' Sunday = 1.
        HdateJD = HdateToJd(Hdate.Year, 1, 1)
        JdFirstDayBc = JdToDay(HdateJD)  ' Sunday = 1

        ' Adding the weekday offset lines the weeks up on Sunday. Example for a year starting on
        ' Thursday (5): the first day gives 0 + 4 = 4 and the following Saturday gives 2 + 4 = 6,
        ' both in week 1. The Sunday after gives 3 + 4 = 7, which is week 2.
        ParIndex = HdateToJd(Hdate.Year, Hdate.Month, Hdate.Day) - HdateJD + JdFirstDayBc - 1
        WeekNumInYear = Int(ParIndex / 7) + 1
        MyYearSimanLetters = YearSimanString(Hdate.Year)
        ' The year code together with the leap flag picks the column. Codes from the ordinary set
        ' are matched only in ordinary years, and leap codes only in leap years.
        If IsLeap(Hdate.Year) = False Then
            Select Case MyYearSimanLetters

                Case "זחא"
                    ShanaBeginBc = 1
                Case "זשג"
                    ShanaBeginBc = 2
                Case "הכז"
                    ShanaBeginBc = 3
                Case "השא"
                    ShanaBeginBc = 4
                Case "גכה"
                    ShanaBeginBc = 5
                Case "בשה"
                    ShanaBeginBc = 6
                Case "בחג"
                    ShanaBeginBc = 7
            End Select
        ElseIf IsLeap(Hdate.Year) = True Then
            Select Case MyYearSimanLetters
                Case "זחג"
                    ShanaBeginBc = 8
                Case "זשה"
                    ShanaBeginBc = 9
                Case "החא"
                    ShanaBeginBc = 10
                Case "השג"
                    ShanaBeginBc = 11
                Case "גכז"
                    ShanaBeginBc = 12
                Case "בשז"
                    ShanaBeginBc = 13
                Case "בחה"
                    ShanaBeginBc = 14
            End Select
        End If

        ' The week number selects the row, and splitting on tabs gives field 0 as the row label
        ' and fields 1..14 as the columns.
        ParashaString = Split(Parashot_String(WeekNumInYear), vbTab)

        Parashat_Dr = ParashaString(ShanaBeginBc)
        ' Recursing on day 1 of month 1 of the next year returns that year's week-1 reading and
        ' passes Chool along. The marker handling below then finds nothing left to split.
        If Parashat_Dr = "-" Then
            Hdate.Year = Hdate.Year + 1
            Hdate.Month = 1
            Hdate.Day = 1
            Parashat_Dr = Parasha(Hdate, Chool)
        End If

        ' The reading in Israel stands before #Chool#, the reading abroad after it
        Dim ChoolPos As Short
        ChoolPos = InStr(Parashat_Dr, "#Chool#")
        If ChoolPos > 0 Then
            If Chool = True Then
                ' Adding 8 skips the seven characters of #Chool# and the space after it; 100 only
                ' caps the length taken.
                Parashat_Dr = Mid(Parashat_Dr, ChoolPos + 8, 100)
            Else
                ' Keeps the text before the marker. The space left just before the marker is
                ' removed by Trim below.
                Parashat_Dr = Mid(Parashat_Dr, 1, (ChoolPos - 1))
            End If
        End If
        Parashat_Dr = Parashat_Dr.Trim()

        Return Parashat_Dr

    End Function

    ''' <summary>
    ''' Names weekdays in the 1 = Sunday numbering that JdToDay returns. Any other value yields אין.
    ''' The result is untyped, and the name for 7 carries a trailing space.
    ''' </summary>
    Public Function WeekDayNameLang(Wd As Short)
        Select Case Wd
            Case 1 : WeekDayNameLang = "ראשון"
            Case 2 : WeekDayNameLang = "שני"
            Case 3 : WeekDayNameLang = "שלישי"
            Case 4 : WeekDayNameLang = "רביעי"
            Case 5 : WeekDayNameLang = "חמישי"
            Case 6 : WeekDayNameLang = "שישי"
            Case 7 : WeekDayNameLang = "שבת "
            Case Else : WeekDayNameLang = "אין"
        End Select
    End Function

End Class
