''' <summary>
''' Reduces a civil date to one day-type byte (0, 1, 3, 4 or 7) and tests such bytes against
''' requested types. SetDayProperties converts the date to a Hebrew date and a weekday, fills a
''' DayProperties record and picks the code. GetDayType maps a code to its Hebrew label, and
''' CheckTodayTomorrow classifies the date and the following day and checks each one with
''' CheckDayType.
''' </summary>
Public Module modToday_Tommorow
    Private P As String = "٠١٢٣٤٥٦٧٨٩"
    Public Structure DayProperties
        Dim YomChol As Boolean
        Dim YomCholOrTzom As Boolean
        Dim CholHaMoed As Boolean
        Dim YomCholOrCholHaMoed As Boolean
        Dim Shabbath As Boolean
        Dim YomTov As Boolean
        Dim Tzom As Boolean
        Dim ShabbathOrYomTov As Boolean
        Dim EveryDay As Boolean
    End Structure
    Public Function GetDayType(SelDate As CSS.Civil_Date, Chool As Boolean, TimeZone As Single) As String
        Dim DT As Byte = SetDayProperties(SelDate, Chool, TimeZone)
        Select Case DT
            Case 4 : Return "חג"
            Case 0 : Return "יום חול"
            Case 1 : Return "חול המועד"
            Case 3 : Return "שבת"
            Case 7 : Return "צום דרבנן"
            Case Else : Return ""
        End Select
    End Function

    Public Function SetDayProperties(SelDate As CSS.Civil_Date, Chool As Boolean, TimeZone As Single) As Byte
        Dim RetValue As Byte
        ' When the password flag is not set, this returns 0 at once, the same code a weekday
        ' yields.
        If Not Password_Is_True Then Return 0
        Dim dp As DayProperties
        Dim HD As CSS.Hebrew_Date
        Dim DayInWeek As Byte
        Dim ChagStr As String
        Dim HebMonth As Int16
        HD = CivilDateToHebrew_Date(SelDate, TimeZone)

        DayInWeek = CivilDateToDay(SelDate, TimeZone)
        ChagStr = Chag(HD.Year, HD.Month, HD.Day, Chool)
        HebMonth = HD.Month
        ' In a leap year every month from 6 on moves down one, so month 7 is checked as 6 and
        ' month 6 as 5. The later fast days then use the same numbers in both kinds of year.
        If IsLeap(HD.Year) And HebMonth >= 6 Then HebMonth -= 1
        dp.Tzom = False
        Select Case HebMonth
            Case 1
                ' Not binds to the comparison before And, so this reads as weekday not 7 and day
                ' 3. When day 3 falls on weekday 7, the next line marks day 4 on weekday 1
                ' instead.
                If Not DayInWeek = 7 And HD.Day = 3 Then dp.Tzom = True
                If DayInWeek = 1 And HD.Day = 4 Then dp.Tzom = True    'צום גדליה
            Case 4
                If HD.Day = 10 Then dp.Tzom = True
            Case 6
                If Not DayInWeek = 7 And HD.Day = 13 Then dp.Tzom = True
                ' Here the shift goes earlier: when day 13 falls on weekday 7, day 11 falls on
                ' weekday 5 and is marked.
                If DayInWeek = 5 And HD.Day = 11 Then dp.Tzom = True
            Case 10
                If Not DayInWeek = 7 And HD.Day = 17 Then dp.Tzom = True
                If DayInWeek = 1 And HD.Day = 18 Then dp.Tzom = True
            Case 11
                If Not DayInWeek = 7 And HD.Day = 9 Then dp.Tzom = True
                If DayInWeek = 1 And HD.Day = 10 Then dp.Tzom = True

        End Select
        dp.EveryDay = True
        dp.Shabbath = DayInWeek = 7
        dp.YomTov = ChagStr = "חג"
        dp.ShabbathOrYomTov = dp.Shabbath Or dp.YomTov
        dp.CholHaMoed = ChagStr = "חוה^מ" And Not dp.Shabbath
        dp.YomChol = Not dp.ShabbathOrYomTov And Not dp.CholHaMoed
        dp.YomCholOrCholHaMoed = dp.YomChol Or dp.CholHaMoed
        dp.YomCholOrTzom = dp.YomChol Or dp.Tzom
        ' Order settles overlaps. A fast outranks all, so day 10 of month 4 on a Shabbath returns
        ' 7, and Shabbath outranks festival. Since YomChol is true whenever the other three are
        ' false, one branch always assigns.
        If dp.Tzom Then
            RetValue = 7
        ElseIf dp.YomChol Then
            RetValue = 0
        ElseIf dp.Shabbath Then
            RetValue = 3
        ElseIf dp.YomTov Then
            RetValue = 4
        ElseIf dp.CholHaMoed Then
            RetValue = 1
        End If
        Return RetValue
    End Function
    Private Function TodayTomorrow(SelDate As CSS.Civil_Date, Chool As Boolean, TimeZone As Single) As Today_Tomorrow_DayType
        Dim RetValue As Today_Tomorrow_DayType
        RetValue.Today = SetDayProperties(SelDate, Chool, TimeZone)
        RetValue.Tomorrow = SetDayProperties(AddDaysToCivilDate(SelDate, 1), Chool, TimeZone)
        Return RetValue
    End Function
    Public Function CheckTodayTomorrow(TabToday As Byte, TabTommorow As Byte, SelDate As CSS.Civil_Date, Chool As Boolean, TimeZone As Single) As Boolean
        ' When both requested types are 6, any day passes, so the dates are never classified.
        If TabToday = 6 And TabTommorow = 6 Then Return True
        Dim Today_Tom As Today_Tomorrow_DayType = TodayTomorrow(SelDate, Chool, TimeZone)
        Return CheckDayType(TabToday, Today_Tom.Today) And CheckDayType(TabTommorow, Today_Tom.Tomorrow)
    End Function
    ''' <summary>
    ''' An exact match wins first. Otherwise 6 accepts any code, 5 accepts 3 or 4, 2 accepts 0 or 1,
    ''' and 8 accepts 0, 1 or 7. For example, requested 5 with code 4 gives True, and requested 2
    ''' with 7 gives False.
    ''' </summary>
    Public Function CheckDayType(SchDayType As Byte, MyDayType As Byte) As Boolean
        Dim RetValue As Boolean = False
        If SchDayType = MyDayType Then Return True
        Select Case SchDayType
            Case Is = 6 : RetValue = True
            Case Is = 5 : If (MyDayType = 3 Or MyDayType = 4) Then RetValue = True
            Case Is = 2 : If (MyDayType = 0 Or MyDayType = 1) Then RetValue = True
            Case Is = 8 : If (MyDayType = 0 Or MyDayType = 7 Or MyDayType = 1) Then RetValue = True
        End Select

        Return RetValue
    End Function
    Public Structure Today_Tomorrow_DayType
        Dim Today As Byte
        Dim Tomorrow As Byte
    End Structure
End Module
