' Astronomical helpers that build place records and compute Sun and Moon positions, meridian
' transits, rising and setting times, equinox and solstice moments, and the ΔT correction. Callers
' pass Julian Day numbers in universal time; the position routines add DeltaT(JD)/86400 before
' asking for right ascension or declination, while Sidereal is always fed the uncorrected value,
' and the hour angle is formed from the two. Set_Rise_JD builds on Transit_JD, which supplies the
' day's meridian passage, and then refines the result against StarGeoAltitude. All angles are in
' degrees, and place longitudes are positive west and negative east. DeltaT, Sidereal and SunLong
' keep Static state between calls: a lazily filled year table, or the last input with its result.
Imports System.Math
Public Module ModAstroFunction
    Private Const PI As Double = 3.14159265358979 'Mathematical PI Constant
    Private Const PI2 As Double = 2 * PI '6.28318530717958 'Mathematical Constant
    Private Const rad As Double = 180 / PI '57.29577951308238 'Radians to Degres Convertion
    Private Const MonthdaysNum As Double = 29.53059413580247
    Private P As String = "٠١٢٣٤٥٦٧٨٩"
    ''' <summary>
    ''' Body names matched by the Select Case blocks below. Any other string falls through every
    ''' case, so the right ascension and declination used afterwards stay at zero.
    ''' </summary>
    Public Const Star_Sun As String = "Sun"
    Public Const Star_Moon As String = "Moon"
    ''' <summary>
    ''' Sentinel returned by HoursAngle and Set_Rise_JD when the body does not cross the requested
    ''' altitude on that day. DeltaT and SunData treat any |JD| above 1E+20 as this value and skip
    ''' the date work.
    ''' </summary>
    Public Const NoSetting As Double = 1E+89
    ''' <summary>
    ''' Shared table that OldTransit_JD writes into only while addRow is True. Its columns HD, AZn,
    ''' Az Dfn, Vn, DFn and Tests (n being the pass number) must already exist, or the Item
    ''' assignments fail.
    ''' </summary>
    Public dtTemp As New DataTable
    ''' <summary>
    ''' Parses one tab-separated place record whose fields are, in order: English name, Hebrew name,
    ''' candle-lighting value, height, latitude, longitude, time zone, sunrise seconds, sunset
    ''' seconds and region. A record with fewer than 10 fields throws on the index, and CInt and
    ''' CSng parse with the current culture, so the decimal separator must match it.
    ''' ConsiderHeightOnSunset and nSummer are not assigned here.
    ''' </summary>
    Public Function Str_To_PlaceData(ByVal str As String) As CSS.PlaceProperties
        ' An empty string yields the built-in place 0 rather than an error.
        If str = "" Then Return PlaceDataByNumber(0)
        Dim arr() As String = Split(str, vbTab)
        Dim TP As CSS.PlaceProperties
        TP.EngName = arr(0)
        TP.HebName = arr(1)
        TP.Candle_Light_Time = CInt(arr(2))
        TP.iHeight = CInt(arr(3))
        TP.nLatitude = CSng(arr(4))
        TP.nLongitude = CSng(arr(5))
        TP.nTimeZone = CSng(arr(6))
        TP.Seconds_addition_to_Sunrise = arr(7)
        TP.Seconds_addition_to_Sunset = arr(8)
        TP.sRegion = arr(9)
        Return TP
    End Function
    ''' <summary>
    ''' Returns a built-in place chosen by its number. Latitude is positive north, longitude is
    ''' positive west (New York 73.949, Jerusalem -35.225), and the time zone is positive east of
    ''' Greenwich.
    ''' </summary>
    Public Function PlaceDataByNumber(ByVal N As Short) As CSS.PlaceProperties
        Dim TP As NorraTro.CSS.PlaceProperties
        ' These defaults are set before the Select so that every case starts from them. Only cases
        ' 0 and 4 switch ConsiderHeightOnSunset on, and most cases then overwrite
        ' Candle_Light_Time.
        TP.ConsiderHeightOnSunset = False
        TP.Candle_Light_Time = 20
        Select Case N
            Case 0
                TP.HebName = "ירושלים"
                TP.EngName = "Jerusalem"
                TP.Candle_Light_Time = 40
                TP.nLongitude = -35.225
                TP.nLatitude = 31.785
                TP.nTimeZone = 2
                TP.iHeight = 800
                TP.sRegion = "Israel"
                TP.ConsiderHeightOnSunset = True

            Case 1
                TP.HebName = "פתח תקוה"
                TP.EngName = "Petah Tiqwa"
                TP.Candle_Light_Time = 40
                TP.nLongitude = -34.888
                TP.nLatitude = 32.09
                TP.nTimeZone = 2
                TP.sRegion = "Israel"
                TP.iHeight = 0

            Case 2
                TP.HebName = "אופקים"
                TP.EngName = "Ofakim"
                TP.Candle_Light_Time = 30
                TP.nLongitude = -34.617
                TP.nLatitude = 31.318
                TP.nTimeZone = 2
                TP.iHeight = 0
                TP.sRegion = "Israel"

            Case 3
                TP.HebName = "אשדוד"
                TP.EngName = "Ashdod"
                TP.Candle_Light_Time = 22
                TP.nLongitude = -34.646
                TP.nLatitude = 31.799
                TP.nTimeZone = 2
                TP.iHeight = 0
                TP.sRegion = "Israel"

            Case 4
                TP.HebName = "ביתר עילית"
                TP.EngName = "Beytar"
                TP.Candle_Light_Time = 40
                TP.nLongitude = -35.33
                TP.nLatitude = 31.64
                TP.nTimeZone = 2
                TP.iHeight = 800
                TP.sRegion = "Israel"
                TP.ConsiderHeightOnSunset = True

            Case 5
                TP.HebName = "בני ברק"
                TP.EngName = "Bne Brak"
                TP.Candle_Light_Time = 22
                TP.nLongitude = -34.827
                TP.nLatitude = 32.086
                TP.nTimeZone = 2
                TP.iHeight = 0
                TP.sRegion = "Israel"

            Case 6
                TP.HebName = "חיפה"
                TP.EngName = "Haifa"
                TP.Candle_Light_Time = 30
                TP.nLongitude = -34.999
                TP.nLatitude = 32.813
                TP.nTimeZone = 2
                TP.iHeight = 0
                TP.sRegion = "Israel"

            Case 7
                TP.HebName = "טבריה"
                TP.EngName = "Tiberias"
                TP.Candle_Light_Time = 20
                TP.nLongitude = -35.533
                TP.nLatitude = 32.792
                TP.nTimeZone = 2
                TP.iHeight = 0
                TP.sRegion = "Israel"

            Case 8
                TP.HebName = "צפת"
                TP.EngName = "Safed"
                TP.Candle_Light_Time = 30
                TP.nLongitude = -35.492
                TP.nLatitude = 32.963
                TP.nTimeZone = 2
                TP.iHeight = 0
                TP.sRegion = "Israel"

            Case 9
                TP.HebName = "מודיעין עילית"
                TP.EngName = "Modi'in"
                TP.Candle_Light_Time = 30
                TP.nLongitude = -35.047
                TP.nLatitude = 31.93
                TP.nTimeZone = 2
                TP.iHeight = 0
                TP.sRegion = "Israel"

            Case 10
                TP.HebName = "אומן"
                TP.EngName = "Uman'"
                TP.Candle_Light_Time = 20
                TP.nLongitude = -30.234
                TP.nLatitude = 48.747
                TP.nTimeZone = 2
                TP.iHeight = 0
                TP.sRegion = "Europe"

            Case 11
                TP.HebName = "אמסטרדם"
                TP.EngName = "Amsterdam"
                TP.Candle_Light_Time = 20
                TP.nLongitude = -4.893
                TP.nLatitude = 52.472
                TP.nTimeZone = 1
                TP.iHeight = 0
                TP.sRegion = "Europe"

            Case 12
                TP.HebName = "אנטוורפן"
                TP.EngName = "Antwerp"
                TP.Candle_Light_Time = 20
                TP.nLongitude = -4.417
                TP.nLatitude = 51.2
                TP.nTimeZone = 1
                TP.iHeight = 0
                TP.sRegion = "Europe"

            Case 13
                TP.HebName = "בואנוס איירס"
                TP.EngName = "Buenos Aires"
                TP.Candle_Light_Time = 20
                TP.nLongitude = 58.433
                TP.nLatitude = -34.583
                TP.nTimeZone = -3
                TP.sRegion = ""
                TP.iHeight = 0

            Case 14
                TP.HebName = "הונג קונג"
                TP.EngName = "Hong Kong"
                TP.Candle_Light_Time = 20
                TP.nLongitude = -114.249
                TP.nLatitude = 22.25
                TP.nTimeZone = 8
                TP.iHeight = 0
                TP.sRegion = ""

            Case 15
                TP.HebName = "טורונטו"
                TP.EngName = "Toronto"
                TP.Candle_Light_Time = 20
                TP.nLongitude = 79.438
                TP.nLatitude = 43.683
                TP.nTimeZone = -5
                TP.iHeight = 0
                TP.sRegion = "Canada"

            Case 16
                TP.HebName = "יוהנסבורג"
                TP.EngName = "Johannesburg"
                TP.Candle_Light_Time = 20
                TP.nLongitude = -28.188
                TP.nLatitude = -26.3
                TP.nTimeZone = 2
                TP.iHeight = 1655
                TP.sRegion = ""

            Case 17
                TP.HebName = "לונדון"
                TP.EngName = "London"
                TP.Candle_Light_Time = 20
                TP.nLongitude = 0.1
                TP.nLatitude = 51.52
                TP.nTimeZone = 0
                TP.iHeight = 0
                TP.sRegion = "Europe"

            Case 18
                TP.HebName = "מונטריאול"
                TP.EngName = "Montreal"
                TP.Candle_Light_Time = 20
                TP.nLongitude = 73.623
                TP.nLatitude = 45.467
                TP.nTimeZone = -5
                TP.iHeight = 0
                TP.sRegion = "US"

            Case 19
                TP.HebName = "מקסיקו סיטי"
                TP.EngName = "Mexico City"
                TP.Candle_Light_Time = 20
                TP.nLongitude = 98.95
                TP.nLatitude = 19.45
                TP.nTimeZone = -6
                TP.iHeight = 0
                TP.sRegion = ""

            Case 20
                TP.HebName = "ניו יורק"
                TP.EngName = "New York"
                TP.Candle_Light_Time = 20
                TP.nLongitude = 73.949
                TP.nLatitude = 40.833
                TP.nTimeZone = -5
                TP.iHeight = 0
                TP.sRegion = "US"

            Case 21
                TP.HebName = "סאן פאולו"
                TP.EngName = "San Paulo"
                TP.Candle_Light_Time = 20
                TP.nLongitude = 46.667
                TP.nLatitude = -23.6
                TP.nTimeZone = -3
                TP.iHeight = 790
                TP.sRegion = ""

            Case 22
                TP.HebName = "פריס"
                TP.EngName = "Paris"
                TP.Candle_Light_Time = 20
                TP.nLongitude = -2.333
                TP.nLatitude = 48.833
                TP.nTimeZone = 1
                TP.iHeight = 0
                TP.sRegion = "Europe"

            Case 23
                TP.HebName = "ציריך"
                TP.EngName = "Zurich"
                TP.Candle_Light_Time = 20
                TP.nLongitude = -8.563
                TP.nLatitude = 47.367
                TP.nTimeZone = 1
                TP.iHeight = 0
                TP.sRegion = "Europe"

            Case 24
                TP.HebName = "שיקאגו"
                TP.EngName = "Chicago"
                TP.Candle_Light_Time = 20
                TP.nLongitude = 87.634
                TP.nLatitude = 41.899
                TP.nTimeZone = -6
                TP.iHeight = 0
                TP.sRegion = "US"

            Case 25
                TP.HebName = "באר שבע"
                TP.EngName = "Beer Sheva"
                TP.Candle_Light_Time = 20
                TP.nLongitude = -34.794
                TP.nLatitude = 31.249
                TP.nTimeZone = 2
                TP.iHeight = 0
                TP.sRegion = "Israel"

            Case 27
                TP.HebName = "תל אביב"
                TP.EngName = "Tel Aviv"
                TP.Candle_Light_Time = 22
                TP.nLongitude = -34.775
                TP.nLatitude = 32.063
                TP.nTimeZone = 2
                TP.iHeight = 0
                TP.sRegion = "Israel"
            Case 28
                TP.HebName = "אילת"
                TP.EngName = "Eilat"
                TP.Candle_Light_Time = 20
                TP.nLongitude = -34.96
                TP.nLatitude = 29.55
                TP.nTimeZone = 2
                TP.iHeight = 0
                TP.sRegion = "Israel"
            Case 29
                TP.HebName = "מירון"
                TP.EngName = "Miron"
                TP.Candle_Light_Time = 20
                TP.nLongitude = -35.44
                TP.nLatitude = 32.98
                TP.nTimeZone = 2
                TP.iHeight = 0
                TP.sRegion = "Israel"
            Case 30
                TP.HebName = "פנמה"
                TP.EngName = "Panama"
                TP.Candle_Light_Time = 20
                TP.nLongitude = 79.93
                TP.nLatitude = 9.91
                TP.nTimeZone = -5
                TP.iHeight = 0
                TP.sRegion = "Else"
            ' Any number without its own case, 26 included, gets this zeroed placeholder:
            ' longitude, latitude and time zone are all 0, with region "Israel".
            Case Else
                TP.HebName = "מקום חדש"
                TP.EngName = "New Place"
                TP.Candle_Light_Time = 20
                TP.nLongitude = 0
                TP.nLatitude = 0
                TP.nTimeZone = 0
                TP.iHeight = 0
                TP.sRegion = "Israel"
        End Select
        Return TP
    End Function
    ''' <summary>
    ''' Lowers a base horizon angle by 0.0353·√|height| degrees when ConsiderHeight is set. For
    ''' example, a height of 800 gives 0.0353 × 28.28 ≈ 0.998, so a BaseAngle of -0.8333 becomes
    ''' about -1.832. The absolute value means a negative height also lowers the angle.
    ''' </summary>
    Public Function SunAngleOnSettingOrRising(ByVal TP As CSS.PlaceProperties, ByVal ConsiderHeight As Boolean, ByVal BaseAngle As Single) As Single
        If ConsiderHeight = True Then
            Dim D0 As Single = 0.0353 * Math.Sqrt(Math.Abs(TP.iHeight))
            Return BaseAngle - D0
        Else
            Return BaseAngle
        End If
    End Function
    ''' <summary>
    ''' Returns ΔT in seconds for the calendar year of JD: a tabulated value for 1620–2007, fixed
    ''' values for 2008–2017, and a quadratic in centuries from 2000 elsewhere. Callers divide the
    ''' result by 86400 to shift a Julian Day.
    ''' </summary>
    Public Function DeltaT(ByVal JD As Double) As Single
        Static Delta(2010) As Single
        ' The Static table is filled once, on the first call, detected by Delta(1620) still being
        ' 0. Only even years from 1620 to 2010 receive values.
        If Delta(1620) = 0 Then
            Delta(1620) = 121.0
            Delta(1622) = 112.0
            Delta(1624) = 103.0
            Delta(1626) = 95.0
            Delta(1628) = 88.0
            Delta(1630) = 82.0
            Delta(1632) = 77.0
            Delta(1634) = 72.0
            Delta(1636) = 68.0
            Delta(1638) = 63.0
            Delta(1640) = 60.0
            Delta(1642) = 56.0
            Delta(1644) = 53.0
            Delta(1646) = 51.0
            Delta(1648) = 48.0
            Delta(1650) = 46.0
            Delta(1652) = 44.0
            Delta(1654) = 42.0
            Delta(1656) = 40.0
            Delta(1658) = 38.0
            Delta(1660) = 35.0
            Delta(1662) = 33.0
            Delta(1664) = 31.0
            Delta(1666) = 29.0
            Delta(1668) = 26.0
            Delta(1670) = 24.0
            Delta(1672) = 22.0
            Delta(1674) = 20.0
            Delta(1676) = 18.0
            Delta(1678) = 16.0
            Delta(1680) = 14.0
            Delta(1682) = 12.0
            Delta(1684) = 11.0
            Delta(1686) = 10.0
            Delta(1688) = 9.0
            Delta(1690) = 8.0
            Delta(1692) = 7.0
            Delta(1694) = 7.0
            Delta(1696) = 7.0
            Delta(1698) = 7.0
            Delta(1700) = 7.0
            Delta(1702) = 7.0
            Delta(1704) = 8.0
            Delta(1706) = 8.0
            Delta(1708) = 9.0
            Delta(1710) = 9.0
            Delta(1712) = 9.0
            Delta(1714) = 9.0
            Delta(1716) = 9.0
            Delta(1718) = 10.0
            Delta(1720) = 10.0
            Delta(1722) = 10.0
            Delta(1724) = 10.0
            Delta(1726) = 10.0
            Delta(1728) = 10.0
            Delta(1730) = 10.0
            Delta(1732) = 10.0
            Delta(1734) = 11.0
            Delta(1736) = 11.0
            Delta(1738) = 11.0
            Delta(1740) = 11.0
            Delta(1742) = 11.0
            Delta(1744) = 12.0
            Delta(1746) = 12.0
            Delta(1748) = 12.0
            Delta(1750) = 12.0
            Delta(1752) = 13.0
            Delta(1754) = 13.0
            Delta(1756) = 13.0
            Delta(1758) = 14.0
            Delta(1760) = 14.0
            Delta(1762) = 14.0
            Delta(1764) = 14.0
            Delta(1766) = 15.0
            Delta(1768) = 15.0
            Delta(1770) = 15.0
            Delta(1772) = 15.0
            Delta(1774) = 15.0
            Delta(1776) = 16.0
            Delta(1778) = 16.0
            Delta(1780) = 16.0
            Delta(1782) = 16.0
            Delta(1784) = 16.0
            Delta(1786) = 16.0
            Delta(1788) = 16.0
            Delta(1790) = 16.0
            Delta(1792) = 15.0
            Delta(1794) = 15.0
            Delta(1796) = 14.0
            Delta(1798) = 13.0
            Delta(1800) = 13.1
            Delta(1802) = 12.5
            Delta(1804) = 12.2
            Delta(1806) = 12.0
            Delta(1808) = 12.0
            Delta(1810) = 12.0
            Delta(1812) = 12.0
            Delta(1814) = 12.0
            Delta(1816) = 12.0
            Delta(1818) = 11.9
            Delta(1820) = 11.6
            Delta(1822) = 11.0
            Delta(1824) = 10.2
            Delta(1826) = 9.2
            Delta(1828) = 8.2
            Delta(1830) = 7.1
            Delta(1832) = 6.2
            Delta(1834) = 5.6
            Delta(1836) = 5.4
            Delta(1838) = 5.3
            Delta(1840) = 5.4
            Delta(1842) = 5.6
            Delta(1844) = 5.9
            Delta(1846) = 6.2
            Delta(1848) = 6.5
            Delta(1850) = 6.8
            Delta(1852) = 7.1
            Delta(1854) = 7.3
            Delta(1856) = 7.5
            Delta(1858) = 7.6
            Delta(1860) = 7.7
            Delta(1862) = 7.3
            Delta(1864) = 6.2
            Delta(1866) = 5.2
            Delta(1868) = 2.7
            Delta(1870) = 1.4
            Delta(1872) = -1.2
            Delta(1874) = -2.8
            Delta(1876) = -3.8
            Delta(1878) = -4.8
            Delta(1880) = -5.5
            Delta(1882) = -5.3
            Delta(1884) = -5.6
            Delta(1886) = -5.7
            Delta(1888) = -5.9
            Delta(1890) = -6.0
            Delta(1892) = -6.3
            Delta(1894) = -6.5
            Delta(1896) = -6.2
            Delta(1898) = -4.7
            Delta(1900) = -2.8
            Delta(1902) = -0.1
            Delta(1904) = 2.6
            Delta(1906) = 5.3
            Delta(1908) = 7.7
            Delta(1910) = 10.4
            Delta(1912) = 13.3
            Delta(1914) = 16.0
            Delta(1916) = 18.2
            Delta(1918) = 20.2
            Delta(1920) = 21.1
            Delta(1922) = 22.4
            Delta(1924) = 23.5
            Delta(1926) = 23.8
            Delta(1928) = 24.3
            Delta(1930) = 24.0
            Delta(1932) = 23.9
            Delta(1934) = 23.9
            Delta(1936) = 23.7
            Delta(1938) = 24.0
            Delta(1940) = 24.3
            Delta(1942) = 25.3
            Delta(1944) = 26.2
            Delta(1946) = 27.3
            Delta(1948) = 28.2
            Delta(1950) = 29.1
            Delta(1952) = 30.0
            Delta(1954) = 30.7
            Delta(1956) = 31.4
            Delta(1958) = 32.2
            Delta(1960) = 33.1
            Delta(1962) = 34.0
            Delta(1964) = 35.0
            Delta(1966) = 36.5
            Delta(1968) = 38.3
            Delta(1970) = 40.2
            Delta(1972) = 42.2
            Delta(1974) = 44.5
            Delta(1976) = 46.5
            Delta(1978) = 48.5
            Delta(1980) = 50.5
            Delta(1982) = 52.2
            Delta(1984) = 53.8
            Delta(1986) = 54.9
            Delta(1988) = 55.8
            Delta(1990) = 56.9
            Delta(1992) = 58.3
            Delta(1994) = 60.0
            Delta(1996) = 61.6
            Delta(1998) = 63.0
            Delta(2000) = 65.0
            Delta(2002) = 64.3
            Delta(2004) = 65.8
            Delta(2006) = 67.0
            Delta(2008) = 68.0
            Delta(2010) = 65.8
        End If
        ' Guards against the NoSetting sentinel or a similarly huge value being converted to a
        ' calendar date.
        If Math.Abs(JD) > 1E+20 Then
            DeltaT = 0
            Exit Function
        End If
        ' These working variables are Static, so they are shared by every call rather than being
        ' fresh for each one.
        Static Y As Short 'Year
        Static M As Short 'Month
        Static D As Short 'Day
        Static UT As Single 'Universal Time
        Static V As Single
        NJDTLD(JD, 0, 0, Y, M, D, UT)
        ' V is the number of centuries from 2000. For Y = 1500, V = -5.
        V = (Y - 2000) / 100
        ' Select Case takes the first matching branch, so years above 2017 take the polynomial,
        ' while 2008–2017 reach their fixed values before the 1620–2007 table branch is tested.
        Select Case Y
            Case Is < 948
                DeltaT = 2177.0 + 497.0 * V + 44.1 * V ^ 2
            ' Worked example for Y = 2020: V = 0.2, giving 102 + 20.4 + 25.3 × 0.04 = 123.412,
            ' then 0.37 × (2020 − 2100) = −29.6, so ΔT ≈ 93.81 s.
            Case 948 To 1619, Is > 2017
                DeltaT = 102.0 + 102.0 * V + 25.3 * V ^ 2
                If Y > 2010 Then DeltaT = DeltaT + 0.37 * (Y - 2100)
            Case 2008
                DeltaT = 65.62
            Case 2009 To 2011
                DeltaT = 67.0
            Case 2012 To 2013
                DeltaT = 68.0
            Case 2014 To 2015
                DeltaT = 69.0
            Case 2016 To 2017
                DeltaT = 70.0
            Case 1620 To 2007 'From Delta(1620) up to Delta(2007)
                ' Odd years average their even neighbours. For 1901, (Delta(1902) + Delta(1900)) /
                ' 2 = (−0.1 + −2.8) / 2 = −1.45 s.
                If Y Mod 2 = 0 Then
                    DeltaT = Delta(Y)
                Else
                    DeltaT = (Delta(Y + 1) + Delta(Y - 1)) / 2
                End If
        End Select
    End Function
    ''' <summary>
    ''' Converts hour angle, declination and latitude into an azimuth where the meridian passage is
    ''' 180. Negative hour angles (east of the meridian) map into 0–180 and positive ones into
    ''' 180–360. The intermediate Az is a Single, so the result carries only single precision.
    ''' </summary>
    Public Function Azimuth(ByVal HourAngle As Double, ByVal Declination As Double, ByVal PlaceLatitude As Single) As Double
        HourAngle = Fnw360(HourAngle)
        Dim Az As Single
        ' After Fnw360, the hour angle is folded into the range −180 to 180 so that its sign tells
        ' east from west for the quadrant fix below.
        If HourAngle > 180 Then HourAngle = HourAngle - 360
        Az = ArcTangent(Sine(HourAngle) / (Cosine(HourAngle) * Sine(PlaceLatitude + 1E-50) - Tangent(Declination) * Cosine(PlaceLatitude)))
        ' ArcTangent returns only a half-turn range; adding 180 and then shifting by 180 according
        ' to the sign of the hour angle places the result in the correct half of the circle.
        Az = Az + 180
        If (HourAngle < 0) And (Az > 180) Then Az = Az - 180
        If (HourAngle > 0) And (Az < 180) Then Az = Az + 180
        Return Az
    End Function

    ''' <summary>
    ''' Geometric altitude from the standard spherical relation sin h = sin φ sin δ + cos φ cos δ
    ''' cos H. It includes no refraction or parallax.
    ''' </summary>
    Public Function Altitude(ByVal HourAngle As Double, ByVal Declination As Double, ByVal PlaceLatitude As Single) As Double
        Return ArcSine(Sine(PlaceLatitude) * Sine(Declination) + Cosine(PlaceLatitude) * Cosine(Declination) * Cosine(HourAngle))
    End Function

    ''' <summary>
    ''' Iterative search for the moment a body's azimuth reaches 180 on the day of SelJD, driven by
    ''' StarAzimuth and a numerical rate. It starts at local noon, shifted for the Moon, steps
    ''' forward in half-hour jumps until the azimuth exceeds 170, and then applies up to eight rate
    ''' corrections.
    ''' </summary>
    Public Function OldTransit_JD(ByVal SelJD As Double, ByVal TP As CSS.PlaceProperties, ByVal StarName As String, Optional ByVal addRow As Boolean = False) As Double
        addRow = False
        '-------------------------FOR DEBUG-------------------------------
        If addRow = True Then dtTemp.Rows.Add()
        If addRow = True Then dtTemp.Rows(dtTemp.Rows.Count - 1).Item("HD") = JdToHebDate(SelJD, TP.nTimeZone + TP.nSummer).Day
        '----------------------------------------------------------------
        Dim JD As Double
        Dim AZ, DF_Last, V As Double
        Dim AZ_Rate As Double
        Dim DF As Double
        Dim h, m, s As Short
        Dim sh As Single
        Dim tests As Short
        ' When Password_Is_True is False, the input is returned unchanged.
        If Password_Is_True = False Then Return SelJD
        '---------------Converting to Time----------------------------------
        NJDTLD(SelJD, TP.nTimeZone, TP.nSummer, h, m, s, sh)

        Dim MinTests As Short = 1
        ' sh is the local hour of SelJD returned by NJDTLD, so this moves the starting guess to
        ' 12:00 local time on that day.
        JD = SelJD + (12 - sh) / 24

        Select Case StarName
            Case Star_Sun
            Case Star_Moon
                'Assuming First Target is noon
                Dim iHour As Integer = 3 ' For 9 oclock
                Dim SelectedDay As CSS.Hebrew_Date = JdToHebDate(SelJD, TP.nTimeZone + TP.nSummer)
                Dim ShabatTime As CSS.Hebrew_Date = HebrewDate(SelectedDay.Year, SelectedDay.Month, iHour, 12)
                Dim Shabat_JD As Double = HebDateToJd(ShabatTime, TP.nTimeZone)
                Dim JD_Molad As Double = Molad(Shabat_JD, "Molad") - DeltaT(Shabat_JD) / 86400
                ' For the Moon, the guess is pushed later by 48 minutes for each day (JD_Diff)
                ' since the molad found through the Hebrew month's date, corrected by ΔT.
                Dim JD_Diff As Single = HebDateToJd(SelectedDay, TP.nTimeZone) - JD_Molad

                'Settings acooring to Hour.Number of 48 minutes is gadur.
                JD = JD + JD_Diff * 48 / 60 / 24
        End Select
        Select Case StarName
            Case Star_Sun
                MinTests = 8
            Case Star_Moon
                MinTests = 8
        End Select
        AZ = StarAzimuth(JD, TP, StarName)
        ' Moves forward 30 minutes at a time while the azimuth is still 170 or less. A starting
        ' azimuth above 190 also satisfies the exit test at once.
        Do Until 180 - AZ < 10
            JD = JD + 30 / 60 / 24
            AZ = StarAzimuth(JD, TP, StarName)
        Loop


        tests = 0

        ' Each pass measures the azimuth error against 180 and converts it to seconds using the
        ' azimuth change over one second. Passes stop early at 0.001° for the Sun, and at 0.01° or
        ' a correction under 60 s for the Moon.
        For tests = 1 To MinTests
            AZ = StarAzimuth(JD, TP, StarName)
            If addRow = True Then dtTemp.Rows(dtTemp.Rows.Count - 1).Item("AZ" + tests.ToString) = Format(AZ, "####.###")

            DF_Last = AZ - 180
            If addRow = True Then dtTemp.Rows(dtTemp.Rows.Count - 1).Item("Az Df" + tests.ToString) = Format(DF_Last, "####.###")

            If Math.Abs(DF_Last) < 0.001 And StarName = Star_Sun Then GoTo Loopend
            If Math.Abs(DF_Last) < 0.01 And StarName = Star_Moon Then GoTo Loopend
            ' An error larger than 30° is too far for the linear step, so ReduceDiff first walks
            ' the Moon in 10-minute steps until it crosses 180.
            If Math.Abs(DF_Last) > 30 And StarName = Star_Moon Then
                ReduceDiff(JD, DF_Last, TP)
            End If
            ' e points the rate sample toward 180, and multiplying by e again makes V the
            ' forward-time rate in degrees per second. For example, with AZ = 179.5 and V = 0.004,
            ' DF = −0.5 / 0.004 = −125 s, so JD moves 125 s later.
            Dim e As Short = -1
            If DF_Last < 0 Then e = 1

            Dim AZ_Plus As Double = StarAzimuth(JD + e * 1 / 3600 / 24, TP, StarName)
            V = e * (AZ_Plus - AZ) / 1 'Rate Per Secound
            If addRow = True Then dtTemp.Rows(dtTemp.Rows.Count - 1).Item("V" + tests.ToString) = Format(V * 1000, "####.#")
            DF = DF_Last / V
            AZ_Rate = DF
            If addRow = True Then dtTemp.Rows(dtTemp.Rows.Count - 1).Item("DF" + tests.ToString) = Format(DF, "####.#")
            If addRow = True Then dtTemp.Rows(dtTemp.Rows.Count - 1).Item("Tests") = tests
            JD = JD - DF / 3600 / 24
            If Math.Abs(DF) < 60 And StarName = Star_Moon Then GoTo Loopend
        Next
Loopend:
        ' tests equals MinTests + 1 only when the For loop ran out without any GoTo to Loopend,
        ' that is, without convergence; this case is signalled by a Beep.
        If tests = MinTests + 1 Then
            If StarName = Star_Moon Then Beep()
            If StarName = Star_Sun Then Beep()
        End If

        Return JD
    End Function
    ''' <summary>
    ''' Finds the meridian passage by driving the hour angle to zero. Each pass forms the hour angle
    ''' from Sidereal(JD) and the body's right ascension at JD + ΔT, then moves JD back by that
    ''' angle divided by Earth's sidereal rotation per day. It starts from the same noon or
    ''' molad-shifted guess as OldTransit_JD.
    ''' </summary>
    Public Function Transit_JD(ByVal SelJD As Double, ByVal TP As CSS.PlaceProperties, ByVal StarName As String, Optional ByVal addRow As Boolean = False) As Double
        '---------------Converting to Time----------------------------------
        Dim h, m, s As Short
        Dim sh As Single
        NJDTLD(SelJD, TP.nTimeZone, TP.nSummer, h, m, s, sh)
        Dim MinTests As Short = 2
        ' sh is the local hour from NJDTLD (time zone plus nSummer), so the first guess is local
        ' noon of that day.
        Dim JD As Double = SelJD + (12 - sh) / 24
        Select Case StarName
            Case Star_Sun
            Case Star_Moon
                'Assuming First Target is noon
                Dim iHour As Integer = 3 ' For 9 oclock
                Dim SelectedDay As CSS.Hebrew_Date = JdToHebDate(SelJD, TP.nTimeZone + TP.nSummer)
                Dim ShabatTime As CSS.Hebrew_Date = HebrewDate(SelectedDay.Year, SelectedDay.Month, iHour, 12)
                Dim Shabat_JD As Double = HebDateToJd(ShabatTime, TP.nTimeZone)
                Dim JD_Molad As Double = Molad(Shabat_JD, "Molad") - DeltaT(Shabat_JD) / 86400
                Dim JD_Diff As Single = HebDateToJd(SelectedDay, TP.nTimeZone) - JD_Molad

                'Settings acooring to Hour.Number of 48 minutes is gadur.
                JD += JD_Diff * 48 / 60 / 24
        End Select
        Select Case StarName
            Case Star_Sun
                MinTests = 8
            Case Star_Moon
                MinTests = 8
        End Select
        Dim J As Short
        Dim Azimuth As Single
        Dim JDNew As Double
        ' ΔT is evaluated once, from the starting guess, and reused for every pass.
        Dim Delta_JD = DeltaT(JD) / 86400

        For J = 1 To MinTests
            JDNew = JD + Delta_JD
            Select Case StarName
                Case Star_Sun
                    ' Subtracting the west-positive longitude turns Greenwich sidereal time into
                    ' local sidereal time, so this value is the local hour angle.
                    Azimuth = Fnw360(Sidereal(JD) - SunRightAscension(JDNew) - TP.nLongitude)
                Case Star_Moon
                    Azimuth = Fnw360(Sidereal(JD) - MoonRightAscension(JDNew) - TP.nLongitude)
            End Select
            If Azimuth > 180 Then Azimuth = Azimuth - 360
            Dim DJ As Single = Math.Abs(Azimuth / 360.9856473) 'X.X.2013 processing for New zmanim cs. It's a hack.
            ' 1.1574074074074073E-05 days is one second, so the loop stops once the next
            ' correction would be under a second.
            If DJ < 1.1574074074074073E-05 Then Exit For

            ' Example: an hour angle of 2° moves JD back by 2 / 360.9856473 ≈ 0.00554 days, about
            ' 479 s. A negative hour angle moves it forward.
            JD = JD - Azimuth / 360.9856473
        Next
        Return JD
    End Function

    ''' <summary>
    ''' Walks the Moon in 10-minute steps toward azimuth 180: backward when the error is positive,
    ''' forward when it is negative. It stops at the first step past 180, updating both JD and the
    ''' error through ByRef.
    ''' </summary>
    Private Sub ReduceDiff(ByRef JD As Double, ByRef Azimuth_Diff As Double, ByVal TP As CSS.PlaceProperties)
        Dim NewAZ As Double, D As Short, Done As Boolean
        If Azimuth_Diff > 0 Then D = -10 Else D = 10
        Do
            JD = JD + D / 60 / 24
            NewAZ = StarAzimuth(JD, TP, Star_Moon)
            If D < 0 Then Done = (NewAZ < 180) Else Done = (NewAZ > 180)
        Loop Until Done = True
        Azimuth_Diff = NewAZ - 180
    End Sub

    ''' <summary>
    ''' Returns a day count for season num (0–3, per the notes below) of year Hy. It starts from a
    ''' fixed base, subtracts two quarter-years, and adds Hy − 1 years and num quarters, each of
    ''' length 365.2468222059779 days and a quarter of that. The function has no declared return
    ''' type, so it returns Object.
    ''' </summary>
    Public Function TkufaRavAda(ByVal Hy As Integer, ByVal num As Integer)
        'Return - New Moon After Spring
        Dim tKufaKaveah As Double
        'num-0-Nissan
        'num-1-Tammuz
        'num-2-Tishrei
        'num-3-Tevet

        Dim TKufaRambam = 365.2468222059779
        tKufaKaveah = TKufaRambam / 4
        Dim Tav11 = 348174.166666667
        Dim TK = Tav11 - tKufaKaveah * 2
        Dim TShmuely = TK + (Hy - 1) * TKufaRambam
        Return TShmuely + num * tKufaKaveah
    End Function
    ''' <summary>
    ''' Same scheme as TkufaRavAda but with a 365.25-day year and 91.3125-day quarters. For Hy = 1
    ''' and Num = 2, the two quarters cancel and the result is exactly Tav11.
    ''' </summary>
    Friend Function TkufatShemuel(ByVal Hy As Short, ByVal Num As Short) As Double
        Dim Tkufa(3) As Double
        Dim TGadol As Double = 365.25
        Dim Tkatan As Double = TGadol / 4
        Dim Tav11 As Double = 348167.166666667
        Dim tQadosh As Double = Tav11 - Tkatan * 2
        Dim TShmuely As Double = tQadosh + (Hy - 1) * TGadol
        Return TShmuely + Num * Tkatan
    End Function
    ''' <summary>
    ''' Finds the moment the Sun's apparent longitude reaches num × 90 degrees (0, 90, 180 or 270)
    ''' in year Lyear. It starts at noon local civil time on the 20th of March, June, September or
    ''' December and corrects by Newton steps on SunLong.
    ''' </summary>
    Public Function TkufaReal(ByVal Lyear As Short, ByVal num As Integer, ByVal TP As CSS.PlaceProperties) As Double
        'num = 0 - TEQUNOX OF MARCH
        'num = 1 - SOLSTICE OF JUNE
        'num = 2 - TEQUNOX OF SEPTEMBER
        'num = 3 - SOLSTICE OF DECEMBER

        Dim Date00 As CSS.Civil_Date
        Select Case num
            Case 0
                Date00 = CivilDate(Lyear, 3, 20, 12)
            Case 1
                Date00 = CivilDate(Lyear, 6, 20, 12)
            Case 2
                Date00 = CivilDate(Lyear, 9, 20, 12)
            Case 3
                Date00 = CivilDate(Lyear, 12, 20, 12)
        End Select
        Dim Jd1 As Double = CivilDateToJD(Date00, TP.nSummer + TP.nTimeZone)
        ' SunLong is evaluated in dynamical time, so the search runs on JD + ΔT, and the same ΔT
        ' is taken off again on return.
        Dim JD As Double = Jd1 + DeltaT(Jd1) / 86400
        Dim DistanceInThisDay As Double
1:      Dim Sun_Long As Double = SunLong(JD)
        ' Folding longitudes above 300 to negative values keeps the March target of 0 continuous.
        ' Without it, 359.5 would look 359.5° away instead of −0.5°.
        If Sun_Long > 300 Then Sun_Long = Sun_Long - 360
        DistanceInThisDay = Sun_Long - Fnw360(num * 90)
        ' 0.98564743 is used as the Sun's daily motion in degrees. Example: a longitude of 359.5
        ' folds to −0.5, giving JD += 0.5 / 0.98564743 ≈ 0.507 days, about 12.2 hours later.
        JD = JD - DistanceInThisDay / 0.98564743
        ' The threshold is compared with the longitude error in degrees, which at this rate is
        ' about one second of time.
        If Math.Abs(DistanceInThisDay) > 1.1574074074074073E-05 Then GoTo 1
        Return JD - DeltaT(Jd1) / 86400
    End Function

    ''' <summary>
    ''' Returns the rising or setting time at which the geometric altitude equals Set_Rise_Angle. It
    ''' takes the transit from Transit_JD and the declination at that transit, forms a first
    ''' estimate from HoursAngle, and then refines it with altitude-rate steps. Set_Rise_Angle must
    ''' already include any refraction, parallax or height allowance, because StarGeoAltitude
    ''' applies none.
    ''' </summary>
    Public Function Set_Rise_JD(ByVal selJD As Double, ByVal TP As CSS.PlaceProperties, ByVal StarName As String, ByVal Set_Rise_Angle As Single, ByVal SettingOrRising As String) As Double
        Dim CurrDeclination As Double
        Dim CurHourAngle As Double
        Dim Transit_Time, TR_JD As Double

        Dim MinTests As Short = 1
        Transit_Time = Transit_JD(selJD, TP, StarName)
        ' The declination is taken in dynamical time, so ΔT is added to the transit time here.
        TR_JD = Transit_Time + DeltaT(Transit_Time) / 86400
        Dim pAz1, pAz2 As Double
        Dim AzimuthsDiff As Double
        Dim pAzNew As Double
        Dim DistanceInDegree As Double
        Dim i As Short

        ' The password check comes after Transit_JD, so that call always runs; when the check
        ' fails, selJD is returned unchanged.
        If Password_Is_True = False Then Return selJD

        '-------------------------------------------------------------------
        Select Case StarName
            Case Star_Sun
                CurrDeclination = SunDeclination(TR_JD)
            Case Star_Moon
                CurrDeclination = MoonDeclination(TR_JD)
        End Select

        CurHourAngle = HoursAngle(CurrDeclination, TP.nLatitude, Set_Rise_Angle, 0) 'SetOrRiseAngle = 0.0347 = 2.053' SHKIA ON LANDSCAPE

        ' A body that never reaches the angle on that day returns the NoSetting sentinel instead
        ' of a time.
        If CurHourAngle = NoSetting Then Return NoSetting

        ' First estimate: the transit plus or minus the hour angle expressed as a fraction of 360°
        ' per day.
        Set_Rise_JD = Transit_Time
        Select Case SettingOrRising
            Case "Setting"
                Set_Rise_JD = Set_Rise_JD + CurHourAngle / 360
            Case "Rising"
                Set_Rise_JD = Set_Rise_JD - CurHourAngle / 360
        End Select
        Select Case StarName
            Case Star_Sun
                MinTests = 5
            Case Star_Moon
                MinTests = 5
        End Select
        ' Each pass samples the geometric altitude now and one second later and moves by (target −
        ' altitude) / rate seconds. It stops when the step falls under half a second, after at
        ' most five passes.
        For i = 1 To MinTests
            pAz1 = StarGeoAltitude(Set_Rise_JD, TP, StarName)
            pAz2 = StarGeoAltitude(Set_Rise_JD + 1.1574074074074073E-05, TP, StarName)

            AzimuthsDiff = pAz2 - pAz1
            DistanceInDegree = Set_Rise_Angle - pAz1
            ' Example: target −0.833, altitude −0.800, rate −0.0035 °/s, giving −0.033 / −0.0035 ≈
            ' 9.4 s later.
            pAzNew = DistanceInDegree / AzimuthsDiff

            If Math.Abs(pAzNew) < 1 / 2 Then Exit For
            ' Both cases add the step, since the sign of the measured rate already makes the step
            ' point the right way for rising or setting.
            Select Case SettingOrRising
                Case "Setting"
                    Set_Rise_JD = Set_Rise_JD + pAzNew / 3600 / 24
                Case "Rising"
                    Set_Rise_JD = Set_Rise_JD + pAzNew / 3600 / 24
            End Select
        Next
    End Function

    ''' <summary>
    ''' Computes transit, rising and setting as day fractions m(0), m(1) and m(2) from the start of
    ''' the day, interpolating right ascension and declination over the previous, current and next
    ''' midnights. Each fraction is refined in two passes. Results are written back through the
    ''' ByRef outputs.
    ''' </summary>
    Public Sub OLdRisingTransitSettingOLd(ByVal UT As Double, ByVal TP As CSS.PlaceProperties, ByRef UTsetting As Double, ByRef UTrising As Double, ByRef UTtransit As Double, ByVal Mode As String, ByVal RiseSetAltitude As Single)
        'OUTPUT//UTsetting, UTtransit, UTrising
        Dim Decl0, Decl, DeclPlus, DeclNew As Double
        Dim RightA0, rightA, rightAPlus, rightANew As Double
        Dim mjd0, mjd, UTnew As Double
        Dim theta, theta0, sidtim0, sidtim, ha, DeltaM As Double
        Dim MJD_UT As Double 'Adjusted UT.
        Dim h0 As Double
        Dim iterno, i, iter As Short
        Dim Yr, Mn, Dy As Short
        Dim Hr As Single

        If Password_Is_True = False Then Exit Sub
        Dim m(2) As Double
        ' MJD_UT is the input shifted by ΔT. Its date selects the midnight used for the
        ' interpolated positions (mjd0), while the input's own date gives mjd and the sidereal
        ' time.
        MJD_UT = UT + DeltaT(UT) / 86400
        ' h0 is the target altitude for rising and setting. For the Moon it is 0.7275 × parallax −
        ' 0.5667, which for a parallax of 0.95 gives about 0.124°.
        Select Case Mode
            Case Star_Sun
                h0 = RiseSetAltitude
            Case Star_Moon
                h0 = 0.7275 * MoonParallax(MJD_UT, TP) - 0.5667
            Case "Stars"
                h0 = -0.5667
        End Select
        ' Each NJDTLD/LDTNJD pair rebuilds the same calendar date at hour 0, producing a midnight
        ' Julian Day.
        NJDTLD(MJD_UT, TP.nTimeZone, 0, Yr, Mn, Dy, Hr)
        LDTNJD(mjd0, TP.nTimeZone, 0, Yr, Mn, Dy, 0)
        NJDTLD(UT, TP.nTimeZone, 0, Yr, Mn, Dy, Hr)
        LDTNJD(mjd, TP.nTimeZone, 0, Yr, Mn, Dy, 0)

        sidtim0 = Sidereal(mjd)
        Select Case Mode
            Case Star_Sun
                RightA0 = SunRightAscension(mjd0 - 1)
                rightA = SunRightAscension(mjd0)
                rightAPlus = SunRightAscension(mjd0 + 1)
                Decl0 = SunDeclination(mjd0 - 1)
                Decl = SunDeclination(mjd0)
                DeclPlus = SunDeclination(mjd0 + 1)
            Case Star_Moon
                RightA0 = MoonRightAscension(mjd0 - 1)
                rightA = MoonRightAscension(mjd0)
                rightAPlus = MoonRightAscension(mjd0 + 1)
                Decl0 = MoonDeclination(mjd0 - 1)
                Decl = MoonDeclination(mjd0)
                DeclPlus = MoonDeclination(mjd0 + 1)
        End Select
        'Start declaring rising, transited and setting
        theta0 = HoursAngle(Decl, TP.nLatitude, h0, 0)
        ' When the body does not rise or set, only the transit fraction is iterated (iterno = 0),
        ' and rising and setting keep the NoSetting sentinel.
        If theta0 = NoSetting Then
            UTsetting = theta0
            UTrising = theta0
            iterno = 0
        Else
            iterno = 2
        End If
        ' The transit fraction is the local hour angle gap converted to a day fraction. Rising and
        ' setting lie theta0/360 before and after it.
        m(0) = Fnw360(rightA + TP.nLongitude - sidtim0) / 360.0#
        m(1) = m(0) - theta0 / 360.0#
        m(2) = m(0) + theta0 / 360.0#

        m(0) = X0to1(m(0))
        m(1) = X0to1(m(1))
        m(2) = X0to1(m(2))
        For iter = 0 To 1
            For i = 0 To iterno
                sidtim = Fnw360(sidtim0 + 360.9856473 * m(i))
                ' UTnew is the day fraction plus ΔT in days, and serves as the interpolation
                ' argument for Yinterpolation.
                UTnew = m(i) + DeltaT(UT) / 86400

                rightANew = Yinterpolation(UTnew, RightA0, rightA, rightAPlus)
                DeclNew = Yinterpolation(UTnew, Decl0, Decl, DeclPlus)

                ha = sidtim - TP.nLongitude - rightANew
                theta = Altitude(ha, DeclNew, TP.nLatitude)
                ' For transit, the correction removes the remaining hour angle; for rising and
                ' setting, it divides the altitude error by its rate with respect to the day
                ' fraction.
                If i = 0 Then DeltaM = -ha / 360 Else DeltaM = (theta - h0) / (360 * Cosine(DeclNew) * Cosine(TP.nLatitude) * Sine(ha))
                m(i) = m(i) + DeltaM
                m(i) = X0to1(m(i))
            Next
        Next
        ' Fractions are added to mjd, the midnight of the input's own date, so the outputs are
        ' absolute Julian Days.
        UTtransit = mjd + m(0)
        If theta0 <> NoSetting Then
            UTrising = mjd + m(1)
            UTsetting = mjd + m(2)
        End If
    End Sub

    ''' <summary>
    ''' Solves the quoted formula for the hour angle at which the body stands at HorizonDistance,
    ''' with Height adding a signed 0.0353·√|Height| degrees. A ratio outside −1 to 1 means no
    ''' crossing, and NoSetting is returned.
    ''' </summary>
    Public Function HoursAngle(ByVal Declination As Double, ByVal PlaceLatitude As Object, ByVal HorizonDistance As Double, ByVal Height As Short) As Double
        'The formula is: HA=Acos((SinhO-Sin(PlaceLatitude)*Sin(Declination))/(Cos(Declination)*Cos(PlaceLatitude)))

        Dim D0 As Single
        ' Unlike SunAngleOnSettingOrRising, this correction is added, and a negative Height gives
        ' a negative correction.
        If Height >= 0 Then D0 = 0.0353 * Math.Sqrt(Height) Else D0 = -0.0353 * Math.Sqrt(-Height)
        Dim H As Single = (Sine(HorizonDistance + D0) - Sine(PlaceLatitude) * Sine(Declination)) / (Cosine(Declination) * Cosine(PlaceLatitude))
        If H <= 1 And H >= -1 Then
            Return ArcCosine(H)
        Else
            Return NoSetting
        End If
    End Function
    ''' <summary>
    ''' Applies two spherical relations: W from the negated declination and the colatitude, then T =
    ''' Min/4 + W, with minutes turned into degrees at 4 minutes of time per degree. The result is
    ''' the negated arcsine of sin T times the cosine of the latitude.
    ''' </summary>
    Public Function MinuteToDeg(ByVal Min As Single, ByVal d As Single, ByVal Latitude As Single) As Single
        Dim W As Single = ArcSine(Sine(-d) / Sine(90 - Latitude))
        Dim T As Single = Min / 4 + W
        Return -ArcSine(Sine(T) * Sine(90 - Latitude))
    End Function

    ''' <summary>
    ''' Greenwich sidereal time in degrees for a UT Julian Day, using the standard polynomial in
    ''' days and centuries from 2451545. For UT = 2451545.0, tt = 0 and the result is 280.46061837.
    ''' </summary>
    Public Function Sidereal(ByVal UT As Double) As Double
        Static ET_Last As Double
        Static Ls As Double
        Static tt As Double
        ' The last input and its result are kept in Statics, so repeating the same UT skips the
        ' polynomial.
        If ET_Last = UT Then
            Sidereal = Ls
            Exit Function
        End If
        'Transhieration Time Centuries.

        tt = (UT - 2451545) / 36525
        'Calculating Sidereal Time At Greenwich
        Ls = 280.46061837 + 360.98564736629 * (UT - 2451545) + 0.000387933 * tt ^ 2 - tt ^ 3 / 38710000
        Ls = Fnw360(Ls)
        ET_Last = UT
        Return Ls
    End Function
    Public Function Obliquity(ByVal ET As Double) As Double
        'Obliquity of the Ecliptic
        'http://aa.usno.navy.mil/faq/docs/planet_obliquity.php
        Dim DeltaT As Double = (ET - 2451545) / 36525 ' in Julian centuries
        ' The polynomial is in Julian centuries from 2451545. At that epoch it returns
        ' 23.4392911°, and it falls about 46.8 arcseconds per century.
        Obliquity = 23.439291111111111 + (-46.815 / 60 / 60 * DeltaT) + (-0.00059 / 3600 * DeltaT ^ 2) + (0.001813 / 3600 * DeltaT ^ 3)
    End Function
    ''' <summary>
    ''' Sun's apparent ecliptic longitude in degrees. It computes the mean longitude, the mean
    ''' anomaly, and the equation of centre, then applies a small Omega-based correction. The last
    ''' ET and its result are cached in Statics.
    ''' </summary>
    Public Function SunLong(ByVal ET As Double) As Double
        Static ETSun As Double
        Static Sun As Double
        If ETSun = ET Then
            SunLong = Sun
            Exit Function
        End If
        Dim TCent As Double = (ET - 2451545) / 36525 '# of Julian centuries
        Dim L0 As Double = 280.46646 + 36000.76983 * TCent + 0.0003032 * TCent * TCent
        Dim M As Double = 357.52911 + 35999.05029 * TCent - 0.0001559 * TCent ^ 2 - 0.00000048 * TCent ^ 3
        M = Fnw360(M)
        ' C is the equation of centre, a series in sin M, sin 2M and sin 3M. It peaks near ±1.915°
        ' when M is about 90 or 270.
        Dim C As Double = (1.914602 - (0.004817 * TCent) - (0.000014 * TCent ^ 2)) * Sine(M) + (0.019993 - (0.000101 * TCent)) * Sine(2 * M) + (0.000289 * Sine(3 * M))
        Dim SunTrueLong As Double = L0 + C
        Dim Omega As Double = 125.04 - (1934.136 * TCent)
        ' The 0.00569 and Omega terms turn the true longitude into the apparent one that
        ' SunDeclination and SunRightAscension use.
        Dim AppLong = SunTrueLong - 0.00569 - (0.00478 * Sine(Omega))
        SunLong = Fnw360(AppLong)
        Sun = SunLong
        ETSun = ET
    End Function
    ''' <summary>
    ''' A shorter Sun longitude: a two-term equation of centre with no t² terms and no Omega
    ''' correction. Its results can differ from SunLong's by a few hundredths of a degree.
    ''' </summary>
    Public Function Kosover(ByVal ET As Double) As Double
        'Calculating Sun Longitude
        'http://www.astrologyweb.com/zodiac/zodiacal_longitude.shtml
        'Revised June 3, 2005 :Math.sin(StarArc(M))*(2-0.01*ty) instead of Math.sin(StarArc(M))+Math.sin(2*StarArc(M))*(0.02-0.0001*ty)
        Dim ty As Double = (ET - 2451545) / 36525
        'transhieration Time Centuries.
        Dim l0 As Double = 280.46645 + 36000.76983 * ty
        Dim M As Double = 357.5291 + 35999.0503 * ty
        M = Fnw360(M)
        Dim C As Double = 1.915 * Sine(M) + 0.02 * Sine(2 * M)
        Dim tl As Double = l0 + C
        Kosover = Fnw360(tl)
    End Function
    ''' <summary>
    ''' Sun–Earth distance in kilometres, from the true anomaly and the eccentricity via r = a(1 −
    ''' e²) / (1 + e cos ν). At perihelion (ν = 0, e ≈ 0.0167), this gives about 0.9833 AU.
    ''' </summary>
    Public Function SunEarthDistance(ByVal ET As Double) As Double
        Dim ETDistance As Double
        Dim Distance As Double
        If ETDistance = ET Then
            SunEarthDistance = Distance
            Exit Function
        End If
        Dim T As Double = (ET - 2451545) / 36525
        ' Geometric mean longitude (in degrees)
        Dim L0 As Double = 280.46645 + 36000.76983 * T +
            0.0003032 * T * T

        ' Mean anomaly for the sun (in degrees)
        Dim M As Double = 357.5291 + 35999.0503 * T -
            (0.0001559 * T ^ 2) - (0.00000048 * T ^ 3)
        M = Fnw360(M)

        ' Equation of Center
        Dim C = (1.9146 - (0.004817 * T) - (0.000014 * T ^ 2)) *
           Sine(M) + (0.019993 - (0.000101 * T)) *
           Sine(2 * M) + (0.00029 * Sine(3 * M))

        ' True Anomaly
        Dim Nu = M + C

        ' Eccentricity of Earths orbit
        Dim E As Double = 0.016708617 - 0.000042037 * T -
                   0.0000001236 * (T ^ 2)

        ' Distance from Sun to Earth
        Dim SunEarthAU As Double = (1.000001018 * (1 - E ^ 2)) /
                (1 + E * Cosine(Nu))

        'Sun distance to Earth in kilometers
        SunEarthDistance = SunEarthAU * 149597870.66
        Distance = SunEarthDistance
        ETDistance = ET
    End Function
    ''' <summary>
    ''' Assumes an ecliptic latitude of 0 for the Sun, so the declination depends only on the
    ''' apparent longitude and the obliquity at ET.
    ''' </summary>
    Public Function SunDeclination(ByVal ET As Double) As Double
        Dim SunLongitude As Double
        Dim ObliquityOfEcliptic As Double = Obliquity(ET)
        SunLongitude = SunLong(ET)
        Dim SunEclipticLatitude As Double = 0
        SunDeclination = Declination(SunLongitude, SunEclipticLatitude, ObliquityOfEcliptic)
    End Function
    Public Function SunRightAscension(ByVal ET As Double) As Double
        Dim SunLongitude As Double
        Dim ObliquityOfEcliptic As Double = Obliquity(ET)
        SunLongitude = SunLong(ET)
        Dim SunEclipticLatitude As Double = 0
        SunRightAscension = RightAscension(SunLongitude, SunEclipticLatitude, ObliquityOfEcliptic)
    End Function
    ''' <summary>
    ''' Converts ecliptic coordinates to right ascension in degrees, using quadrant fixes keyed on
    ''' Lm that assume Lm lies between 0 and 360. Longitudes from 0 to 90 return the ArcTangent
    ''' directly, those above 90 up to 270 get 180 added, and those between 270 and 360 get 360
    ''' added.
    ''' </summary>
    Public Function RightAscension(ByVal Lm As Double, ByVal Bm As Double, ByVal Ob As Double) As Double
        RightAscension = ArcTangent((Sine(Lm) * Cosine(Ob) - Tangent(Bm) *
                        Sine(Ob)) / Cosine(Lm))
        If (Lm > 90 And Lm <= 270) Then
            RightAscension = RightAscension + 180
        End If
        If Lm > 270 And Lm < 360 Then RightAscension = RightAscension + 360
    End Function
    ''' <summary>
    ''' Standard ecliptic-to-equatorial declination from longitude, latitude and obliquity, all in
    ''' degrees.
    ''' </summary>
    Public Function Declination(ByVal Lm As Double, ByVal Bm As Double, ByVal Ob As Double) As Double
        Declination = ArcSine(Sine(Bm) * Cosine(Ob) + Cosine(Bm) *
                      Sine(Ob) * Sine(Lm))
    End Function
    ''' <summary>
    ''' Refraction in degrees (arcminutes / 60) for a geometric altitude. At altitude 0, tan(2.016°)
    ''' ≈ 0.0352 gives 28.98′, about 0.483°.
    ''' </summary>
    Public Function AtmosphericRefraction(ByVal StarAltitude As Double) As Single
        Return CSng(1.02 / Tangent(StarAltitude + 10.3 / (StarAltitude + 5.11)) / 60)
    End Function
    ''' <summary>
    ''' Earth radius in kilometres at a latitude. At 0° the bracket is exactly 1 (6378.14 km); at
    ''' 90° it is 0.9966472 (about 6356.76 km).
    ''' </summary>
    Public Function EarthRadius(ByVal Latitude As Single) As Double
        Return 6378.14 * (0.9983271 + 0.0016764 * Cosine(2 * Latitude) - 0.0000035 * Cosine(4 * Latitude))
    End Function

    ''' <summary>
    ''' Fills every position field of Star for the Sun at ET. Right ascension and declination are
    ''' taken at ET itself, while sidereal time uses ET − ΔT. The altitude becomes geometric
    ''' altitude plus parallax (negative) plus refraction, and the azimuth follows from the same
    ''' hour angle.
    ''' </summary>
    Public Sub SunData(ByVal ET As Double, ByVal TP As CSS.PlaceProperties, ByRef Star As CSS.StarData)
        Dim h, m, s As Short
        Dim sh As Single
        Dim tau As Double
        Dim jd0 As Double
        ' A sentinel-sized ET leaves Star untouched.
        If Math.Abs(ET) > 1E+20 Then Exit Sub
        NJDTLD(ET, TP.nTimeZone, TP.nSummer, h, m, s, sh)
        jd0 = ET - DeltaT(ET) / 86400
        With Star
            .RightAscension = SunRightAscension(ET)
            .Declination = SunDeclination(ET)
            .HourAngle = Fnw360(Sidereal(jd0) - .RightAscension - TP.nLongitude)
            .GeoAltitude = Altitude(.HourAngle, .Declination, TP.nLatitude)
            ' tau is the Sun's horizontal parallax: the arcsine of Earth's equatorial radius over
            ' the current distance.
            tau = ArcSine(6378.14 / SunEarthDistance(ET))
            .Parallax = -ArcSine(Sine(tau) * Cosine(.GeoAltitude))
            .Refraction = AtmosphericRefraction(.GeoAltitude)
            ' Below −0.85° geometric altitude, both corrections are dropped, so the altitude is
            ' purely geometric there.
            If .GeoAltitude < -0.85 Then .Parallax = 0 : .Refraction = 0
            .Altitude = .GeoAltitude + .Parallax + .Refraction
            .Azimuth = Azimuth(.HourAngle, .Declination, TP.nLatitude)
        End With
    End Sub
    Public Function HourAngle(ByVal Sidereal As Double, ByVal RightAscension As Double,
                              ByVal Longitude As Single) As Double
    End Function

    ''' <summary>
    ''' Azimuth of the Sun or Moon for a UT Julian Day: position at JD + ΔT and hour angle from
    ''' Sidereal(JD). OldTransit_JD and ReduceDiff depend on a meridian value of 180 here.
    ''' </summary>
    Public Function StarAzimuth(ByVal JD As Double, ByVal TP As CSS.PlaceProperties, ByVal StarName As String) As Double
        Dim JDNew As Double
        Dim st As CSS.StarData
        JDNew = JD + DeltaT(JD) / 86400
        Select Case StarName
            Case Star_Moon
                st.RightAscension = MoonRightAscension(JDNew)
                st.Declination = MoonDeclination(JDNew)
            Case Star_Sun
                st.RightAscension = SunRightAscension(JDNew)
                st.Declination = SunDeclination(JDNew)
        End Select
        st.HourAngle = Fnw360(Sidereal(JD) - st.RightAscension - TP.nLongitude)
        If st.HourAngle > 180 Then st.HourAngle = st.HourAngle - 360
        st.Azimuth = Azimuth(st.HourAngle, st.Declination, TP.nLatitude)

        Return st.Azimuth
    End Function
    ''' <summary>
    ''' Apparent altitude: geometric altitude plus negative parallax plus refraction. The Moon's
    ''' parallax comes from MoonParallax, and the Sun's from Earth radius over distance. Below
    ''' −0.85° both corrections are dropped unless Allways_Consider_Parralax is True.
    ''' </summary>
    Public Function StarAltitude(ByVal JD As Double, ByVal TP As CSS.PlaceProperties, ByVal StarName As String, Optional ByVal Allways_Consider_Parralax As Boolean = False) As Double
        Dim JDNew As Double
        Dim st As CSS.StarData
        Dim Parallax As Double
        JDNew = JD + DeltaT(JD) / 86400
        Select Case StarName
            Case Star_Moon
                st.RightAscension = MoonRightAscension(JDNew)
                st.Declination = MoonDeclination(JDNew)
                st.HourAngle = Fnw360(Sidereal(JD) - st.RightAscension - TP.nLongitude)
                st.GeoAltitude = Altitude(st.HourAngle, st.Declination, TP.nLatitude)
                Parallax = MoonParallax(JDNew, TP)
            Case Star_Sun
                st.RightAscension = SunRightAscension(JDNew)
                st.Declination = SunDeclination(JDNew)
                st.HourAngle = Fnw360(Sidereal(JD) - st.RightAscension - TP.nLongitude)
                st.GeoAltitude = Altitude(st.HourAngle, st.Declination, TP.nLatitude)
                Parallax = ArcSine(6378.14 / SunEarthDistance(JDNew))
        End Select

        ' The parallax term scales with the cosine of the altitude, so it is largest at the
        ' horizon and zero at the zenith.
        st.Parallax = -ArcSine(Sine(Parallax) * Cosine(st.GeoAltitude))
        st.Refraction = AtmosphericRefraction(st.GeoAltitude)
        If st.GeoAltitude < -0.85 And Not Allways_Consider_Parralax Then st.Parallax = 0 : st.Refraction = 0
        Return st.GeoAltitude + st.Parallax + st.Refraction
    End Function
    ''' <summary>
    ''' Geometric altitude only, with no parallax or refraction. Set_Rise_JD measures its target
    ''' angle against this value.
    ''' </summary>
    Public Function StarGeoAltitude(ByVal JD As Double, ByVal TP As CSS.PlaceProperties, ByVal StarName As String) As Double
        Dim JDNew As Double
        Dim st As CSS.StarData
        JDNew = JD + DeltaT(JD) / 86400
        Select Case StarName
            Case Star_Moon
                st.RightAscension = MoonRightAscension(JDNew)
                st.Declination = MoonDeclination(JDNew)
                st.HourAngle = Fnw360(Sidereal(JD) - st.RightAscension - TP.nLongitude)
                st.GeoAltitude = Altitude(st.HourAngle, st.Declination, TP.nLatitude)
            Case Star_Sun
                st.RightAscension = SunRightAscension(JDNew)
                st.Declination = SunDeclination(JDNew)
                st.HourAngle = Fnw360(Sidereal(JD) - st.RightAscension - TP.nLongitude)
                st.GeoAltitude = Altitude(st.HourAngle, st.Declination, TP.nLatitude)
        End Select
        Return st.GeoAltitude
    End Function
    ''' <summary>
    ''' Moon-only counterpart of StarAzimuth. The hour angle is not folded here because Azimuth
    ''' applies Fnw360 and the ±180 fold itself.
    ''' </summary>
    Public Function MoonAzimuth(ByVal JD As Double, ByVal TP As CSS.PlaceProperties) As Double
        Dim st As CSS.StarData
        Dim JDNew As Double
        JDNew = JD + DeltaT(JD) / 86400
        st.RightAscension = MoonRightAscension(JDNew)
        st.Declination = MoonDeclination(JDNew)
        st.HourAngle = Fnw360(Sidereal(JD) - st.RightAscension - TP.nLongitude)
        st.Azimuth = Azimuth(st.HourAngle, st.Declination, TP.nLatitude)
        Return st.Azimuth
    End Function

End Module
