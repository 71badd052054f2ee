' Converts between Julian Day numbers and civil dates, times and weekdays, and turns them into the
' display strings used by the calendar views. LDTNJD turns a local civil date and clock hour into
' a UT Julian Day by removing the zone and summer hours, and NJDTLD reverses this; most other
' functions go through this pair. JdToDay gives the weekday as 1 (Sunday) to 7 (Saturday), and
' both the name lists and the summer-time rules use that numbering. JdToZman splits a
' "Group/Option" view string and sends it to the civil-date, fixed-table, astronomy or clock
' formatting branch. AutoSummerTime and the table lookup keep Static locals, so their values
' persist from one call to the next.
Imports System.Math

Public Module ModCivilDate

    Private P As String = "٠١٢٣٤٥٦٧٨٩"

    ''' <summary>
    ''' The invariant culture's calendar is used for week numbers, so the result does not change
    ''' with the culture of the machine running the program.
    ''' </summary>
    Private myCal As System.Globalization.Calendar = System.Globalization.CultureInfo.InvariantCulture.Calendar
    Friend dtDescriptionDictionary As New DataTable

#Region "Dates Calculations"
    ''' <summary>
    ''' The DateTime's fields are read as a clock in TimeZone with no summer offset, so the result
    ''' is a UT Julian Day; for example 12:00 in zone 2 adds (12 - 2) / 24 to midnight's JD.
    ''' </summary>
    Public Function DateToJD(ByVal MyDate As DateTime, ByVal TimeZone As Single) As Double
        Dim JD As Double
        Dim Hrs As Double = MyDate.TimeOfDay.TotalHours
        ' The tiny nudge is below the precision of the JD and has no effect.
        LDTNJD(JD, TimeZone, 0, CShort(MyDate.Year), CShort(MyDate.Month), CShort(MyDate.Day), CSng(Hrs + 0.0000000001))
        Return JD
    End Function
    ''' <summary>
    ''' Uses Hours from the Civil_Date directly and passes zero summer hours, so callers that want
    ''' daylight saving must fold it into TimeZone, as Tz_Sm does.
    ''' </summary>
    Public Function CivilDateToJD(ByVal MyDate As CSS.Civil_Date, ByVal TimeZone As Single) As Double
        Dim JD As Double
        LDTNJD(JD, TimeZone, 0, MyDate.Year, MyDate.Month, MyDate.Day, MyDate.Hours)
        Return JD
    End Function
    ''' <summary>
    ''' The same TimeZone builds the JD and reads the weekday back, so the two shifts cancel and the
    ''' result is the weekday of the given civil date, 1 for Sunday to 7 for Saturday.
    ''' </summary>
    Public Function CivilDateToDay(ByVal MyDate As CSS.Civil_Date, ByVal TimeZone As Single) As Int16
        Dim JD As Double
        LDTNJD(JD, TimeZone, 0, MyDate.Year, MyDate.Month, MyDate.Day, MyDate.Hours)
        Return JdToDay(JD, TimeZone)
    End Function
    ''' <summary>
    ''' Builds a heading for a span of days from the month names of its first and last day, using
    ''' language code 1; no return type is declared, so the String comes back as Object.
    ''' </summary>
    Public Function CivilMonthTitle(ByVal FirstDayCivilDate As CSS.Civil_Date, ByVal LastDayCivilDate As CSS.Civil_Date)

        Dim sMonth1Name As String = LangLoaziMonthName(FirstDayCivilDate.Month, 1)
        Dim sTitle As String = sMonth1Name
        sMonth1Name = LangLoaziMonthName(LastDayCivilDate.Month, 1)

        ' A span inside one month shows one name; a span that crosses a month boundary shows both,
        ' joined as "first - last".
        If sTitle <> sMonth1Name Then
            sTitle = sTitle & " - " & sMonth1Name
        End If
        Return sTitle

    End Function

    ''' <summary>
    ''' Moves a civil date by a possibly fractional number of days by going through the Julian Day
    ''' and back.
    ''' </summary>
    Public Function AddDaysToCivilDate(ByVal MyDate As CSS.Civil_Date, ByVal AddDays As Single) As CSS.Civil_Date
        Dim JD As Double
        ' A zero offset is used in both directions, so the round trip adds no zone shift; a
        ' fractional AddDays moves Hours and can carry the date across midnight.
        Dim mySummer As Int16 = 0
        LDTNJD(JD, mySummer, 0, MyDate.Year, MyDate.Month, MyDate.Day, MyDate.Hours)
        JD = JD + AddDays
        AddDaysToCivilDate = JdToCivilDate(JD, mySummer)
    End Function
    ''' <summary>
    ''' Shifts only the month and year fields; the day is copied unchanged, so day 31 of month 1
    ''' plus one month gives month 2 with day 31.
    ''' </summary>
    Public Function AddMonthsToCivilDate(ByVal MyDate As CSS.Civil_Date, ByVal AddMonths As Single) As CSS.Civil_Date
        Dim mySummer As Int16 = 0
        ' CShort rounds the Single sum, and the wrap below runs once, so the month stays in 1..12
        ' only for shifts within -12..12; for example month 11 plus 3 gives 14, which becomes
        ' month 2 of the next year.
        MyDate.Month = CShort(MyDate.Month + AddMonths)
        Select Case MyDate.Month
            Case Is <= 0
                MyDate.Month = CShort(MyDate.Month + 12)
                MyDate.Year = CShort(MyDate.Year - 1)
            Case Is > 12
                MyDate.Month = CShort(MyDate.Month - 12)
                MyDate.Year = CShort(MyDate.Year + 1)
        End Select
        AddMonthsToCivilDate = MyDate
    End Function

    ''' <summary>
    ''' Total offset from UT in hours for a place: standard zone plus the summer hour flag.
    ''' </summary>
    Friend Function Tz_Sm(ByVal TP As CSS.PlaceProperties) As Single
        Return TP.nTimeZone + TP.nSummer
    End Function

    ''' <summary>
    ''' Converts a day of year between the Gregorian months of Lyear and a second scheme whose
    ''' months alternate 31 and 30 days. With OldToNew True it reads OldMonth/OldDay and writes
    ''' NewMonth/NewDay; with False it goes the other way.
    ''' </summary>
    Friend Sub NewLdate(ByVal Lyear As Int16, ByRef OldMonth As Int16, ByRef OldDay As Int16, ByRef NewMonth As Int16, ByRef NewDay As Int16, ByRef OldToNew As Boolean)
        ' d, m - days and months
        ' oldtonew.  true - convert   new to old  false - convert old to new
        Dim j As Int16, k As Int16, q As Int16
        Dim Loaz(12) As Int16
        Dim Hebr(12) As Int16
        Dim s As String
        s = "31 28 31 30 31 30 31 31 30 31 30 31 "
        Dim DaysNum As Int16
        ' Gregorian month lengths are read as two-character fields from s, so month j starts at
        ' character 3j - 2.
        For j = 1 To 12
            DaysNum = CShort(Val(Mid(s, (j * 3) - 2, 2)))
            If j = 2 Then
                ' Each later test overrides the earlier one, which gives the Gregorian leap rule:
                ' a year divisible by 100 has 28 days in month 2 unless it is also divisible by
                ' 400.
                If Lyear Mod 4 = 0 Then DaysNum = 29
                If Lyear Mod 100 = 0 Then DaysNum = 28
                If Lyear Mod 400 = 0 Then DaysNum = 29
            End If
            Loaz(j) = DaysNum
        Next j
        For j = 1 To 12
            ' Mod binds tighter than +, so odd months get 31 days and even months 30; month 11
            ' gets the leap day, which makes 365 or 366 days, the same as the Gregorian year.
            DaysNum = CShort((30 + j Mod 2))
            If j = 11 Then
                DaysNum = 30
                If Lyear Mod 4 = 0 Then DaysNum = 31
                If Lyear Mod 100 = 0 Then DaysNum = 30
                If Lyear Mod 400 = 0 Then DaysNum = 31
            End If
            Hebr(j) = DaysNum
        Next j
        ' New to old: the day of year q is summed from the alternating months, then the Gregorian
        ' month holding that day is found.
        If OldToNew = False Then
            q = 0
            For j = 1 To NewMonth - 1
                q = CShort(q + Hebr(j))
            Next j
            q = CShort(q + NewDay)
            j = 0 : k = 0
            ' The loop stops once the running total plus the next month reaches q, so the last day
            ' of a month stays in that month and is not pushed into the next one.
            Do While k + Loaz(j + 1) < q
                j = CShort(j + 1)
                k = CShort(k + Loaz(j))
            Loop

            OldMonth = CShort(j + 1)
            OldDay = CShort(q - k)
        ElseIf OldToNew = True Then

            ' Old to new, traced for a common year: Gregorian month 3 day 1 gives q = 31 + 28 + 1
            ' = 60; month 1 (31) fits under 60 and adding month 2 gives 61, so NewMonth = 2 and
            ' NewDay = 60 - 31 = 29.
            q = 0 : k = 0
            For j = 1 To OldMonth - 1
                q = CShort(q + Loaz(j))
            Next j
            q = CShort(q + OldDay)
            j = 0
            Do While k + Hebr(j + 1) < q
                j = CShort(j + 1)
                k = CShort(k + Hebr(j))
            Loop
            NewMonth = CShort(j + 1)
            NewDay = CShort(q - k)
        End If
    End Sub

