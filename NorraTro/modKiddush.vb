' Computes the Moon's ecliptic longitude, latitude and distance from sums of periodic terms. From
' these it derives equatorial and horizontal positions, the time of conjunction or opposition
' (Molad), rise and set times, and crescent-visibility measures around sunset. Moon_Lp_M_Mp_D_f_E
' supplies the five angles every series needs. MoonLongitude, MoonLatitude and MoonDistance each
' keep a one-entry static cache keyed on ET, and Molad keeps one keyed on ET and Mode.
' MoonAndSunData and DataOneNewMoonData gather the measures for one moment or one Hebrew month,
' and the Data... functions turn them into DataTables, with SSS appending one labelled row at a
' time.
Option Explicit On


Imports System.Math


Module modKiddush
    Private P As String = "٠١٢٣٤٥٦٧٨٩"
    ''' <summary>
    ''' Evaluates the five polynomial angles in T, the time since JD 2451545 in units of 36525 days.
    ''' They come back through ByRef parameters together with T itself and the factor E. Lp, M, Mp,
    ''' d and f are returned in degrees after Fnw360, while E stays a plain number near 1. Callers
    ''' convert the angles with DegToRad before taking sines and reuse T for their own extra
    ''' arguments.
    ''' </summary>
    Public Sub Moon_Lp_M_Mp_D_f_E(ByVal ET As Double, ByRef T As Double, ByRef Lp As Double, ByRef M As Double, ByRef Mp As Double, ByRef d As Double, ByRef f As Double, ByRef E As Double)
        ' Example: ET = 2451545 gives T = 0, so every angle equals its constant term (Lp =
        ' 218.3164591) and E = 1; one day later T is about 2.738e-5.
        T = (ET - 2451545) / 36525
        ' E changes slowly with T. The term loops multiply a row by E once or twice according to
        ' that row's M multiplier, so at T = 0 no row is scaled.
        E = 1 - ((0.002516) * T) - ((0.0000074) * Pow(T, 2))
        Lp = 218.3164591 + (481267.88134236 * T) - (0.0013268 * Pow(T, 2)) + (Pow(T, 3) / 538841) - (Pow(T, 4) / 65194000)
        d = 297.8502042 + (445267.1115168 * T) - (0.00163 * Pow(T, 2)) + (Pow(T, 3) / 545868) - (Pow(T, 4) / 113065000)
        M = 357.5291092 + (35999.05029 * T) - (0.0001536 * Pow(T, 2)) + (Pow(T, 3) / 24490000)
        Mp = 134.9634114 + (477198.8676313 * T) + (0.008997 * Pow(T, 2)) + (Pow(T, 3) / 69699) - (Pow(T, 4) / 14712000)
        f = 93.2720993 + (483202.0175273 * T) - (0.0034029 * Pow(T, 2)) - (Pow(T, 3) / 3526000) + (Pow(T, 4) / 863310000)
        ' Only the five angles are passed through Fnw360; the raw values grow by hundreds of
        ' thousands of degrees per unit of T, and the loops later multiply them by up to 4.
        Lp = Fnw360(Lp)
        M = Fnw360(M)
        Mp = Fnw360(Mp)
        d = Fnw360(d)
        f = Fnw360(f)
    End Sub

    ''' <summary>
    ''' Returns the Moon's ecliptic longitude in degrees for an ephemeris Julian Day. The angles go
    ''' to radians, and each of the 60 table rows adds coefficient × sin(argument) × E factor. Three
    ''' extra terms follow, and the total, in millionths of a degree, is added to Lp before Fnw360.
    ''' The Static locals persist across calls.
    ''' </summary>
    Public Function MoonLongitude(ByVal ET As Double) As Double
        ' LastET and LastMoonLongitude form a one-entry cache. MoonRightAscension, MoonDeclination
        ' and MoonData call this repeatedly with the same ET and hit it, while Molad alternates
        ' between T and T + 0.000001 and so recomputes on every call.
        Static LastET As Double
        Static LastMoonLongitude As Double
        Static TM, LpM, MM, MpM, DM, FM, EM As Double
        Static SumPlM As Double
        Static Z1M, Z2M, Z3M, Z4M As Integer
        Static PlM As Long
        ' Holds 60 fixed-width rows in elements 1 to 60, with element 0 left empty. Each row gives
        ' a row number, integer multipliers of D, M, Mp and F, a sine coefficient, and a
        ' last-column coefficient that MoonDistance's copy of this table reads. The loop below
        ' cuts fields by character position, so every row's spacing must be kept exactly.
        Static Arr3(60) As String
        Dim W1, W2, W3, W4, W, CP, EM2 As Double
        Dim NMod As Short
        Dim NByM As Object
        If ET = LastET Then
            MoonLongitude = LastMoonLongitude
        Else
            Moon_Lp_M_Mp_D_f_E(ET, TM, LpM, MM, MpM, DM, FM, EM)
            ' Converted to radians so the integer combinations below can go straight into Sin; LpM
            ' is turned back into degrees with RadToDeg at the end.
            LpM = DegToRad(LpM)
            MM = DegToRad(MM)
            MpM = DegToRad(MpM)
            DM = DegToRad(DM)
            FM = DegToRad(FM)
            ' The table is filled on the first call only: until then Arr3(1) is Nothing, whose
            ' first character is not "1", and later calls skip straight to the sums.
            If Left(Arr3(1), 1) <> "1" Then
                Arr3(1) = "1   0    0    1     0    6288774       -20905355"
                Arr3(2) = "2   2    0   -1     0    1274027        -3699111"
                Arr3(3) = "3   2    0    0     0     658314        -2955968"
                Arr3(4) = "4   0    0    2     0     213618         -569925"
                Arr3(5) = "5   0    1    0     0    -185116           48888"
                Arr3(6) = "6   0    0    0     2    -114332           -3149"
                Arr3(7) = "7   2    0   -2     0      58793          246158"
                Arr3(8) = "8   2   -1   -1     0      57066         -152138"
                Arr3(9) = "9   2    0    1     0      53322         -170733"
                Arr3(10) = "10  2   -1    0     0      45758         -204586"
                Arr3(11) = "11  0    1   -1     0     -40923         -129620"
                Arr3(12) = "12  1    0    0     0     -34720          108743"
                Arr3(13) = "13  0    1    1     0     -30383          104755"
                Arr3(14) = "14  2    0    0    -2      15327           10321"
                Arr3(15) = "15  0    0    1     2     -12528               0"
                Arr3(16) = "16  0    0    1    -2      10980           79661"
                Arr3(17) = "17  4    0   -1     0      10675          -34782"
                Arr3(18) = "18  0    0    3     0      10034          -23210"
                Arr3(19) = "19  4    0   -2     0       8548          -21636"
                Arr3(20) = "20  2    1   -1     0      -7888           24208"
                Arr3(21) = "21  2    1    0     0      -6766           30824"
                Arr3(22) = "22  1    0   -1     0      -5163           -8379"
                Arr3(23) = "23  1    1    0     0       4987          -16675"
                Arr3(24) = "24  2   -1    1     0       4036          -12831"
                Arr3(25) = "25  2    0    2     0       3994          -10445"
                Arr3(26) = "26  4    0    0     0       3861          -11650"
                Arr3(27) = "27  2    0   -3     0       3665           14403"
                Arr3(28) = "28  0    1   -2     0      -2689           -7003"
                Arr3(29) = "29  2    0   -1     2      -2602               0"
                Arr3(30) = "30  2   -1   -2     0       2390           10056"
                Arr3(31) = "31  1    0    1     0      -2348            6322"
                Arr3(32) = "32  2   -2    0     0       2236           -9884"
                Arr3(33) = "33  0    1    2     0      -2120            5751"
                Arr3(34) = "34  0    2    0     0      -2069               0"
                Arr3(35) = "35  2   -2   -1     0       2048           -4950"
                Arr3(36) = "36  2    0    1    -2      -1773            4130"
                Arr3(37) = "37  2    0    0     2      -1595               0"
                Arr3(38) = "38  4   -1   -1     0       1215           -3958"
                Arr3(39) = "39  0    0    2     2      -1110               0"
                Arr3(40) = "40  3    0   -1     0       -892            3258"
                Arr3(41) = "41  2    1    1     0       -810            2616"
                Arr3(42) = "42  4   -1   -2     0        759           -1897"
                Arr3(43) = "43  0    2   -1     0       -713           -2117"
                Arr3(44) = "44  2    2   -1     0       -700            2354"
                Arr3(45) = "45  2    1   -2     0        691               0"
                Arr3(46) = "46  2   -1    0    -2        596               0"
                Arr3(47) = "47  4    0    1     0        549           -1423"
                Arr3(48) = "48  0    0    4     0        537           -1117"
                Arr3(49) = "49  4   -1    0     0        520           -1571"
                Arr3(50) = "50  1    0   -2     0       -487           -1739"
                Arr3(51) = "51  2    1    0    -2       -399               0"
                Arr3(52) = "52  0    0    2    -2       -381           -4421"
                Arr3(53) = "53  1    1    1     0        351               0"
                Arr3(54) = "54  3    0   -2     0       -340               0"
                Arr3(55) = "55  4    0   -3     0        330               0"
                Arr3(56) = "56  2   -1    2     0        327               0"
                Arr3(57) = "57  0    2    1     0       -323            1165"
                Arr3(58) = "58  1    1   -1     0        299               0"
                Arr3(59) = "59  2    0    3     0        294               0"
                Arr3(60) = "60  2    0   -1    -2          0            8752"
            End If
            '--------------------------------------------
            EM2 = Pow(EM, 2)
            ' W1, W2 and W3 are extra arguments built directly from T and converted to radians
            ' like the main angles; W1 and W2 feed the correction after the loop.
            W1 = Fnw360(119.75 + (131.849 * TM))
            W1 = DegToRad(W1)
            W2 = Fnw360(53.09 + (479264.29 * TM))
            W2 = DegToRad(W2)
            W3 = Fnw360(313.45 + (481266.484 * TM))
            W3 = DegToRad(W3)
            ' SumPlM is Static, so it must be reset here, or the previous call's total would carry
            ' into this one.
            SumPlM = 0
            '-----------------------------------------'
            For NMod = 1 To 60
                ' Fields are cut by position: characters 4-5 hold D, 9-10 M, 14-15 Mp, 20-21 F,
                ' 26-32 the sine coefficient and 40-48 the last column. Implicit conversion turns
                ' strings such as " 0" or "-1" into numbers. Row 8 yields D = 2, M = -1, Mp = -1,
                ' F = 0 and coefficient 57066.
                Z1M = Mid(Arr3(NMod), 4, 2)
                Z2M = Mid(Arr3(NMod), 9, 2)
                Z3M = Mid(Arr3(NMod), 14, 2)
                Z4M = Mid(Arr3(NMod), 20, 2)
                PlM = Mid(Arr3(NMod), 26, 7)
                NByM = Mid(Arr3(NMod), 40, 9)
                ' Rows whose argument contains M once (±1) are scaled by E, and rows containing it
                ' twice (±2) by E squared; rows without M use 1. The table's M column only holds
                ' values from -2 to 2.
                Select Case Z2M
                    Case 0
                        CP = 1
                    Case -1, 1
                        CP = EM
                    Case -2, 2
                        CP = Pow(EM, 2)
                End Select
                ' The argument is the row's integer combination of the four radian angles; for row
                ' 2 (2, 0, -1, 0) it is 2D - Mp.
                W4 = (Z1M * DM) + (Z2M * MM) + (Z3M * MpM) + (Z4M * FM)
                ' Coefficients are in millionths of a degree: row 1 with sin(Mp) = 1 adds 6288774,
                ' which becomes 6.288774 degrees after the division below.
                SumPlM = SumPlM + ((PlM * Sin(W4)) * CP)
            Next
            ' Three further corrections in the same units, from W1, from Lp - F and from W2; at W1
            ' = 90 degrees the first alone adds 0.003958 degrees.
            W = (3958 * Sin(W1)) + (1962 * Sin(LpM - FM)) + (318 * Sin(W2))
            SumPlM = SumPlM + W
            ' RadToDeg restores Lp to degrees before the summed correction is scaled to degrees
            ' and added, and Fnw360 then treats the total as an ecliptic longitude.
            MoonLongitude = Fnw360(RadToDeg(LpM) + (SumPlM / 1000000))
            LastMoonLongitude = MoonLongitude
            LastET = ET
        End If
    End Function

    ''' <summary>
    ''' Returns the Moon's ecliptic latitude in degrees by the same scheme as MoonLongitude, with
    ''' its own table, its own one-entry cache and six extra terms. The result is not passed through
    ''' Fnw360, so it stays a signed value near zero; the largest row alone can contribute about
    ''' ±5.13 degrees.
    ''' </summary>
    Public Function MoonLatitude(ByVal ET As Double) As Double
        Static LastET As Double
        Static LastMoonLatitude As Double
        Static TL, LpL, ML, MpL, DL, FL, EL As Double
        Static SumMLat As Double
        Static NByMMLat As Long
        Static Z1MLat, Z2MLat, Z3MLat, Z4MLat As Integer
        ' Rows here are laid out differently from the longitude table. The coefficient comes
        ' first, in characters 1-9, followed by the D, M, Mp and F multipliers in characters
        ' 12-13, 16-17, 20-21 and 24-25.
        Static Arr4(60) As String
        Dim W1, W2, W3, W, EM2, Bets, CP As Double
        Dim NMod As Short
        If ET = LastET Then
            MoonLatitude = LastMoonLatitude
        Else
            Moon_Lp_M_Mp_D_f_E(ET, TL, LpL, ML, MpL, DL, FL, EL)
            LpL = DegToRad(LpL)
            ML = DegToRad(ML)
            MpL = DegToRad(MpL)
            DL = DegToRad(DL)
            FL = DegToRad(FL)
            '--------------------------------------------
            If Trim(Left(Arr4(1), 10)) <> "5128122" Then
                Arr4(1) = "  5128122   0   0   0   1"
                Arr4(2) = "   280602   0   0   1   1"
                Arr4(3) = "   277693   0   0   1  -1"
                Arr4(4) = "   173237   2   0   0  -1"
                Arr4(5) = "    55413   2   0  -1   1"
                Arr4(6) = "    46271   2   0  -1  -1"
                Arr4(7) = "    32573   2   0   0   1"
                Arr4(8) = "    17198   0   0   2   1"
                Arr4(9) = "     9266   2   0   1  -1"
                Arr4(10) = "     8822   0   0   2  -1"
                Arr4(11) = "     8216   2  -1   0  -1"
                Arr4(12) = "     4324   2   0  -2  -1"
                Arr4(13) = "     4200   2   0   1   1"
                Arr4(14) = "    -3359   2   1   0  -1"
                Arr4(15) = "     2463   2  -1  -1   1"
                Arr4(16) = "     2211   2  -1   0   1"
                Arr4(17) = "     2065   2  -1  -1  -1"
                Arr4(18) = "    -1870   0   1  -1  -1"
                Arr4(19) = "     1828   4   0  -1  -1"
                Arr4(20) = "    -1794   0   1   0   1"
                Arr4(21) = "    -1749   0   0   0   3"
                Arr4(22) = "    -1565   0   1  -1   1"
                Arr4(23) = "    -1491   1   0   0   1"
                Arr4(24) = "    -1475   0   1   1   1"
                Arr4(25) = "    -1410   0   1   1  -1"
                Arr4(26) = "    -1344   0   1   0  -1"
                Arr4(27) = "    -1335   1   0   0  -1"
                Arr4(28) = "     1107   0   0   3   1"
                Arr4(29) = "     1021   4   0   0  -1"
                Arr4(30) = "      833   4   0  -1   1"
                Arr4(31) = "      777   0   0   1  -3"
                Arr4(32) = "      671   4   0  -2   1"
                Arr4(33) = "      607   2   0   0  -3"
                Arr4(34) = "      596   2   0   2  -1"
                Arr4(35) = "      491   2  -1   1  -1"
                Arr4(36) = "     -451   2   0  -2   1"
                Arr4(37) = "      439   0   0   3  -1"
                Arr4(38) = "      422   2   0   2   1"
                Arr4(39) = "      421   2   0  -3  -1"
                Arr4(40) = "     -366   2   1  -1   1"
                Arr4(41) = "     -351   2   1   0   1"
                Arr4(42) = "      331   4   0   0   1"
                Arr4(43) = "      315   2  -1   1   1"
                Arr4(44) = "      302   2  -2   0  -1"
                Arr4(45) = "     -283   0   0   1   3"
                Arr4(46) = "     -229   2   1   1  -1"
                Arr4(47) = "      223   1   1   0  -1"
                Arr4(48) = "      223   1   1   0   1"
                Arr4(49) = "     -220   0   1  -2  -1"
                Arr4(50) = "     -220   2   1  -1  -1"
                Arr4(51) = "     -185   1   0   1   1"
                Arr4(52) = "      181   2  -1  -2  -1"
                Arr4(53) = "     -177   0   1   2   1"
                Arr4(54) = "      176   4   0  -2  -1"
                Arr4(55) = "      166   4  -1  -1  -1"
                Arr4(56) = "     -164   1   0   1  -1"
                Arr4(57) = "      132   4   0   1  -1"
                Arr4(58) = "     -119   1   0  -1  -1"
                Arr4(59) = "      115   4  -1   0  -1"
                Arr4(60) = "      107   2  -2   0   1"
            End If

            '--------------------------------------------
            EM2 = Pow(EL, 2)
            W1 = Fnw360(119.75 + (131.849 * TL))
            W1 = DegToRad(W1)

            W2 = Fnw360(53.09 + (479264.29 * TL))
            W2 = DegToRad(W2)

            W3 = Fnw360(313.45 + (481266.484 * TL))
            W3 = DegToRad(W3)

            SumMLat = 0
            '-----------------------------------------'
            For NMod = 1 To 60
                ' The variable mapping differs from MoonLongitude: Z4MLat receives D, Z1MLat M,
                ' Z2MLat Mp and Z3MLat F, which is why the E selection switches on Z1MLat. Row 11
                ' gives D = 2, M = -1, Mp = 0, F = -1 and coefficient 8216.
                NByMMLat = Mid(Arr4(NMod), 1, 9)
                Z4MLat = Mid(Arr4(NMod), 12, 2)
                Z1MLat = Mid(Arr4(NMod), 16, 2)
                Z2MLat = Mid(Arr4(NMod), 20, 2)
                Z3MLat = Mid(Arr4(NMod), 24, 2)
                ' Same E scaling as the longitude loop, keyed on the M multiplier; this table's M
                ' column also stays within -2 to 2.
                Select Case Z1MLat
                    Case 0
                        CP = 1
                    Case -1, 1
                        CP = EL
                    Case -2, 2
                        CP = Pow(EL, 2)
                End Select
                Bets = (Z4MLat * DL) + (Z1MLat * ML) + (Z2MLat * MpL) + (Z3MLat * FL)
                SumMLat = SumMLat + ((NByMMLat * Sin(Bets)) * CP)
            Next
            Dim MLat As Double
            ' Six additional terms in millionths of a degree, built from Lp, W3, W1 combined with
            ' F, and Lp combined with Mp; at Lp = 90 degrees the first alone lowers the sum by
            ' 2235, which is 0.002235 degrees.
            W = (-2235 * Sin(LpL)) + (382 * Sin(W3)) + (175 * Sin(W1 - FL)) + (175 * Sin(W1 + FL)) + (127 * Sin(LpL - MpL)) - (115 * Sin(LpL + MpL))
            SumMLat = SumMLat + W
            ' Division by 1000000 gives degrees; for example, a total of 5128122 becomes 5.128122.
            MLat = SumMLat / 1000000
            MoonLatitude = MLat
            LastET = ET
            LastMoonLatitude = MoonLatitude
        End If
    End Function

    ''' <summary>
    ''' Converts the longitude and latitude at ET into right ascension, using the obliquity for the
    ''' same ET. Because both series cache per ET, a following MoonDeclination call at the same ET
    ''' reuses their results.
    ''' </summary>
    Public Function MoonRightAscension(ByVal ET As Double) As Double
        Dim LastMLatM, LastMLonM As Double
        Dim LastObM As Double = Obliquity(ET)
        LastMLonM = MoonLongitude(ET)
        LastMLatM = MoonLatitude(ET)
        Return RightAscension(LastMLonM, LastMLatM, LastObM)
    End Function

    ''' <summary>
    ''' Same three inputs as MoonRightAscension, passed to Declination instead.
    ''' </summary>
    Public Function MoonDeclination(ByVal ET As Double) As Double
        Dim LastMLatM, LastMLonM As Double
        Dim LastObM As Double = Obliquity(ET)
        LastMLonM = MoonLongitude(ET)
        LastMLatM = MoonLatitude(ET)
        Return Declination(LastMLonM, LastMLatM, LastObM)
    End Function

    ''' <summary>
    ''' Returns the Earth-Moon distance for ET, which this module displays in kilometres: 385000.56
    ''' plus a 60-row cosine series whose coefficients are in thousandths of that unit. Its table is
    ''' identical to MoonLongitude's, but only the multipliers and the last column are read, and it
    ''' keeps its own one-entry cache.
    ''' </summary>
    Public Function MoonDistance(ByVal ET As Double) As Double
        Static LastET As Double
        Static LastMoonDistance As Double
        Static TC, LpC, MC, MpC, DC, FC, EC As Double
        Static SumC As Double
        Static Z1C, Z2C, Z3C, Z4C As Integer
        Static NByC As Long
        Static Arr5(60) As String
        Dim EM2, C, CP As Double
        Dim NMod As Short

        If ET = LastET Then
            MoonDistance = LastMoonDistance
        Else
            Moon_Lp_M_Mp_D_f_E(ET, TC, LpC, MC, MpC, DC, FC, EC)
            LpC = DegToRad(LpC)
            MC = DegToRad(MC)
            MpC = DegToRad(MpC)
            DC = DegToRad(DC)
            FC = DegToRad(FC)

            '--------------------------------------------
            If Left(Arr5(1), 1) <> "1" Then
                Arr5(1) = "1   0    0    1     0    6288774       -20905355"
                Arr5(2) = "2   2    0   -1     0    1274027        -3699111"
                Arr5(3) = "3   2    0    0     0     658314        -2955968"
                Arr5(4) = "4   0    0    2     0     213618         -569925"
                Arr5(5) = "5   0    1    0     0    -185116           48888"
                Arr5(6) = "6   0    0    0     2    -114332           -3149"
                Arr5(7) = "7   2    0   -2     0      58793          246158"
                Arr5(8) = "8   2   -1   -1     0      57066         -152138"
                Arr5(9) = "9   2    0    1     0      53322         -170733"
                Arr5(10) = "10  2   -1    0     0      45758         -204586"
                Arr5(11) = "11  0    1   -1     0     -40923         -129620"
                Arr5(12) = "12  1    0    0     0     -34720          108743"
                Arr5(13) = "13  0    1    1     0     -30383          104755"
                Arr5(14) = "14  2    0    0    -2      15327           10321"
                Arr5(15) = "15  0    0    1     2     -12528               0"
                Arr5(16) = "16  0    0    1    -2      10980           79661"
                Arr5(17) = "17  4    0   -1     0      10675          -34782"
                Arr5(18) = "18  0    0    3     0      10034          -23210"
                Arr5(19) = "19  4    0   -2     0       8548          -21636"
                Arr5(20) = "20  2    1   -1     0      -7888           24208"
                Arr5(21) = "21  2    1    0     0      -6766           30824"
                Arr5(22) = "22  1    0   -1     0      -5163           -8379"
                Arr5(23) = "23  1    1    0     0       4987          -16675"
                Arr5(24) = "24  2   -1    1     0       4036          -12831"
                Arr5(25) = "25  2    0    2     0       3994          -10445"
                Arr5(26) = "26  4    0    0     0       3861          -11650"
                Arr5(27) = "27  2    0   -3     0       3665           14403"
                Arr5(28) = "28  0    1   -2     0      -2689           -7003"
                Arr5(29) = "29  2    0   -1     2      -2602               0"
                Arr5(30) = "30  2   -1   -2     0       2390           10056"
                Arr5(31) = "31  1    0    1     0      -2348            6322"
                Arr5(32) = "32  2   -2    0     0       2236           -9884"
                Arr5(33) = "33  0    1    2     0      -2120            5751"
                Arr5(34) = "34  0    2    0     0      -2069               0"
                Arr5(35) = "35  2   -2   -1     0       2048           -4950"
                Arr5(36) = "36  2    0    1    -2      -1773            4130"
                Arr5(37) = "37  2    0    0     2      -1595               0"
                Arr5(38) = "38  4   -1   -1     0       1215           -3958"
                Arr5(39) = "39  0    0    2     2      -1110               0"
                Arr5(40) = "40  3    0   -1     0       -892            3258"
                Arr5(41) = "41  2    1    1     0       -810            2616"
                Arr5(42) = "42  4   -1   -2     0        759           -1897"
                Arr5(43) = "43  0    2   -1     0       -713           -2117"
                Arr5(44) = "44  2    2   -1     0       -700            2354"
                Arr5(45) = "45  2    1   -2     0        691               0"
                Arr5(46) = "46  2   -1    0    -2        596               0"
                Arr5(47) = "47  4    0    1     0        549           -1423"
                Arr5(48) = "48  0    0    4     0        537           -1117"
                Arr5(49) = "49  4   -1    0     0        520           -1571"
                Arr5(50) = "50  1    0   -2     0       -487           -1739"
                Arr5(51) = "51  2    1    0    -2       -399               0"
                Arr5(52) = "52  0    0    2    -2       -381           -4421"
                Arr5(53) = "53  1    1    1     0        351               0"
                Arr5(54) = "54  3    0   -2     0       -340               0"
                Arr5(55) = "55  4    0   -3     0        330               0"
                Arr5(56) = "56  2   -1    2     0        327               0"
                Arr5(57) = "57  0    2    1     0       -323            1165"
                Arr5(58) = "58  1    1   -1     0        299               0"
                Arr5(59) = "59  2    0    3     0        294               0"
                Arr5(60) = "60  2    0   -1    -2          0            8752"
            End If
            '--------------------------------------------
            EM2 = Pow(EC, 2)
            SumC = 0
            '-----------------------------------------'
            For NMod = 1 To 60
                Z1C = Mid(Arr5(NMod), 4, 2)
                Z2C = Mid(Arr5(NMod), 9, 2)
                Z3C = Mid(Arr5(NMod), 14, 2)
                Z4C = Mid(Arr5(NMod), 20, 2)
                ' Characters 40-48 hold the last column; row 1 gives -20905355.
                NByC = Mid(Arr5(NMod), 40, 9)

                ' E scaling keyed on the M multiplier, exactly as in MoonLongitude.
                Select Case Z2C
                    Case 0
                        CP = 1
                    Case -1, 1
                        CP = EC
                    Case -2, 2
                        CP = Pow(EC, 2)
                End Select
                C = (Z1C * DC) + (Z2C * MC) + (Z3C * MpC) + (Z4C * FC)
                ' Cosine rather than sine; rows whose last column is 0, such as row 15, add
                ' nothing here.
                SumC = SumC + ((NByC * Cos(C)) * CP)
            Next
            '
            MoonDistance = 385000.56 + (SumC / 1000)
            LastET = ET
            LastMoonDistance = MoonDistance
        End If

    End Function

    ''' <summary>
    ''' Parallax as the arcsine of EarthRadius at the site latitude over MoonDistance; the ratio
    ''' only makes sense if EarthRadius returns the same unit as MoonDistance.
    ''' </summary>
    Public Function MoonParallax(ByVal ET As Double, ByVal TP As CSS.PlaceProperties) As Double
        Return ArcSine(EarthRadius(TP.nLatitude) / MoonDistance(ET))
    End Function

    ''' <summary>
    ''' Fills geocentric ecliptic and equatorial coordinates, then the site's altitude and azimuth,
    ''' then a parallax correction, refraction and the final topocentric altitude. The ByRef outputs
    ''' are positional, and callers pass differently named variables, so slot order is what matters.
    ''' </summary>
    Public Sub MoonData(ByVal ET As Double, ByRef MoonLongitude0 As Double, ByRef MoonLatitude0 As Double, ByRef MoonRightAscension0 As Double, ByRef MoonDeclination0 As Double, ByRef GeoMoonAltitude As Double, ByRef MoonParallax1 As Double, ByRef MoonRefraction As Double, ByRef MoonAltitude As Double, ByRef MoonAzimuth As Double, ByVal TP As CSS.PlaceProperties)
        '--------------------------------------------------------
        Dim H As Double
        MoonLongitude0 = MoonLongitude(ET)
        MoonLatitude0 = MoonLatitude(ET)
        MoonRightAscension0 = MoonRightAscension(ET)
        MoonDeclination0 = MoonDeclination(ET)
        '----------------------------------------
        H = Sidereal(ET - DeltaT(ET) / 86400) - MoonRightAscension0 - CDbl(TP.nLongitude)
        '-----------------------------------------
        GeoMoonAltitude = Altitude(H, MoonDeclination0, CDbl(TP.nLatitude))
        ' H, formed above, is the sidereal value at the universal-time instant ET - DeltaT/86400,
        ' minus the right ascension and minus nLongitude; altitude and azimuth both use this same
        ' H.
        MoonAzimuth = Azimuth(H, MoonDeclination0, CDbl(TP.nLatitude))
        '-----------------------------------------
        Dim MoonParallax0 As Double
        MoonParallax0 = MoonParallax(ET, TP)
        ' The correction is negative: the sine of the parallax times the cosine of the geocentric
        ' altitude, taken through ArcSine and negated. It is largest near the horizon and zero at
        ' the zenith.
        MoonParallax1 = -ArcSine(Sine(MoonParallax0) * Cosine(GeoMoonAltitude))
        MoonRefraction = AtmosphericRefraction(GeoMoonAltitude)
        '-----------------------------------------
        If GeoMoonAltitude < (-0.85) Then
            ' Below -0.85 degrees of geocentric altitude both corrections are dropped, so
            ' MoonAltitude, the sum that follows, equals the geocentric altitude. Above that limit
            ' it is the geocentric altitude plus the negative parallax plus refraction.
            MoonParallax1 = 0
            MoonRefraction = 0
        End If
        '-----------------------------------------
        MoonAltitude = GeoMoonAltitude + MoonParallax1 + MoonRefraction
        '-----------------------------------------
    End Sub
    '============================================================
    Public Function Molad(ByVal ET As Double, ByVal Mode As String) As Double
        'ET= Julian Day
        Dim L1 As Short
        ' Molad searches from ET for the time at which the Moon's longitude minus the Sun's equals
        ' 0, or 180 for Mode "Nigud". It uses Newton steps with a numerically measured rate and
        ' returns the result on the same time scale as ET. The result is cached together with ET
        ' and Mode, so a repeated request returns at once.
        Dim T, Sun, M, Drate, Tc, F, Dif As Double
        Dim cn As Short
        '------------------------------------------------
        Static LastET As Double
        Static LastMolad As Double
        Static LastMode As String
        If LastET = ET And LastMode = Mode Then
            Molad = LastMolad
        Else
            '------------------------------------------------
            T = ET
            ' "Nigud" targets an elongation of 180 degrees; every other Mode, including "Molad",
            ' targets 0.
            If Mode = "Nigud" Then
                L1 = 180
            Else
                L1 = 0
            End If
            ' At most 20 passes; if the tolerance below is never met, the last T is returned as it
            ' stands.
            For cn = 1 To 20
                Sun = SunLong(T)
                M = MoonLongitude(T)
                F = Fnw360(M - L1 - Sun)
                ' From the second pass on, values above 180 are folded negative, so T can move
                ' either way. On the first pass F stays in the 0-360 range, which makes the first
                ' step go backward, toward the event preceding ET.
                If cn >= 2 And F > 180.0 Then
                    F = F - 360.0
                End If
                ' Only the first pass can reach this, because later F never exceeds 180. Above
                ' 300, the target lies less than 60 degrees ahead, so stepping back 28 days lands
                ' just after the previous event. Example: F = 350 at ET; after the jump F is near
                ' 10, which the Newton steps then remove, so the earlier event is still the one
                ' found.
                If F > 300.0 Then
                    T = T - 28
                Else
                    ' Rates come from forward differences over 0.000001 day; Fnw360 stops a
                    ' longitude crossing 360 inside that interval from producing a large negative
                    ' increment.
                    Tc = Fnw360(SunLong(T + 0.000001) - Sun)
                    Drate = Fnw360(MoonLongitude(T + 0.000001) - M)
                    Dif = (Drate - Tc) / (0.000001)
                    ' Dif is the Moon's rate minus the Sun's, in degrees per day, so T moves by F
                    ' / Dif days. Example: F = 250 with Dif = 12.2 moves T back about 20.5 days.
                    T = T - F / Dif
                    ' The tolerance is tested after T has been updated, so the returned T includes
                    ' one more correction than the F that met 0.00007 degrees.
                    If Abs(F) < 0.00007 Then Exit For
                End If
            Next
            '-------------------------------------------------
            Molad = T
            LastMolad = Molad
            LastET = ET
            LastMode = Mode
        End If
    End Function
    '===============================================================
    Public Sub MoonAndSunData(ByVal ET As Double, ByRef MoonLongitude0 As Double, ByRef MoonLatitude0 As Double, ByRef MoonRightAscension0 As Double, ByRef MoonDeclination0 As Double, ByRef MoonAzimuth As Double, ByRef UTsunsetGeo As Double, ByRef UTsunriseGeo As Double, ByRef ArcV As Double, ByRef Daz As Double, ByRef ArcL As Double, ByRef LAGs As Double, ByRef MoonKerenA As Double, ByRef EclipHorizon As Double, ByRef RealMolad As Double, ByRef UTmoonset As Double, ByRef UTsunset As Double, ByRef UTsunrise As Double, ByRef UTmoonrise As Double, ByRef UTvision As Double, ByRef KR As Double, ByRef L1 As Double, ByRef Light As Single, ByRef IndianTest As String, ByRef sSight As String, ByRef GeoMoonAltitude As Double, ByRef MoonParallax1 As Double, ByRef MoonRefraction As Double, ByRef MoonAltitude As Double, ByRef SunProperties As CSS.StarData, ByVal TP As CSS.PlaceProperties)
        '--------------------------------------------------------
        Dim nMonth As Short
        Dim nDay As Short
        Dim nYear As Short
        Dim nHrDec As Single
        '-------------------------------------------
        ModCivilDate.NJDTLD(ET, TP.nTimeZone, TP.nSummer, nMonth, nDay, nYear, nHrDec)

        ' MoonAndSunData gathers, for ET on the ephemeris scale, the Moon and Sun positions,
        ' elongation, the preceding conjunction, rise and set times, and visibility measures, all
        ' returned through ByRef slots. TFD is ET shifted to universal time by DeltaT seconds over
        ' 86400; it is the value passed to Set_Rise_JD and Sidereal.
        Dim TFD As Double = ET - DeltaT(ET) / 86400

        '----------------------------------------
        MoonData(ET, MoonLongitude0, MoonLatitude0, MoonRightAscension0, MoonDeclination0, GeoMoonAltitude, MoonParallax1, MoonRefraction, MoonAltitude, MoonAzimuth, TP)
        ' SunData fills SunProperties for the same ET as the Moon values just computed.
        SunData(ET, TP, SunProperties)

        '----------------------------------------
        Dim SunLon As Double
        SunLon = SunLong(ET)
        ' L1 is the elongation in longitude, folded so values above 180 become negative, which
        ' makes it positive when the Moon's longitude is ahead of the Sun's. Example: Moon 10, Sun
        ' 355 gives Fnw360(-345) = 15.
        L1 = Fnw360(MoonLongitude0 - SunLon)
        If L1 > 180.0 Then L1 = L1 - 360.0

        ' Molad works on ET's scale, and subtracting DeltaT at TFD puts the conjunction on the
        ' universal scale used by the rise and set times.
        RealMolad = Molad(ET, "Molad") - (DeltaT(TFD) / 86400)

        ' Sun events use an altitude of -0.833 degrees, while geometric sunset further down uses
        ' 0.
        UTsunset = Set_Rise_JD(TFD, TP, "Sun", -0.833, "Setting")
        Dim MM As Double
        ' The Moon's event altitude depends on its parallax: a parallax of 0.95 gives MM = 0.7275
        ' × 0.95 - 0.5667 ≈ 0.124 degrees.
        MM = 0.7275 * MoonParallax(ET, TP) - 0.5667
        UTmoonset = Set_Rise_JD(TFD, TP, "Moon", MM, "Setting")
        UTsunrise = Set_Rise_JD(TFD, TP, "Sun", -0.833, "Rising")
        UTmoonrise = Set_Rise_JD(TFD, TP, "Moon", MM, "Rising")
        Dim LAG0 As Single
        ' Lag from sunset to moonset in minutes; a negative value means the Moon sets first.
        LAG0 = (UTmoonset - UTsunset) * 24 * 60

        ' A best viewing time is produced only for a lag strictly between 0 and 120 minutes, at
        ' sunset plus four ninths of the lag. Example: a 45-minute lag puts it 20 minutes after
        ' sunset. Otherwise UTvision gets the marker 1e89.
        If LAG0 < 120 And LAG0 > 0 Then
            UTvision = UTsunset + (UTmoonset - UTsunset) * 4 / 9
        Else
            UTvision = 1.0E+89
        End If
        '-------------------------------------------------
        UTsunsetGeo = Set_Rise_JD(TFD, TP, "Sun", 0, "Setting")
        '-------------------------------------------------
        Dim Mlo, Mla, SalM, Mra, mdel, MPb, MPc, ArcVe, SunAzme As Double
        Dim SS0 As CSS.StarData
        ' Recomputes the Moon at geometric sunset on the ephemeris scale. By slot order, Mlo and
        ' Mla receive longitude and latitude, SalM the geocentric altitude, ArcVe the topocentric
        ' altitude, and SunAzme the Moon's azimuth, not the Sun's.
        MoonData(UTsunsetGeo + DeltaT(ET) / 86400, Mlo, Mla, Mra, mdel, SalM, MPb, MPc, ArcVe, SunAzme, TP)
        '
        SunData(UTsunsetGeo + DeltaT(ET) / 86400, TP, SS0)
        ' Sun's azimuth minus the Moon's, both taken at geometric sunset.
        Daz = SS0.Azimuth - SunAzme
        Dim Deta As Double
        ' Elongation in longitude at geometric sunset, folded like L1.
        Deta = Fnw360(Mlo - SunLong(UTsunsetGeo + (DeltaT(ET) / 86400)))
        If Deta > 180.0 Then Deta = Deta - 360.0
        ' ArcL comes from the elongation and the Moon's latitude. ArcV is then derived from ArcL
        ' and Daz through cos(ArcL) = cos(ArcV)·cos(Daz), not from the two altitudes.
        ArcL = ArcCosine(Cosine(Deta) * Cosine(Mla))
        ArcV = ArcCosine(Cosine(ArcL) / Cosine(Daz))
        LAGs = (UTmoonset - UTsunset) * 24 * 60
        ' Lags beyond a million minutes can only come from an extreme set time, and are replaced
        ' by 999.
        If Abs(LAGs) > 1000000.0# Then LAGs = 999.0#
        '-----------------------------------------------------------------------
        Dim Daz1 As Double

        ' Daz is capped at 20 for the curve below; negative values pass through unchanged, and the
        ' curve's linear term uses Abs.
        If Daz < 20 Then
            Daz1 = Daz
        Else
            Daz1 = 20.0#
        End If

        ' The threshold on ArcV is 10.3743 at Daz1 = 0 and 10.3743 - 3.88 - 0.274 = 6.2203 at Daz1
        ' = 20. An elongation magnitude above 25 degrees also passes. "NO " carries a trailing
        ' space so both answers are three characters long.
        If ArcV > (-0.0097 * Pow(Daz1, 2)) - (0.0137 * Abs(Daz1)) + 10.3743 Or Abs(Deta) > 25 Then
            IndianTest = "YES"
        Else
            IndianTest = "NO "
        End If

        ' --------------------------------------------------------------------------------------------
        'Eclipse

        Dim SEA As Single
        Dim m3, a1, b1, c As Double

        ' SEA is the site's colatitude; the next lines solve a spherical triangle from it, a fixed
        ' 23.44-degree angle and m3.
        SEA = 90 - TP.nLatitude
        ' m3 is the sidereal value at TFD, less the site longitude and 90 degrees; for a negative
        ' L1 it is mirrored with Fnw360(-m3).
        m3 = Fnw360(Sidereal(TFD) - TP.nLongitude - 90.0)
        If L1 < 0 Then m3 = Fnw360(-m3)
        ' c comes from the spherical law of cosines, and EclipHorizon below is its supplement, 180
        ' - c.
        c = ArcCosine(-Cosine(23.44) * Cosine(SEA) + Sine(23.44) * Sine(SEA) * Cosine(m3))
        b1 = ArcSine((Sine(m3) * Sine(23.44)) / Sine(c))
        a1 = ArcCosine(Cosine(b1) * Cosine(m3) + Sine(b1) * Sine(m3) * Cosine(SEA))
        If m3 > 180.0 Then a1 = 360.0 - a1

        EclipHorizon = 180.0 - c

        '----------------------------------------------------------------------------------
        'MoonKeren A
        Dim ArcL1, js1 As Double

        ' Angular distance between Sun and Moon from their altitudes and the azimuth difference.
        ' It pairs the Sun's altitude at geometric sunset (SS0) with MoonAltitude from the first
        ' MoonData call at ET.
        ArcL1 = ArcCosine(Sine(SS0.Altitude) * Sine(MoonAltitude) + Cosine(SS0.Altitude) * Cosine(MoonAltitude) * Cosine(Daz))
        js1 = Sine(-Daz) * Cosine(SS0.Altitude) / Sine(ArcL1)

        ' Only a ratio strictly inside (-1, 1) reaches ArcSine. Anything else yields 999,
        ' including an infinite or undefined ratio when sin(ArcL1) is 0.
        If js1 > -1 And js1 < 1 Then

            MoonKerenA = ArcSine(js1)

        Else
            MoonKerenA = 999.0#
        End If
        ' -----------------------------------------------------------------------------
        KR = Fnw1(UTmoonset - UTsunset) * 360.0#

        Dim v1 As Double

        v1 = UTvision + (DeltaT(TFD) / 86400)
        ' KR, set just above, is the sunset-to-moonset difference in days passed through Fnw1 and
        ' scaled by 360; a 0.05-day lag gives 18 degrees if Fnw1 leaves it unchanged. Sight
        ' combines KR with L1 and the Moon's longitude.
        sSight = Sight(MoonLongitude0, L1, KR)

        Dim ArcLL As Double

        ' Illuminated percentage from the elongation: ArcLL combines L1 with the Moon's latitude,
        ' and (1 - cos ArcLL)/2 × 100 gives 50 at 90 degrees and about 0.76 at 10 degrees.
        ArcLL = ArcCosine(Cosine(L1) * Cosine(MoonLatitude0))
        Light = (((1.0# - Cosine(ArcLL)) / 2.0#) * 100.0#)
        ' ----------------------------------------------------------------
    End Sub
    '===============================================================
    Public Function Sight(ByVal Lm As Double, ByVal L1 As Double, ByVal KR As Double) As String
        ' Classifies visibility from the Moon's longitude Lm, the signed elongation L1 and KR. The
        ' |L1| thresholds are 10 and 24 when Lm lies strictly between 90 and 270, otherwise 9.
        ' Then KR at or below 9 fails, above 14 passes, and in between Int(|L1|) + KR must exceed
        ' 22. The results read "the Moon will be seen in the evening", "in the morning", and "the
        ' Moon will not be seen".
        Dim SA As Single
        ' -----------------------------------------------------------------
        Sight = ""
        SA = Math.Abs(L1)
        ' Example: Lm = 150 with L1 = 30 passes at once, Lm = 150 with L1 = 8 fails, and Lm = 30
        ' with L1 = 8 fails against the lower limit of 9.
        If Lm < 270 And Lm > 90 Then
            If SA <= 10 Then GoTo SightMoonNotV
            If SA > 24 Then GoTo SightMoonv
        Else
            If SA < 9 Then GoTo SightMoonNotV
        End If

        If KR <= 9 Then GoTo SightMoonNotV
        If KR > 14 Then GoTo SightMoonv

        ' Example: |L1| = 12.4 and KR = 11 give 12 + 11 = 23, so the Moon is visible; with KR = 10
        ' the sum is 22 and it is not.
        If Int(SA) + KR <= 22 Then
            GoTo SightMoonNotV
        End If

SightMoonv:
        ' Every path to this label has |L1| of at least 9, so exactly one of the two assignments
        ' runs: positive L1 means evening, negative means morning.
        If L1 > 0 Then
            Sight = "הירח יראה בערב"
        End If

        If L1 < 0 Then
            Sight = "הירח יראה בבוקר"
        End If

        GoTo SightMoonNotV1

SightMoonNotV: Sight = "הירח לא יראה"
SightMoonNotV1:

    End Function

    ''' <summary>
    ''' Returns a Fnw360-reduced angle in degrees from Atan2 of a numerator and denominator built
    ''' from both bodies' right ascensions and declinations. Num and Den are declared Single, so
    ''' they hold those products at single precision. Example: with equal right ascensions and the
    ''' Sun at the higher declination, Num is 0 and Den is positive, giving 0.
    ''' </summary>
    Public Function PostionAngle(ByVal RaMoon As Double, ByVal DeMoon As Double, ByVal RaSun As Double, ByVal DeSun As Double) As Double
        Dim Num As Single = Cosine(DeSun) * Sine(RaSun - RaMoon)
        Dim Den As Single = Cosine(DeMoon) * Sine(DeSun) - Sine(DeMoon) * Cosine(DeSun) * Cosine(RaSun - RaMoon)
        PostionAngle = Fnw360(RadToDeg(Atan2(Num, Den)))
    End Function

    '==================================================================================
    '==================================================================================
    Public Function DataCurrentMoonAndSunData(ByVal NJD As Double, ByVal TP As CSS.PlaceProperties, ByRef ListStr() As String, ByVal CheckedList() As Boolean, ByVal InterfaceLang As Byte) As DataTable
        ' Builds a table of Sun and Moon data for the moment NJD at place TP. TF is NJD shifted to
        ' the ephemeris scale by DeltaT/86400; the position functions receive TF, while the
        ' calendar and clock conversions receive NJD. Rows are appended by 55 SSS calls in a fixed
        ' order, so ListStr and CheckedList need at least 55 elements, and an item's index is its
        ' place in that order.
        Dim DT1 As New DataTable
        Dim NumRows1 As Integer = 0
        ' -----------------------------------------
        Dim TF As Double = NJD + (DeltaT(NJD) / 86400)

        ' ---------------------------------------------------
        Dim jd, jn, LF, LNG As String
        Dim DT As String
        Dim s3 As String
        Dim HebDate1 As CSS.Hebrew_Date

        Dim LT111, MeanLp, MeanM, MeanMp, MeanD, MeanF, MeanE As Double
        Dim Cs1, MeanL As Double

        Dim Mlon1, Mlat1, Mra, mdel, MoonAzimuth As Double
        Dim UTsunsetGeo, UTsunriseGeo, ArcV, Daz, ArcL, LAG1 As Double
        Dim MoonKerenA, EclipHorizon, RealMoladT As Double
        Dim UTmoonset, UTsunset, UTsunrise, UTmoonrise, UTvision, KR, L1 As Double
        Dim light2 As Single
        Dim IndianTest1, sSight As String
        Dim GeoMoonAltitude, MoonParallax1, MoonRefraction, MoonAltitude As Double
        Dim SS0 As CSS.StarData
        Dim Ey As Single
        Dim Motion1, LT112 As Double
        '---------------------------------------------------------------------

        Moon_Lp_M_Mp_D_f_E(TF, LT111, MeanLp, MeanM, MeanMp, MeanD, MeanF, MeanE)
        ' Cs1 keeps the mean lunar longitude for the last rows, and LT111 receives T for MeanL.
        Cs1 = MeanLp

        ' Mean solar longitude as a quadratic in the same T; at T = 0 it is 280.46645.
        MeanL = Fnw360(280.46645 + (36000.76983 * LT111) + (0.0003032 * LT111 * LT111))
        '-------------------------------------------------------------------
        DT = "#########0.00000"

        HebDate1 = JdToHebDate(NJD, TP.nTimeZone + TP.nSummer)

        ' InterfaceLang 1 gives a Hebrew title and 0 an English one; any other value leaves
        ' TableName unset.
        Select Case InterfaceLang
            Case 1
                DT1.TableName = "נתוני השמש  והירח ל" & TP.HebName & " " & StringsFunctions.Gim(HebDate1.Day, True) & " " & HebMonthName(HebDate1.Year, HebDate1.Month) & " " & StringsFunctions.Gim(HebDate1.Year, True)
            Case 0
                DT1.TableName = "Sun & Moon Data for " & TP.EngName & " " & HebDate1.Day.ToString & "/" & HebMonthNameEng(HebDate1.Year, HebDate1.Month) & "/" & HebDate1.Year.ToString
        End Select

        IndianTest1 = "" : sSight = ""
        MoonAndSunData(TF, Mlon1, Mlat1, Mra, mdel, MoonAzimuth, UTsunsetGeo, UTsunriseGeo, ArcV, Daz, ArcL, LAG1, MoonKerenA, EclipHorizon, RealMoladT, UTmoonset, UTsunset, UTsunrise, UTmoonrise, UTvision, KR, L1, light2, IndianTest1, sSight, GeoMoonAltitude, MoonParallax1, MoonRefraction, MoonAltitude, SS0, TP)

        ' When the two geocentric altitudes are within 1.5 degrees of each other, the Moon's
        ' topocentric altitude is rebuilt with the Sun's refraction instead of its own.
        If Math.Abs(GeoMoonAltitude - SS0.GeoAltitude) < 1.5 Then
            MoonAltitude = GeoMoonAltitude + MoonParallax1 + SS0.Refraction
        End If
        Ey = 0.000001
        ' Daily motion by forward difference: the longitude change over Ey = 0.000001 day, divided
        ' by Ey, gives degrees per day. This call leaves MoonLongitude's cache holding TF + Ey.
        Motion1 = (MoonLongitude(TF + Ey) - Mlon1) / Ey
        ' Sun transit for NJD, shown below as midday.
        LT112 = Transit_JD(NJD, TP, "Sun", False)

        '-------------------------------------------------------------------
        DT1.Columns.Add("N")
        ' Columns in order: row counter, English label, first value, second value, Hebrew label;
        ' SSS writes them by position 0 to 4.
        DT1.Columns.Add("Content")
        DT1.Columns.Add("Num1")
        DT1.Columns.Add("Num2")

        DT1.Columns.Add("תוכן")

        ' WeekdayName with False gives the full name for the first value, and with True the
        ' abbreviated one for the second.
        jd = "יום בשבוע" : jn = Microsoft.VisualBasic.WeekdayName(JdToDay(NJD, TP.nTimeZone + TP.nSummer), False)
        LF = WeekdayName(JdToDay(NJD, TP.nTimeZone + TP.nSummer), True)
        LNG = "Week Day"
        ' SSS records the English label, adds a row only if that index is checked, and clears jd,
        ' jn, LF and LNG through ByRef. Each following item therefore starts from empty strings,
        ' and items that set only LF leave the first value blank.
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)

        '---------------------------------------------------------------
        '============================================================
        ' HebMonthName
        s3 = StringsFunctions.Gim(HebDate1.Year, True)
        ' The year string from Gim is shown without its first two characters.
        jd = "תאריך עברי" : jn = StringsFunctions.Gim(HebDate1.Day, True) & " " & HebMonthName(HebDate1.Year, HebDate1.Month) & " " & s3.Substring(2, s3.Length - 2)
        LNG = "Hebrew Date"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)

        jd = "תאריך לועזי" : jn = Ldate(NJD, TP.nTimeZone, TP.nSummer, "dd/mmm/yyyy")
        LNG = "Civil Date"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '==============================================================================
        jd = "זמן אזורי" : LF = JdToZman(NJD, TP, "Time/24h with seconds", 0, "אשכנז", "", False)
        LNG = "Zone Time"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '----------------------------------------------------------------------------
        jd = "יום יוליאני" : LF = Format(NJD, DT)
        LNG = "JD = Julian Day"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '----------------------------------------------------------------------------
        jd = "דלתא T" : jn = Format(DeltaT(NJD), "##0.0") & " Seconds"
        LF = Format(DeltaT(NJD) / 86400, DT)
        LNG = "delta T"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-------------------------------------------------------------------------------------
        jd = "יום יוליאני אפימרי" : LF = Format(TF, DT)
        LNG = "JDE = Julian Ephemeris Day"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-----------------------------------------------------------------------
        jd = "אורך השמש -גאוצנטרי" : jn = DecimalToMinSec(SunLong(TF))
        LF = Format(SunLong(TF), "##0.0000")
        LNG = "Sun - geocentric longitude "
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '----------------------------------------------------------------------------'
        jd = "אורך הירח -גאוצנטרי" : jn = DecimalToMinSec(Mlon1)
        LF = Format(Mlon1, "##0.0000")
        LNG = "Moon - geocentric longitude"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-----------------------------------------------------------------------
        jd = "מהירות הירח ביממה" : jn = ""
        LF = Format(Motion1, "##0.00")
        LNG = "Moon speed (Deg. - day"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '----------------------------------------------------------------------
        jd = "רוחב השמש -גאוצנטרי" : jn = DecimalToMinSec(0)
        ' The Sun's latitude row is a fixed zero.
        LF = Format(0, "#0.0000")
        LNG = "Sun - geocentric latitude"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '------------------------------------------------------------------------
        jd = "רוחב הירח -גאוצנטרי" : jn = DecimalToMinSec(Mlat1)
        LF = Format(Mlat1, "#0.0000")
        LNG = "Moon - geocentric latitude"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '------------------------------------------------------------------
        jd = "עלייה ישרה-שמש" : jn = DecimalToMinSec(SS0.RightAscension)
        LF = Format(SS0.RightAscension, "##0.000")
        LNG = "Sun - right ascension - RA"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-------------------------------------------------------------------------------
        jd = "עלייה ישרה-ירח" : jn = DecimalToMinSec(Mra)
        LF = Format(Mra, "##0.000")
        LNG = "Moon - right ascension - RA"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '------------------------------------------------------------------------
        jd = "נטייה-שמש" : jn = DecimalToMinSec(SS0.Declination)
        LF = Format(SS0.Declination, "##0.000")
        LNG = "Sun - declination"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-----------------------------------------------------------------------
        jd = "נטייה-ירח" : jn = DecimalToMinSec(mdel)
        LF = Format(mdel, "##0.000")
        LNG = "Moon - declination"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '----------------------------------------------------------------------
        jd = "רום גאוצנטרי-שמש" : jn = DecimalToMinSec(SS0.GeoAltitude)
        LF = Format(SS0.GeoAltitude, "00.000")
        LNG = "Geo. Sun altitude"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '---------------------------------------------------------------------
        jd = "פרלקס-שמש" : jn = DecimalToMinSec(SS0.Parallax)
        LF = Format(SS0.Parallax, "0.000")
        LNG = "Sun parallax"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '----------------------------------------------------------------------
        jd = "רפרקציה-שמש" : jn = DecimalToMinSec(SS0.Refraction)
        LF = Format(SS0.Refraction, "0.000")
        LNG = "Sun refraction"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-------------------------------------------------------------
        jd = "רום טופוצנטרי-שמש" : jn = DecimalToMinSec(SS0.Altitude)
        LF = Format(SS0.Altitude, "###.000")
        LNG = "Topocentric Sun altitude"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-----------------------------------------------------------------
        jd = "אזימוט השמש" : jn = DecimalToMinSec(SS0.Azimuth)
        LF = Format(SS0.Azimuth, "##0.000")
        LNG = "Sun azimuth"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '--------------------------------------------------------------
        jd = "חצות היום"
        LF = JdToZman(LT112, TP, "Time/24h with seconds", 0, "אשכנז", "", False)
        LNG = "Midday"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '------------------------------------------------------------------------'
        jd = "רום גאוצנטרי-ירח" : jn = DecimalToMinSec(GeoMoonAltitude)
        LF = Format(GeoMoonAltitude, "##0.000")
        LNG = "Geo. Moon altitude"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '----------------------------------------------------------------------------
        jd = "פרלקס-ירח" : jn = DecimalToMinSec(MoonParallax1)
        LF = Format(MoonParallax1, "0.000")
        LNG = "Moon parallax"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '----------------------------------------------------------------------------
        jd = "רפרקציה-ירח" : jn = DecimalToMinSec(MoonRefraction)
        LF = Format(MoonRefraction, "0.000")
        LNG = "Moon refraction"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '----------------------------------------------------------------------------
        jd = "רום טופוצנטרי-ירח" : jn = DecimalToMinSec(MoonAltitude)
        LF = Format(MoonAltitude, "##0.000")
        LNG = "Topocentric Moon altitude"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '---------------------------------------------------------------------------------
        jd = "אזימוט הירח" : jn = DecimalToMinSec(MoonAzimuth)
        LF = Format(MoonAzimuth, "##0.000")
        LNG = "Moon azimuth"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-----------------------------------------------------------------
        jd = "שקיעה גאומטרית של החמה" : LF = JdToZman(UTsunsetGeo, TP, "Time/24h with seconds", 0, "אשכנז", "", False)
        LNG = "Geometric Sunset"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '------------------------------------------------------------------------
        jd = "קשת הראייה האנכית הגאומטרית" : LF = Format(ArcV, "##0.0")
        LNG = "ArcV at Geo. Sunset"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-------------------------------------------------------------------------
        jd = "הפרש האזימוטים בשקיעה" : LF = Format(Daz, "##0.0")
        LNG = "Daz at Geo. Sunset"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)

        jd = "קשת האור בשקיעה הגאומטרית" : LF = Format(ArcL, "##0.0")
        LNG = "ArcL at Geo. Sunset"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)

        jd = "הקריטריון ההודי"
        ' The Indian test result is shown only when 0 < ArcL < 50; outside that range the row
        ' shows "---".
        If ArcL > 0 And ArcL < 50 Then
            LF = IndianTest1
        Else
            LF = "---"
        End If
        LNG = "Indian Test"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)

        jd = "שם המקום" : LF = TP.HebName
        LNG = "Select Place Name"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-----------------------------------------------------------------------
        jd = "מעלת האורך" : LF = Format(TP.nLongitude, "###0.000")
        LNG = "Geographic longitude"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-------------------------------------------------------------------------
        jd = "מעלת הרוחב" : LF = Format(TP.nLatitude, "###0.000")
        LNG = "Geographic latitude"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-------------------------------------------------------------------------
        jd = "הפרש השעות מהזמן האוניברסלי" : LF = CStr(TP.nTimeZone + TP.nSummer) & " Hours "
        LNG = "Time difference to UT"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-----------------------------------------------------------------------
        jd = "גובה מעל האופק במטרים" : LF = CStr(TP.iHeight)
        LNG = "Geographic Height above horizon"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '------------------------------------------------------------------------'
        jd = "גיל הירח בשעות" : LF = Format((TF - RealMoladT - (DeltaT(TF) / 86400)) * 24, "###.00")
        ' Moon age in hours. TF less DeltaT (taken at TF) returns toward NJD's scale, and the
        ' universal-time conjunction is subtracted; a difference of 1.25 days shows as 30.00.
        LNG = "Moon's age - hours"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '--------------------------------------------------------------------------
        jd = "אחוז תאורה" : LF = Format(light2, "###.00") & "%"
        LNG = "Moon - illuminated fraction of disk"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '--------------------------------------------------------------------------
        jd = "זווית קרני הירח  מקו הרום " : LF = Format(-MoonKerenA, "###")
        ' MoonAndSunData returns the horn angle unnegated, so its sign is flipped here; the 999
        ' marker therefore shows as -999.
        LNG = "Moon - Horn Angle"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-----------------------------------------------
        jd = "זווית אופק-מילקה" : LF = Format(EclipHorizon, "###.00")
        LNG = "Angle between ecliptic and horizon "
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '---------------------------------------------
        jd = "אורך ראשון גאוצנטרי" : jn = DecimalToMinSec(L1)
        LF = Format(L1, "###.0000")
        LNG = "Elongation on ecliptic"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-------------------------------------------
        jd = "קשת הראיה" : jn = ""
        LF = Format(KR, "###.0000")
        LNG = "KR"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '--------------------------------------------
        jd = "אורך ראשון + קשת הראיה" : jn = DecimalToMinSec(L1 + KR)
        LF = Format(L1 + KR, "###.0000") : LNG = "L1 + KR"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '--------------------------------------------------------------------------
        LF = Format(LAG1, "##0.0 minutes") : LNG = "LAG"
        ' jd was cleared by the previous SSS call, so this item and the last three carry no Hebrew
        ' label.
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '------------------------------------------------------------------------------
        jd = "מרחק ארץ-שמש" : LF = Format(SunEarthDistance(TF), "###,###,###.0 km")
        LNG = "Sun - distance from Earth"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-------------------------------------------------------------------
        jd = "מרחק ארץ-ירח" : LF = Format(MoonDistance(TF), "###,###,###.0 km ")
        LNG = "Moon - distance from Earth"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '---------------------------------------------------------------------
        jd = "זריחת השמש" : LF = JdToZman(UTsunrise, TP, "Time/24h with seconds", 0, "אשכנז", "", False)
        LNG = "Sunrise"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '------------------------------------------------------------------------
        jd = "זריחת הירח" : jn = "" : LF = JdToZman(UTmoonrise, TP, "Time/24h with seconds", 0, "אשכנז", "", False)
        LNG = "Moon rise"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '-------------------------------------------------------------------------
        jd = "שקיעת השמש" : LF = JdToZman(UTsunset, TP, "Time/24h with seconds", 0, "אשכנז", "", False)
        LNG = "Sunset"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '----------------------------------------------------------------
        jd = "הזמן המיטבי" : LF = JdToZman(UTvision, TP, "Time/24h with seconds", 0, "אשכנז", "", False)
        LNG = "best time (for first sighting of  the New Moon)"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '---------------------------------------------------------
        jd = "שקיעת הירח" : LF = JdToZman(UTmoonset, TP, "Time/24h with seconds", 0, "אשכנז", "", False)
        LNG = "Moonset"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        ' ----------------------------------------------------------------
        LF = Format(MeanL, "###.0000")
        LNG = "Sun mean longitude"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '------------------------------------------------------------------
        LF = Format(Cs1, "###.0000")
        LNG = "Moon mean longitude"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)
        '--------------------------------
        LF = Format(Cs1 - MeanL, "###.0000")
        LNG = "mean elongation on ecliptic"
        SSS(NumRows1, jd, jn, LF, LNG, DT1, CheckedList, ListStr)

        Return DT1
    End Function

    '==================================================================================
    '==================================================================================
    Public Function DataNewViews(ByVal Hyear As Short, ByVal TP As CSS.PlaceProperties, ByVal InterfaceLang As Byte) As DataTable
        ' Builds one row per month of Hebrew year Hyear, each describing the first
        ' evening-crescent viewing time at TP. Each row is added empty first, because
        ' DataOneNewMoon writes into DT.Rows(IMonth - 1).
        Dim DT44 As New DataTable


        Select Case InterfaceLang
            Case 1
                DT44.TableName = "הראיות הראשונות לשנת " & StringsFunctions.Gim(Hyear, True) & ". בזמן הזה ר''ח אינם נקבעים לפי הראייה, אלא לפי הלוח הקבוע!"
            Case 0
                DT44.TableName = "First Sightings at best time acc to Rambam, in indicated Hebrew year"
        End Select

        ' 22 columns, indexes 0 to 21, matching the cells DataOneNewMoon clears and fills; vbCrLf
        ' breaks the Hebrew headers over several lines.
        DT44.Columns.Add("חודש") '0
        DT44.Columns.Add("תאריך" & vbCrLf & "לועזי")
        DT44.Columns.Add("שעה")
        DT44.Columns.Add("תאריך" & vbCrLf & "עברי")
        DT44.Columns.Add("יום" & vbCrLf & "בשבוע")
        DT44.Columns.Add("האורך" & vbCrLf & "הראשון")
        DT44.Columns.Add("קשת" & vbCrLf & "הראייה" & vbCrLf & "במעלות")
        DT44.Columns.Add("סכום" & vbCrLf & "א״ר" & vbCrLf & "ק״ר")
        DT44.Columns.Add("גיל" & vbCrLf & "הירח" & vbCrLf & "בשעות")
        DT44.Columns.Add("זווית" & vbCrLf & "אופק" & vbCrLf & "מילקה") '9
        DT44.Columns.Add("זווית" & vbCrLf & "קרני" & vbCrLf & "הירח")
        DT44.Columns.Add("אחוז" & vbCrLf & "תאורה")
        DT44.Columns.Add("אזימוט" & vbCrLf & "השמש" & vbCrLf & "מהצפון")
        DT44.Columns.Add("אזימוט" & vbCrLf & "הירח" & vbCrLf & "מהצפון")
        DT44.Columns.Add("רום" & vbCrLf & "השמש" & vbCrLf & "טופוצ'")
        DT44.Columns.Add("רום" & vbCrLf & "הירח" & vbCrLf & "טופוצ'")
        DT44.Columns.Add("אורך" & vbCrLf & "השמש")
        DT44.Columns.Add("אורך" & vbCrLf & "הירח")

        DT44.Columns.Add("Arc" & vbCrLf & "V")
        DT44.Columns.Add("Daz")
        DT44.Columns.Add("Arc" & vbCrLf & "L")
        DT44.Columns.Add("Ind." & vbCrLf & "test")

        Dim a3 As Short
        ' Months run from 1 to HebMonthsCount(Hyear), so month a3 lands in row a3 - 1.
        For a3 = 1 To HebMonthsCount(Hyear)
            DT44.Rows.Add()
            DataOneNewMoon(Hyear, a3, DT44, TP)
        Next
        Return DT44

    End Function
    ' ==================================================================================
    '===================================================================================
    Public Function DataBetterView(ByVal Hyear As Short, ByVal Hmonth As Short, ByVal TP As CSS.PlaceProperties, ByVal InterfaceLang As Byte) As DataTable

        ' Shows the best-view data for one month as 12 rows, each holding two label/value pairs.
        Dim DT67 As New DataTable
        Dim RealMolad5, UTvision, KR, L1, SunAzimuth As Double
        Dim MoonAzimuth, SunAltitude, MoonAltitude, Lsun1, Lmoon1, MoonLatitude1 As Double
        Dim ArcV1, Daz1, ArcL1 As Double
        Dim Light As Single
        Dim IndTest As String
        Dim Moon_Sun_Longitude1, MoonKerenA1 As Object

        Select Case InterfaceLang
            Case 1
                DT67.TableName = "הזמן המיטבי בחודש  " & HebMonthName(Hyear, Hmonth) & " " & StringsFunctions.Gim(Hyear, True) & " ל" & TP.HebName
            Case 0
                DT67.TableName = "Best view new moon  " & HebMonthNameEng(Hyear, Hmonth) & " " & CStr(Hyear) & " ל" & TP.EngName
        End Select

        Moon_Sun_Longitude1 = 0 : MoonKerenA1 = 0 : IndTest = ""
        ' Moon_Sun_Longitude1 and MoonKerenA1 are Objects passed to Single ByRef parameters; the
        ' values are converted on the way in and copied back. Moon_Sun_Longitude1 therefore ends
        ' up holding the ecliptic-horizon angle shown in row 1.
        DataOneNewMoonData(Hmonth, Hyear, UTvision, L1, KR, RealMolad5, Moon_Sun_Longitude1, MoonKerenA1, Light, SunAzimuth, MoonAzimuth, _
                           SunAltitude, MoonAltitude, Lsun1, Lmoon1, MoonLatitude1, ArcV1, Daz1, ArcL1, IndTest, TP)


        ' The four column names differ only in their number of spaces, since a DataTable needs
        ' distinct names; the headers appear blank.
        DT67.Columns.Add(" ")
        DT67.Columns.Add("  ")
        DT67.Columns.Add("   ")
        DT67.Columns.Add("    ")


        DT67.Rows.Add()

        DT67.Rows(0)(0) = "תאריך עברי" : DT67.Rows(0)(1) = HebDate(UTvision, TP, 0)
        DT67.Rows(0)(2) = "תאריך לועזי" : DT67.Rows(0)(3) = Ldate(UTvision, TP.nTimeZone, TP.nSummer, "dd/mmm/yyyy")

        DT67.Rows.Add()
        DT67.Rows(1)(0) = "יום בשבוע" : DT67.Rows(1)(1) = "יום " & WeekDayNameLang(JdToDay(UTvision, TP.nTimeZone + TP.nSummer), 1)
        DT67.Rows(1)(2) = "זווית אופק-מילקה" : DT67.Rows(1)(3) = Format(Moon_Sun_Longitude1, "###.00")

        DT67.Rows.Add()
        DT67.Rows(2)(0) = "הזמן המיטבי לצפיה"
        ' SelDllClock 2 takes the summer offset from AutoSummerTime at the viewing time, and any
        ' other value is used as the offset itself. Only the clock time in row 2 uses it.
        If SelDllClock = 2 Then
            TP.nSummer = AutoSummerTime(UTvision, TP)
        Else
            TP.nSummer = SelDllClock
        End If
        DT67.Rows(2)(1) = JdToTime(UTvision, TP.nTimeZone + TP.nSummer, "HH:mm:ss")
        ' Moon age in hours since the universal-time conjunction; 0.75 day shows as 18.00.
        DT67.Rows(2)(2) = "גיל הירח בשעות" : DT67.Rows(2)(3) = Format((UTvision - RealMolad5) * 24, "##0.00")

        DT67.Rows.Add()
        DT67.Rows(3)(0) = "קשת הראייה" : DT67.Rows(3)(1) = Format(KR, "###0.00")
        DT67.Rows(3)(2) = "אורך ראשון" : DT67.Rows(3)(3) = Format(L1, "###0.00")

        DT67.Rows.Add()
        DT67.Rows(4)(0) = "אחוז תאורה" : DT67.Rows(4)(1) = Format(Light, "##0.0") & "%"
        DT67.Rows(4)(2) = "זווית קרני הירח" : DT67.Rows(4)(3) = Format(MoonKerenA1, "##0.0")

        DT67.Rows.Add()
        DT67.Rows(5)(0) = "רום השמש" : DT67.Rows(5)(1) = Format(SunAltitude, "##0.00")
        DT67.Rows(5)(2) = "רום הירח" : DT67.Rows(5)(3) = Format(MoonAltitude, "##0.00")

        DT67.Rows.Add()
        DT67.Rows(6)(0) = "אזימוט השמש" : DT67.Rows(6)(1) = Format(SunAzimuth, "##0.00")
        DT67.Rows(6)(2) = "אזימוט הירח" : DT67.Rows(6)(3) = Format(MoonAzimuth, "##0.00")

        DT67.Rows.Add()
        DT67.Rows(7)(0) = "אורך השמש" : DT67.Rows(7)(1) = Format(Lsun1, "##0.00")
        DT67.Rows(7)(2) = "אורך הירח" : DT67.Rows(7)(3) = Format(Lmoon1, "##0.00")

        DT67.Rows.Add()
        DT67.Rows(8)(0) = "רוחב השמש" : DT67.Rows(8)(1) = 0
        DT67.Rows(8)(2) = "רוחב הירח" : DT67.Rows(8)(3) = Format(MoonLatitude1, "0.00")


        DT67.Rows.Add()
        ' Distances are divided by one million and labelled in millions of kilometres.
        DT67.Rows(9)(0) = "מרחק ארץ-שמש" : DT67.Rows(9)(1) = Format(SunEarthDistance(UTvision) / 1000000.0#, "###.### m.km")
        DT67.Rows(9)(2) = "מרחק ארץ-ירח" : DT67.Rows(9)(3) = Format(MoonDistance(UTvision) / 1000000.0#, "0.###### m.km")


        DT67.Rows.Add()
        DT67.Rows(10)(0) = "מעלת האורך" : DT67.Rows(10)(1) = Format(TP.nLongitude, "####.000")
        DT67.Rows(10)(2) = "מעלת הרוחב" : DT67.Rows(10)(3) = Format(TP.nLatitude, "####.000")

        DT67.Rows.Add()
        DT67.Rows(11)(0) = "הפרש מגריניץ'" : DT67.Rows(11)(1) = TP.nTimeZone.ToString & " Hours "
        DT67.Rows(11)(2) = "גובה המקום" : DT67.Rows(11)(3) = TP.iHeight


        Return DT67

    End Function

    ' -------------------------------------------------------------------------------------------

    Public Sub DataOneNewMoonData(ByVal IMonth As Integer, ByVal Hy As Integer, ByRef UTvision As Double, ByRef L1 As Double, ByRef KR As Double, ByRef RealMolad As Double, ByRef EclipHorizon As Single, ByRef MoonKerenA As Single, ByRef Light As Single, ByRef SunAzimuth As Double, ByRef MoonAzimuth As Double, ByRef SunAltitude As Double, ByRef MoonAltitude As Double, ByRef Lsun As Double, ByRef Lmoon As Double, ByRef MoonLatitude0 As Double, ByRef ArcV As Double, ByRef Daz As Double, ByRef ArcL As Double, ByRef IndTest As String, ByVal TP As CSS.PlaceProperties)
        ' For month IMonth of Hebrew year Hy, finds the conjunction and then the first of up to
        ' four evenings on which Sight reports an evening crescent. It returns the viewing time,
        ' elongation, KR, illumination and horizontal data through ByRef slots. If no such evening
        ' is found, the values from the last evening tried remain, and the horizontal outputs keep
        ' what the caller passed in.
        Dim HebDate1, HebDate2, HebDate3 As CSS.Hebrew_Date
        ' -------------------------------------
        Dim YearH, MonthH, DayH As Integer
        Dim Daytnew As Double
        Dim LT122 As Double
        Dim h, s5, HDay, yw As Short
        Dim MoonParallax1, UTmoonset, UTsunset, STV, MoonLat, ArcLe As Double
        Dim ST, MT, SV, sSight As String
        Dim MlonB, MoonRA, MoonDecl, GeoMoonAltitude, MoonParallax10, RefractionM As Double
        Dim SunRA, SunDecl, HA, Daz1, m3, SD, SD1, EQtime, ARA, ZS As Double
        Dim LAG1, SEA As Single

        Dim I1 As Integer = 3
        ' The search starts from HebrewDate(Hy, IMonth, 3, 12) converted to a Julian Day; Molad
        ' then searches back from that for the preceding conjunction.
        HebDate1 = HebrewDate(Hy, IMonth, I1, 12)

        Dim sc1 As Double = HebDateToJd(HebDate1, TP.nTimeZone)

        ' Conjunction on the universal scale, with DeltaT taken at the starting day.
        RealMolad = Molad(sc1, "Molad") - (DeltaT(sc1) / 86400)

        ModCivilDate.NJDTLD(RealMolad, TP.nTimeZone, TP.nSummer, MonthH, DayH, YearH, Daytnew)
        ' LT122 is the conjunction's civil date at 12 in the site's time; it is a fixed daily
        ' anchor for the sunset and moonset searches, and h adds whole days to it.
        ModCivilDate.LDTNJD(LT122, TP.nTimeZone, TP.nSummer, MonthH, DayH, YearH, 12)
        'Search Moonset
        For h = 0 To 3
            ' Retry loop: while the Moon sets before the Sun, h is advanced and that evening is
            ' recomputed.
            Do
                ' Event altitude for the Moon from its parallax on that day, the same formula as
                ' MoonAndSunData.
                MoonParallax1 = 0.7275 * MoonParallax(LT122 + h, TP) - 0.5667
                HDay = JdToHebDate(LT122 + h, TP.nTimeZone).Day
                ' After the 25th of the Hebrew month, the moonset search starts one day earlier
                ' (s5 = -1).
                If HDay > 25 Then s5 = -1 Else s5 = 0

                UTmoonset = Set_Rise_JD(LT122 + h + s5, TP, "Moon", MoonParallax1, "Setting")
                ' Sunset exact
                ' -----------------------------------------------------------
                UTsunset = Set_Rise_JD(LT122 + h, TP, "Sun", -0.833, "Setting")
                ST = JdToTime(UTsunset, TP.nTimeZone, "HH:mm:ss") & " " & Ldate(UTsunset, TP.nTimeZone, 0, "dd/mmm/yyyy")
                HebDate1 = JdToHebDate(UTsunset, TP.nTimeZone)
                'Moonset
                ' ----------------------------------------------------------------
                MT = JdToTime(UTmoonset, TP.nTimeZone, "HH:mm:ss") & " " & Ldate(UTmoonset, TP.nTimeZone, 0, "dd/mmm/yyyy")
                HebDate2 = JdToHebDate(UTmoonset, TP.nTimeZone)
                'Visibility
                '----------------------------------------
                If UTmoonset > 1.0E+50 Or UTsunset > 1.0E+50 Then
                    ' A set time above 1e50 ends the whole search, leaving the outputs as they
                    ' stand.
                    Exit Sub
                End If
                ' A retry advances h within the same pass, and the For loop's Next then continues
                ' from that advanced value.
                If UTmoonset < UTsunset Then
                    h += 1
                Else
                    Exit Do
                End If
            Loop

            ' Best time is four ninths of the way from sunset to moonset, as in MoonAndSunData.
            UTvision = UTsunset + ((UTmoonset - UTsunset) * 4) / 9
            SV = JdToTime(UTvision, TP.nTimeZone, "HH:mm:ss")
            HebDate3 = JdToHebDate(UTvision, TP.nTimeZone)
            KR = Fnw1(UTmoonset - UTsunset) * 360.0#
            ' The following calculation uses the ephemeris time
            STV = UTvision + (DeltaT(UTvision) / 86400)
            yw = JdToDay(UTvision, TP.nTimeZone + TP.nSummer)
            Lsun = SunLong(STV)
            Lmoon = MoonLongitude(STV)  'Moon Longitude
            MoonLat = MoonLatitude(STV)
            ' Signed elongation, folded so values above 180 become negative, then handed to Sight
            ' together with KR.
            L1 = Fnw360(Lmoon - Lsun)
            If L1 > 180.0 Then L1 = L1 - 360.0
            sSight = Sight(Lmoon, L1, KR)
            ArcLe = ArcCosine(Cosine(L1) * Cosine(MoonLat))
            Light = ((1.0 - Cosine(ArcLe)) / 2.0) * 100.0#

            ' Only an evening sighting fills the horizontal and visibility data and ends the
            ' search; a morning sighting or no sighting moves on to the next day.
            If sSight = "הירח יראה בערב" Then

                MoonData(STV, MlonB, MoonLatitude0, MoonRA, MoonDecl, GeoMoonAltitude, MoonParallax10, RefractionM, MoonAltitude, MoonAzimuth, TP)
                SunRA = SunRightAscension(STV)
                SunDecl = SunDeclination(STV)

                ' Sun's hour angle, using the same sidereal and longitude convention as MoonData.
                HA = Sidereal(STV - DeltaT(STV) / 86400) - SunRA - CDbl(TP.nLongitude)
                SunAltitude = Altitude(HA, SunDecl, TP.nLatitude)
                SunAzimuth = Azimuth(HA, SunDecl, TP.nLatitude)

                ' Here ArcV is the Moon's topocentric altitude minus the Sun's altitude from
                ' Altitude, and ArcL then follows from ArcV and Daz, the reverse of the derivation
                ' in MoonAndSunData.
                ArcV = MoonAltitude - SunAltitude
                Daz = SunAzimuth - MoonAzimuth
                ArcL = ArcCosine(Cosine(Daz) * Cosine(ArcV))
                'Lag
                LAG1 = (UTmoonset - UTsunset) * 24 * 60
                If Abs(LAG1) > 1000000.0 Then LAG1 = 999
                'Indian Test
                If Daz < 20 Then
                    Daz1 = Daz
                Else : Daz1 = 20
                End If

                ' Same curve as MoonAndSunData, but the elongation test uses L1 at the viewing
                ' time rather than the value at geometric sunset.
                If ArcV > (-0.0097 * Pow(Daz1, 2)) - (0.0137 * Abs(Daz1)) + 10.3743 Or Abs(L1) > 25 Then : IndTest = "YES" : Else : IndTest = "NO " : End If
                ' ......................
                SEA = 90 - TP.nLatitude
                ' Unlike MoonAndSunData, the sidereal value is taken at UTvision directly; the
                ' triangle is otherwise the same, and only EclipHorizon is returned.
                m3 = Fnw360(Sidereal(UTvision) - TP.nLongitude - 90.0)
                If L1 < 0 Then m3 = Fnw360(-m3)
                SD = ArcCosine(-Cosine(23.44) * Cosine(SEA) + Sine(23.44) * Sine(SEA) * Cosine(m3))
                SD1 = ArcSine((Sine(m3) * Sine(23.44)) / Sine(SD))
                EQtime = ArcCosine(Cosine(SD1) * Cosine(m3) + Sine(SD1) * Sine(m3) * Cosine(SEA))
                If m3 > 180.0 Then EQtime = 360.0 - EQtime

                EclipHorizon = CSng(180.0 - SD)

                '....................
                'Keren
                ARA = ArcCosine(Sine(SunAltitude) * Sine(MoonAltitude) + Cosine(SunAltitude) * Cosine(MoonAltitude) * Cosine(Daz))
                ZS = Sine(-Daz) * Cosine(SunAltitude) / Sine(ARA)

                If ZS > -1 And ZS < 1 Then
                    ' Here the horn angle is negated on return, and 999 marks a ratio outside (-1,
                    ' 1).
                    MoonKerenA = CSng(-ArcSine(ZS))
                Else : MoonKerenA = 999
                End If

                Exit For
            End If
        Next
    End Sub
    ' ---------------------------------------------------------------------------------------------
    Public Sub DataOneNewMoon(ByVal Hyear As Integer, ByVal IMonth As Integer, ByRef DT As DataTable, ByVal TP As CSS.PlaceProperties)
        ' Computes one month with DataOneNewMoonData and writes 22 formatted cells into row IMonth
        ' - 1 of DT, which must already exist.
        Dim IndTest As String
        Dim RealMolad1, SunAzimuth, MoonAzimuth, SunAltitude, MoonAltitude, Lsun1, Lmoon1, MoonLatitude1 As Double
        Dim UTvision, KR, L1, ArcV1, Daz1, ArcL1 As Double
        Dim Light As Single
        ' Initialised to 0, so Format has a number even when DataOneNewMoonData never sets them.
        Dim EclipHorizon As Object = 0
        Dim MoonKerenA1 As Object = 0
        IndTest = ""

        DataOneNewMoonData(IMonth, Hyear, UTvision, L1, KR, RealMolad1, EclipHorizon, MoonKerenA1, Light, SunAzimuth, MoonAzimuth, SunAltitude, MoonAltitude, Lsun1, Lmoon1, MoonLatitude1, ArcV1, Daz1, ArcL1, IndTest, TP)

        Dim i1 As Short

        With DT.Rows(IMonth - 1)
            ' All 22 cells are blanked first, so any cell not overwritten below stays empty.
            For i1 = 0 To 21 : .Item(i1) = "" : Next
            ' Same summer-offset choice as DataBetterView; it affects the civil date, time, Hebrew
            ' date and weekday cells.
            If SelDllClock = 2 Then
                TP.nSummer = AutoSummerTime(UTvision, TP)
            Else
                TP.nSummer = SelDllClock
            End If

            .Item(0) = " " & HebMonthName(Hyear, IMonth)
            .Item(1) = Ldate(UTvision, TP.nTimeZone, TP.nSummer, "xxx")
            .Item(2) = JdToLongTime(UTvision, TP.nTimeZone + TP.nSummer)

            .Item(3) = JdToZman(UTvision, TP, "Hebrew/Day && Month", 0, "אשכנז", "", False)

            .Item(4) = WeekDayNameLang(JdToDay(UTvision, TP.nTimeZone + TP.nSummer), 1)
            .Item(5) = Format(L1, "###0.00")
            .Item(6) = Format(KR, "###0.00")
            .Item(7) = Format(KR + L1, "###0.00")
            ' Moon age in hours; 0.5 day shows as 12.00.
            .Item(8) = Format((UTvision - RealMolad1) * 24, "##0.00") '   Moon Age
            .Item(9) = Format(EclipHorizon, "##0.00")
            .Item(10) = Format(MoonKerenA1, "##0.00")
            .Item(11) = Format(Light, "##0.00")
            .Item(12) = Format(SunAzimuth, "##0.00")
            .Item(13) = Format(MoonAzimuth, "##0.00")
            .Item(14) = Format(SunAltitude, "##0.00")
            .Item(15) = Format(MoonAltitude, "##0.00")
            .Item(16) = Format(Lsun1, "##0.00")
            .Item(17) = Format(Lmoon1, "##0.00")
            .Item(18) = Format(ArcV1, "##0.00")
            .Item(19) = Format(Daz1, "##0.00")
            .Item(20) = Format(ArcL1, "##0.00")

            .Item(21) = IndTest

        End With
    End Sub
    '============================================================================================
    Public Sub SSS(ByRef Index As Short, ByRef col1 As String, ByRef col2 As String, ByRef col3 As String, ByRef col4 As String, ByRef DT As DataTable, ByVal CheckedList() As Boolean, ByRef ListStr() As String)
        ' KJJ1 counts rows actually added and persists between calls. It resets only when Index is
        ' 0, so every table must start its sequence at Index 0.
        Static KJJ1 As Integer
        Select Case Index
            Case 0
                KJJ1 = 0
        End Select
        '=====================================================
        ListStr(Index) = col4
        ' ListStr receives the English label for every index, shown or not. A row is added only
        ' when CheckedList(Index) is True, and column N records its displayed position rather than
        ' Index; if only indexes 0 and 5 are checked, they become rows 0 and 1.
        If CheckedList(Index) = True Then

            DT.Rows.Add()
            DT.Rows(KJJ1)(0) = KJJ1
            DT.Rows(KJJ1)(1) = col4
            DT.Rows(KJJ1)(2) = col2
            DT.Rows(KJJ1)(3) = col3
            DT.Rows(KJJ1)(4) = col1
            KJJ1 = KJJ1 + 1
        End If
        '-----------------------------------------------------------------------
        Index += 1
        ' Index moves to the next item and the four ByRef strings are cleared, so callers must set
        ' every field an item needs before each call.
        col1 = "" : col2 = "" : col3 = "" : col4 = ""

    End Sub
    ' --------------------------------------------
    Public Function DecimalToMinSec(ByVal d As Object) As String

        ' Formats a decimal angle as sign, degrees, minutes and seconds, with seconds rounded to
        ' whole numbers by CInt, which rounds halves to even.
        Dim D1 As String, DG As Short, SEC As Short, Sca, MD, SN As String, MS As Short, RS As Single
        Sca = " "
        ' The sign goes to Sca (a space when non-negative) and the magnitude is used below;
        ' -12.5125 gives 12 degrees and 30.75 minutes, that is 30 minutes and 45 seconds.
        If d < 0 Then d = -d : Sca = "-"
        DG = Int(d)
        RS = (d - Int(d)) * 60.0#
        MS = Int(RS)
        SEC = CInt((RS - MS) * 60.0#)

        ' Rounding can reach 60: 59.6 seconds becomes 0 with a minute added, and that minute can
        ' in turn reach 60 and carry into the degrees.
        If SEC = 60 Then SEC = 0 : MS = MS + 1

        If MS = 60 Then DG = DG + 1 : MS = 0

        ' Two-digit degrees get a leading space so they line up with three-digit ones; single
        ' digits are not padded. The -12.5125 example comes out as "-  12° 30'45"".
        D1 = Trim(Str(DG)) : If Len(D1) = 2 Then D1 = " " & D1
        If Len(D1) = 3 Then D1 = "" & D1

        MD = (Trim(Str(MS)))
        ' Minutes, and the seconds below, are padded to two digits.
        If Len(MD) = 1 Then MD = "0" & MD

        SN = "" : If SN = " 00'" Then SN = "    "
        SN = (Trim(Str(SEC)))
        If Len(SN) = 1 Then SN = "0" & SN
        If Sca = "-" Then d = -d
        ' DMS
        DecimalToMinSec = Sca & " " & D1 & Chr(176) & " " & MD & "'" & SN & """"
    End Function
End Module
