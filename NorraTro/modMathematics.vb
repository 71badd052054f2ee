Module modMathematics

    Const YDAYS As Double = 365.2468222059779
    Const PI As Double = 3.14159265358979
    Const PI2 As Double = 6.28318530717958

    Const rad = 180 / PI

    Private ArabicIndicDigits As String = "٠١٢٣٤٥٦٧٨٩"

    ' /** Calculate radians from degrees
    ' * radians(double x) 
    ' * x : Degree value
    ' * @return : Radians value
    ' */
    Public Function FnRad(ByVal W As Double) As Double
        Dim RAD_z As Double
        RAD_z = PI / 180.0#
        Return (RAD_z * W)

    End Function


    ' # Normalise hour 
    ' /** 
    '  * inRange(double x)
    '  * @param  x
    '  * @return x
    '  *         0.0 <= x < 24.0
    '  *             
    '  */

    Public Function FNW24(ByVal W As Double) As Double
        Return W - Int(W / 24) * 24

    End Function


    ' # Normalise value to one
    ' /**
    '  * inRange1(double x)
    '  * @param   x
    '  * @return  x  
    '  *          0.0 <= x < 1.0
    '  */

    Public Function Fnw1(ByVal W As Double) As Double
        Return W - Int(W)
    End Function


    Public Function Sine(ByVal W As Double) As Double
        Return Math.Sin(DegToRad(Fnw360(W)))
    End Function


    Public Function Cosine(ByVal W As Double) As Double
        Return Math.Cos(DegToRad(Fnw360(W)))
    End Function

    ' /**
    '  * tan(double x) Calculate new tangent value
    '  * @param x tangent of x
    '  * @return tangent value 
    '  */
    Public Function Tangent(ByVal W As Double) As Double
        Return Math.Tan(DegToRad(Fnw360(W)))
    End Function

    ' /**
    '  * aTan(double x) return arctangent angle in degrees
    '  * @param x 
    '  * @return degree angle value 
    '  */
    Public Function ArcTangent(ByVal W As Double) As Double
        Return RadToDeg(Math.Atan(W))
    End Function

    ' /**
    '  * aSin(double x) return arcsine angle in degrees
    '  * @param x arcsine of x
    '  * @return arcsine angle value 
    '  */
    Public Function ArcSine(ByVal W As Double) As Double
        Return (2 * ArcTangent(W / (Math.Sqrt(1 - W * W) + 1 - 1E-22)))
    End Function

    ' /**
    '  * aCos(double x) return arccosine angle in degrees
    '  * @param x arccosine of x
    '  * @return arccosine angle value 
    '  */
    Public Function ArcCosine(ByVal W As Double) As Double
        Return (90 - ArcSine(W))
    End Function

    ' /**
    '  * inRange360(double x)
    '  *
    '  * @param x
    '  * @return x  
    '  *         0.0 <= X < 360.0
    '  *  
    '  */
    Public Function Fnw360(ByVal W As Double) As Double
        Return (W - Int(W / 360) * 360)
    End Function

    ' /**
    '  * degreeToRadian(double x) Convert degree to radian
    '  * @param x degree value
    '  * @return radian value 
    '  */
    Public Function DegToRad(ByVal W As Double) As Double
        Return ((PI / 180) * W)
    End Function

    Public Function RadToDeg(ByVal W As Double) As Double
        'radianToDegree(double x) Convert radian to degree
        ' * @param x radian value
        ' * @return degree value 
        ' */
        Return (180 / PI * W)
    End Function

    Sub Swap(ByRef a, ByRef b)
        Dim c
        c = a : a = b : b = c
    End Sub


    Function X0to1(ByVal X As Double) As Double
        Return X
    End Function


    Function Yinterpolation(ByVal N As Double, ByVal y1 As Double, _
                            ByVal y2 As Double, ByVal y3 As Double) As Double

        ' Interpolation of three values.
        ' Differences beyond 300 degrees are wrapped by 360 degrees.

        Dim a As Double
        Dim b As Double
        Dim c As Double

        a = y2 - y1
        If (a < -300) Then a = a + 360
        If (a > 300) Then a = a - 360
        b = y3 - y2
        If (b < -300.0) Then b = b + 360
        If (b > 300.0) Then b = b - 360
        c = b - a
        Return (y2 + N * (a + b + N * c) / 2)


    End Function


End Module