#End Region

#Region "Transform Dates and JD"
    ''' <summary>
    ''' Builds a Civil_Date from its four fields; later code reads the Hours field directly as a
    ''' fractional clock hour.
    ''' </summary>
    Public Function CivilDate(ByVal Year As Int16, ByVal Month As Int16, ByVal Day As Int16, ByVal Hrs As Double) As CSS.Civil_Date
        CivilDate = New CSS.Civil_Date With {.Year = Year, .Month = Month, .Day = Day, .Hours = Hrs}

    End Function
    ''' <summary>
    ''' Turns a UT Julian Day into a local DateTime; any error, such as a year DateTime cannot hold,
    ''' goes to the sentinel below.
    ''' </summary>
    Public Function JdToDate(ByVal JD As Double, ByVal TimeZone As Single) As DateTime
        On Error GoTo E
        Dim Hrs As Single, d As Int16, m As Int16, y As Int16
        NJDTLD(JD, TimeZone, 0, y, m, d, Hrs)
        Dim myDate As New DateTime(y, m, d)
        Return myDate.AddHours(Hrs)
' Reached only through On Error, because the Return above leaves the function first; year 9999
' marks a failed conversion.
E:          Dim ErrDate As New DateTime(9999, 9, 9)
        Return ErrDate
    End Function
    ''' <summary>
    ''' Same conversion as JdToDate but returns a Civil_Date; on error it returns the sentinel with
    ''' year 9999 and hour 12.
    ''' </summary>
    Public Function JdToCivilDate(ByVal JD As Double, ByVal TimeZone As Single) As CSS.Civil_Date
        On Error GoTo E
        Dim Hrs As Single, d As Int16, m As Int16, y As Int16
        NJDTLD(JD, TimeZone, 0, y, m, d, Hrs)
        Return CivilDate(y, m, d, Hrs)
E:          Return CivilDate(9999, 9, 9, 12.0)
    End Function
    ''' <summary>
    ''' Clock time as decimal hours; for example 13:30:36 gives 13 + 0.5 + 0.01 = 13.51.
    ''' </summary>
    Public Function Date_To_Hour(ByVal D As DateTime) As Single
        Date_To_Hour = D.Hour + D.Minute / 60 + D.Second / 3600
    End Function

#End Region
#Region "DayName and MonthName"
    ''' <summary>
    ''' Day index i uses the JdToDay numbering, 1 Sunday to 7 Saturday; language codes not listed
    ''' use the last list, and in the Yiddish list an i outside 1..7 returns the empty string set
    ''' above.
    ''' </summary>
    Public Function WeekDayNameLang(ByVal i As Int16, ByVal MyLanguage As Byte) As String
        WeekDayNameLang = ""
        Select Case MyLanguage
            Case cLanguage.English
                Select Case i
                    Case 1 : WeekDayNameLang = "Sunday"
                    Case 2 : WeekDayNameLang = "Monday"
                    Case 3 : WeekDayNameLang = "Tuesday"
                    Case 4 : WeekDayNameLang = "Wednesday"
                    Case 5 : WeekDayNameLang = "Thursday"
                    Case 6 : WeekDayNameLang = "Friday"
                    Case 7 : WeekDayNameLang = "Saturday "
                    Case Else : WeekDayNameLang = "אין"

                End Select
            Case cLanguage.Arabic
                Select Case i
                    Case 1 : WeekDayNameLang = "یکشنبه"
                    Case 2 : WeekDayNameLang = "دوشنبه"
                    Case 3 : WeekDayNameLang = "سه شنبه"
                    Case 4 : WeekDayNameLang = "چهارشنبه"
                    Case 5 : WeekDayNameLang = "پنجشنبه"
                    Case 6 : WeekDayNameLang = "جمعه"
                    Case 7 : WeekDayNameLang = "شبات"
                    Case Else : WeekDayNameLang = "אין"

                End Select

            Case cLanguage.Yiddish

                Select Case i
                    Case 1 : WeekDayNameLang = "זונטאג"
                    Case 2 : WeekDayNameLang = "מאנטאג"
                    Case 3 : WeekDayNameLang = "דינסטאג"
                    Case 4 : WeekDayNameLang = "מיטוואך"
                    Case 5 : WeekDayNameLang = "דאנערשטאג"
                    Case 6 : WeekDayNameLang = "פרייטאג"
                    ' GM turns the caret in the literal into a double-quote character.
                    Case 7 : WeekDayNameLang = GM("שב^ק")
                End Select
            Case Else

                Select Case i
                    Case 1 : WeekDayNameLang = "ראשון"
                    Case 2 : WeekDayNameLang = "שני"
                    Case 3 : WeekDayNameLang = "שלישי"
                    Case 4 : WeekDayNameLang = "רביעי"
                    Case 5 : WeekDayNameLang = "חמישי"
                    Case 6 : WeekDayNameLang = "שישי"
                    Case 7 : WeekDayNameLang = "שבת "
                    Case Else : WeekDayNameLang = "אין"

                End Select
        End Select
    End Function


