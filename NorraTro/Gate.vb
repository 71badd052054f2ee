''' <summary>
''' Acts as the library's entry object: the constructor checks the caller's password, loads place 0
''' as MySP, and parses the bundled world-places and day-description texts into tables. Most methods
''' are thin wrappers that forward to ModCivilDate, ModHebDate and ModAstroFunction, converting
''' between .NET Date values, Julian day numbers and Hebrew dates with a caller-supplied time-zone
''' offset. Sunrise_Midday_Sunset_Strings chains these steps: civil date to Julian day, rise,
''' transit and set from the astronomy module, then each back to local clock text. ZmanimTableStr
''' maps method-name constants to embedded resource texts.
''' </summary>
Public Class Gate
    ''' <summary>
    ''' Holds the Arabic-Indic digits zero to nine in order, so a character's index equals its digit
    ''' value.
    ''' </summary>
    Private P As String = "٠١٢٣٤٥٦٧٨٩"
    Private MyHebLocationName As String
    Private dtLocations As New DataTable
    Public MySP As CSS.PlaceProperties
    Private MyPassword As String = ""
    ''' <summary>
    ''' These constants are the keys ZmanimTableStr matches; M_OtherMethod has no case there and so
    ''' gets the Ashkenazi table.
    ''' </summary>
    Public Const M_Ashkenazi As String = "Ashkenazi"
    Public Const M_Sefaradi As String = "Sefaradi"
    Public Const M_Europe As String = "Europe"
    Public Const M_Tokatzinski As String = "Tokatzinski"
    Public Const M_Levana As String = "Levana"
    Public Const M_HaKotel As String = "HaKotel"
    Public Const M_Kise_Rachamim As String = "Kise_Rachamim"
    Public Const M_OtherMethod As String = "OtherMethod"
    Friend ReadOnly Property GetPassword As String
        Get
            Return MyPassword
        End Get
    End Property
    ''' <summary>
    ''' Returns three strings: index 0 sunrise, 1 solar noon, 2 sunset, each formatted HH:mm:ss in
    ''' local time.
    ''' </summary>
    Public Function Sunrise_Midday_Sunset_Strings(ByVal MyDate As CSS.Civil_Date, ByVal TP As CSS.PlaceProperties) As String()
        Dim SunRiseMidSunSet(2) As String
        ' -0.833 degrees is the usual altitude of the Sun's centre at apparent rise and set,
        ' allowing for refraction and the solar semi-diameter.
        Dim GeoHeight As Single = -0.833
        ' The offset is summer plus zone; for example zone 2 with summer 1 gives 3, and the same
        ' sum is used for every JdToTime call below.
        Dim JD As Double = ModCivilDate.CivilDateToJD(MyDate, TP.nSummer + TP.nTimeZone)
        Dim JDMid As Double
        Dim JDRise As Double = ModAstroFunction.Set_Rise_JD(JD, TP, "Sun", GeoHeight, "Rising")
        Dim JDSet As Double = ModAstroFunction.Set_Rise_JD(JD, TP, "Sun", GeoHeight, "Setting")
        JDMid = ModAstroFunction.Transit_JD(JD, TP, "Sun", False)
        SunRiseMidSunSet(0) = ModCivilDate.JdToTime(JDRise, TP.nTimeZone + TP.nSummer, "HH:mm:ss")
        SunRiseMidSunSet(1) = ModCivilDate.JdToTime(JDMid, TP.nTimeZone + TP.nSummer, "HH:mm:ss")
        SunRiseMidSunSet(2) = ModCivilDate.JdToTime(JDSet, TP.nTimeZone + TP.nSummer, "HH:mm:ss")
        Return SunRiseMidSunSet
    End Function
    ''' <summary>
    ''' Any unmatched name, including an empty one, falls back to the Ashkenazi table.
    ''' </summary>
    Public Function ZmanimTableStr(ByVal MethodName As String) As String
        Select Case MethodName
            Case M_Ashkenazi
                Return My.Resources.res_Zmanim.Ashkenazi
            Case M_Sefaradi
                Return My.Resources.res_Zmanim.Sefaradi
            Case M_Europe
                Return My.Resources.res_Zmanim.Europe
            Case M_Tokatzinski
                Return My.Resources.res_Zmanim.Tokatzinski
            Case M_Levana
                Return My.Resources.res_Zmanim.Levana
            Case M_HaKotel
                Return My.Resources.res_Zmanim.HaKotel
            Case M_Kise_Rachamim
                Return My.Resources.res_Zmanim.Kise_Rachamim
            Case Else
                Return My.Resources.res_Zmanim.Ashkenazi
        End Select
    End Function

    Public Function JulDayToDate(ByVal JD As Double, ByVal TimeZone As Single) As Date
        JulDayToDate = ModCivilDate.JdToDate(JD, TimeZone)
    End Function
    Public Function DateToJulDay(ByVal MyDate As Date, ByVal TimeZone As Single) As Double
        Dim nLD As Double
        ' TotalHours gives the time of day as a fraction, e.g. 18:30 becomes 18.5.
        Dim nHour As Double = MyDate.TimeOfDay.TotalHours
        ' LDTNJD writes its result into nLD by reference; 1e-10 hours (about 0.36 microseconds) is
        ' added to the time before conversion.
        ModCivilDate.LDTNJD(nLD, TimeZone, 0, MyDate.Year, MyDate.Month, MyDate.Day, nHour + 0.0000000001)
        Return nLD
    End Function
    Public Function DateToHebDate(ByVal myDate As Date, ByVal TimeZone As Single) As CSS.Hebrew_Date
        DateToHebDate = DateToHebrew_Date(myDate, TimeZone)
    End Function

    Public Function GetDtLocations() As DataTable
        Return dtLocations
    End Function
    ''' <summary>
    ''' Returns the raw resource text that the constructor also parses into dtLocations.
    ''' </summary>
    Public Function GetDtLocationsString() As String
        Return My.Resources.res_Fixed_Texts.WorldPlc
    End Function
    Public Sub New(ByVal Password As String)
        ' The password check runs before any place or table is loaded.
        Check_Password(Password)
        MySP = PlaceDataByNumber(0)
        dtLocations = ModFiles.ConvertTextToDataTable(My.Resources.res_Fixed_Texts.WorldPlc)
        dtDescriptionDictionary = ModFiles.ConvertTextToDataTable(My.Resources.res_Fixed_Texts.Day_Description)
    End Sub
    Public Function VersionMajor() As String
        Return "8"
    End Function

    ''' <summary>
    ''' Declared without a modifier, so it is Public; DateToHebDate forwards here.
    ''' </summary>
    Function DateToHebrew_Date(ByVal CivilDate As Date, ByVal TimeZone As Single) As CSS.Hebrew_Date
        Return ModHebDate.DateToHebrew_Date(CivilDate, TimeZone)
    End Function

End Class
