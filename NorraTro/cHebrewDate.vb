''' <summary>
''' Wraps one Hebrew date and derives from it a Julian day, a civil date, formatted strings, the
''' weekly portion, festival and day descriptions by forwarding to ModHebDate and related modules.
''' The date lives in MyHebDate and changes only through the HebDate setter, which range-checks, or
''' the CivilDate setter, which converts a .NET Date without that check. Until either is used, every
''' field of MyHebDate is zero. Most string properties return an empty string while Password_Is_True
''' is false.
''' </summary>
Public Class cHebrewDate

    Private MyHebDate As CSS.Hebrew_Date

    Public Sub New(ByVal Password As String)
        modSecurity.Check_Password(Password)
    End Sub

    ''' <summary>
    ''' As the default property, an instance indexed by a time zone, such as obj(2), yields the
    ''' Julian day of the held date.
    ''' </summary>
    Default Public ReadOnly Property JD(ByVal TimeZone As Single) As Double
        Get
            Return ModHebDate.HebDateToJd(MyHebDate, TimeZone)
        End Get
    End Property

    Public Function IsChool(TP As CSS.PlaceProperties) As Boolean
        ' Only a region that equals "Israel" after trimming returns False; every other value,
        ' including an empty one, returns True.
        If Trim(TP.sRegion) = "Israel" Then Return False Else Return True
    End Function

    Public Property HebDate() As CSS.Hebrew_Date
        Get
            Return MyHebDate
        End Get
        Set(ByVal value As CSS.Hebrew_Date)
            ' Fields are tested day, then month, then year, so only the first failing field is
            ' reported; an invalid value leaves MyHebDate unchanged, and the message appears only
            ' when ShowMsgBox is set.
            If value.Day > 30 Or value.Day < 1 Then
                If ShowMsgBox Then MsgBox(value.Day.ToString & " יום לא חוקי")
            ElseIf value.Month > ModHebDate.HebMonthsCount(value.Year) Or value.Month < 1 Then
                If ShowMsgBox Then MsgBox(value.Month.ToString & " חודש לא חוקי")
            ElseIf value.Year > 6000 Or value.Year <= 0 Then
                If ShowMsgBox Then MsgBox(value.Year.ToString & " שנה לא חוקית")
            Else
                MyHebDate = value
            End If
        End Set
    End Property
    Public ReadOnly Property YearSimanStr() As String
        Get
            If Not Password_Is_True Then Return ""
            Return (ModHebDate.YearSimanString(MyHebDate.Year))
        End Get
    End Property

    Public ReadOnly Property DateString(ByVal Language As Byte) As String
        Get
            If Not Password_Is_True Then Return ""
            Dim Yar As String
            ' Reads through the HebDate getter, which returns a copy of the structure.
            Dim HebDate_Cp As CSS.Hebrew_Date = HebDate
            Select Case Language
                Case cLanguage.Hebrew
                    Yar = StringsFunctions.Gim(HebDate_Cp.Year, True)
                    ' Substring(2, Length - 2) keeps everything after the first two characters of
                    ' the formatted year text.
                    Return StringsFunctions.Gim(HebDate_Cp.Day, True) & " " & ModHebDate.HebMonthName(HebDate_Cp.Year, HebDate_Cp.Month) & " " & Yar.Substring(2, Yar.Length - 2)
                Case Else
                    ' Every language other than Hebrew, Arabic and French included, gets day,
                    ' English month name and year joined by hyphens.
                    Return HebDate_Cp.Day.ToString & "-" & ModHebDate.HebMonthNameEng(HebDate_Cp.Year, HebDate_Cp.Month) & "-" & HebDate_Cp.Year.ToString
            End Select
        End Get
    End Property

    Property CivilDate(ByVal TimeZone As Single) As Date
        Get
            Return (ModHebDate.HebDateToDate(MyHebDate, TimeZone))
        End Get
        Set(ByVal value As Date)
            ' This path bypasses the HebDate validation and stores the converted date directly.
            MyHebDate = ModHebDate.DateToHebrew_Date(value, TimeZone)
        End Set
    End Property
    Public ReadOnly Property Description(ByVal TimeZone As Single, ByVal Chool As Boolean, ByVal Zioni As Boolean) As String
        Get
            If Not Password_Is_True Then Return ""
            ' The weekday is recomputed from the date and time zone rather than read from
            ' MyHebDate.DayOfWeek.
            Dim DayOfWeek As Short = ModHebDate.HebDateToDay(MyHebDate, TimeZone)
            ' The custom is passed as the fixed string "אשכנז", and Zioni is passed as the text
            ' "True" or "False".
            Return (ModHebDate.HebDayName(MyHebDate, DayOfWeek, Chool, "אשכנז", CStr(Zioni)))
        End Get

    End Property
    Public ReadOnly Property Parasha(ByVal Chool As Boolean, ByVal Language As Byte) As String
        Get
            If Not Password_Is_True Then Return ""
            ' The second argument is True only when Language equals cLanguage.English.
            Return ModHebDate.ChangeParashaName(ModHebDate.Parasha(MyHebDate, Chool), Language = cLanguage.English)
        End Get
    End Property
    Public ReadOnly Property Chag(ByVal Chool As Boolean) As String
        Get
            Dim m_HebDate As CSS.Hebrew_Date = HebDate
            If Not Password_Is_True Then Return ""
            Return ModHebDate.Chag(m_HebDate.Year, m_HebDate.Month, m_HebDate.Day, Chool)
        End Get

    End Property
    Public ReadOnly Property GetDayTypeString(ByVal Chool As Boolean, TP As CSS.PlaceProperties) As String
        Get
            Dim TimeZone As Single = TP.nTimeZone + TP.nSummer
            ' The civil date is taken with the summed zone-plus-summer offset, the same value
            ' passed to GetDayType.
            Dim CivilDt As CSS.Civil_Date = ModHebDate.HebDateToCivilDate(MyHebDate, TimeZone)
            If Not Password_Is_True Then Return ""
            Return modToday_Tommorow.GetDayType(CivilDt, Chool, TimeZone)
        End Get

    End Property
    Private Function zConsiderLocationAlt(ByVal iHeight As Short, ByVal ConsiderLocationAlt As Boolean) As Single
        Dim DefHeight As Single = -0.833
        ' Returns -0.833 - sign(h)·0.0353·√|h|, multiplying by the sign keeping the root
        ' non-negative; h = 100 gives -0.833 - 0.353 = -1.186, h = -100 gives -0.48, and h = 0 or
        ' a False flag gives -0.833.
        If ConsiderLocationAlt Then zConsiderLocationAlt = DefHeight - CSng(Math.Sign(iHeight) * 0.0353 * Math.Sqrt(Math.Sign(iHeight) * iHeight)) Else zConsiderLocationAlt = DefHeight
    End Function


End Class
