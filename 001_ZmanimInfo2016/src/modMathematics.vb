''' <summary>
''' Angle and time helpers for the astronomical calculations. The trigonometric wrappers take and
''' return degrees: inputs are first folded with Fnw360 and then converted to radians, and the
''' inverse functions build on Math.Atan. Wrapping helpers fold values into a day or circle range,
''' and the tick helpers convert .NET ticks at ten million per second. Yinterpolation smooths three
''' equally spaced samples that may be angles.
''' </summary>
Public Module modMathematics
    Private Const YDAYS = 365.2468222059779
    Private Const PI = 3.14159265358979
    Private Const PI2 = 2 * PI
    ''' <summary>
    ''' Degrees per radian, used by RadToDeg.
    ''' </summary>
    Private Const rad As Double = 180 / PI
    Private P As String = "٠١٢٣٤٥٦٧٨٩"

    Public Function TicksToSeconds(ByVal Ticks As Long) As Long
        ' A tick is 100 ns, so 10,000,000 ticks make one second. CLng rounds to the nearest whole
        ' second, with halves going to the even value.
        TicksToSeconds = CLng(Ticks / 10000000)
    End Function

    Public Function SecondsToTicks(ByVal Seconds As Long) As Long
        SecondsToTicks = Seconds * 10000000
    End Function

    Public Function TicksToDays(ByVal Ticks As Long) As Double
        TicksToDays = Ticks / 10000000 / 24 / 3600
    End Function

    Public Function FnRad(ByVal W As Double) As Double
        FnRad = W * (PI / 180)
    End Function

    Public Function FNW24(ByVal W As Double) As Double
        ' Int floors toward negative infinity, so negative inputs also land in [0, 24). For
        ' example, -5 gives -5 - (-1)*24 = 19.
        FNW24 = W - Int(W / 24) * 24
    End Function

    Public Function Fnw1(ByVal W As Double) As Double
        Fnw1 = W - Int(W)
    End Function

    Public Function Sine(ByVal W As Double) As Double
        Sine = Math.Sin(DegToRad(Fnw360(W)))
    End Function

    Public Function Cosine(ByVal W As Double) As Double
        Cosine = Math.Cos(DegToRad(Fnw360(W)))
    End Function

    Public Function Tangent(ByVal W As Double) As Double
        Tangent = Math.Tan(DegToRad(Fnw360(W)))
    End Function

    Public Function ArcTangent(ByVal W As Double) As Double
        ArcTangent = RadToDeg(Math.Atan(W))
    End Function

    Public Function ArcSine(ByVal W As Double) As Double
        ' Uses the identity asin(x) = 2*atan(x/(1+sqrt(1-x²))) and returns degrees. Inputs outside
        ' -1..1 make the square root NaN.
        ArcSine = 2 * ArcTangent(W / (Math.Sqrt(1 - W * W) + 1 - 0.0000000000000000000001))
    End Function

    Public Function ArcCosine(ByVal W As Double) As Double
        ArcCosine = 90# - ArcSine(W)
    End Function

    Public Function Fnw360(ByVal W As Double) As Double
        ' Folds any angle into [0, 360): 370 gives 10 and -30 gives 330.
        Fnw360 = W - Int(W / 360) * 360
    End Function

    Public Function DegToRad(ByVal W As Double) As Double
        DegToRad = (PI / 180) * W
    End Function

    Public Function RadToDeg(ByVal W As Double) As Double
        RadToDeg = rad * W
    End Function

    Public Sub Swap(ByRef a As Object, ByRef b As Object)
        Dim x = a
        a = b
        b = x
    End Sub

    Public Function X0to1(ByVal X As Double) As Double
        X0to1 = X

    End Function

    ''' <summary>
    ''' Three-point interpolation around the middle sample y2, where N is the offset in sample
    ''' intervals. N = 0 returns y2, N = -1 returns y1 and N = 1 returns y3.
    ''' </summary>
    Public Function Yinterpolation(ByVal N As Double, ByVal y1 As Double, ByVal y2 As Double, ByVal y3 As Double) As Double
        Dim ba As Double
        Dim c As Double
        Dim d As Double
        ba = y2 - y1
        ' Differences beyond ±300 are taken as angles crossing 0/360 and shifted by a full turn.
        ' For example, y1 = 350, y2 = 355, y3 = 2 gives ba = 5 and c = -353 + 360 = 7.
        If ba < -300 Then ba = ba + 360
        If ba > 300 Then ba = ba - 360
        c = y3 - y2
        If c < -300 Then c = c + 360
        If c > 300 Then c = c - 360
        d = c - ba
        ' Continuing that example with N = 0.5: d = 2, so the result is 355 + 0.5*(5 + 7 + 1)/2 =
        ' 358.25. The result is not folded back into 0..360.
        Yinterpolation = y2 + N * (ba + c + N * d) / 2
    End Function
End Module
