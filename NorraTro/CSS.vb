''' <summary>
''' Groups the plain value records that the library passes between its date, place and astronomy
''' routines; none of them has behaviour of its own. PlaceProperties describes a location: Gate and
''' cHebrewDate add its nTimeZone and nSummer into one offset before converting between Julian days
''' and local times, and cHebrewDate.IsChool tests its sRegion. Civil_Date and Hebrew_Date hold day,
''' month and year as Short with a fractional Hours field. Being structures, they are copied on
''' assignment, so editing a field of a copy leaves the original unchanged.
''' </summary>
Public Class CSS
    Structure PlaceProperties
        Dim HebName As String
        Dim EngName As String
        Dim nLongitude As Single
        Dim nLatitude As Single
        ''' <summary>
        ''' Callers sum nTimeZone and nSummer and pass the total as the single time-zone argument of
        ''' the Julian-day conversions.
        ''' </summary>
        Dim nTimeZone As Single
        Dim nSummer As Single
        Dim iHeight As Integer
        Dim Candle_Light_Time As Integer
        Dim sRegion As String
        Dim sTag As String
        Dim ConsiderHeightOnSunset As Boolean
        Dim Seconds_addition_to_Sunrise As String
        Dim Seconds_addition_to_Sunset As String

    End Structure
    Structure HaftaraData
        Dim sParasha As String
        Dim sAshknazPasuq As String
        Dim sAshknazPereq As String
        Dim sSpharadPasuq As String
        Dim sSpharadPereq As String
        Dim sChabadPasuq As String
    End Structure


    Structure Civil_Date
        Dim Day As Short
        Dim Month As Short
        Dim Year As Short
        Dim Hours As Double
    End Structure 'התאריך האזרחי

    Structure Date_And_Message
        Dim dDate As Civil_Date
        Dim tText As String
    End Structure


    ''' <summary>
    ''' cHebrewDate.HebDate accepts Day 1 to 30, Month 1 to HebMonthsCount(Year) and Year 1 to 6000;
    ''' other values are rejected there.
    ''' </summary>
    Structure Hebrew_Date
        Dim Day As Short 'יום בחודש
        Dim Month As Short 'חודש בשנה
        Dim Year As Short 'השנה
        Dim Hours As Double 'שעות מFrom ENG DATE ט כסליו שנת תשס"י
        Dim DayOfWeek As Short 'יום בשבוע
    End Structure

    Structure TwoStrings
        Dim A As String
        Dim B As String
    End Structure

    Structure Book
        Dim Name As String
        Dim NumberPages As Short
        Dim PageNum1 As Boolean
    End Structure

    Structure StringAndNumber
        Dim Str As String
        Dim Num As Short
    End Structure

    Structure StringAndNumberAndBoolean
        Dim Str As String
        Dim Num As Short
        Dim Bool As Boolean
    End Structure
    Structure StarData
        Dim Longitude As Double ' Object's longitude
        Dim Latitude As Double ' Object's Latitude
        Dim RightAscension As Double ' Object's Right Ascension
        Dim Declination As Double ' Object's Declination
        Dim GeoAltitude As Double ' Object's geocentric altitude
        Dim Parallax As Double ' Object's horizontal parallax
        Dim Refraction As Double ' Object's refraction correction
        Dim Altitude As Double ' Object's altitude
        Dim Azimuth As Double ' Object's azimuth
        Dim HourAngle As Double ' hour angle of object
    End Structure
    'משתנים של יום ההולדת בפורמט עברי
    Structure DayNamePro
        Dim Zioni As Boolean
        Dim EruvTavshilin As Boolean
        Dim YmeRoshChodesh As Boolean
        Dim ShabatMevarchin As Boolean
        Dim Hilulot As Boolean
        Dim Nesieem As Boolean
        Dim Shovavim As Boolean
    End Structure
    ''' <summary>
    ''' SetOrRiseAltitude and ConsiderLocationAlt match the inputs of
    ''' cHebrewDate.zConsiderLocationAlt, whose default altitude is -0.833.
    ''' </summary>
    Structure BaseTime
        Dim Type As String
        Dim Num As Single
        Dim SetOrRiseAltitude As Single
        Dim ConsiderLocationAlt As Boolean
        Dim JD As Double
    End Structure
End Class