#End Region
#Region "Summer Time"
    ''' <summary>
    ''' Returns 1 when JD lies inside the region's summer-time period for the year of JD, otherwise
    ''' 0; regions not listed always get 0.
    ''' </summary>
    Public Function AutoSummerTime(ByVal JD As Double, ByVal TP As CSS.PlaceProperties) As Int16
        'AutoSummerTime  summer time   (old time calculation)
        Static JdMarch As Double, JdOctober As Double, SummerStart As Double, SummerEnd As Double, JdSeptember As Double
        Static Ly As Int16, Lm As Int16, Ld As Int16, Lhours As Single, WeekDay As Int16
        Static HebYear As Int16, HebMonth As Int16, HebDay As Int16
        Dim Jstart As Double, Jend As Double


        Dim TPZone As New CSS.PlaceProperties
        ' TPZone has the summer hour set to zero, so each weekday below is read at standard local
        ' time.
        TPZone.nTimeZone = TP.nTimeZone : TPZone.nSummer = 0
        ' A JD of zero is treated as "no date" and returns no summer time.
        If JD = 0 Then Return 0
        ' Only the year Ly is used; it is taken at the place's standard time.
        NJDTLD(JD, TP.nTimeZone, 0, Ly, Lm, Ld, Lhours)
        Select Case TP.sRegion
            Case "US", "Canada"

                ' Each anchor day is built at 2:00 local standard time, so the start and end
                ' values are that hour on the chosen Sunday.
                LDTNJD(JdMarch, TP.nTimeZone, 0, Ly, 3, 1, 2)
                WeekDay = JdToDay(JdMarch, TPZone.nSummer + TPZone.nTimeZone)
                ' Anchor - WeekDay + 1 is the Sunday on or before the anchor day. If day 1 of
                ' month 3 is a Wednesday (4), that gives three days earlier and +14 gives day 12,
                ' the second Sunday; if day 1 is a Sunday, +7 gives day 8, again the second
                ' Sunday.
                If WeekDay > 1 Then
                    ' Second Sunday in March
                    SummerStart = JdMarch - WeekDay + 1 + 14
                Else
                    ' First Sunday in March
                    SummerStart = JdMarch - WeekDay + 1 + 7
                End If

                LDTNJD(JdOctober, TP.nTimeZone, 0, Ly, 10, 31, 2)
                WeekDay = JdToDay(JdOctober, TPZone.nSummer + TPZone.nTimeZone)
                ' The Sunday on or before day 31 of month 10, plus seven days, is always the first
                ' Sunday of month 11.
                SummerEnd = JdOctober - WeekDay + 1 + 7


            Case "Europe"
                'Last Sunday of March
                LDTNJD(JdMarch, TP.nTimeZone, 0, Ly, 3, 31, 2)
                WeekDay = JdToDay(JdMarch, TPZone.nSummer + TPZone.nTimeZone)
                ' With no extra days, the Sunday on or before day 31 is the last Sunday of that
                ' month.
                SummerStart = JdMarch - WeekDay + 1
                'Last sunday of October
                LDTNJD(JdOctober, TP.nTimeZone, 0, Ly, 10, 31, 2)
                WeekDay = JdToDay(JdOctober, TPZone.nSummer + TPZone.nTimeZone)
                SummerEnd = JdOctober - WeekDay + 1

            Case "Cairo"
                ' Last Thursday in April
                LDTNJD(JdMarch, TP.nTimeZone, 0, Ly, 4, 30, 2)
                WeekDay = JdToDay(JdMarch, TPZone.nSummer + TPZone.nTimeZone)
                ' Anchor - WeekDay + k lands on weekday k of the anchor's Sunday-based week; when
                ' WeekDay is smaller than k that day lies after the anchor, so seven is taken off
                ' to get the last weekday k on or before the anchor.
                SummerStart = JdMarch - WeekDay + 6
                If WeekDay < 6 Then SummerStart = SummerStart - 7
                ' Second Thursday in September
                LDTNJD(JdSeptember, TP.nTimeZone, 0, Ly, 9, 30, 2)
                WeekDay = JdToDay(JdSeptember, TPZone.nSummer + TPZone.nTimeZone)
                SummerEnd = JdSeptember - WeekDay + 5
                If WeekDay < 5 Then SummerEnd = SummerEnd - 7

            Case "Australasia"
                ' last Sunday in march
                Dim JdMarchEnd As Double
                ' Southern hemisphere: summer runs across the turn of the year, so the end (month
                ' 3, at 3:00) comes before the start (month 10) within one civil year, and the
                ' test below is inverted.
                LDTNJD(JdMarchEnd, TP.nTimeZone, 0, Ly, 3, 31, 3)
                WeekDay = JdToDay(JdMarchEnd, TPZone.nSummer + TPZone.nTimeZone)
                SummerEnd = JdMarchEnd - WeekDay + 1
                'first Sunday in october
                LDTNJD(JdOctober, TP.nTimeZone, 0, Ly, 10, 31, 2)
                WeekDay = JdToDay(JdOctober, TPZone.nSummer + TPZone.nTimeZone)
                SummerStart = JdOctober - WeekDay + 1
                ' Both inequalities are strict, so a JD exactly at either boundary counts as
                ' summer here.
                If JD > SummerEnd And JD < SummerStart Then
                    AutoSummerTime = 0
                Else
                    AutoSummerTime = 1
                End If

                Exit Function
            Case "Israel"
                ' The flag is set to True just above, so the first Case runs.
                Dim MyNewIsraelDaylight As Boolean = True
                Select Case MyNewIsraelDaylight
                    Case True
                        ' 2008 Change
                        Dim CD As CSS.Civil_Date = JdToCivilDate(JD, TPZone.nTimeZone)
                        Jstart = CivilDateToJD(CivilDate(CD.Year, 3, 31, 2), TPZone.nTimeZone)
                        WeekDay = JdToDay(Jstart, TPZone.nSummer + TPZone.nTimeZone)
                        ' Two days before the last Sunday of month 3, which is a Friday; if day 31
                        ' is a Wednesday (4), the last Sunday is day 28 and the start is day 26.
                        SummerStart = Jstart - (WeekDay + 1)
                        Jend = CivilDateToJD(CivilDate(CD.Year, 10, 31, 2), TPZone.nTimeZone)
                        WeekDay = JdToDay(Jend, TPZone.nSummer + TPZone.nTimeZone)
                        ' End is the last Sunday of month 10, at 2:00 local standard time.
                        SummerEnd = Jend - WeekDay + 1
                    Case False
                        If NewIsraelSummerTime = False Then
                            ' Old Israel Summer Time
                            NJDTHD(JD, TP.nTimeZone, 0, HebYear, HebMonth, HebDay, Lhours)
                            Ly = CShort(HebYear - 3760)
                            Dim JdApril As Double
                            LDTNJD(JdApril, TP.nTimeZone, 0, Ly, 4, 2, 2)
                            WeekDay = JdToDay(JdApril, TPZone.nSummer + TPZone.nTimeZone)
                            SummerStart = JdApril - WeekDay + 6
                            If WeekDay <= 6 Then SummerStart = SummerStart - 7
                            'last Shabat in Tishrei
                            Dim hhdat As CSS.Hebrew_Date = HebrewDate(HebYear, 1, 10, 2)
                            Jstart = HebDateToJd(hhdat, TPZone.nTimeZone)
                            WeekDay = JdToDay(Jstart, TPZone.nSummer + TPZone.nTimeZone)
                            SummerEnd = Jstart - WeekDay + 1
                            If WeekDay < 1 Then SummerEnd = SummerEnd - 7
                        Else
                            'New Israel Summer Time 
                            If NewIsraelSummerTime = True Then
                                ' 2008 Change
                                Dim CD As CSS.Civil_Date = JdToCivilDate(JD, TPZone.nTimeZone)
                                Jstart = CivilDateToJD(CivilDate(CD.Year, 3, 31, 2), TPZone.nTimeZone)
                                WeekDay = JdToDay(Jstart, TPZone.nSummer + TPZone.nTimeZone)
                                SummerStart = Jstart - (WeekDay + 1)
                                Jend = CivilDateToJD(CivilDate(CD.Year, 10, 1, 2), TPZone.nTimeZone)
                                WeekDay = JdToDay(Jend, TPZone.nSummer + TPZone.nTimeZone)
                                ' Oct 1 - WeekDay + 8 is the first Sunday after day 1, day 2 to 8;
                                ' the end moves one day later when that Sunday falls on Hebrew
                                ' month 1 day 2.
                                SummerEnd = Jend - WeekDay + 8
                                Dim Arhh As CSS.Hebrew_Date = JdToHebDate(SummerEnd, TPZone.nTimeZone)
                                If Arhh.Month = 1 And Arhh.Day = 2 Then SummerEnd = SummerEnd + 1
                            End If
                        End If
                End Select

                ' Northern-hemisphere test: summer only strictly between start and end.
                If JD > SummerStart And JD < SummerEnd Then
                    AutoSummerTime = 1
                    Exit Function
                Else
                    AutoSummerTime = 0
                    Exit Function
                End If
            Case Else
                AutoSummerTime = 0
                Exit Function
        End Select
        ' In VB True converts to -1, so Abs(CShort(True)) gives 1 and False gives 0.
        AutoSummerTime = Abs(CShort(JD > SummerStart And JD < SummerEnd))

    End Function
    ''' <summary>
    ''' Keeps the same regional rules as AutoSummerTime except in the Israel branch, where the civil
    ''' year comes from the Hebrew year and the end is computed for the previous civil year.
    ''' </summary>
    Public Function AutoSummerTimeOLD(ByVal JD As Double, ByVal TP As CSS.PlaceProperties) As Int16
        'AutoSummerTime  summer time   (old time calculation)
        Static JdMarch As Double, JdOctober As Double, SummerStart As Double, SummerEnd As Double, JdSeptember As Double
        Static Ly As Int16, Lm As Int16, Ld As Int16, Lhours As Single, WeekDay As Int16
        Static HebYear As Int16, HebMonth As Int16, HebDay As Int16
        Dim Jstart As Double, Jend As Double


        Dim TPZone As New CSS.PlaceProperties
        TPZone.nTimeZone = TP.nTimeZone : TPZone.nSummer = 0
        If JD = 0 Then Return 0
        NJDTLD(JD, TP.nTimeZone, 0, Ly, Lm, Ld, Lhours)
        Select Case TP.sRegion
            Case "US", "Canada"

                LDTNJD(JdMarch, TP.nTimeZone, 0, Ly, 3, 1, 2)
                WeekDay = JdToDay(JdMarch, TPZone.nSummer + TPZone.nTimeZone)
                If WeekDay > 1 Then
                    ' Second Sunday in March
                    SummerStart = JdMarch - WeekDay + 1 + 14
                Else
                    ' First Sunday in March
                    SummerStart = JdMarch - WeekDay + 1 + 7
                End If

                LDTNJD(JdOctober, TP.nTimeZone, 0, Ly, 10, 31, 2)
                WeekDay = JdToDay(JdOctober, TPZone.nSummer + TPZone.nTimeZone)
                SummerEnd = JdOctober - WeekDay + 1 + 7


            Case "Europe"
                'Last Sunday of March
                LDTNJD(JdMarch, TP.nTimeZone, 0, Ly, 3, 31, 2)
                WeekDay = JdToDay(JdMarch, TPZone.nSummer + TPZone.nTimeZone)
                SummerStart = JdMarch - WeekDay + 1
                'Last sunday of October
                LDTNJD(JdOctober, TP.nTimeZone, 0, Ly, 10, 31, 2)
                WeekDay = JdToDay(JdOctober, TPZone.nSummer + TPZone.nTimeZone)
                SummerEnd = JdOctober - WeekDay + 1

            Case "Cairo"
                ' Last Thursday in April
                LDTNJD(JdMarch, TP.nTimeZone, 0, Ly, 4, 30, 2)
                WeekDay = JdToDay(JdMarch, TPZone.nSummer + TPZone.nTimeZone)
                SummerStart = JdMarch - WeekDay + 6
                If WeekDay < 6 Then SummerStart = SummerStart - 7
                ' Second Thursday in September
                LDTNJD(JdSeptember, TP.nTimeZone, 0, Ly, 9, 30, 2)
                WeekDay = JdToDay(JdSeptember, TPZone.nSummer + TPZone.nTimeZone)
                SummerEnd = JdSeptember - WeekDay + 5
                If WeekDay < 5 Then SummerEnd = SummerEnd - 7

            Case "Australasia"
                ' last Sunday in march
                Dim JdMarchEnd As Double
                LDTNJD(JdMarchEnd, TP.nTimeZone, 0, Ly, 3, 31, 3)
                WeekDay = JdToDay(JdMarchEnd, TPZone.nSummer + TPZone.nTimeZone)
                SummerEnd = JdMarchEnd - WeekDay + 1
                'first Sunday in october
                LDTNJD(JdOctober, TP.nTimeZone, 0, Ly, 10, 31, 2)
                WeekDay = JdToDay(JdOctober, TPZone.nSummer + TPZone.nTimeZone)
                SummerStart = JdOctober - WeekDay + 1
                If JD > SummerEnd And JD < SummerStart Then
                    AutoSummerTimeOLD = 0
                Else
                    AutoSummerTimeOLD = 1
                End If

                Exit Function
            Case "Israel"
                If NewIsraelSummerTime = False Then
                    ' Old Israel Summer Time
                    NJDTHD(JD, TP.nTimeZone, 0, HebYear, HebMonth, HebDay, Lhours)
                    Ly = CShort(HebYear - 3760)
                    Dim JdApril As Double
                    LDTNJD(JdApril, TP.nTimeZone, 0, Ly, 4, 2, 2)
                    WeekDay = JdToDay(JdApril, TPZone.nSummer + TPZone.nTimeZone)
                    SummerStart = JdApril - WeekDay + 6
                    If WeekDay <= 6 Then SummerStart = SummerStart - 7
                    'last Shabat in Tishrei
                    Dim hhdat As CSS.Hebrew_Date = HebrewDate(HebYear, 1, 10, 2)
                    Jstart = HebDateToJd(hhdat, TPZone.nTimeZone)
                    WeekDay = JdToDay(Jstart, TPZone.nSummer + TPZone.nTimeZone)
                    SummerEnd = Jstart - WeekDay + 1
                    If WeekDay < 1 Then SummerEnd = SummerEnd - 7
                Else
                    'New Israel Summer Time 
                    If NewIsraelSummerTime = True Then
                        ' 2008 Change
                        Dim HebD As CSS.Hebrew_Date = JdToHebDate(JD, TPZone.nTimeZone)
                        ' The civil year is taken from the Hebrew year of JD rather than the civil
                        ' date, and the end below uses Ly - 1.
                        Ly = CShort(HebD.Year - 3760)
                        Jstart = CivilDateToJD(CivilDate(Ly, 3, 31, 2), TPZone.nTimeZone)
                        WeekDay = JdToDay(Jstart, TPZone.nSummer + TPZone.nTimeZone)
                        SummerStart = Jstart - (WeekDay + 1)
                        Jend = CivilDateToJD(CivilDate(CShort(Ly - 1), 10, 1, 2), TPZone.nTimeZone)
                        WeekDay = JdToDay(Jend, TPZone.nSummer + TPZone.nTimeZone)
                        SummerEnd = Jend - WeekDay + 8
                        Dim EndHebDate As CSS.Hebrew_Date = JdToHebDate(SummerEnd, TPZone.nTimeZone)
                        If EndHebDate.Month = 1 And EndHebDate.Day = 2 Then SummerEnd = SummerEnd + 1
                    End If
                End If

                If JD > SummerStart Or JD < SummerEnd Then
                    AutoSummerTimeOLD = 1
                    Exit Function
                Else
                    AutoSummerTimeOLD = 0
                    Exit Function
                End If
            Case Else
                AutoSummerTimeOLD = 0
                Exit Function
        End Select
        AutoSummerTimeOLD = Abs(CShort(JD > SummerStart And JD < SummerEnd))

    End Function


