' Computes astronomical times and positions for places held in CSS.PlaceProperties records, which
' come from a built-in numbered table or a tab-separated string. These times are solar and lunar
' meridian transits, rising and setting, and the moments of the sun's 0/90/180/270° longitudes.
' Position work follows one chain: DeltaT turns a UT Julian Date into dynamical time, sun
' longitude and obliquity give right ascension and declination, Sidereal minus longitude (west
' positive) gives the hour angle, and Altitude/Azimuth finish it. Transit_JD iterates the hour
' angle to zero from local noon, and Set_Rise_JD starts from that transit, offsets by the
' HoursAngle half-arc and refines on geometric altitude. DeltaT_by_Year, Sidereal and SunLong keep
' module-level single-entry caches that every caller shares.
Option Explicit On

Public Module ModAstroFunction
    Dim P As String = "٠١٢٣٤٥٦٧٨٩"
    Const PI As Double = 3.14159265358979
    Const PI2 As Double = 2 * PI
    Const rad As Double = 180 / PI
    Const MonthdaysNum = 29.53059413580247
    ''' <summary>
    ''' Scratch table for OldTransit_JD's addRow branches, which address columns by name ("HD",
    ''' "AZ1", "Az Df1", "V1", "DF1", "Tests"), so those columns must already exist on it.
    ''' </summary>
    Public dtTemp As New DataTable
    ''' <summary>
    ''' Holds a mode string of the kind MoladotTimeHef takes; with the Hef_Fixed default that
    ''' function returns its constant 21-minute offset.
    ''' </summary>
    Public SelMoladotTimeMode As String = Hef_Fixed
    ''' <summary>
    ''' Read by Set_Rise_JD when the body never reaches the requested altitude: True makes it return
    ''' transit plus or minus half a day, False makes it return the NoSetting sentinel.
    ''' </summary>
    Public Return_Midnight_If_No_Setting As Boolean

    ''' <summary>
    ''' Returns an offset in days between 12:00 local standard time and the sun's meridian passage,
    ''' positive when the sun transits first.
    ''' </summary>
    Public Function MoladotTimeHef(Jd As Double, MoladotTimeMode As String) As Double
        Dim Nh As Double, nMinuteDif As Single
        Dim nDayHeight As Single, nDeltaT As Single
        Dim Y As Short, M As Short, D As Short
        Dim A As Double, B As Double
        ' Always works from place 0, whatever place the caller uses; its nSummer is 0, so summer
        ' time never enters.
        With PlaceDataByNumber(0)
            Select Case MoladotTimeMode
                Case Hef_Tokachinsky
                    ' Only the date parts are kept; they rebuild B as 12:00 local standard time
                    ' (summer offset 0) on that same day.
                    NJDTLD(Jd, .nTimeZone, 0, Y, M, D, A)
                    LDTNJD(B, .nTimeZone, 0, Y, M, D, 12)
                    Nh = Transit_JD(B, PlaceDataByNumber(0), Star_Sun)
                    nMinuteDif = ((B - Nh) * 24 * 60)
                    ' Place 0 lies 35.225° east and its zone meridian 30° east, so the mean lead
                    ' is 5.225 × 4 ≈ 20.9 minutes, moved day to day by the sun's uneven apparent
                    ' motion.
                    MoladotTimeHef = B - Nh
                Case Else
                    ' A constant 21/1440 day, that is 21 minutes, close to the 20.9-minute mean
                    ' lead above.
                    MoladotTimeHef = 21 / 1440
            End Select
        End With
    End Function
    Public Function Str_To_PlaceData(ByVal str As String) As CSS.PlaceProperties
        If str = "" Then
            Str_To_PlaceData = PlaceDataByNumber(0)
        Else
            ' Fields are tab-separated in fixed order; fewer than ten fields throws
            ' IndexOutOfRangeException, and numeric fields take implicit, culture-dependent string
            ' conversion, so non-numeric text raises InvalidCastException.
            Dim Place_Item() As String = Split(str, vbTab)
            ' Members absent from the string, such as nSummer and ConsiderHeightOnSunset, are not
            ' assigned here, unlike the empty-string path, which takes all of them from place 0.
            With Str_To_PlaceData
                .EngName = Place_Item(0)
                .HebName = Place_Item(1)
                .Candle_Light_Time = Place_Item(2)
                .iHeight = Place_Item(3)
                .nLatitude = Place_Item(4)
                .nLongitude = Place_Item(5)
                .nTimeZone = Place_Item(6)
                ' Indexes 7 and 8 go into locals only and never reach the result.
                Dim iCountryID As String = Place_Item(7)
                Dim iRegion As String = Place_Item(8)
                .sRegion = Place_Item(9)
            End With
        End If
    End Function
    ''' <summary>
    ''' Builds a fresh record on each call. Longitudes are positive west and negative east
    ''' (Jerusalem -35.225, New York 73.949), and nTimeZone is hours east of UTC. Any number without
    ''' a case, including 26, negatives and values above 30, yields the zeroed "New Place" record.
    ''' </summary>
    Public Function PlaceDataByNumber(ByVal N As Short) As CSS.PlaceProperties
        With PlaceDataByNumber
            ' Defaults are set before the Select, so each case overrides only what differs;
            ' nSummer stays 0 for every place.
            .ConsiderHeightOnSunset = False
            .Candle_Light_Time = 20
            .nSummer = 0
            Select Case N
                Case 0
                    .HebName = "ירושלים"
                    .EngName = "Jerusalem"
                    .Candle_Light_Time = 40
                    .nLongitude = -35.225
                    .nLatitude = 31.785
                    .nTimeZone = 2
                    .iHeight = 800
                    .sRegion = "Israel"
                    ' Only places 0, 4 and 9 turn this on.
                    .ConsiderHeightOnSunset = True
                Case 1
                    .HebName = "פתח תקוה"
                    .EngName = "Petah Tiqwa"
                    .Candle_Light_Time = 40
                    .nLongitude = -34.888
                    .nLatitude = 32.09
                    .nTimeZone = 2
                    .sRegion = "Israel"
                    .iHeight = 0
                Case 2
                    .HebName = "אופקים"
                    .EngName = "Ofakim"
                    .Candle_Light_Time = 30
                    .nLongitude = -34.617
                    .nLatitude = 31.318
                    .nTimeZone = 2
                    .iHeight = 0
                    .sRegion = "Israel"
                Case 3
                    .HebName = "אשדוד"
                    .EngName = "Ashdod"
                    .Candle_Light_Time = 22
                    .nLongitude = -34.646
                    .nLatitude = 31.799
                    .nTimeZone = 2
                    .iHeight = 0
                    .sRegion = "Israel"
                Case 4
                    .HebName = "ביתר עילית"
                    .EngName = "Beytar"
                    .Candle_Light_Time = 40
                    .nLongitude = -35.33
                    .nLatitude = 31.64
                    .nTimeZone = 2
                    .iHeight = 800
                    .sRegion = "Israel"
                    .ConsiderHeightOnSunset = True
                Case 5
                    .HebName = "בני ברק"
                    .EngName = "Bne Brak"
                    .Candle_Light_Time = 22
                    .nLongitude = -34.827
                    .nLatitude = 32.086
                    .nTimeZone = 2
                    .iHeight = 0
                    .sRegion = "Israel"
                Case 6
                    .HebName = "חיפה"
                    .EngName = "Haifa"
                    .Candle_Light_Time = 30
                    .nLongitude = -34.999
                    .nLatitude = 32.813
                    .nTimeZone = 2
                    .iHeight = 0
                    .sRegion = "Israel"
                Case 7
                    .HebName = "טבריה"
                    .EngName = "Tiberias"
                    .Candle_Light_Time = 20
                    .nLongitude = -35.533
                    .nLatitude = 32.792
                    .nTimeZone = 2
                    .iHeight = 0
                    .sRegion = "Israel"
                Case 8
                    .HebName = "צפת"
                    .EngName = "Safed"
                    .Candle_Light_Time = 30
                    .nLongitude = -35.492
                    .nLatitude = 32.963
                    .nTimeZone = 2
                    .iHeight = 0
                    .sRegion = "Israel"
                Case 9
                    .HebName = "מודיעין עילית"
                    .EngName = "Modi'in"
                    .Candle_Light_Time = 30
                    .nLongitude = -35.047
                    .nLatitude = 31.93
                    .nTimeZone = 2
                    .iHeight = 0
                    .sRegion = "Israel"
                    .ConsiderHeightOnSunset = True
                Case 10
                    .HebName = "אומן"
                    .EngName = "Uman'"
                    .Candle_Light_Time = 20
                    .nLongitude = -30.234
                    .nLatitude = 48.747
                    .nTimeZone = 2
                    .iHeight = 0
                    .sRegion = "Europe"
                Case 11
                    .HebName = "אמסטרדם"
                    .EngName = "Amsterdam"
                    .Candle_Light_Time = 20
                    .nLongitude = -4.893
                    .nLatitude = 52.472
                    .nTimeZone = 1
                    .iHeight = 0
                    .sRegion = "Europe"
                Case 12
                    .HebName = "אנטוורפן"
                    .EngName = "Antwerp"
                    .Candle_Light_Time = 20
                    .nLongitude = -4.417
                    .nLatitude = 51.2
                    .nTimeZone = 1
                    .iHeight = 0
                    .sRegion = "Europe"
                Case 13
                    .HebName = "בואנוס איירס"
                    .EngName = "Buenos Aires"
                    .Candle_Light_Time = 20
                    .nLongitude = 58.433
                    .nLatitude = -34.583
                    .nTimeZone = -3
                    .sRegion = ""
                    .iHeight = 0
                Case 14
                    .HebName = "הונג קונג"
                    .EngName = "Hong Kong"
                    .Candle_Light_Time = 20
                    .nLongitude = -114.249
                    .nLatitude = 22.25
                    .nTimeZone = 8
                    .iHeight = 0
                    .sRegion = ""
                Case 15
                    .HebName = "טורונטו"
                    .EngName = "Toronto"
                    .Candle_Light_Time = 20
                    .nLongitude = 79.438
                    .nLatitude = 43.683
                    .nTimeZone = -5
                    .iHeight = 0
                    .sRegion = "Canada"
                Case 16
                    .HebName = "יוהנסבורג"
                    .EngName = "Johannesburg"
                    .Candle_Light_Time = 20
                    .nLongitude = -28.188
                    .nLatitude = -26.3
                    .nTimeZone = 2
                    .iHeight = 1655
                    .sRegion = ""
                Case 17
                    .HebName = "לונדון"
                    .EngName = "London"
                    .Candle_Light_Time = 20
                    .nLongitude = 0.1
                    .nLatitude = 51.52
                    .nTimeZone = 0
                    .iHeight = 0
                    .sRegion = "Europe"
                Case 18
                    .HebName = "מונטריאול"
                    .EngName = "Montreal"
                    .Candle_Light_Time = 20
                    .nLongitude = 73.623
                    .nLatitude = 45.467
                    .nTimeZone = -5
                    .iHeight = 0
                    .sRegion = "US"
                Case 19
                    .HebName = "מקסיקו סיטי"
                    .EngName = "Mexico City"
                    .Candle_Light_Time = 20
                    .nLongitude = 98.95
                    .nLatitude = 19.45
                    .nTimeZone = -6
                    .iHeight = 0
                    .sRegion = ""
                Case 20
                    .HebName = "ניו יורק"
                    .EngName = "New York"
                    .Candle_Light_Time = 20
                    .nLongitude = 73.949
                    .nLatitude = 40.833
                    .nTimeZone = -5
                    .iHeight = 0
                    .sRegion = "US"
                Case 21
                    .HebName = "סאן פאולו"
                    .EngName = "San Paulo"
                    .Candle_Light_Time = 20
                    .nLongitude = 46.667
                    .nLatitude = -23.6
                    .nTimeZone = -3
                    .iHeight = 790
                    .sRegion = ""
                Case 22
                    .HebName = "פריס"
                    .EngName = "Paris"
                    .Candle_Light_Time = 20
                    .nLongitude = -2.333
                    .nLatitude = 48.833
                    .nTimeZone = 1
                    .iHeight = 0
                    .sRegion = "Europe"
                Case 23
                    .HebName = "ציריך"
                    .EngName = "Zurich"
                    .Candle_Light_Time = 20
                    .nLongitude = -8.563
                    .nLatitude = 47.367
                    .nTimeZone = 1
                    .iHeight = 0
                    .sRegion = "Europe"
                Case 24
                    .HebName = "שיקאגו"
                    .EngName = "Chicago"
                    .Candle_Light_Time = 20
                    .nLongitude = 87.634
                    .nLatitude = 41.899
                    .nTimeZone = -6
                    .iHeight = 0
                    .sRegion = "US"
                Case 25
                    .HebName = "באר שבע"
                    .EngName = "Beer Sheva"
                    .Candle_Light_Time = 20
                    .nLongitude = -34.794
                    .nLatitude = 31.249
                    .nTimeZone = 2
                    .iHeight = 0
                    .sRegion = "Israel"
                Case 27
                    .HebName = "תל אביב"
                    .EngName = "Tel Aviv"
                    .Candle_Light_Time = 22
                    .nLongitude = -34.775
                    .nLatitude = 32.063
                    .nTimeZone = 2
                    .iHeight = 0
                    .sRegion = "Israel"
                Case 28
                    .HebName = "אילת"
                    .EngName = "Eilat"
                    .Candle_Light_Time = 20
                    .nLongitude = -34.96
                    .nLatitude = 29.55
                    .nTimeZone = 2
                    .iHeight = 0
                    .sRegion = "Israel"
                Case 29
                    .HebName = "מירון"
                    .EngName = "Miron"
                    .Candle_Light_Time = 20
                    .nLongitude = -35.44
                    .nLatitude = 32.98
                    .nTimeZone = 2
                    .iHeight = 0
                    .sRegion = "Israel"
                Case 30
                    .HebName = "פנמה"
                    .EngName = "Panama"
                    .Candle_Light_Time = 20
                    .nLongitude = 79.93
                    .nLatitude = 9.91
                    .nTimeZone = -5
                    .iHeight = 0
                    .sRegion = "Else"
                Case Else
                    .HebName = "מקום חדש"
                    .EngName = "New Place"
                    .Candle_Light_Time = 20
                    .nLongitude = 0
                    .nLatitude = 0
                    .nTimeZone = 0
                    .iHeight = 0
                    .sRegion = "Israel"
            End Select
        End With
    End Function

    ''' <summary>
    ''' Lowers the target altitude by the horizon dip for the place's height, 0.0353·√|iHeight|
    ''' degrees. Example: iHeight 800 gives √800 ≈ 28.28 and a dip of ≈ 0.998°, so a BaseAngle of
    ''' -0.833 becomes about -1.831. A negative height is taken by magnitude.
    ''' </summary>
    Function SunAngleOnSettingOrRising(ByVal TP As CSS.PlaceProperties, ByVal ConsiderHeight As Boolean, ByVal BaseAngle As Single) As Single
        If ConsiderHeight Then
            Dim Dip As Single = 0.0353 * Math.Sqrt(Math.Abs(TP.iHeight))
            SunAngleOnSettingOrRising = BaseAngle - Dip
        Else
            SunAngleOnSettingOrRising = BaseAngle
        End If
    End Function

    ''' <summary>
    ''' Sentinel returned by HoursAngle and Set_Rise_JD when the body never reaches the altitude;
    ''' callers test it by equality, and SunData skips any time above 1e20 in magnitude.
    ''' </summary>
    Public Const NoSetting As Double = 1.0E+89
    Public Const Star_Sun = "Sun"
    Public Const Star_Moon = "Moon"
    ''' <summary>
    ''' Set_Rise_JD compares these rounding modes as exact strings, so callers must pass the
    ''' constants, including the spelling "Previos".
    ''' </summary>
    Public Const Rounding_Next As String = "Next"
    Public Const Rounding_Previos As String = "Previos"
    Public Const Rounding_Nearest As String = "Nearest"
    Public Const Hef_Tokachinsky As String = "Tokachinsky"
    Public Const Hef_Fixed = "Fixed"

    ''' <summary>
    ''' Single-entry cache for DeltaT_by_Year, shared by every caller in the module.
    ''' </summary>
    Dim LastYear As Short
    Dim LastDeltaT As Single
    ''' <summary>
    ''' Returns ΔT in seconds (callers divide by 86400 before adding it to a Julian Date), from
    ''' piecewise polynomials in the year. Select Case takes the first matching branch, so 1986 and
    ''' 1987 use the 1975-centred branch. Example: 2010 gives t = 10 and 62.92 + 3.2217 + 0.5589 ≈
    ''' 66.70 s.
    ''' </summary>
    Function DeltaT_by_Year(ByVal Y As Short) As Single
        If Y = LastYear Then
            DeltaT_by_Year = LastDeltaT
        Else
            LastYear = Y
            Dim U As Single, t As Single
            Select Case Y
                Case Is < -500
                    U = (Y - 1820) / 100
                    LastDeltaT = -20 + 32 * U ^ 2
                Case -500 To 499
                    U = Y / 100
                    LastDeltaT = 10583.6 - 1014.41 * U + 33.78311 * U ^ 2 - 5.952053 * U ^ 3 -
                                 0.1798452 * U ^ 4 + 0.022174192 * U ^ 5 + 0.0090316521 * U ^ 6
                Case 500 To 1599
                    U = (Y - 1000) / 100
                    LastDeltaT = 1574.2 - 556.01 * U + 71.23472 * U ^ 2 + 0.319781 * U ^ 3 -
                                 0.8503463 * U ^ 4 - 0.005050998 * U ^ 5 + 0.0083572073 * U ^ 6
                Case 1600 To 1699
                    t = Y - 1600
                    LastDeltaT = 120 - 0.9808 * t - 0.01532 * t ^ 2 + t ^ 3 / 7129
                Case 1700 To 1799
                    t = Y - 1700
                    LastDeltaT = 8.83 + 0.1603 * t - 0.0059285 * t ^ 2 + 0.00013336 * t ^ 3 - t ^ 4 / 1174000
                Case 1800 To 1859
                    t = Y - 1800
                    LastDeltaT = 13.72 - 0.332447 * t + 0.0068612 * t ^ 2 + 0.0041116 * t ^ 3 - 0.00037436 * t ^ 4 +
                                 0.0000121272 * t ^ 5 - 0.0000001699 * t ^ 6 + 0.000000000875 * t ^ 7
                Case 1860 To 1899
                    t = Y - 1860
                    LastDeltaT = 7.62 + 0.5737 * t - 0.251754 * t ^ 2 + 0.01680668 * t ^ 3 - 0.0004473624 * t ^ 4 +
                                 t ^ 5 / 233174
                Case 1900 To 1919
                    t = Y - 1900
                    LastDeltaT = -2.79 + 1.494119 * t - 0.0598939 * t ^ 2 + 0.0061966 * t ^ 3 - 0.000197 * t ^ 4
                Case 1920 To 1940
                    t = Y - 1920
                    LastDeltaT = 21.2 + 0.84493 * t - 0.0761 * t ^ 2 + 0.0020936 * t ^ 3
                Case 1941 To 1960
                    t = Y - 1950
                    LastDeltaT = 29.07 + 0.407 * t - t ^ 2 / 233 + t ^ 3 / 2547
                Case 1961 To 1987
                    t = Y - 1975
                    LastDeltaT = 45.45 + 1.067 * t - t ^ 2 / 260 - t ^ 3 / 718
                Case 1986 To 2004
                    t = Y - 2000
                    LastDeltaT = 63.86 + 0.3345 * t - 0.060374 * t ^ 2 + 0.0017275 * t ^ 3 + 0.000651814 * t ^ 4 +
                                 0.00002373599 * t ^ 5
                Case 2005 To 2020
                    t = Y - 2000
                    LastDeltaT = 62.92 + 0.32217 * t + 0.005589 * t ^ 2
                Case 2021 To 2049
                    LastDeltaT = 70
                ' From 2050 on, the parabola centred on 1820 carries a linear term, 0.5628·(2150 −
                ' Y), that drops to zero at 2150.
                Case 2050 To 3149
                    LastDeltaT = -20 + 32 * ((Y - 1820) / 100) ^ 2 - 0.5628 * (2150 - Y)
            End Select
            DeltaT_by_Year = LastDeltaT
        End If
    End Function
    ''' <summary>
    ''' Converts with zone and summer offsets of 0, so the year is the UT calendar year; resolution
    ''' is one year, and all dates in one year share a value and hit the cache.
    ''' </summary>
    Public Function DeltaT(ByVal JD As Double) As Single
        Dim Y As Short, M As Short, D As Short, Day As Single
        NJDTLD(JD, 0, 0, Y, M, D, Day)
        DeltaT = DeltaT_by_Year(Y)
    End Function

    ''' <summary>
    ''' Result is measured from north through east, so 180 means due south on the meridian, the
    ''' value the transit searches aim for. The arctangent gives a south-based angle in (-90, 90);
    ''' adding 180 makes it north-based. The folds then put an eastern (negative) hour angle in
    ''' 0–180 and a western (positive) one in 180–360.
    ''' </summary>
    Public Function Azimuth(ByVal HourAngle As Double, ByVal Declination As Double, ByVal PlaceLatitude As Single) As Double
        Dim A As Single
        HourAngle = Fnw360(HourAngle)
        ' Signed hour angle: negative before meridian passage, positive after.
        If HourAngle > 180 Then HourAngle = HourAngle - 360
        A = ArcTangent(Sine(HourAngle) /
                       (Cosine(HourAngle) * Sine(PlaceLatitude + 1.0E-50) - Tangent(Declination) *
                        Cosine(PlaceLatitude)))
        A = A + 180
        If HourAngle < 0 And A > 180 Then A = A - 180
        If HourAngle > 0 And A < 180 Then A = A + 180
        Azimuth = A
    End Function

    ''' <summary>
    ''' Geometric altitude from the spherical triangle, in degrees, with no refraction or parallax.
    ''' </summary>
    Public Function Altitude(ByVal HourAngle As Double, ByVal Declination As Double, ByVal PlaceLatitude As Single) As Double
        Dim dAltitude As Double
        dAltitude = ArcSine(Sine(PlaceLatitude) * Sine(Declination) +
                            Cosine(PlaceLatitude) * Cosine(Declination) * Cosine(HourAngle))
        Altitude = dAltitude
    End Function
    ''' <summary>
    ''' Finds meridian passage by steering the azimuth to 180, not the hour angle to zero. It
    ''' returns SelJD unchanged when Password_Is_True is False. Otherwise it starts at local noon,
    ''' steps ahead to near the meridian and then makes up to eight secant corrections measured over
    ''' one second.
    ''' </summary>
    Public Function OldTransit_JD(ByVal SelJD As Double, ByVal TP As CSS.PlaceProperties, ByVal StarName As String, Optional addRow As Boolean = False) As Double
        Dim Mytable As DataTable = dtTemp, SelHour As Single,
            nDiff As Single, SelMinute As Single, nDeltaT As Single
        addRow = False

        If addRow Then Mytable.Rows.Add()
        If addRow Then Mytable.Rows(Mytable.Rows.Count - 1)("HD") = JdToHebDate(SelJD, TP.nTimeZone + TP.nSummer).Day
        If Password_Is_True = False Then
            OldTransit_JD = SelJD
            Exit Function
        End If
        Dim Y As Short, M As Short, D As Short
        NJDTLD(SelJD, TP.nTimeZone, TP.nSummer, Y, M, D, SelHour)
        Dim Sha As Short = 1
        ' SelHour is the local clock hour including summer time, so adding (12 − SelHour)/24 day
        ' lands on 12:00 of SelJD's local date.
        Dim NextHour As Double = SelJD + (12 - SelHour) / 24

        'Corrections
        Select Case StarName
            Case Star_Sun
                NextHour = NextHour
            Case Star_Moon
                Dim BdStr As CSS.Hebrew_Date = JdToHebDate(SelJD, TP.nTimeZone + TP.nSummer)
                Dim LMD As Double = HebDateToJd(HebrewDate(BdStr.Year, BdStr.Month, 3, 12), TP.nTimeZone)
                Dim LMDM As Double = Molad(LMD, "Molad") - DeltaT(LMD) / (24 * 60 * 60)
                Dim nADiffDay As Single = HebDateToJd(BdStr, TP.nTimeZone) - LMDM
                ' nADiffDay is the number of days from the month's molad (ΔT removed) to the
                ' current Hebrew date. The guess moves 48 minutes per elapsed day, matching the
                ' moon's daily delay: 10 days shifts it 480 minutes, 8 hours later.
                NextHour = NextHour + nADiffDay * 48 / 60 / 24
        End Select
        'Diff Az
        Select Case StarName
            Case Star_Sun
                Sha = 8
            Case Star_Moon
                Sha = 8
        End Select
        Dim RiseAzimuth As Double
        RiseAzimuth = StarAzimuth(NextHour, TP, StarName)

        ' Walks forward in 1/48-day (30-minute) steps until the azimuth exceeds 170, so the secant
        ' steps begin close to the meridian.
        Do Until 180 - RiseAzimuth < 10
            NextHour += 1 / 48
            RiseAzimuth = StarAzimuth(NextHour, TP, StarName)
        Loop
        Dim Csucha As Short = 0
        For Csucha = 1 To Sha
            RiseAzimuth = StarAzimuth(NextHour, TP, StarName)
            If addRow Then Mytable.Rows(Mytable.Rows.Count - 1)("AZ" & Csucha.ToString) = Format(RiseAzimuth, "####.###")
            Dim cAzDiff As Double = (RiseAzimuth - 180)
            If addRow Then Mytable.Rows(Mytable.Rows.Count - 1)("Az Df" & Csucha.ToString) = Format(cAzDiff, "####.###")
            ' Convergence is 0.001° of azimuth for the sun and a looser 0.01° for the moon.
            If (Math.Abs(cAzDiff) < 0.001 And StarName = Star_Sun) Or (Math.Abs(cAzDiff) < 0.01 And StarName = Star_Moon) Then
                Exit For
            ElseIf (Math.Abs(cAzDiff) > 30 And StarName = Star_Moon) Then
                ' A lunar error above 30° is first cut by ReduceDiff, which moves the time and
                ' returns the new error through cAzDiff.
                ReduceDiff(NextHour, cAzDiff, TP)
            End If
            ' Mul takes the one-second sample ahead in time when the azimuth is below 180 and
            ' behind when above, so cV is the azimuth change per second either way. Example:
            ' azimuth 179 with rate 0.004°/s gives cAzF = −1/0.004 = −250, moving the time 250 s
            ' later.
            Dim Mul As Short = -1
            If cAzDiff < 0 Then Mul = 1
            Dim nAzNextDiff As Double = StarAzimuth(NextHour + Mul * 1 / 3600 / 24, TP, StarName)

            Dim cV As Double = Mul * (nAzNextDiff - RiseAzimuth) / 1
            Select Case StarName
                Case Star_Moon
            End Select
            If addRow Then Mytable.Rows(Mytable.Rows.Count - 1)("V" & Csucha.ToString) = Format(cV * 1000, "####.#")
            Dim cAzF As Double = cAzDiff / cV
            If addRow Then Mytable.Rows(Mytable.Rows.Count - 1)("DF" & Csucha.ToString) = Format(cAzF, "####.#")
            If addRow Then Mytable.Rows(Mytable.Rows.Count - 1)("Tests") = Csucha
            ' cAzF is in seconds; dividing by 3600 and 24 turns it into days.
            NextHour = NextHour - cAzF / 3600 / 24
            If Math.Abs(cAzF) < 60 And StarName = Star_Moon Then Exit For
        Next
        OldTransit_JD = NextHour
    End Function
    ''' <summary>
    ''' Meridian passage as a UT Julian Date near local noon of SelJD's date. It drives the local
    ''' hour angle toward zero in at most eight steps and stops once a correction is under half a
    ''' second.
    ''' </summary>
    Public Function Transit_JD(SelJD As Double, TP As CSS.PlaceProperties, StarName As String, Optional addRow As Boolean = False) As Double
        Dim nHour As Single, nDeltaT As Single
        Dim Y As Short, M As Short, D As Short
        NJDTLD(SelJD, TP.nTimeZone, TP.nSummer, Y, M, D, nHour)
        Dim nStarAngleDiffOld As Single
        Dim IntNo As Short = 2

        Dim NextHour As Double = SelJD + (12 - nHour) / 24
        'Corrections
        Select Case StarName
            Case Star_Sun
                NextHour = NextHour
            Case Star_Moon
                Dim BdStr As CSS.Hebrew_Date = JdToHebDate(SelJD, TP.nTimeZone + TP.nSummer)
                Dim LMD As Double = HebDateToJd(HebrewDate(BdStr.Year, BdStr.Month, 3, 12), TP.nTimeZone)
                Dim LMDM As Double = Molad(LMD, "Molad") - DeltaT(LMD) / (24 * 60 * 60)
                Dim nADiffDay As Single = HebDateToJd(BdStr, TP.nTimeZone) - LMDM
                NextHour = NextHour + nADiffDay * 48 / 60 / 24
        End Select
        Select Case StarName
            Case Star_Sun
                IntNo = 8
            Case Star_Moon
                IntNo = 8
        End Select
        Dim RiseAzimuth As Double, nDeltaTNext As Single
        ' ΔT changes only by year, so one value taken at the starting guess serves every pass;
        ' positions use ET = UT + ΔT while sidereal time uses UT.
        nDeltaTNext = DeltaT(NextHour) / (24 * 60 * 60)
        For i As Short = 1 To IntNo
            Select Case StarName
                Case Star_Sun
                    ' Sidereal time minus right ascension minus a west-positive longitude is the
                    ' local hour angle.
                    nStarAngleDiffOld = Fnw360(Sidereal(NextHour) - SunRightAscension(NextHour + nDeltaTNext) - TP.nLongitude)
                Case Star_Moon
                    nStarAngleDiffOld = Fnw360(Sidereal(NextHour) - MoonRightAscension(NextHour + nDeltaTNext) - TP.nLongitude)
            End Select
            ' Folding to (-180, 180] makes the correction move the shortest way to the meridian.
            If nStarAngleDiffOld > 180 Then nStarAngleDiffOld -= 360

            If CSng(Math.Abs(nStarAngleDiffOld / 360.9856473)) < 0.5 / (24 * 60 * 60) Then Exit For
            ' Dividing by 360.9856473, Earth's rotation in degrees per solar day, turns the hour
            ' angle into days. Example: 3.6° moves the estimate 0.00997 day, about 14.4 minutes,
            ' earlier. The moon's right ascension drifts meanwhile, so it needs several passes.
            NextHour = NextHour - nStarAngleDiffOld / 360.9856473
        Next i

        Transit_JD = NextHour
    End Function

    ''' <summary>
    ''' Moves JD in place in 10-minute steps: backward when the moon's azimuth is past 180, forward
    ''' when short of it, until the azimuth crosses to the other side. Then it writes the new signed
    ''' difference back into Azimuth_Diff.
    ''' </summary>
    Private Sub ReduceDiff(ByRef JD As Double, ByRef Azimuth_Diff As Double, ByVal TP As CSS.PlaceProperties)
        Dim nAzSign As Short
        Dim AzMoon As Double
        Dim AzSign As Boolean = False
        If Azimuth_Diff > 0 Then
            nAzSign = -10
        Else
            nAzSign = 10
        End If
        Do
            JD += nAzSign / 60 / 24
            AzMoon = StarAzimuth(JD, TP, Star_Moon)
            If nAzSign < 0 Then
                AzSign = AzMoon < 180
            Else
                AzSign = AzMoon > 180
            End If
        Loop Until AzSign = True
        Azimuth_Diff = AzMoon - 180
    End Sub

    'Aviv
    Function TkufaRavAda(ByVal Hy As Integer, ByVal num As Integer) As Object
        ' Year length in days; each season index adds a quarter of it, about 91.31 days.
        Dim ChomYom As Double = 365.2468222059779
        Dim ChomYomAux As Double = ChomYom / 4
        ' Day count built as a base, minus two quarter-years, plus (Hy − 1) full years, plus num
        ' quarter-years; it is returned as Object.
        TkufaRavAda = (348174.166666667 - 2 * ChomYomAux + (Hy - 1) * ChomYom + num * ChomYomAux)
    End Function
    ''' <summary>
    ''' Same layout as TkufaRavAda with a 365.25-day year, so seasons fall exactly 91.3125 days
    ''' apart and four years span a whole 1461 days.
    ''' </summary>
    Function TkufatShemuel(ByVal Hy As Short, ByVal Num As Short) As Double
        Dim a(3) As Double
        Dim ChomYom As Double = 365.25
        Dim ChomYomAux As Double = ChomYom / 4
        TkufatShemuel = 348167.166666667 - 2 * ChomYomAux + (Hy - 1) * ChomYom + Num * ChomYomAux
    End Function
    ''' <summary>
    ''' Finds the moment the sun's longitude reaches num × 90° (0 in March, 90 June, 180 September,
    ''' 270 December) in Lyear and returns it as a UT Julian Date. The first guess is 12:00 local
    ''' time, with summer offset, on the 20th of that month.
    ''' </summary>
    Function TkufaReal(ByVal Lyear As Short, ByVal num As Integer, ByVal TP As CSS.PlaceProperties) As Double
        Dim d1 As Double
        Dim cdCil As CSS.Civil_Date
        Dim dAx As Double
        Dim dQst As Double
        Dim dDiff As Double
        Select Case num
            Case 0
                cdCil = CivilDate(Lyear, 3, 20, 12)
            Case 1
                cdCil = CivilDate(Lyear, 6, 20, 12)
            Case 2
                cdCil = CivilDate(Lyear, 9, 20, 12)
            Case 3
                cdCil = CivilDate(Lyear, 12, 20, 12)
        End Select
        d1 = CivilDateToJD(cdCil, TP.nSummer + TP.nTimeZone)
        ' Iterates in dynamical time, since SunLong is evaluated there.
        dQst = d1 + DeltaT(d1) / (24 * 60 * 60)
        Do
            dAx = SunLong(dQst)
            ' Moving longitudes above 300 below zero keeps the March target of 0° from wrapping:
            ' 359.5 becomes -0.5, a diff that moves the time 0.5/0.98564743 ≈ 0.507 day later.
            If dAx > 300 Then dAx -= 360
            dDiff = dAx - Fnw360(num * 90)
            ' 0.98564743 is the sun's mean motion in degrees per day and turns a longitude error
            ' into days; stopping under 1/86400° corresponds to about one second of solar motion.
            dQst = dQst - dDiff / 0.98564743
        Loop While Math.Abs(dDiff) > 1 / (24 * 60 * 60)
        ' Takes away the same ΔT that was added, giving UT.
        TkufaReal = dQst - DeltaT(d1) / (24 * 60 * 60)
    End Function
    'Sunrise and Sunset
    Public Function Set_Rise_JD(ByVal selJD As Double, ByVal TP As CSS.PlaceProperties, ByVal StarName As String, ByVal Set_Rise_Angle As Single, ByVal SettingOrRising As String, Optional ByVal selRounding As String = Rounding_Nearest) As Double
        ' Rising or setting time as a UT Julian Date for the body reaching Set_Rise_Angle. The
        ' refinement compares against geometric altitude (StarGeoAltitude), so refraction,
        ' semidiameter or dip must already be folded into the angle, as SunAngleOnSettingOrRising
        ' does for dip.
        Dim nStarAngle As Double, cSha As Short = 1
        ' The transit is computed before the Password_Is_True check; when that check fails, selJD
        ' comes back unchanged.
        Dim nTransitJD As Double = Transit_JD(selJD, TP, StarName)
        Dim nTransitJDS As Double = nTransitJD + DeltaT(nTransitJD) / (24 * 60 * 60)
        If Password_Is_True = False Then
            Set_Rise_JD = selJD
            Exit Function
        End If
        Select Case StarName
            ' Declination is taken at the transit moment in dynamical time and held fixed for the
            ' first estimate.
            Case Star_Sun : nStarAngle = SunDeclination(nTransitJDS)
            Case Star_Moon : nStarAngle = MoonDeclination(nTransitJDS)
        End Select
        ' Half-arc in degrees from transit to the target altitude, with height 0.
        Dim BaseHourAngle As Double = HoursAngle(nStarAngle, TP.nLatitude, Set_Rise_Angle, 0)
        If BaseHourAngle = NoSetting Then
            If Return_Midnight_If_No_Setting = True Then
                Select Case SettingOrRising
                    Case "Setting"
                        ' With no crossing, the result is half a day after the transit for setting
                        ' and half a day before it for rising.
                        Set_Rise_JD = nTransitJD + 0.5
                        Exit Function
                    Case "Rising"
                        Set_Rise_JD = nTransitJD - 0.5
                        Exit Function
                End Select
            Else
                Set_Rise_JD = NoSetting
                Exit Function
            End If
        End If
        Select Case SettingOrRising
            Case "Setting"
                ' Degrees become days at 360° per day: a 90.98° half-arc puts setting 0.2527 day,
                ' about 6 h 4 min, after transit.
                nTransitJD = nTransitJD + (BaseHourAngle / 360)
            Case "Rising"
                nTransitJD = nTransitJD - (BaseHourAngle / 360)
        End Select
        Select Case StarName
            Case Star_Sun
                cSha = 5
            Case Star_Moon
                cSha = 5
        End Select
        ' Up to five Newton steps on geometric altitude. The change over one second gives the
        ' rate, and (target − current)/rate is the correction in seconds. One formula serves
        ' rising and setting because the rate changes sign. The loop stops once the correction is
        ' under half a second.
        For i As Short = 1 To cSha
            Dim ChangeStar As Double = StarGeoAltitude(nTransitJD, TP, StarName)
            Dim ChangeStarSpeed As Double = StarGeoAltitude(nTransitJD + 1 / (24 * 60 * 60), TP, StarName) - ChangeStar
            Dim FromPrevious As Double = (Set_Rise_Angle - ChangeStar) / ChangeStarSpeed
            If Math.Abs(FromPrevious) < 0.5 Then Exit For
            Select Case SettingOrRising
                Case "Setting"
                    nTransitJD = nTransitJD + FromPrevious / 3600 / 24
                Case "Rising"
                    nTransitJD = nTransitJD + FromPrevious / 3600 / 24
            End Select
        Next

        If selRounding <> Rounding_Nearest Then
            ' Seconds past the whole minute: the day fraction times 86400, modulo 60. Example: 37
            ' s past the minute gives dG = 37, so Next adds 23 s and Previos subtracts 37 s. Since
            ' 86400 is a multiple of 60, minute boundaries agree whether the fraction counts from
            ' noon or midnight.
            Dim dG As Single = CSng(Fnw1(nTransitJD)) * 24 * 60 * 60
            dG = dG Mod 60
            Select Case selRounding
                Case Rounding_Next
                    nTransitJD = nTransitJD + (60 - dG) / 3600 / 24
                Case Rounding_Previos
                    nTransitJD = nTransitJD - (dG / 3600 / 24)
            End Select
        End If
        Set_Rise_JD = nTransitJD
    End Function
    ''' <summary>
    ''' Computes transit, rising and setting for UT's local date by three-day interpolation. It
    ''' takes right ascension and declination at 0h of the day before, the day and the day after,
    ''' makes first estimates from sidereal time and the half-arc, then runs two correction passes.
    ''' Results go to the ByRef arguments, and nothing is written when Password_Is_True is False.
    ''' </summary>
    Public Sub OLdRisingTransitSettingOLd(ByVal UT As Double, ByVal TP As CSS.PlaceProperties, ByRef UTsetting As Double,
                                          ByRef UTrising As Double, ByRef UTtransit As Double, ByVal Mode As String, ByVal RiseSetAltitude As Single)
        If Password_Is_True = False Then Exit Sub
        Dim RA0, RA1, RA2, Dec0, Dec1, Dec2, dtET, dt, A0, D0, A1, D1, A2, D2, Sid, Delta,
            Set_Rise_Azimuth, Set_Rise_HourAngle, Time_Difference, Set_Rise_Altitude,
            h0, DeltaET, UTse, UTte, UTre As Double
        Dim Y As Short, M As Short, D As Short
        Dim cNum As Short, Loops As Short, Kod As Short
        Dim H As Single

        DeltaET = UT + DeltaT(UT) / (24 * 60 * 60)

        'Calculations
        Select Case Mode
            Case Star_Sun
                h0 = RiseSetAltitude
            Case Star_Moon
                ' Moon target altitude is 0.7275 times its horizontal parallax less 0.5667° of
                ' refraction; "Stars" use the refraction term alone.
                h0 = MoonParallax(DeltaET, TP) * 0.7275 - 0.5667
            Case "Stars"
                h0 = -0.5667
        End Select
        ' dtET and dt are 0h local standard time on their dates; positions are tabulated at dtET −
        ' 1, dtET and dtET + 1 for the interpolation.
        NJDTLD(DeltaET, TP.nTimeZone, 0, Y, M, D, H)
        LDTNJD(dtET, TP.nTimeZone, 0, Y, M, D, 0)
        NJDTLD(UT, TP.nTimeZone, 0, Y, M, D, H)
        LDTNJD(dt, TP.nTimeZone, 0, Y, M, D, 0)
        Sid = Sidereal(dt)
        Select Case Mode
            Case Star_Sun
                RA0 = SunRightAscension(dtET - 1)
                RA1 = SunRightAscension(dtET)
                RA2 = SunRightAscension(dtET + 1)
                Dec0 = SunDeclination(dtET - 1)
                Dec1 = SunDeclination(dtET)
                Dec2 = SunDeclination(dtET + 1)
            Case Star_Moon
                RA0 = MoonRightAscension(dtET - 1)
                RA1 = MoonRightAscension(dtET)
                RA2 = MoonRightAscension(dtET + 1)
                Dec0 = MoonDeclination(dtET - 1)
                Dec1 = MoonDeclination(dtET)
                Dec2 = MoonDeclination(dtET + 1)
        End Select

        Delta = HoursAngle(Dec1, TP.nLatitude, h0, 0)
        Dim mT(2) As Double
        If Delta = NoSetting Then
            UTsetting = Delta
            UTrising = Delta
            ' Kod confines the inner loop to index 0 when there is no rising or setting, so only
            ' the transit is refined.
            Kod = 0
        Else
            Kod = 2
        End If
        ' Day fractions: transit m0 = (α + L − θ0)/360, rising m0 − H0/360 and setting m0 +
        ' H0/360, each wrapped by X0to1.
        mT(0) = Fnw360(RA1 + TP.nLongitude - Sid) / 360
        mT(1) = mT(0) - Delta / 360
        mT(2) = mT(0) + Delta / 360
        mT(0) = X0to1(mT(0))
        mT(1) = X0to1(mT(1))
        mT(2) = X0to1(mT(2))
        For Loops = 0 To 1
            For cNum = 0 To Kod
                A0 = Fnw360(Sid + 360.9856473 * mT(cNum))
                ' The day fraction plus ΔT in days serves as the interpolation factor across the
                ' three tabulated positions.
                UTre = mT(cNum) + DeltaT(UT) / (24 * 60 * 60)
                A1 = Yinterpolation(UTre, RA0, RA1, RA2)
                D1 = Yinterpolation(UTre, Dec0, Dec1, Dec2)
                Set_Rise_HourAngle = A0 - TP.nLongitude - A1
                Set_Rise_Altitude = Altitude(Set_Rise_HourAngle, D1, TP.nLatitude)
                If cNum = 0 Then
                    ' The transit correction is minus the hour angle in turns; the rise/set
                    ' correction is the altitude error over the altitude rate per turn of hour
                    ' angle.
                    Time_Difference = -Set_Rise_HourAngle / 360
                Else
                    Time_Difference = (Set_Rise_Altitude - h0) /
                                      (360 * Cosine(D1) * Cosine(TP.nLatitude) * Sine(Set_Rise_HourAngle))
                End If
                mT(cNum) = mT(cNum) + Time_Difference
                mT(cNum) = X0to1(mT(cNum))
            Next cNum
        Next Loops
        UTtransit = dt + mT(0)
        If Delta <> NoSetting Then
            UTrising = dt + mT(1)
            UTsetting = dt + mT(2)
        End If
    End Sub

    ''' <summary>
    ''' Half-arc in degrees from the spherical triangle: cos H = (sin(h + dip) − sin φ sin δ)/(cos δ
    ''' cos φ), with dip 0.0353·√|Height| carrying Height's sign; both callers here pass 0. Example:
    ''' φ = 31.785, δ = 0, h = −0.833 gives cos H ≈ −0.0171 and H ≈ 90.98°.
    ''' </summary>
    Public Function HoursAngle(ByVal Declination As Double, ByVal PlaceLatitude As Object, ByVal HorizonDistance As Double, ByVal Height As Short) As Double
        Dim DipAngle As Single, cosH As Single
        If Height >= 0 Then
            DipAngle = 0.0353 * Math.Sqrt(Height)
        Else
            DipAngle = -0.0353 * Math.Sqrt(-Height)
        End If
        cosH = (Sine(HorizonDistance + DipAngle) - Sine(PlaceLatitude) * Sine(Declination)) /
               (Cosine(Declination) * Cosine(PlaceLatitude))
        ' Outside [−1, 1] the body stays above or below that altitude all day, so the NoSetting
        ' sentinel is returned.
        If cosH <= 1 And cosH >= -1 Then
            HoursAngle = ArcCosine(cosH)
        Else
            HoursAngle = NoSetting
        End If
    End Function

    'מ"מ
    Public Function MinuteToDeg(ByVal Min As Single, ByVal D As Single, ByVal Latitude As Single) As Single
        ' Turns a time interval in minutes into an altitude at Latitude: C0 is the starting angle,
        ' and Min/4 adds one degree per four minutes. With Min = 0 the two arcsines cancel and the
        ' result equals the input D.
        Dim C0 As Single, W As Single
        C0 = ArcSine(Sine(-D) / Sine(90 - Latitude))
        W = Min / 4 + C0
        MinuteToDeg = -ArcSine(Sine(W) * Sine(90 - Latitude))
    End Function
    '==============================================
    'Astronomic Subfunctions
    '==============================================
    Dim SiderealLastUT As Double, SiderealLastValue As Double
    Dim SiderealT As Double
    ''' <summary>
    ''' Mean sidereal time at Greenwich in degrees for a UT Julian Date, from days and centuries
    ''' since JD 2451545.0; at exactly that date it is 280.46061837. The last input and result are
    ''' kept, so a repeated UT skips the polynomial.
    ''' </summary>
    Function Sidereal(ByVal UT As Double) As Double
        If SiderealLastUT = UT Then
            Sidereal = SiderealLastValue
        Else
            SiderealT = (UT - 2451545.0) / 36525
            Sidereal = 280.46061837 + 360.98564736629 * (UT - 2451545.0) + 0.000387933 * SiderealT ^ 2 - SiderealT ^ 3 / 38710000
            Sidereal = Fnw360(Sidereal)
            SiderealLastUT = UT
            SiderealLastValue = Sidereal
        End If
    End Function

    ''' <summary>
    ''' Mean obliquity in degrees from Julian centuries since JD 2451545.0: 23.4392911° at T = 0,
    ''' falling about 0.013° per century.
    ''' </summary>
    Public Function Obliquity(ByVal ET As Double) As Double
        Dim T As Double
        T = (ET - 2451545.0) / 36525
        Obliquity = 23.439291111111111 - 0.013004166666666666 * T - 1.638888888888889E-07 * T ^ 2 + 5.036111111111111E-07 * T ^ 3
    End Function
    Dim SunLongLastValue As Double, SunLongLastJD As Double
    ''' <summary>
    ''' Low-precision solar longitude. Mean longitude, mean anomaly and a node term are linear in
    ''' days since JD 2451545.0 and held in radians (0.017202791698 rad/day ≈ 0.98565°/day). The sum
    ''' is converted to degrees and normalised by Fnw360, and only the last input is cached.
    ''' </summary>
    Public Function SunLong(ByVal dJulianDate As Double) As Double
        If SunLongLastJD = dJulianDate Then
            SunLong = SunLongLastValue
        Else
            Dim T As Double
            T = dJulianDate - 2451545.0
            Dim dAnom As Double, dLong As Double, dOmega As Double
            dOmega = 2.1429 - 0.0010394594 * T
            dLong = 4.895063 + 0.017202791698 * T
            dAnom = 6.24006 + 0.0172019699 * T
            SunLongLastValue = Fnw360(RadToDeg(dLong + 0.03341607 * Math.Sin(dAnom) + 0.00034894 * Math.Sin(2 * dAnom) - 0.0001134 -
                         0.0000203 * Math.Sin(dOmega)))
            SunLongLastJD = dJulianDate
            SunLong = SunLongLastValue
        End If
    End Function

    ''' <summary>
    ''' Solar longitude in degrees from the mean longitude L0 plus the first two terms of the
    ''' equation of centre, with T in Julian centuries.
    ''' </summary>
    Public Function Kosover(ByVal ET As Double) As Double
        Dim T As Double
        T = (ET - 2451545.0) / 36525
        Dim L0 As Double, M As Double, C As Double, S As Double
        L0 = 280.46645 + 36000.76983 * T
        M = 357.5291 + 35999.0503 * T
        M = Fnw360(M)
        C = 1.915 * Sine(M) + 0.02 * Sine(2 * M)
        S = L0 + C
        Kosover = Fnw360(S)
    End Function
    ''' <summary>
    ''' Small-angle diameter in degrees: the 1,392,000 km solar diameter over the distance. Example:
    ''' at 149,597,871 km it is 0.009305 rad ≈ 0.5331°.
    ''' </summary>
    Public Function Sun_Angular_diameter(ByVal ET As Double) As Single
        ' Long storage rounds the distance to whole kilometres.
        Dim Radius As Long
        Radius = SunEarthDistance(ET)
        Dim R_Sun As Long = 1392000 '1,392,000 Km
        Sun_Angular_diameter = RadToDeg(CSng(R_Sun / Radius))
    End Function
    Public Function Sun_Angular_Radius_Diff(ByVal ET As Double) As Single
        ' Half the diameter minus 0.266°: at 1 AU, 0.2666 − 0.266 ≈ 0.0006°, and it is negative
        ' when the sun is farther away.
        Sun_Angular_Radius_Diff = (Sun_Angular_diameter(ET) / 2) - (0.266)
    End Function
    ''' <summary>
    ''' Sun distance in km from the mean anomaly, the equation of centre (giving the true anomaly)
    ''' and the orbit's eccentricity, with T in Julian centuries since JD 2451545.0.
    ''' </summary>
    Public Function SunEarthDistance(ByVal ET As Double) As Double
        Dim SunRadioUsingET As Double, v1000 As Double
        If v1000 = ET Then
            SunEarthDistance = SunRadioUsingET
        Else
            Dim T As Double, M As Double, LongitudeAnomaly As Double, TrueAnomaly As Double, EccentricityAnomaly As Double
            T = (ET - 2451545.0) / 36525
            M = 357.5291 + 35999.0503 * T - 0.0001559 * T ^ 2 - 0.00000048 * T ^ 3
            M = Fnw360(M)
            LongitudeAnomaly = (1.9146 - 0.004817 * T - 0.000014 * T ^ 2) * Sine(M) +
                               (0.019993 - 0.000101 * T) * Sine(2 * M) + 0.00029 * Sine(3 * M)
            TrueAnomaly = M + LongitudeAnomaly
            EccentricityAnomaly = 0.016708617 - 0.000042037 * T - 0.0000001236 * T ^ 2
            ' Ellipse radius a(1 − e²)/(1 + e cos ν) in AU with a = 1.000001018, times km per AU.
            ' Example: ν = 0 and e ≈ 0.0167 give ≈ 0.9833 AU, about 147.1 million km.
            SunEarthDistance = 1.000001018 * (1 - EccentricityAnomaly ^ 2) / (1 + EccentricityAnomaly * Cosine(TrueAnomaly)) * 149597870.66 '(1 AU = 149597870.66 Km)
            SunRadioUsingET = SunEarthDistance
            v1000 = ET
        End If
    End Function

    Public Function SunDeclination(ByVal ET As Double) As Double
        Dim O As Double, L As Double, B As Double
        O = Obliquity(ET)
        L = SunLong(ET)
        B = 0
        ' Ecliptic latitude is 0, so this reduces to asin(sin ε · sin λ).
        SunDeclination = Declination(L, B, O)
    End Function

    Public Function SunRightAscension(ByVal ET As Double) As Double
        Dim O As Double, L As Double, B As Double
        O = Obliquity(ET)
        L = SunLong(ET)
        B = 0
        SunRightAscension = RightAscension(L, B, O)
    End Function

    ''' <summary>
    ''' Ecliptic-to-equatorial right ascension in degrees; it expects Lm in [0, 360), as SunLong
    ''' supplies. The arctangent covers only (−90, 90), so 180 is added for λ in (90, 270] and 360
    ''' for (270, 360). Example: λ = 120, ε = 23.44 gives atan(−1.589) = −57.82, then 122.18.
    ''' </summary>
    Public Function RightAscension(ByVal Lm As Double, ByVal Bm As Double, ByVal Ob As Double) As Double
        Dim dRA As Double
        dRA = ArcTangent((Sine(Lm) * Cosine(Ob) - Tangent(Bm) * Sine(Ob)) / Cosine(Lm))
        If Lm > 90 And Lm <= 270 Then dRA = dRA + 180
        If Lm > 270 And Lm < 360 Then dRA = dRA + 360
        RightAscension = dRA
    End Function

    Public Function Declination(ByVal Lm As Double, ByVal Bm As Double, ByVal Ob As Double) As Double
        Dim dDec As Double
        dDec = ArcSine(Sine(Bm) * Cosine(Ob) + Cosine(Bm) * Sine(Ob) * Sine(Lm))
        Declination = dDec
    End Function
    ''' <summary>
    ''' Refraction in degrees: 1.02/tan(h + 10.3/(h + 5.11)) arcminutes, divided by 60. Example: h =
    ''' 0 gives 1.02/tan(2.0157°) ≈ 28.98′ ≈ 0.483°.
    ''' </summary>
    Public Function AtmosphericRefraction(ByVal StarAltitude As Double) As Single
        Dim AtmosphericDiff As Single
        AtmosphericDiff = 1.02 / Tangent(StarAltitude + 10.3 / (StarAltitude + 5.11)) / 60
        AtmosphericRefraction = AtmosphericDiff
    End Function

    ''' <summary>
    ''' Radius in km from the equatorial 6378.14 km with latitude terms; at latitude 0 the bracket
    ''' sums to 1, giving 6378.14.
    ''' </summary>
    Public Function EarthRadius(ByVal Latitude As Single) As Double
        Dim R As Double
        R = 6378.14 * (0.9983271 + 0.0016764 * Cosine(2 * Latitude) - 0.0000035 * Cosine(4 * Latitude))
        EarthRadius = R
    End Function

    ''' <summary>
    ''' Fills Star for the sun at dynamical time ET; times above 1e20 in magnitude, such as
    ''' NoSetting, leave Star unchanged. mET removes ΔT again so the sidereal time is taken at UT.
    ''' </summary>
    Public Sub SunData(ByVal ET As Double, ByVal TP As CSS.PlaceProperties, ByRef Star As CSS.StarData)
        Dim SelHour As Single
        Dim mET As Double, eRadID As Double
        Dim Y As Short, M As Short, D As Short
        If Math.Abs(ET) > 1.0E+20 Then Exit Sub
        NJDTLD(ET, TP.nTimeZone, TP.nSummer, Y, M, D, SelHour)
        mET = ET - DeltaT(ET) / (24 * 60 * 60)
        Star.RightAscension = SunRightAscension(ET)
        Star.Declination = SunDeclination(ET)
        Star.HourAngle = Fnw360(Sidereal(mET) - Star.RightAscension - TP.nLongitude)
        Star.GeoAltitude = Altitude(Star.HourAngle, Star.Declination, TP.nLatitude)
        ' Horizontal parallax, the angle Earth's 6378.14 km radius subtends at the sun, about
        ' 0.00244° at 1 AU.
        eRadID = ArcSine(6378.14 / SunEarthDistance(ET))
        Star.Parallax = -ArcSine(Sine(eRadID) * Cosine(Star.GeoAltitude))
        Star.Refraction = AtmosphericRefraction(Star.GeoAltitude)
        ' Below −0.85° geometric altitude, parallax and refraction are both dropped, so Altitude
        ' stays purely geometric there.
        If Star.GeoAltitude < -0.85 Then
            Star.Parallax = 0
            Star.Refraction = 0
        End If
        Star.Altitude = Star.GeoAltitude + Star.Parallax + Star.Refraction
        Star.Azimuth = Azimuth(Star.HourAngle, Star.Declination, TP.nLatitude)
    End Sub

    Public Function HourAngle(ByVal Sidereal As Double, ByVal RightAscension As Double, ByVal Longitude As Single) As Double
        Dim dHour As Double
    End Function

    ''' <summary>
    ''' JD is UT: positions use ET = JD + ΔT while sidereal time uses JD. The hour angle is signed
    ''' before Azimuth folds the result into its north-based range.
    ''' </summary>
    Public Function StarAzimuth(ByVal JD As Double, ByVal TP As CSS.PlaceProperties, ByVal StarName As String) As Double
        Dim Star As CSS.StarData
        Dim ET As Double
        ET = JD + DeltaT(JD) / (24 * 60 * 60)
        Select Case StarName
            Case Star_Moon
                Star.RightAscension = MoonRightAscension(ET)
                Star.Declination = MoonDeclination(ET)
            Case Star_Sun
                Star.RightAscension = SunRightAscension(ET)
                Star.Declination = SunDeclination(ET)
        End Select
        Star.HourAngle = Fnw360(Sidereal(JD) - Star.RightAscension - TP.nLongitude)
        If Star.HourAngle > 180 Then Star.HourAngle -= 360
        Star.Azimuth = Azimuth(Star.HourAngle, Star.Declination, TP.nLatitude)
        StarAzimuth = Star.Azimuth
    End Function

    ''' <summary>
    ''' Apparent altitude: geometric altitude plus parallax (negative, scaled by cos of altitude)
    ''' plus refraction. The moon's parallax angle comes from MoonParallax and the sun's from its
    ''' distance. Always_Consider_Parralax keeps both corrections below −0.85°.
    ''' </summary>
    Public Function StarAltitude(ByVal JD As Double, ByVal TP As CSS.PlaceProperties, ByVal StarName As String,
                                 Optional ByVal Always_Consider_Parralax As Boolean = False) As Double
        Dim Star As CSS.StarData
        Dim ET As Double, D As Double
        ET = JD + DeltaT(JD) / (24 * 60 * 60)
        Select Case StarName
            Case Star_Moon
                Star.RightAscension = MoonRightAscension(ET)
                Star.Declination = MoonDeclination(ET)
                Star.HourAngle = Fnw360(Sidereal(JD) - Star.RightAscension - TP.nLongitude)
                Star.GeoAltitude = Altitude(Star.HourAngle, Star.Declination, TP.nLatitude)
                D = MoonParallax(ET, TP)
            Case Star_Sun
                Star.RightAscension = SunRightAscension(ET)
                Star.Declination = SunDeclination(ET)
                Star.HourAngle = Fnw360(Sidereal(JD) - Star.RightAscension - TP.nLongitude)
                Star.GeoAltitude = Altitude(Star.HourAngle, Star.Declination, TP.nLatitude)
                D = ArcSine(6378.14 / SunEarthDistance(ET))
        End Select
        Star.Parallax = -ArcSine(Sine(D) * Cosine(Star.GeoAltitude))
        Star.Refraction = AtmosphericRefraction(Star.GeoAltitude)
        If Star.GeoAltitude < -0.85 And Always_Consider_Parralax = False Then
            Star.Parallax = 0
            Star.Refraction = 0
        End If
        StarAltitude = Star.GeoAltitude + Star.Parallax + Star.Refraction
    End Function

    ''' <summary>
    ''' Geometric altitude only; Set_Rise_JD calls it twice per step, at the estimate and one second
    ''' later, to get both value and rate.
    ''' </summary>
    Public Function StarGeoAltitude(ByVal JD As Double, ByVal TP As CSS.PlaceProperties, ByVal StarName As String) As Double
        Dim Star As CSS.StarData
        Dim ET As Double, D As Double
        ET = JD + DeltaT(JD) / (24 * 60 * 60)
        Select Case StarName
            Case Star_Moon
                Star.RightAscension = MoonRightAscension(ET)
                Star.Declination = MoonDeclination(ET)
                Star.HourAngle = Fnw360(Sidereal(JD) - Star.RightAscension - TP.nLongitude)
                Star.GeoAltitude = Altitude(Star.HourAngle, Star.Declination, TP.nLatitude)
            Case Star_Sun
                Star.RightAscension = SunRightAscension(ET)
                Star.Declination = SunDeclination(ET)
                Star.HourAngle = Fnw360(Sidereal(JD) - Star.RightAscension - TP.nLongitude)
                Star.GeoAltitude = Altitude(Star.HourAngle, Star.Declination, TP.nLatitude)
        End Select
        StarGeoAltitude = Star.GeoAltitude
    End Function

    ''' <summary>
    ''' Moon azimuth like StarAzimuth's moon case; the hour angle isn't signed here, but Azimuth
    ''' signs it on its own.
    ''' </summary>
    Public Function MoonAzimuth(ByVal JD As Double, ByVal TP As CSS.PlaceProperties) As Double
        Dim Star As CSS.StarData
        Dim ET As Double
        ET = JD + DeltaT(JD) / (24 * 60 * 60)
        Star.RightAscension = MoonRightAscension(ET)
        Star.Declination = MoonDeclination(ET)
        Star.HourAngle = Fnw360(Sidereal(JD) - Star.RightAscension - TP.nLongitude)
        Star.Azimuth = Azimuth(Star.HourAngle, Star.Declination, TP.nLatitude)
        MoonAzimuth = Star.Azimuth
    End Function
End Module