#End Region
    ''' <summary>
    ''' Splits a UT Julian Day into local year, month, day and clock hours, applying TimeZone +
    ''' Summer hours.
    ''' </summary>
    Public Sub NJDTLD(ByVal JD As Double, ByVal TimeZone As Single, ByVal Summer As Int16, ByRef Ly As Int16, ByRef Lm As Int16, ByRef Ld As Int16, ByRef Hours As Single)

        Dim a As Integer, b As Integer, c As Integer, d As Integer, e As Integer, K As Integer, m As Integer, n As Integer, T As Integer, l As Integer
        ' On this exit, and on the overflow exit below, the ByRef outputs keep whatever the caller
        ' passed in.
        If Abs(JD) > 10_000_000_000 Then Exit Sub  ' big numbers make exeption errors !
        ' Adding 0.5 moves the JD day boundary from noon to midnight, so the fraction times 24 is
        ' the UT clock hour before the zone and summer shift.
        Hours = (modMathematics.Fnw1(JD + 0.5) * 24 + TimeZone + Summer)
        Hours = modMathematics.FNW24(Hours)
        ' reverse JD into date ------------ JD --------
        Try
            ' Int(x + 0.5) rounds half up, so every local time from midnight to just
            ' before the next midnight maps to the whole JD of that day's local noon. An
            ' overflow ends the Sub with the date outputs unchanged.
            m = CInt(Int(JD + (TimeZone + Summer) / 24 + 0.5))
            ' match calendar date with JD - local time
        Catch ex As Exception
            Exit Sub
        End Try

        ' Day numbers from 2299161 on get the Gregorian century correction; earlier ones are read
        ' as Julian calendar dates, matching the switch LDTNJD uses.
        If m >= 2299161 Then

            ' e counts the century leap days the Gregorian calendar skips; for m = 2451545, e =
            ' Int(584328.75 / 36524.25) = 15 and d = 2451546 + 15 - 3 = 2451558.
            e = CInt(Int((m - 1867216 - 0.25) / 36524.25))

            d = CInt(m + 1 + e - Int(0.25 * e))
        Else

            d = m

        End If

        c = d + 1524
        ' 2439870 is exactly 6680 × 365.25, so this is Int((c - 122.1) / 365.25) taken from a
        ' smaller numerator; continuing the example, c = 2453082 gives T = 6715.
        T = CInt(Int(6680 + ((c - 2439870) - 122.1) / 365.25))
        b = 365 * T + Int(0.25 * T)
        ' K counts 30.6001-day months from the March-based year start; with b = 2452653 the
        ' example gives K = Int(429 / 30.6001) = 14 and day a = 429 - 428 = 1.
        K = CInt(Int((c - b) / 30.6001))
        a = CInt(c - b - Int(30.6001 * K))

        ' Months are counted from March, so K - 1 above 12 wraps into months 1 and 2, and for
        ' months 3..12 the year is T - 4716 instead of T - 4715.
        l = CInt(K - 1)
        If l > 12 Then l = CInt(l - 12)
        n = CInt(T - 4715)
        If l > 2 Then n = CInt(n - 1)

        Lm = CShort(l)
        Ld = CShort(a)
        Ly = CShort(n)
    End Sub


    ''' <summary>
    ''' Week of year by the chosen .NET rule, counted from the weekday of day 1 of the year (1
    ''' Sunday to 7 Saturday).
    ''' </summary>
    Public Function GetWeekNumber(ByVal SelCivilDate As CSS.Civil_Date, ByVal CalendarWeekRule As System.Globalization.CalendarWeekRule) As Int16
        ' Both dates use noon with zone 0, so their difference is an exact whole number of days;
        ' dayofYear is 0 on day 1.
        Dim BeginingYearJD As Double = CivilDateToJD(CivilDate(SelCivilDate.Year, 1, 1, 12), 0)
        Dim BeginingYearDay As Int16 = JdToDay(BeginingYearJD, 0)
        Dim JulianCivilDate As Double = CivilDateToJD(CivilDate(SelCivilDate.Year, SelCivilDate.Month, SelCivilDate.Day, 12), 0)

        Dim dayofYear As Int16 = CShort(JulianCivilDate - BeginingYearJD)

        Select Case CalendarWeekRule

            Case System.Globalization.CalendarWeekRule.FirstDay
                ' First Day Of the Year Per definition Is the 1st week Of the year...
                dayofYear = CShort(dayofYear + (BeginingYearDay + 7 - 1))

            Case System.Globalization.CalendarWeekRule.FirstFourDayWeek

                'First 4 days of the Year are in the 1st Week Of the year...
                If BeginingYearDay <= 4 Then
                    dayofYear = CShort(dayofYear + (BeginingYearDay + 7 - 1))
                Else
                    dayofYear = CShort(dayofYear + (BeginingYearDay - 7))
                End If

            Case System.Globalization.CalendarWeekRule.FirstFullWeek

                'First 7 Days of the Year are In the 1st Week Of the year...
                If BeginingYearDay = 1 Then dayofYear = CShort(dayofYear + 7) Else dayofYear = CShort(dayofYear + -7)
        End Select

        ' Int rounds down, so the shifted day count is grouped into blocks of seven.
        Return CShort(Int(dayofYear / 7))

    End Function
    ''' <summary>
    ''' Formats the local civil date of a JD by a pattern name; any unknown pattern gives
    ''' zero-padded "dd-mm-yyyy".
    ''' </summary>
    Public Function Ldate(ByVal JD As Double, ByVal TimeZone As Single, ByVal Summer As Int16, ByVal Format As String) As String


        Dim oldDay As Int16, oldmonth As Int16, OldYear As Int16
        Dim OldHours As Single
        NJDTLD(JD, TimeZone, Summer, OldYear, oldmonth, oldDay, OldHours)
        Dim sDay As String = oldDay.ToString, sMonth As String, sYear As String = OldYear.ToString
        Dim sSTR As String = " DEC NOV OCT SEP AUG JUL JUN MAY APR MAR FEB JAN"
        ' The abbreviations are stored in reverse order, four characters apiece, so month 1 starts
        ' at position 46 (JAN) and month 12 at position 2 (DEC).
        sMonth = Mid(sSTR, 50 - (oldmonth * 4), 3)

        Select Case Format
            Case "dd/mmm/yyyy" : Return (sDay & "/" & sMonth & "/" & sYear)
            Case "dd/mmm" : Return (sDay & "/" & sMonth)
            Case "mmm/dd/yyyy" : Return (sMonth & "/" & sDay & "/" & sYear)
            Case "mmm/dd" : Return (sMonth & "/" & sDay)
            Case "mmm/yyyy" : Return (sMonth & " " & sYear)
            Case Else
                sMonth = oldmonth.ToString
                If oldmonth < 10 Then sMonth = "0" & sMonth
                If oldDay < 10 Then sDay = "0" & sDay
                Return (sDay & "-" & sMonth & "-" & sYear)
        End Select

    End Function

#Region "Date Time to JD"
    ''' <summary>
    ''' Gregorian date to Julian Day at 0h UT; months 1 and 2 count as months 13 and 14 of the
    ''' previous year so the leap day ends the counted year.
    ''' </summary>
    Friend Function JDg(ByVal Ly As Int16, ByVal Lm As Int16, ByVal Ld As Int16) As Double
        If Lm < 3 Then
            Lm = CShort(Lm + 12)
            Ly = CShort(Ly - 1)
        End If
        ' (153 Lm - 457) \ 5 is the number of days before month Lm counted from March; for Ly
        ' 2000, Lm 1, Ld 1 this becomes Ly 1999, Lm 13 and gives 307 + 730119 + 1721118.5 =
        ' 2451544.5.
        Return Ld + (153 * Lm - 457) \ 5 + Int(365.25 * Ly) - Int(Ly * 0.01) + Int(Ly * 0.0025) + 1721118.5

    End Function
    ''' <summary>
    ''' Julian-calendar counterpart of JDg: no century terms, and the constant is two days smaller.
    ''' </summary>
    Friend Function JDj(ByVal Ly As Int16, ByVal Lm As Int16, ByVal Ld As Int16) As Double

        If Lm < 3 Then
            Lm = CShort(Lm + 12)
            Ly = CShort(Ly - 1)
        End If
        Return Ld + (153 * Lm - 457) \ 5 + Int(365.25 * Ly) + 1721116.5
    End Function
    ''' <summary>
    ''' Local civil date and clock hour to a UT Julian Day, choosing the calendar by date.
    ''' </summary>
    Public Sub LDTNJD(ByRef JD As Double, ByVal TimeZone As Single, ByVal Summer As Int16, ByVal Ly As Int16, ByVal Lm As Int16, ByVal Ld As Int16, ByVal hrs As Single)
        ' Packs year, month and day into one decimal (1582.1004 for day 4 of month 10 of year
        ' 1582) so a single comparison picks the calendar.
        If Ly + Lm / 100 + Ld / 10_000 > 1582.1004 Then
            JD = JDg(Ly, Lm, Ld)  ' GRIGORIAN
        Else
            JD = JDj(Ly, Lm, Ld)  ' JULIAN
        End If
        ' Local to UT: for hrs 14, zone 2 and summer 1, 11/24 of a day is added to midnight's JD.
        JD = JD + (hrs - TimeZone - Summer) / 24
    End Sub

    ''' <summary>
    ''' Puts fractional hours on a fixed day, dropping seconds; 7.75 gives 7:45. Hrs must lie in 0
    ''' to under 24, or the DateTime constructor throws.
    ''' </summary>
    Friend Function HoursToDate(ByVal Hrs As Single) As DateTime
        Dim OldVerH As DateTime = New DateTime(2000, 1, 1, CInt(Int(Hrs)), CInt(Int(60 * (Hrs - Int(Hrs)))), 0)
        Return OldVerH
    End Function
    Public Function MonthDays(ByVal Ly As Int16, ByVal Lm As Int16) As Int16

        Dim s As String, Days As Int16
        s = "31 28 31 30 31 30 31 31 30 31 30 31 "
        ' Reads the same two-character table as NewLdate; a month outside 1..12 reads past the
        ' list and Val gives 0 days.
        Days = CShort(Val(Mid(s, (Lm * 3) - 2, 2)))
        If Lm = 2 Then
            If Ly Mod 4 = 0 Then Days = 29
            If Ly Mod 100 = 0 Then Days = 28
            If Ly Mod 400 = 0 Then Days = 29
        End If
        MonthDays = Days

    End Function
#End Region
#Region "DataTable of MonthName and Function "
    ''' <summary>
    ''' Same reversed-table lookup as Ldate but in mixed case; 13 returns an empty name.
    ''' </summary>
    Public Function LmonthNameEng(ByVal l As Int16) As String
        If l = 13 Then Return ""
        Dim sSTR As String = " Dec Nov Oct Sep Aug Jul Jun May Apr Mar Feb Jan"
        Return Mid(sSTR, 50 - (l * 4), 3)
    End Function
    ''' <summary>
    ''' Exact, case-sensitive match against the three-letter names; 99 means no match.
    ''' </summary>
    Public Function ConvertLmonthNameEng_To_Num(ByVal LmonthStr As String) As Int16
        For j As Int16 = 1 To 12
            If LmonthNameEng(j) = LmonthStr Then Return j
        Next
        Return 99
    End Function
    ''' <summary>
    ''' Hebrew names for the Hebrew language code; every other code gets the English abbreviations.
    ''' </summary>
    Public Function LangLoaziMonthName(ByVal Month As Int16, ByVal MyLanguage As Byte) As String
        Select Case MyLanguage
            Case cLanguage.Hebrew : Return LmonthNameHeb(Month)
            Case cLanguage.English : Return LmonthNameEng(Month)
            Case Else : Return LmonthNameEng(Month)

        End Select

    End Function
    ''' <summary>
    ''' Index 1..12 gives the civil month name; any other value gives the fallback text.
    ''' </summary>
    Public Function LmonthNameHeb(i As Int16) As String

        Select Case i
            Case 1 : Return "ינואר"
            Case 2 : Return "פברואר"
            Case 3 : Return "מרס"
            Case 4 : Return "אפריל"
            Case 5 : Return "מאי"
            Case 6 : Return "יוני"
            Case 7 : Return "יולי"
            Case 8 : Return "אוגוסט"
            Case 9 : Return "ספטמבר"
            Case 10 : Return "אוקטובר"
            Case 11 : Return "נובמבר"
            Case 12 : Return "דצמבר"
            Case Else : Return "אין כזה חודש"

        End Select
    End Function
#End Region

    ''' <summary>
    ''' JD - 0.5 starts the day at midnight and TimeZone / 24 moves it to local time;
    ''' Date.FromOADate reads the fraction as time of day.
    ''' </summary>
    Public Function JdToTime(ByVal x As Double, ByVal TimeZone As Single, ByVal FormatStr As String) As String
        Dim xn As Double, mTime As Date
        xn = Fnw1(x - 0.5 + TimeZone / 24) : mTime = Date.FromOADate(xn)
        If FormatStr.Contains("ss") = False Then
            ' When the format shows no seconds, more than 30 seconds adds a minute before
            ' formatting drops them; 10:15:45 shows as 10:16.
            If mTime.Second > 30 Then mTime = mTime.AddMinutes(1)
        End If
        Return Format(mTime, FormatStr)
    End Function

    ''' <summary>
    ''' Same conversion as JdToTime, always with seconds and without rounding.
    ''' </summary>
    Friend Function JdToLongTime(ByVal x As Double, ByVal TimeZone As Single) As String
        Dim xn As Double, mTime As Date
        xn = Fnw1(x - 0.5 + TimeZone / 24) : mTime = Date.FromOADate(xn)
        Return Format(mTime, "HH:mm:ss")
    End Function


#Region "Tokatzinski"

    ' Zmanim taken from Tokatzinski's tables (Tokatzinski_data resource)
    ' IV. ZMANIM SHEBAKDUSHA

    ' A. ZMANIM 10-3: ZMAN TFILLA V'KRIAT SHEMA
    '  Zman Kriat Chamesha ( Misheyir ) Mishor Hanetz
    ' Zman Chabarot ( Haneshef ) Mishkia ( Halelo ) = Neiz Hachama
    ' Zman Tfilah V'kriat Shema = Chatza Shlishit - Khamesh keet hazman

    ' B. ZMANIM 10-4: ZMANIM SHE KVAR DANU
    ' Sod Yesod Haolamim Nitz ; Shior Shlishi - Chatza ; Sof Zman kriah Chamesh keet ;
    ' Mincha Ktana Arb keet : Sunset
    ' C. ZMAN MEHILAT TANTALUS NOLAM 10-5 Nitz ; Chatza ; Sof Zemen Shishet keet ;
    ' Mincha ktana Chamesh-keet hazmem ; Sunset

    Friend Function Tokatzinski(ByVal Lm As Integer, ByVal Ld As Integer,
                                ByVal SummerTime As Boolean, ByVal ViewOptionProperty As String) As String
        ' Static cache indexed by civil month, day and column 1..6, filled on the first call and
        ' reused afterwards.
        Static Dates(12, 31, 11) As String
        Static Year_Start As Boolean
        Dim Zman_String As String
        Dim Zman As DateTime
        Dim Zman_str(6) As String
        Dim TokYear As Integer, TokMonth As Integer, TokDay As Integer
        On Error GoTo 0

        Zman_String = ""
        If Year_Start = False Then
            Year_Start = True

            Dim tmp As String = My.Resources.res_Fixed_Texts.Tokatzinski_data
            Dim lines As String() = Split(tmp, vbCrLf)
            ' The first five lines of the resource are header text and are read past.
            For i As Integer = 0 To 4 ' skip header lines
                Zman_String = lines(i)
            Next
            ' Data line i is taken as the day JDTokatz + i - 1, so the 365 lines cover consecutive
            ' days from that start.
            Dim JDTokatz As Double = HebDateToJd(HebrewDate(5766, 1, 1, 12), 0)

            Dim h As Single
            For i As Integer = 1 To 365
                Dim DayJD As Double = JDTokatz + i - 1

                ' Each day's civil month and day at zone 0 becomes its index in the cache.
                NJDTLD(DayJD, 0, 0, TokYear, TokMonth, TokDay, h)

                Zman_String = lines(i + 4)
                Dim Parts As String() = Split(Zman_String, vbTab, -1)
                Zman_String = Parts(0)
                Zman_String = Parts(1)
                Zman_String = Parts(2)
                Zman_String = Parts(3)
                Zman_String = Parts(4)
                Dates(TokMonth, TokDay, 1) = Parts(5)
                Dates(TokMonth, TokDay, 2) = Parts(6)
                Dates(TokMonth, TokDay, 3) = Parts(7)
                Dates(TokMonth, TokDay, 4) = Parts(8)
                Dates(TokMonth, TokDay, 5) = Parts(9)
                ' Tab fields 5 to 10 fill columns 1 to 6, replacing the first five writes above; a
                ' one-character value gets a leading "0".
                For j As Integer = 1 To 6
                    Dates(TokMonth, TokDay, j) = Parts(j + 4)
                    If Len(Dates(TokMonth, TokDay, j)) = 1 Then Dates(TokMonth, TokDay, j) = "0" + CStr(Dates(TokMonth, TokDay, j))

                    Dim k As Integer = InStr(Dates(TokMonth, TokDay, j), ":")

                    ' A value with no colon takes the hour last seen in the same column, carried
                    ' from day to day in Zman_str.
                    If k > 0 Then
                        Zman_str(j) = Left(Dates(TokMonth, TokDay, j), k - 1)
                    Else
                        Dates(TokMonth, TokDay, j) = Zman_str(j) & ":" & Dates(TokMonth, TokDay, j)
                    End If

                Next j
            Next
            ' Day 29 of month 2 gets fixed values so a leap-year lookup finds an entry.
            Dates(2, 29, 1) = "4:37"
            Dates(2, 29, 2) = "6:05"
            Dates(2, 29, 3) = "8:14"
            Dates(2, 29, 4) = "12:21"
            Dates(2, 29, 5) = "5:39"
            Dates(2, 29, 6) = "6:11"

            FileClose(6)
        End If

        ' Each option reads one stored column; the two GR options derive a time from sunrise and
        ' sunset.
        Select Case ViewOptionProperty
            Case "Tak_Alot"
                Zman = Dates(Lm, Ld, 1)
            Case "tak_Sunrise"
                Zman = Dates(Lm, Ld, 2)
            Case "tak_Sof_KS" 'pages 301-302 Sof Zman Kriat Shma
                Zman = Dates(Lm, Ld, 3)
            Case "tak_Mg"
                Zman = Dates(Lm, Ld, 4)
            Case "tak_Sunset"
                Zman = Dates(Lm, Ld, 5)
            Case "tak_Motzae"
                Zman = Dates(Lm, Ld, 6)
            Case "tak_Sof_KS_GR", "tak_Sof_TF_GR"
                ' seasonal hour from sunrise to sunset (sunset is stored as a 12 hour time)
                Dim SofTFBefore As Date = Dates(Lm, Ld, 5)
                Dim SofTF As Date = Dates(Lm, Ld, 2)
                ' Sunset is stored as an afternoon clock time, so 12 hours are added; sunrise 6:00
                ' and sunset 5:30 give (17.5 - 6) / 12 = 0.958 hours, and three such hours end at
                ' 8:52:30.
                Dim tmpDivider As Single = ((12.0 + SofTFBefore.TimeOfDay.TotalHours) - SofTF.TimeOfDay.TotalHours) / 12.0
                Select Case ViewOptionProperty
                    Case "tak_Sof_KS_GR"
                        Zman = SofTF.AddHours(tmpDivider * 3)
                    Case "tak_Sof_TF_GR"
                        Zman = SofTF.AddHours(tmpDivider * 4)
                End Select

        End Select


        ' Summer time adds one hour; seconds above 30 round up to the next minute and 30 or fewer
        ' are dropped, so 8:52:30 shows as 8:52.
        If SummerTime = True Then Zman = Zman.AddHours(1)
        If Zman.Second > 30 Then
            Zman = Zman.AddSeconds(-Zman.Second)
            Zman = Zman.AddMinutes(1)
        Else
            Zman = Zman.AddSeconds(-Zman.Second)

        End If

        Return Format(Zman, "H:mm")

    End Function

#End Region

#Region "Zman in Civil Date"


    ''' <summary>
    ''' Handles the "Civil" view options, each giving a date part or a formatted date for the local
    ''' date of JD.
    ''' </summary>
    Private Function JdToZmanCivil(ByVal JD As Double, ByVal TP As CSS.PlaceProperties, ByVal ViewOptionProperty As String, ByVal Details As String, ByVal TextLanguage As Byte) As String

        Dim Civil_Summer As Int16
        Dim Civil_Hrs As Single, oldDay As Int16, oldmonth As Int16, OldYear As Int16
        Dim OldHours As Single, positive As String
        Dim JD_NewYearStart As Double, JD_NewYearEnd As Double, NewMonth As Int16, NewDay As Int16, JewishMonth As Int16, z As Integer
        Dim SelectedView_Option As String = ViewOptionProperty
        ' Civil_Hrs holds the zone offset, not a clock hour, and goes to NJDTLD as TimeZone.
        Civil_Hrs = TP.nTimeZone : Civil_Summer = CShort(TP.nSummer)
        Select Case SelectedView_Option

            Case "Fixed Text" : Return Details

            Case "Day of week" : Return WeekDayNameLang(JdToDay(JD, TP.nSummer + TP.nTimeZone), 0)

            Case "Day of month"

                NJDTLD(JD, Civil_Hrs, Civil_Summer, OldYear, oldmonth, oldDay, OldHours)
                Return CStr(oldDay)

            Case "Month"

                NJDTLD(JD, Civil_Hrs, Civil_Summer, OldYear, oldmonth, oldDay, OldHours)
                Return LangLoaziMonthName(oldmonth, TextLanguage)

            Case "Year"

                NJDTLD(JD, Civil_Hrs, Civil_Summer, OldYear, oldmonth, oldDay, OldHours)
                Return CStr(OldYear)

            Case "Civil Month && Year" : Return (Ldate(JD, TP.nTimeZone, CShort(TP.nSummer), "mmm/yyyy"))

            Case "Day && Month && Year" : Return (Ldate(JD, TP.nTimeZone, CShort(TP.nSummer), "dd/mmm/yyyy"))

            Case "Day && Month" : Return (Ldate(JD, TP.nTimeZone, CShort(TP.nSummer), "dd/mmm"))

            Case "Month && Day && Year" : Return (Ldate(JD, TP.nTimeZone, CShort(TP.nSummer), "mmm/dd/yyyy"))

            Case "Month && Day" : Return (Ldate(JD, TP.nTimeZone, CShort(TP.nSummer), "mmm/dd"))

            Case "Days from year start"

                NJDTLD(JD, Civil_Hrs, Civil_Summer, OldYear, oldmonth, oldDay, OldHours)
                ' Day 1 of month 1 and day 31 of month 12 are built at the same clock hour as JD,
                ' so both differences are whole days; on day 1 the second number is 1.
                LDTNJD(JD_NewYearStart, Civil_Hrs, Civil_Summer, OldYear, 1, 1, OldHours)
                LDTNJD(JD_NewYearEnd, Civil_Hrs, Civil_Summer, OldYear, 12, 31, OldHours)
                z = CInt(JD_NewYearEnd - JD) : positive = z.ToString & Chr(9) & " " & CInt(JD - JD_NewYearStart + 1).ToString
                Return positive

            Case "Weeks numbers"

                ' .NET week numbering with weeks starting on Sunday and week 1 holding day 1 of
                ' the year.
                Dim dt As DateTime = JdToDate(JD, TP.nTimeZone + TP.nSummer)
                Dim weekUSA As Int16 = CShort(myCal.GetWeekOfYear(dt, System.Globalization.CalendarWeekRule.FirstDay, DayOfWeek.Sunday))
                Return (weekUSA.ToString)

            Case "2001" '--------- Jewish Day in Loazi

                NJDTLD(JD, Civil_Hrs, Civil_Summer, OldYear, oldmonth, oldDay, OldHours)
                ' True reads the civil month and day and writes the alternating-month day.
                NewLdate(OldYear, oldmonth, oldDay, NewMonth, NewDay, True)
                Return CStr(NewDay)

            Case "31"

                NJDTLD(JD, Civil_Hrs, Civil_Summer, OldYear, oldmonth, oldDay, OldHours)
                ' The named format "Short Date" follows the current culture's short date pattern.
                Dim x As New DateTime(OldYear, oldmonth, oldDay)
                Return Format(x, "Short Date")

            Case "2000" '--------- Jewish Month in Loazi
                Dim w As Int16
                NJDTLD(JD, Civil_Hrs, Civil_Summer, OldYear, oldmonth, oldDay, OldHours)
                NewLdate(OldYear, oldmonth, oldDay, JewishMonth, w, True)
                Return LangLoaziMonthName(JewishMonth, TextLanguage)

            Case "27" : Return LdateWeekly(JD, TP)

            Case "Julian Day" : Return Format(JD, "##########.####")

            Case Else : Return ("***")

        End Select

    End Function

#End Region
    ''' <summary>
    ''' Formats a JD for one view option; the option string is "Group/Option", and the group picks
    ''' the branch.
    ''' </summary>
    Function JdToZman(ByVal JD As Double, ByVal TP As CSS.PlaceProperties,
                      ByVal SelViewOption As String, Optional ByVal TextLanguage As Byte = cLanguage.English,
                      Optional ByVal SelNusach As String = "אשכנז", Optional ByVal Details As String = "",
                      Optional ByVal Add_Plus_Minus_Sign As Boolean = False) As String
        ' Nothing is formatted while the password flag is False.
        If modFriendVariables.Password_Is_True = False Then Return ""

        ' View options are "Group/Option", for example "Time/24h Closest minute"

        Dim Part() As String, Token_2 As String = "", Token_1 As String = ""
        ' An option without a slash leaves both tokens empty, which falls to Case Else and returns
        ' an empty string.
        If SelViewOption.Contains("/") Then
            Part = Split(SelViewOption, "/")
            Token_1 = Part(0)
            Token_2 = Part(1)
        End If
        Dim Zmn As String, ZmanD As DateTime
        ' Exact match on this sentinel JD returns an empty string.
        If JD = -0.000000000000000001 Then Return ""

        Dim FirstPart As String = "", SecondPart As String = ""
        Dim Tz As Single, Sm As Int16, Day As Int16, Month As Int16, Year As Int16, LloazHour As Single
        Zmn = ""
        Tz = TP.nTimeZone
        Sm = CShort(TP.nSummer)
        '  In case JD is too big
        If JD >= 1.0E+50 Or JD <= -1.0E+50 Then Return "-"


        Select Case Token_1

            Case "Tokachinsky"
                ' The table is indexed by local civil month and day, and summer time is passed as
                ' a Boolean.
                NJDTLD(JD, Tz, Sm, Year, Month, Day, LloazHour)
                Zmn = Tokatzinski(Month, Day, TP.nSummer = 1, Token_2)

            Case "Civil" : Return JdToZmanCivil(JD, TP, Token_2, Details, TextLanguage)  ' From "Civil Date" Radio Button

            Case "Astronomy"
                Dim HebD As CSS.Hebrew_Date = JdToHebDate(JD, TP.nSummer + TP.nTimeZone)
                ' DeltaT is taken in seconds and divided by 86400 to add days to JD.
                Dim DeltaTDay As Double = JD + (DeltaT(JD) / 86400)
                Dim MoonParallaxDegree As Double = (MoonParallax(DeltaTDay, TP) * 0.7275) - 0.5667
                Select Case Token_2
                    Case "Moon Rising"
                        Dim MoonTkufaReal As Double = Set_Rise_JD(JD, TP, "Moon", CSng(MoonParallaxDegree), "Rising")
                        ' The event time is formatted by a recursive call and prefixed with Gim of
                        ' the Hebrew day of the event, not of the input JD.
                        Dim NewString As String = JdToZman(MoonTkufaReal, TP, "Time/24h Closest minute")
                        Dim MoonRisingHDate As CSS.Hebrew_Date = JdToHebDate(MoonTkufaReal, TP.nSummer + TP.nTimeZone)
                        NewString = Gim(MoonRisingHDate.Day, True) & " " & NewString
                        Zmn = NewString
                    Case "Moon Setting"
                        Dim MoonTkufaReal As Double = Set_Rise_JD(JD, TP, "Moon", CSng(MoonParallaxDegree), "Setting")
                        Dim NewString As String = JdToZman(MoonTkufaReal, TP, "Time/24h Closest minute")
                        Dim MoonSettingHDate As CSS.Hebrew_Date = JdToHebDate(MoonTkufaReal, TP.nSummer + TP.nTimeZone)
                        NewString = Gim(MoonSettingHDate.Day, True) & " " & NewString
                        Zmn = NewString
                    Case "Moon Transit"
                        Dim MoonTkufaReal As Double = Transit_JD(JD, TP, "Moon", MoonParallaxDegree <> 0.0)
                        Dim NewString As String = JdToZman(MoonTkufaReal, TP, "Time/24h Closest minute")
                        Dim MoonTransitHDate As CSS.Hebrew_Date = JdToHebDate(MoonTkufaReal, TP.nSummer + TP.nTimeZone)
                        NewString = Gim(MoonTransitHDate.Day, True) & " " & NewString
                        Zmn = NewString
                    Case "Real Tkufa"
                        Dim MonthStr As String = ""
                        Dim iTkufa As Int16
                        NJDTLD(JD, Tz, Sm, Year, Month, Day, LloazHour)
                        ' Only civil months 3, 6, 9 and 12 can hold a Tkufa; they map to iTkufa 0
                        ' to 3, and all other months give an empty string.
                        Select Case Month - 3
                            Case 0, 3, 6, 9 ' Nissan, Tammuz, Tishrei, Tevet
                                MonthStr = ""
                                Select Case Month - 3
                                    Case 0 : iTkufa = CShort(0) : MonthStr = "תקופת ניסן"
                                    Case 3 : MonthStr = "תקופת תמוז" : iTkufa = CShort(1)
                                    Case 6 : MonthStr = "תקופת תשרי" : iTkufa = CShort(2)
                                    Case 9 : iTkufa = CShort(3) : MonthStr = "תקופת טבת"
                                End Select
                                Dim TkufaRealDate As Double = TkufaReal(Year, iTkufa, TP)
                                Dim D_DateTime As DateTime = JdToDate(TkufaRealDate, TP.nSummer + TP.nTimeZone)
                                ' The Tkufa is shown only on its own day
                                If D_DateTime.Day <> Day Then Zmn = "" Else Zmn = MonthStr & " אמיתית " & Format(D_DateTime, "HH:mm")
                            Case 1, 2, 4, 5, 7, 8
                            Case Else

                                Zmn = ""

                        End Select
                End Select


            Case "Time", "CurrentTime"

                If Token_1 = "Time" Then
                    ZmanD = New DateTime(2000, 1, 1)
                    ' JD - 0.5 plus the offset gives local days counted from midnight, and the
                    ' value from Fnw1 times 24 becomes hours on a fixed day.
                    Dim Dt As Double = JD - 0.5 + (Tz + Sm) / 24.0
                    Dt = Fnw1(Dt) * 24
                    ZmanD = ZmanD.AddHours(Dt)
                ElseIf Token_1 = "CurrentTime" Then
                    ' CurrentTime ignores JD and uses the system clock.
                    ZmanD = Now
                End If


                Dim SelFormat As String = ""
                Dim iSeconds As Int16 = 0
                ' Seconds are read before any rounding, so every rounding mode below works from
                ' the original value.
                iSeconds = CShort(ZmanD.Second)
                Dim Add_Plus_Minus As String = ""
                Select Case Token_2
                    Case "12h with seconds"
                        SelFormat = "h:mm:ss" ' wih Seconds Shown
                    Case "12h Next minute"
                        ' Rounds up after 5 seconds here and after 2 seconds in the 24h mode; at
                        ' or below the threshold the seconds are kept and the format hides them.
                        If iSeconds > 5 Then
                            ZmanD = ZmanD.AddSeconds(-iSeconds)
                            ZmanD = ZmanD.AddMinutes(1)
                        End If
                        SelFormat = "h:mm"
                    Case "12h Previous mintue"
                        ZmanD = ZmanD.AddSeconds(-iSeconds)
                        SelFormat = "h:mm"
                    Case "12h Closest minute"
                        ' More than 30 seconds rounds up and marks "-"; otherwise it truncates and
                        ' marks "+", so 14:05:40 shows 14:06 with "-" when signs are on.
                        If iSeconds > 30 Then
                            ZmanD = ZmanD.AddSeconds(-iSeconds) : ZmanD = ZmanD.AddMinutes(1)
                            If Add_Plus_Minus_Sign = True Then Add_Plus_Minus = "-"
                        Else
                            ZmanD = ZmanD.AddSeconds(-iSeconds)
                            If Add_Plus_Minus_Sign = True Then Add_Plus_Minus = "+"

                        End If
                        SelFormat = "h:mm"
                    Case "24h with seconds"
                        SelFormat = "H:mm:ss" ' wih Seconds Shown
                    Case "24h Next minute"
                        If iSeconds > 2 Then
                            ZmanD = ZmanD.AddSeconds(-iSeconds) : ZmanD = ZmanD.AddMinutes(1)
                        End If
                        SelFormat = "H:mm"
                    Case "24h Previous mintue"
                        ZmanD = ZmanD.AddSeconds(-iSeconds)
                        SelFormat = "H:mm"
                    Case "24h Closest minute"
                        If iSeconds > 30 Then
                            ZmanD = ZmanD.AddSeconds(-iSeconds) : ZmanD = ZmanD.AddMinutes(1)
                            If Add_Plus_Minus_Sign = True Then Add_Plus_Minus = "-"
                        Else
                            ZmanD = ZmanD.AddSeconds(-iSeconds)
                            If Add_Plus_Minus_Sign = True Then Add_Plus_Minus = "+"
                        End If
                        SelFormat = "H:mm"
                    Case "24h ¼ ½ ¾", "12h ¼ ½ ¾"
                        ZmanD = ZmanD.AddSeconds(-iSeconds)
                        ' The seconds pick a quarter-minute mark; 40 seconds gives "¾", and 53 to
                        ' 59 round up to the next minute with no mark.
                        Select Case iSeconds

                            Case 0 To 7
                                Add_Plus_Minus = ""
                            Case 8 To 22
                                Add_Plus_Minus = "¼"

                            Case 23 To 37 : Add_Plus_Minus = "½"
                            Case 38 To 52 : Add_Plus_Minus = "¾"
                            Case 53 To 59
                                Add_Plus_Minus = ""
                                ZmanD = ZmanD.AddMinutes(1)
                        End Select
                        Select Case Token_2
                            Case "24h ¼ ½ ¾"
                                SelFormat = "H:mm"
                            Case "12h ¼ ½ ¾"
                                SelFormat = "h:mm"
                        End Select


                    Case "24h 15 30 45", "12h 15 30 45"
                        ZmanD = ZmanD.AddSeconds(-iSeconds)

                        Select Case iSeconds

                            ' Same buckets as the quarter marks but shown as a seconds suffix; 40
                            ' seconds gives "H:mm:45".
                            Case 0 To 7
                                Add_Plus_Minus = ":00"
                            Case 8 To 22
                                Add_Plus_Minus = ":15"

                            Case 23 To 37 : Add_Plus_Minus = ":30"
                            Case 38 To 52 : Add_Plus_Minus = ":45"
                            Case 53 To 59
                                Add_Plus_Minus = ":00"
                                ZmanD = ZmanD.AddMinutes(1)
                        End Select
                        Select Case Token_2
                            Case "24h 15 30 45"
                                SelFormat = "H:mm"
                            Case "12h 15 30 45"
                                SelFormat = "h:mm"
                        End Select

                End Select


                ' Return  Zman.Text with selected time showing
                Zmn = Format(ZmanD, SelFormat) & Add_Plus_Minus

            ' Any other group leaves Zmn empty.
            Case Else

        End Select


        Return Zmn


    End Function
    ''' <summary>
    ''' Heading for the Sunday-to-Saturday week holding JD, from the Hebrew civil month names and
    ''' day numbers.
    ''' </summary>
    Friend Function LdateWeekly(ByVal JD As Double, ByVal TP As CSS.PlaceProperties) As String
        Dim title(1) As String, Txt() As String, txt2() As String, x As Integer, WeekDay As Integer
        Dim Hrs As Single
        ' first, second week 
        WeekDay = JdToDay(JD, TP.nSummer + TP.nTimeZone)
        Dim oldmonth As Int16, oldDay As Int16, OldYear As Int16
        For j As Integer = 1 To 7 Step 6
            ' j = 1 gives the week's Sunday and j = 7 its Saturday; Int(j / 6) stores them in
            ' title(0) and title(1).
            NJDTLD(JD + j - WeekDay, TP.nTimeZone, 0, OldYear, oldmonth, oldDay, Hrs)
            title(CInt(Int(j / 6))) = LmonthNameHeb(oldmonth) & " " & Trim(Str(oldDay))
        Next

        Txt = Split(title(0), " ") : txt2 = Split(title(1), " ")

        ' The names are single words, so the split gives name and day; the same month gives "d1 -
        ' d2 month", otherwise both pairs are shown.
        If Txt(0) = txt2(0) Then
            x = UBound(Txt)
            Return (Txt(1) & " - " & txt2(1) & " " & Txt(0))
        Else
            Return Txt(1) & " " & Txt(0) & " - " & txt2(1) & " " & txt2(0)
        End If

    End Function

    ''' <summary>
    ''' Returns its argument unchanged.
    ''' </summary>
    Public Function GG(ByVal Str As String) As String

        Return Str

    End Function
    ''' <summary>
    ''' Replaces each caret with a double-quote character, so string literals can spell that mark
    ''' without doubled quotes.
    ''' </summary>
    Public Function GM(ByVal Str As String) As String
        Return Replace(Str, "^", Chr(34))
    End Function

    ''' <summary>
    ''' Weekday of JD at local time, 1 for Sunday to 7 for Saturday.
    ''' </summary>
    Public Function JdToDay(ByVal JD As Double, ByVal TimeZone As Single) As Int16
        ' ' day number 1..7  sunday-shabat
        Dim m As Integer
        ' m is the day number at local midnight; (m - 4) Mod 7 is 1 for Sunday through 6 for
        ' Friday, and a remainder of 0 is turned into 7 for Saturday.
        m = CInt(Int(JD - 0.5 + (TimeZone / 24)))
        ' 0 - sunday  1-monady   2-tuesday  3-wensday  4-thursday  5-fryday  6-shabat
        JdToDay = CShort((m - 4) Mod 7)
        ' 1 - sunday  2-monady   3-tuesday  4-wensday  5-thursday  6-fryday  7-shabat
        If JdToDay = 0 Then JdToDay = 7 Else JdToDay = CShort(JdToDay)
    End Function

    ''' <summary>
    ''' False only when the trimmed region is exactly "Israel"; every other region, empty included,
    ''' gives True.
    ''' </summary>
    Public Function IsChool(ByVal TP As CSS.PlaceProperties) As Boolean
        Select Case Trim(TP.sRegion)
            Case "Israel"
                Return False
            Case Else
                Return True

        End Select
    End Function


End Module
