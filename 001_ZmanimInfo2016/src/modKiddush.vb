''' <summary>
''' Computes the Moon's ecliptic longitude, latitude and distance from tables of periodic terms, and
''' derives its right ascension, declination, altitude, azimuth and parallax from them. It finds the
''' moment of conjunction (or opposition) by Newton iteration, and works out crescent-visibility
''' quantities for a place: lag between sunset and moonset, best viewing time, arc of vision,
''' azimuth difference, horn angle and illuminated fraction. Moon_Lp_M_Mp_D_f_E supplies the
''' fundamental arguments to the three series functions, which feed MoonData, Molad and the two
''' per-evening routines MoonAndSunData and DataOneNewMoonData. The Data* functions turn these
''' results into DataTables, either a row at a time through SSS or one row per month through
''' DataOneNewMoon. The series functions and Molad cache their last input and result in Static
''' variables, and SSS keeps a Static row counter that restarts only when it is called with Index 0.
''' </summary>
Module modKiddush
    ' وَ الْقَمَرَ قَدَّرْنَهُ مَنَازِلَ حَتَّى عَادَ كَالْعُرْجُونِ الْقَدِيمِ
    '  הירח קבענו מנזלות עד כמו ענף גרוז קשת 

    Dim P As String = "٠١٢٣٤٥٦٧٨٩"

    '************************************************************
    Public Sub Moon_Lp_M_Mp_D_f_E(ByVal ET As Double, _
 ByRef T As Double, ByRef Lp As Double, ByRef M As Double, _
 ByRef Mp As Double, ByRef d As Double, ByRef f As Double, ByRef E As Double)
        'Lp=Moon's mean longitude                     M =Sun's Mean Anomaly 
        'D =Moon's mean elongation                    Mp=Moon's mean Anomaly 
        'f =Moon's mean distance from ascending node  E=Eccentricity
        'T=Julian Ephemeris Day in Julian cent. sinc 2000 Jan 1.5 ET
        T = (ET - 2451545.0) / 36525
        ' T counts Julian centuries of 36525 days from JD 2451545.0, so ET = 2451545.0 + 36525
        ' gives T = 1. E is the eccentricity factor used to weight terms containing the Sun's
        ' anomaly: E = 1 at T = 0, and at T = 1 it is 1 - 0.002516 - 0.0000074 = 0.9974766.
        E = 1 - 2516 / 1000000 * T - 74 / 10000000 * T ^ 2
        ' Every argument is a polynomial in T in degrees. The linear rates are hundreds of
        ' thousands of degrees per century, so the raw values lie far outside one turn until they
        ' are passed through Fnw360 below.
        Lp = 218.3164591 + 481267.88134236 * T - 1.3268 / 1000 * T ^ 2 + T ^ 3 / 538841 - T ^ 4 / 65194000
        d = 297.8502042 + 445267.1115168 * T - 1.63 / 1000 * T ^ 2 + T ^ 3 / 545868 - T ^ 4 / 113065000
        M = 357.5291092 + 35999.05029 * T - 0.0001536 * T ^ 2 + T ^ 3 / 24490000
        Mp = 134.9634114 + 477198.8676313 * T + 8.997 / 1000 * T ^ 2 + T ^ 3 / 69699 - T ^ 4 / 14712000
        f = 93.2720993 + 483202.0175273 * T - 34029 / 10000000 * T ^ 2 - T ^ 3 / 3526000 + T ^ 4 / 863310000
        ' All five angles leave this routine in degrees. Callers convert them to radians
        ' themselves before using Math.Sin or Math.Cos.
        Lp = Fnw360(Lp)
        '  M =Sun's Mean Anomaly
        M = Fnw360(M)
        ' Mp=Moon's mean Anomaly 
        Mp = Fnw360(Mp)
        'D =Moon's mean elongation
        d = Fnw360(d)
        'f =Moon's mean distance from ascending node
        f = Fnw360(f)
        'E  all this from book: "Astronomical algorithms  P.151 Jea Meus"
    End Sub
    ''' <summary>
    ''' Builds the geocentric longitude in degrees as mean longitude Lp plus the sum of 60 sine
    ''' terms and three additive terms, all expressed in millionths of a degree. The result and its
    ''' ET are kept in Static variables, so MoonRightAscension, MoonDeclination and MoonData can ask
    ''' for the same instant repeatedly without recomputing.
    ''' </summary>
    Public Function MoonLongitude(ByVal ET As Double) As Double
        'Moon's longitude referred to the  mean equinox of the date 
        Static Cd(60) As String
        ' These parsed multipliers and the coefficient are Static only by declaration. Each is
        ' overwritten for every row before use.
        Static AP, BP, CP, DP As Integer, DL As Long
        Static Sum_L, Lp, d, M, Mp, f, E, T, A, TZ As Double
        Dim C0, C1, C2, C3 As Double, N As Short
        ' Returns the cached result when ET equals the instant of the previous call. The cache
        ' holds one instant only, so alternating between two ET values recomputes every time.
        If ET = TZ Then Return (A) ' A is the results
        ' The fundamental arguments arrive in degrees and are turned into radians here, because
        ' the series below calls Math.Sin directly rather than the degree-based Sine helper.
        Moon_Lp_M_Mp_D_f_E(ET, T, Lp, M, Mp, d, f, E)
        Lp = DegToRad(Lp)
        M = DegToRad(M)
        Mp = DegToRad(Mp)
        d = DegToRad(d)
        f = DegToRad(f)
        ' The term table is filled once, on the first call, and is detected by the leading
        ' character "1" of row 1. Later calls reuse the Static strings.
        If Left(Cd(1), 1) <> "1" Then
            '  N,MP,M,D,F,LR,LI
            Cd(1) = "1   0    0    1     0    6288774       -20905355"
            ' Rows are fixed-width text read by column position below. Characters 4-5, 9-10, 14-15
            ' and 20-21 hold the multipliers applied to d, M, Mp and f in that order. Characters
            ' 26-32 hold the longitude coefficient, and the last column holds the distance
            ' coefficient used only by MoonDistance.
            Cd(2) = "2   2    0   -1     0    1274027        -3699111"
            Cd(3) = "3   2    0    0     0     658314        -2955968"
            Cd(4) = "4   0    0    2     0     213618         -569925"
            Cd(5) = "5   0    1    0     0    -185116           48888"
            Cd(6) = "6   0    0    0     2    -114332           -3149"
            Cd(7) = "7   2    0   -2     0      58793          246158"
            Cd(8) = "8   2   -1   -1     0      57066         -152138"
            Cd(9) = "9   2    0    1     0      53322         -170733"
            Cd(10) = "10  2   -1    0     0      45758         -204586"
            Cd(11) = "11  0    1   -1     0     -40923         -129620"
            ' This row's longitude coefficient is zero, so it adds nothing here. It exists so that
            ' the 60-row layout matches the distance table.
            Cd(12) = "12  1    0    0     0     -34720          108743"
            Cd(13) = "13  0    1    1     0     -30383          104755"
            Cd(14) = "14  2    0    0    -2      15327           10321"
            Cd(15) = "15  0    0    1     2     -12528               0"
            Cd(16) = "16  0    0    1    -2      10980           79661"
            Cd(17) = "17  4    0   -1     0      10675          -34782"
            Cd(18) = "18  0    0    3     0      10034          -23210"
            Cd(19) = "19  4    0   -2     0       8548          -21636"
            Cd(20) = "20  2    1   -1     0      -7888           24208"
            Cd(21) = "21  2    1    0     0      -6766           30824"
            Cd(22) = "22  1    0   -1     0      -5163           -8379"
            Cd(23) = "23  1    1    0     0       4987          -16675"
            Cd(24) = "24  2   -1    1     0       4036          -12831"
            Cd(25) = "25  2    0    2     0       3994          -10445"
            Cd(26) = "26  4    0    0     0       3861          -11650"
            Cd(27) = "27  2    0   -3     0       3665           14403"
            Cd(28) = "28  0    1   -2     0      -2689           -7003"
            Cd(29) = "29  2    0   -1     2      -2602               0"
            Cd(30) = "30  2   -1   -2     0       2390           10056"
            Cd(31) = "31  1    0    1     0      -2348            6322"
            Cd(32) = "32  2   -2    0     0       2236           -9884"
            Cd(33) = "33  0    1    2     0      -2120            5751"
            Cd(34) = "34  0    2    0     0      -2069               0"
            Cd(35) = "35  2   -2   -1     0       2048           -4950"
            Cd(36) = "36  2    0    1    -2      -1773            4130"
            Cd(37) = "37  2    0    0     2      -1595               0"
            Cd(38) = "38  4   -1   -1     0       1215           -3958"
            Cd(39) = "39  0    0    2     2      -1110               0"
            Cd(40) = "40  3    0   -1     0       -892            3258"
            Cd(41) = "41  2    1    1     0       -810            2616"
            Cd(42) = "42  4   -1   -2     0        759           -1897"
            Cd(43) = "43  0    2   -1     0       -713           -2117"
            Cd(44) = "44  2    2   -1     0       -700            2354"
            Cd(45) = "45  2    1   -2     0        691               0"
            Cd(46) = "46  2   -1    0    -2        596               0"
            Cd(47) = "47  4    0    1     0        549           -1423"
            Cd(48) = "48  0    0    4     0        537           -1117"
            Cd(49) = "49  4   -1    0     0        520           -1571"
            Cd(50) = "50  1    0   -2     0       -487           -1739"
            Cd(51) = "51  2    1    0    -2       -399               0"
            Cd(52) = "52  0    0    2    -2       -381           -4421"
            Cd(53) = "53  1    1    1     0        351               0"
            Cd(54) = "54  3    0   -2     0       -340               0"
            Cd(55) = "55  4    0   -3     0        330               0"
            Cd(56) = "56  2   -1    2     0        327               0"
            Cd(57) = "57  0    2    1     0       -323            1165"
            Cd(58) = "58  1    1   -1     0        299               0"
            Cd(59) = "59  2    0    3     0        294               0"
            'page 153
            Cd(60) = "60  2    0   -1    -2          0            8752"
        End If
        'Planetary Arguments (page 315 Algorithms )
        'C0 aaa  C1 bbb   C2 ccc  C3 ddd
        C3 = DegToRad(Fnw360(119.75 + 131.849 * T))
        ' C3 and C2 are additive arguments in degrees, converted to radians. C1 is also computed,
        ' but only C3 and C2 enter the A1 term below.
        C2 = DegToRad(Fnw360(53.09 + 479264.29 * T))
        C1 = DegToRad(Fnw360(313.45 + 481266.484 * T))
        Sum_L = 0
        ' Worked row 2: AP = 2, BP = 0, CP = -1, DP = 0, DL = 1274027. It contributes 1274027 *
        ' sin(2d - Mp) millionths of a degree, which is up to 1.274027 degrees. Mid returns text
        ' padded with spaces (for example " 2" or "-1"), and CInt/CLng accept it.
        For N = 1 To 60
            AP = CInt(Mid(Cd(N), 4, 2)) : BP = CInt(Mid(Cd(N), 9, 2))
            CP = CInt(Mid(Cd(N), 14, 2)) : DP = CInt(Mid(Cd(N), 20, 2))
            DL = CLng(Mid(Cd(N), 26, 7))
            ' Terms whose Sun-anomaly multiplier is plus or minus 1 are weighted by E, and those
            ' with plus or minus 2 by E squared. The table only holds BP values from -2 to 2, so
            ' one of the three cases always sets C0.
            Select Case BP
                Case Is = 0
                    C0 = 1
                Case -1, 1
                    C0 = E
                Case -2, 2
                    C0 = E ^ 2
            End Select
            Dim Sum_ARG As Double = AP * d + BP * M + CP * Mp + DP * f
            ' Each term adds DL * sin(argument) * C0. Sum_L stays in millionths of a degree until
            ' the final scaling.
            Sum_L = Sum_L + DL * Math.Sin(Sum_ARG) * C0
        Next
        ' A actions
        Dim A1 As Double = 3958 * Math.Sin(C3) + 1962 * Math.Sin(Lp - f) + 318 * Math.Sin(C2)
        ' A1 adds 3958 sin C3 + 1962 sin(Lp - f) + 318 sin C2, in the same millionths-of-a-degree
        ' unit as the table terms.
        Sum_L = Sum_L + A1
        ' Lp goes back to degrees and the perturbation is scaled by 1/1000000. For example, Sum_L
        ' = 6288774 adds 6.288774 degrees before Fnw360 brings the total into one turn.
        A = Fnw360(RadToDeg(Lp) + Sum_L / 1000000)
        ' The ET is stored only after A is final, so the cache never hands back a partly computed
        ' value.
        TZ = ET
        Return (A)
        'this prog. is based on " astronomical algorithems " by Jean Meeus.
    End Function
    ''' <summary>
    ''' Builds the geocentric latitude in degrees as a sum of 60 sine terms plus six additive terms.
    ''' There is no mean term, so the result stays within a few degrees of zero. It uses the same
    ''' single-instant Static cache as MoonLongitude.
    ''' </summary>
    Public Function MoonLatitude(ByVal ET As Double) As Double
        'Moon's latitude referred to the mean
        Static Cb(60) As String
        ' These Static fields are rewritten for every row before use; keeping them Static carries
        ' no state between rows.
        Static AP, BP, CP, DP As Integer, DL As Long
        Static Sum_B, Lp, d, M, Mp, f, E, T, A, TZ As Double
        Dim C1, C2, C3 As Double, N As Short
        ' Returns the cached latitude when ET repeats the previous call's instant.
        If ET = TZ Then Return (A)
        Moon_Lp_M_Mp_D_f_E(ET, T, Lp, M, Mp, d, f, E)
        Lp = DegToRad(Lp)
        M = DegToRad(M)
        Mp = DegToRad(Mp)
        d = DegToRad(d)
        f = DegToRad(f)
        ' The latitude table is filled once and detected by the first coefficient, read from row 1
        ' after trimming.
        If Trim(Left(Cb(1), 10)) <> "5128122" Then
            'N,MP,M,D,F,BR
            Cb(1) = "  5128122   0   0   0   1"
            ' The latitude layout differs from the longitude table: characters 1-9 hold the
            ' coefficient in millionths of a degree, then characters 12-13, 16-17, 20-21 and 24-25
            ' hold the multipliers for d, M, Mp and f. Row 1 therefore contributes 5.128122 *
            ' sin(f) degrees.
            Cb(2) = "   280602   0   0   1   1"
            Cb(3) = "   277693   0   0   1  -1"
            Cb(4) = "   173237   2   0   0  -1"
            Cb(5) = "    55413   2   0  -1   1"
            Cb(6) = "    46271   2   0  -1  -1"
            Cb(7) = "    32573   2   0   0   1"
            Cb(8) = "    17198   0   0   2   1"
            Cb(9) = "     9266   2   0   1  -1"
            Cb(10) = "     8822   0   0   2  -1"
            Cb(11) = "     8216   2  -1   0  -1"
            Cb(12) = "     4324   2   0  -2  -1"
            Cb(13) = "     4200   2   0   1   1"
            Cb(14) = "    -3359   2   1   0  -1"
            Cb(15) = "     2463   2  -1  -1   1"
            Cb(16) = "     2211   2  -1   0   1"
            Cb(17) = "     2065   2  -1  -1  -1"
            Cb(18) = "    -1870   0   1  -1  -1"
            Cb(19) = "     1828   4   0  -1  -1"
            Cb(20) = "    -1794   0   1   0   1"
            Cb(21) = "    -1749   0   0   0   3"
            Cb(22) = "    -1565   0   1  -1   1"
            Cb(23) = "    -1491   1   0   0   1"
            Cb(24) = "    -1475   0   1   1   1"
            Cb(25) = "    -1410   0   1   1  -1"
            Cb(26) = "    -1344   0   1   0  -1"
            Cb(27) = "    -1335   1   0   0  -1"
            Cb(28) = "     1107   0   0   3   1"
            Cb(29) = "     1021   4   0   0  -1"
            Cb(30) = "      833   4   0  -1   1"
            Cb(31) = "      777   0   0   1  -3"
            Cb(32) = "      671   4   0  -2   1"
            Cb(33) = "      607   2   0   0  -3"
            Cb(34) = "      596   2   0   2  -1"
            Cb(35) = "      491   2  -1   1  -1"
            Cb(36) = "     -451   2   0  -2   1"
            Cb(37) = "      439   0   0   3  -1"
            Cb(38) = "      422   2   0   2   1"
            Cb(39) = "      421   2   0  -3  -1"
            Cb(40) = "     -366   2   1  -1   1"
            Cb(41) = "     -351   2   1   0   1"
            Cb(42) = "      331   4   0   0   1"
            Cb(43) = "      315   2  -1   1   1"
            Cb(44) = "      302   2  -2   0  -1"
            Cb(45) = "     -283   0   0   1   3"
            Cb(46) = "     -229   2   1   1  -1"
            Cb(47) = "      223   1   1   0  -1"
            Cb(48) = "      223   1   1   0   1"
            Cb(49) = "     -220   0   1  -2  -1"
            Cb(50) = "     -220   2   1  -1  -1"
            Cb(51) = "     -185   1   0   1   1"
            Cb(52) = "      181   2  -1  -2  -1"
            Cb(53) = "     -177   0   1   2   1"
            Cb(54) = "      176   4   0  -2  -1"
            Cb(55) = "      166   4  -1  -1  -1"
            Cb(56) = "     -164   1   0   1  -1"
            Cb(57) = "      132   4   0   1  -1"
            Cb(58) = "     -119   1   0  -1  -1"
            Cb(59) = "      115   4  -1   0  -1"
            Cb(60) = "      107   2  -2   0   1"
        End If
        ' The names differ from MoonLongitude. Here C1 uses 119.75 + 131.849T, which MoonLongitude
        ' calls C3, and C3 uses 313.45 + 481266.484T. Match additive terms by their formulas, not
        ' by these names.
        C1 = DegToRad(Fnw360((119.75 + 131.849 * T)))
        C2 = DegToRad(Fnw360((53.09 + 479264.29 * T)))
        C3 = DegToRad(Fnw360((313.45 + 481266.484 * T)))
        ' Sum_B restarts at zero for every computation, so no contribution from an earlier ET
        ' leaks into this result.
        Sum_B = 0
        For N = 1 To 60
            Dim L0 As Double
            ' The coefficient is read first because it sits at the start of each latitude row.
            DL = CLng(Mid(Cb(N), 1, 9))

            AP = CInt(Mid(Cb(N), 12, 2))
            BP = CInt(Mid(Cb(N), 16, 2))
            CP = CInt(Mid(Cb(N), 20, 2))
            DP = CInt(Mid(Cb(N), 24, 2))
            ' Same E weighting as the longitude series: E for a Sun-anomaly multiplier of plus or
            ' minus 1, E squared for plus or minus 2.
            Select Case BP
                Case Is = 0
                    L0 = 1
                Case -1, 1
                    L0 = E
                Case -2, 2
                    L0 = E ^ 2
            End Select
            Dim Sum_ARG As Double = AP * d + BP * M + CP * Mp + DP * f
            ' L0 is declared inside the loop, but the Select above assigns it on every row because
            ' BP is always between -2 and 2.
            Sum_B = Sum_B + DL * Math.Sin(Sum_ARG) * L0
        Next
        'geocentric latitude
        Dim B1 As Double = -2235.0 * Math.Sin(Lp) + 382 * Math.Sin(C3) + 175 * Math.Sin(C1 - f) + _
            175 * Math.Sin(C1 + f) + 127 * Math.Sin(Lp - Mp) - 115 * Math.Sin(Lp + Mp)
        ' B1 adds -2235 sin Lp + 382 sin C3 + 175 sin(C1 - f) + 175 sin(C1 + f) + 127 sin(Lp - Mp)
        ' - 115 sin(Lp + Mp), in millionths of a degree.
        Sum_B = Sum_B + B1
        ' Dividing by 1000000 gives degrees. No Fnw360 is applied because latitude is signed and
        ' small.
        A = Sum_B / 1000000
        TZ = ET
        Return (A)
        ' this prog. is based on "Astronomical algorithems" by Jean Meeus.
    End Function

    ''' <summary>
    ''' Converts the ecliptic position to right ascension using the obliquity at the same ET. The
    ''' units are those returned by RightAscension.
    ''' </summary>
    Public Function MoonRightAscension(ByVal ET As Double) As Double
        'Moon's right ascension
        Dim A, B, L, G As Double
        ' MoonLongitude and MoonLatitude cache their results, so calling this and MoonDeclination
        ' for the same ET evaluates each series only once.
        B = Obliquity(ET) : L = MoonLongitude(ET) : G = MoonLatitude(ET)
        A = RightAscension(L, G, B)
        Return (A)
    End Function
    ''' <summary>
    ''' Same conversion as MoonRightAscension, but returns the equatorial declination from
    ''' Declination.
    ''' </summary>
    Public Function MoonDeclination(ByVal ET As Double) As Double
        'Moon's Declination
        Dim A, B, L, G As Double
        B = Obliquity(ET) : L = MoonLongitude(ET) : G = MoonLatitude(ET)
        A = Declination(L, G, B)
        Return (A)
    End Function
    ''' <summary>
    ''' Earth-Moon distance in kilometres: 385000.56 plus a 60-term cosine series. It shares the
    ''' longitude table's layout and caches its last ET and result in Static variables.
    ''' </summary>
    Public Function MoonDistance(ByVal ET As Double) As Double
        'Moon's distance from earth
        Static Cr(60) As String
        Static AP, BP, CP, DP As Integer, DL As Long
        Static Sum_R, Lp, d, M, Mp, f, E, T, A, TZ As Double
        ' A repeated ET returns the cached distance without re-reading the table.
        If (ET = TZ) Then Return (A)
        Moon_Lp_M_Mp_D_f_E(ET, T, Lp, M, Mp, d, f, E)
        ' Converts the arguments to radians because Math.Cos is applied to the combined argument
        ' below.
        Lp = DegToRad(Lp) : M = DegToRad(M) : Mp = DegToRad(Mp)
        d = DegToRad(d) : f = DegToRad(f)
        ' Filled once on first use and detected by the "1" at the start of row 1. The rows
        ' duplicate the longitude table so that this function can read its own column.
        If (Left(Cr(1), 1) <> "1") Then
            Cr(1) = "1   0    0    1     0    6288774       -20905355"
            Cr(2) = "2   2    0   -1     0    1274027        -3699111"
            Cr(3) = "3   2    0    0     0     658314        -2955968"
            Cr(4) = "4   0    0    2     0     213618         -569925"
            Cr(5) = "5   0    1    0     0    -185116           48888"
            Cr(6) = "6   0    0    0     2    -114332           -3149"
            Cr(7) = "7   2    0   -2     0      58793          246158"
            Cr(8) = "8   2   -1   -1     0      57066         -152138"
            Cr(9) = "9   2    0    1     0      53322         -170733"
            Cr(10) = "10  2   -1    0     0      45758         -204586"
            Cr(11) = "11  0    1   -1     0     -40923         -129620"
            Cr(12) = "12  1    0    0     0     -34720          108743"
            Cr(13) = "13  0    1    1     0     -30383          104755"
            Cr(14) = "14  2    0    0    -2      15327           10321"
            Cr(15) = "15  0    0    1     2     -12528               0"
            Cr(16) = "16  0    0    1    -2      10980           79661"
            Cr(17) = "17  4    0   -1     0      10675          -34782"
            Cr(18) = "18  0    0    3     0      10034          -23210"
            Cr(19) = "19  4    0   -2     0       8548          -21636"
            Cr(20) = "20  2    1   -1     0      -7888           24208"
            Cr(21) = "21  2    1    0     0      -6766           30824"
            Cr(22) = "22  1    0   -1     0      -5163           -8379"
            Cr(23) = "23  1    1    0     0       4987          -16675"
            Cr(24) = "24  2   -1    1     0       4036          -12831"
            Cr(25) = "25  2    0    2     0       3994          -10445"
            Cr(26) = "26  4    0    0     0       3861          -11650"
            Cr(27) = "27  2    0   -3     0       3665           14403"
            Cr(28) = "28  0    1   -2     0      -2689           -7003"
            Cr(29) = "29  2    0   -1     2      -2602               0"
            Cr(30) = "30  2   -1   -2     0       2390           10056"
            Cr(31) = "31  1    0    1     0      -2348            6322"
            Cr(32) = "32  2   -2    0     0       2236           -9884"
            Cr(33) = "33  0    1    2     0      -2120            5751"
            Cr(34) = "34  0    2    0     0      -2069               0"
            Cr(35) = "35  2   -2   -1     0       2048           -4950"
            Cr(36) = "36  2    0    1    -2      -1773            4130"
            Cr(37) = "37  2    0    0     2      -1595               0"
            Cr(38) = "38  4   -1   -1     0       1215           -3958"
            Cr(39) = "39  0    0    2     2      -1110               0"
            Cr(40) = "40  3    0   -1     0       -892            3258"
            Cr(41) = "41  2    1    1     0       -810            2616"
            Cr(42) = "42  4   -1   -2     0        759           -1897"
            Cr(43) = "43  0    2   -1     0       -713           -2117"
            Cr(44) = "44  2    2   -1     0       -700            2354"
            Cr(45) = "45  2    1   -2     0        691               0"
            Cr(46) = "46  2   -1    0    -2        596               0"
            Cr(47) = "47  4    0    1     0        549           -1423"
            Cr(48) = "48  0    0    4     0        537           -1117"
            Cr(49) = "49  4   -1    0     0        520           -1571"
            Cr(50) = "50  1    0   -2     0       -487           -1739"
            Cr(51) = "51  2    1    0    -2       -399               0"
            Cr(52) = "52  0    0    2    -2       -381           -4421"
            Cr(53) = "53  1    1    1     0        351               0"
            Cr(54) = "54  3    0   -2     0       -340               0"
            Cr(55) = "55  4    0   -3     0        330               0"
            Cr(56) = "56  2   -1    2     0        327               0"
            Cr(57) = "57  0    2    1     0       -323            1165"
            Cr(58) = "58  1    1   -1     0        299               0"
            Cr(59) = "59  2    0    3     0        294               0"
            Cr(60) = "60  2    0   -1    -2          0            8752"
        End If
        Sum_R = 0
        Dim N As Short
        ' Only the last column is used here. Characters 40-48 hold the distance coefficient in
        ' thousandths of a kilometre, for example "-20905355" in row 1.
        For N = 1 To 60
            Dim L0 As Double
            AP = CInt(Mid(Cr(N), 4, 2)) : BP = CInt(Mid(Cr(N), 9, 2))
            CP = CInt(Mid(Cr(N), 14, 2)) : DP = CInt(Mid(Cr(N), 20, 2))
            DL = CLng(Mid(Cr(N), 40, 9))
            ' Distance terms get the same E or E-squared weighting for the Sun's anomaly as
            ' longitude and latitude.
            Select Case BP
                Case Is = 0
                    L0 = 1
                Case -1, 1
                    L0 = E
                Case -2, 2
                    L0 = E ^ 2
            End Select
            Dim Sum_ARG As Double = AP * d + BP * M + CP * Mp + DP * f
            ' Distance terms use cosine where the angular series use sine. Row 1 adds -20905355 *
            ' cos(Mp), which is -20905.355 km after the division below.
            Sum_R = Sum_R + DL * Math.Cos(Sum_ARG) * L0
        Next
        '  A actions
        A = 385000.56 + Sum_R / 1000.0#
        TZ = ET
        Return (A)
        'For this prog. Thanks and indebted to "Jean Meeus" book " Astronomical algorithms"
    End Function
    ''' <summary>
    ''' Horizontal parallax is the arcsine of Earth radius over Moon distance. For the ratio to be
    ''' dimensionless, EarthRadius must return kilometres like MoonDistance. For example, 6378 /
    ''' 385000 is about 0.01657, giving roughly 0.95 degree.
    ''' </summary>
    Public Function MoonParallax(ByVal ET As Double, ByVal TP As CSS.PlaceProperties) As Double
        'parallax 8.794/delta (in arcsec.)
        Dim r2 As Double = EarthRadius(TP.nLatitude) / MoonDistance(ET)
        ' ArcSine is the module's angle helper and is used here in the same way as Sine and
        ' Cosine, which elsewhere take degrees.
        Dim A As Double : A = ArcSine(r2)
        Return (A)
    End Function
    ''' <summary>
    ''' Returns the Moon's position in every stage: ecliptic, equatorial, geocentric horizontal and
    ''' finally topocentric apparent altitude. It applies parallax and refraction to the geocentric
    ''' altitude.
    ''' </summary>
    Public Sub MoonData(ByVal ET As Double, ByRef MoonLongitude0 As Double, _
                            ByRef MoonLatitude0 As Double, ByRef MoonRightAscension0 As Double, _
                            ByRef MoonDeclination0 As Double, ByRef GeoMoonAltitude As Double, _
                            ByRef MoonParallax1 As Double, ByRef MoonRefraction As Double, _
                            ByRef MoonAltitude As Double, ByRef MoonAzimuth As Double, _
                            ByVal TP As CSS.PlaceProperties)
        MoonLongitude0 = MoonLongitude(ET)
        MoonLatitude0 = MoonLatitude(ET)
        MoonRightAscension0 = MoonRightAscension(ET)
        MoonDeclination0 = MoonDeclination(ET)
        ' The hour angle comes from sidereal time at UT, so DeltaT (in seconds) is converted to
        ' days with 86400 and removed from ET. The right ascension and the site longitude are then
        ' subtracted.
        Dim H1 As Double = Sidereal(ET - DeltaT(ET) / (24 * 3600)) - MoonRightAscension0 - TP.nLongitude
        GeoMoonAltitude = Altitude(H1, MoonDeclination0, TP.nLatitude)
        MoonAzimuth = Azimuth(H1, MoonDeclination0, TP.nLatitude)
        'azimuth of true equinox. this prog.: "Astronomical Algorithms " by Jean Meeess.
        Dim B As Double = MoonParallax(ET, TP)
        ' The parallax in altitude is -asin(sin P * cos h). It lowers the Moon most at the horizon
        ' (cos h = 1) and not at all at the zenith.
        MoonParallax1 = -ArcSine(Sine(B) * Cosine(GeoMoonAltitude))
        ' moon horizontal parallax x equatorial horizontal parallax 8.794 m  = B
        'standard alt of star corrected for refraction and parallax in radians
        MoonRefraction = AtmosphericRefraction(GeoMoonAltitude)
        ' Below -0.85 degree geometric altitude both corrections are set to zero, so MoonAltitude
        ' equals the geometric altitude there.
        If GeoMoonAltitude < -0.85 Then
            MoonParallax1 = 0
            MoonRefraction = 0
        End If
        MoonAltitude = GeoMoonAltitude + MoonParallax1 + MoonRefraction
    End Sub
    ''' <summary>
    ''' Newton iteration on the elongation (Moon minus Sun longitude, minus K) until it falls below
    ''' 0.00007 degree, doing at most 20 passes. The result is in the same time scale as ET. Mode
    ''' "Nigud" sets K = 180, so the target becomes opposition instead of conjunction. Any other
    ''' Mode gives K = 0.
    ''' </summary>
    Public Function Molad(ByVal ET As Double, ByVal Mode As String) As Double
        ' this function finds the exact time of the new moon
        Static A, Tz As Double
        Static Tm As String
        ' The cache is keyed on both ET and Mode, so asking for "Molad" and then "Nigud" at one ET
        ' recomputes.
        If ET = Tz And Mode = Tm Then Return (A)
        Dim F As Double = ET, Lm As Double, L1 As Double, Q As Double, K As Short
        If Mode = "Nigud" Then K = 180 Else K = 0
        For m1 As Short = 1 To 20
            L1 = SunLong(F)
            Q = MoonLongitude(F)
            ' Fnw360 makes Lm the Moon's lead over the target angle within one turn. From the
            ' second pass on, values above 180 become negative, so Lm then lies in (-180, 180] and
            ' Newton can step both forward and backward.
            Lm = Fnw360(Q - K - L1)
            If m1 >= 2 And Lm > 180 Then Lm = Lm - 360
            ' This branch can only fire on the first pass, since later passes wrap Lm to at most
            ' 180. A lead above 300 degrees means the Moon is close behind the target, so the
            ' search steps back 28 days and continues toward the event that precedes ET rather
            ' than the one just ahead.
            If Lm > 300 Then
                F = F - 28
            Else
                ' Both differences are taken over 0.000001 day. Their quotient M2 is the rate of
                ' change of the elongation in degrees per day, which serves as the Newton
                ' derivative.
                Dim L2 As Double = Fnw360(SunLong(F + 0.000001) - L1)
                Dim M22 As Double = Fnw360(MoonLongitude(F + 0.000001) - Q)
                Dim M2 As Double = (M22 - L2) / 0.000001
                ' The Newton step moves F by Lm / M2 days. A positive lead moves F earlier, toward
                ' the moment the elongation was zero.
                F = F - Lm / M2
                ' Convergence is tested after the step is applied, so the returned F already
                ' includes the final correction.
                If Math.Abs(Lm) < 0.00007 Then Exit For
            End If
        Next m1
        ' If 20 passes end without convergence, the last estimate is still cached and returned.
        A = F : Tz = ET : Tm = Mode
        Return (A)
    End Function
    ''' <summary>
    ''' Computes everything needed to judge crescent visibility for one evening at place TP. It
    ''' covers the Moon's position, the nearest sun and moon rise and set times, the lag, the best
    ''' viewing time, the arc of vision and azimuth difference at geometric sunset, the
    ''' ecliptic-horizon angle, the horn angle, the visibility verdict and the illuminated
    ''' percentage. ET is in the ephemeris time scale. The rise, set and vision times come back in
    ''' UT.
    ''' </summary>
    Public Sub MoonAndSunData(ByVal ET As Double, ByRef MoonLongitude0 As Double, _
                            ByRef MoonLatitude0 As Double, ByRef MoonRightAscension0 As Double, _
                            ByRef MoonDeclination0 As Double, ByRef MoonAzimuth As Double, _
                            ByRef UTsunsetGeo As Double, ByRef UTsunriseGeo As Double, _
                            ByRef ArcV As Double, ByRef Daz As Double, ByRef ArcL As Double, _
                            ByRef LAGs As Double, ByRef MoonKerenA As Double, _
                            ByRef EclipHorizon As Double, ByRef RealMolad As Double, _
                            ByRef UTmoonset As Double, ByRef UTsunset As Double, _
                            ByRef UTsunrise As Double, ByRef UTmoonrise As Double, _
                            ByRef UTvision As Double, ByRef KR As Double, ByRef L1 As Double, _
                            ByRef Light As Single, ByRef IndianTest As String, ByRef sSight As String, ByRef GeoMoonAltitude As Double, _
                            ByRef MoonParallax1 As Double, ByRef MoonRefraction As Double, ByRef MoonAltitude As Double, ByRef SunProperties As CSS.StarData, _
                            ByVal TP As CSS.PlaceProperties)
        'from book: "Astronomical Algorithms " by Jean Meeess P. 347

        'Light	  = % of the moon lighted  .
        'UTvision=assuming KR, the (first visible time of the crescent in UT,days
        'KR	      = Height above horizon, in degrees,required for first crescent sighting
        'L1		  = First Longitude of the Moon in Degrees
        Dim NJD As Double = ET : Dim Tz As Double = TP.nTimeZone : Dim Summer As Double = TP.nSummer
        Dim ZJy As Short, ZJm As Short, ZJd As Short : Dim ZJ As Single = 0
        NJDtLD(NJD, Tz, Summer, ZJy, ZJm, ZJd, ZJ)
        ' ET0 is the UT counterpart of ET, which the rise and set search expects.
        Dim ET0 As Double = ET - DeltaT(ET) / (24 * 3600)
        MoonData(ET, MoonLongitude0, MoonLatitude0, MoonRightAscension0, MoonDeclination0, GeoMoonAltitude, MoonParallax1, MoonRefraction, MoonAltitude, MoonAzimuth, TP)
        SunData(ET, TP, SunProperties)
        Dim SunLongitude As Double = SunLong(ET)
        'Sun earth longitude
        L1 = Fnw360(MoonLongitude0 - SunLongitude)
        If L1 > 180 Then L1 = L1 - 360
        ' Molad returns the ephemeris-time instant, so DeltaT is subtracted to put RealMolad on
        ' the same UT scale as the set times.
        RealMolad = Molad(ET, "Molad") - DeltaT(ET0) / (24 * 3600)
        'Moon and sun setting data.................
        UTsunset = Set_Rise_JD(ET0, TP, "Sun", -0.833, "Setting", "Nearest")
        UTsunrise = Set_Rise_JD(ET0, TP, "Sun", -0.833, "Rising", "Nearest")
        ' The Moon's standard altitude depends on its parallax. For example, a parallax of 0.95
        ' gives 0.7275 * 0.95 - 0.5667, about 0.124 degree.
        Dim H0m As Double = 0.7275 * MoonParallax(ET, TP) - 0.5667
        UTmoonset = Set_Rise_JD(ET0, TP, "Moon", H0m, "Setting", "Nearest")
        UTmoonrise = Set_Rise_JD(ET0, TP, "Moon", H0m, "Rising", "Nearest")
        ' The lag in minutes between moonset and sunset decides whether an evening viewing time
        ' exists.
        Dim LAGtz2 As Single = CSng((UTmoonset - UTsunset) * 24 * 60)
        ' A lag between 0 and 120 minutes puts the best time 4/9 of the way from sunset to
        ' moonset. A 45-minute lag gives 20 minutes after sunset. Any other lag stores 1.0E+89 as
        ' a "no time" marker.
        If LAGtz2 < 120 And LAGtz2 > 0 Then UTvision = UTsunset + (UTmoonset - UTsunset) * 4 / 9 Else UTvision = 1.0E+89
        ' Geometric sunset uses altitude 0, with no refraction or semidiameter. ArcV, Daz and ArcL
        ' below are measured at this moment.
        UTsunsetGeo = Set_Rise_JD(ET0, TP, "Sun", 0.0#, "Setting", "Nearest")
        Dim Moonlong0 As Double, Moonlat0 As Double, RAmoon0 As Double, Demoon0 As Double, Altmoon0 As Double, Parallaxmoon0 As Double, Refrationmoon0 As Double, Altmoonapparent0 As Double, Azimuth0 As Double
        ' MoonData expects ephemeris time, so DeltaT is added back to the UT sunset.
        MoonData(UTsunsetGeo + DeltaT(ET) / (24 * 3600), Moonlong0, Moonlat0, RAmoon0, Demoon0, Altmoon0, Parallaxmoon0, Refrationmoon0, Altmoonapparent0, Azimuth0, TP)
        Dim Sundata0 As CSS.StarData
        SunData(UTsunsetGeo + DeltaT(ET) / (24 * 3600), TP, Sundata0)
        ' Daz is the Sun's azimuth minus the Moon's at geometric sunset, in degrees, and may be
        ' negative.
        Daz = Sundata0.Azimuth - Azimuth0
        'geocentric lunar arclength (above 10ْ / day)
        Dim LsunGeo As Double, Dazm As Double
        LsunGeo = Fnw360(Moonlong0 - SunLong(UTsunsetGeo + DeltaT(ET) / (24 * 3600)))
        If LsunGeo > 180 Then LsunGeo = LsunGeo - 360
        ' ArcL is the Sun-Moon separation in degrees: acos(cos(elongation) * cos(lunar latitude)).
        ArcL = ArcCosine(Cosine(LsunGeo) * Cosine(Moonlat0))
        'lunar arc of vision NOT INCLUDE THE RADIUS OF THE SUN
        ArcV = ArcCosine(Cosine((ArcL)) / Cosine(Daz))
        LAGs = (UTmoonset - UTsunset) * 24 * 60
        ' Lags derived from the 1.0E+89 "no event" marker are replaced by 999 so that they stay
        ' printable.
        If Math.Abs(LAGs) > 1000000 Then LAGs = 999
        ' Only positive Daz is capped at 20. Negative values pass through, but the test below uses
        ' both the square and the absolute value, so the sign does not change its threshold.
        If Daz < 20 Then Dazm = Daz Else Dazm = 20
        'that law accord to "MARCH 2000 BABYLONIAN LUNISOLAR CALANDR", IT BASE ON ISLAMIC PROFESSION CASE.
        If ArcV > -0.0097 * (Dazm ^ 2) - 0.0137 * Math.Abs(Dazm) + 10.3743 Or Math.Abs(LsunGeo) > 25 Then IndianTest = "YES" Else IndianTest = "NO "
        ' PhiPrime is the colatitude. Together with the fixed obliquity of 23.44 degrees it feeds
        ' the spherical triangle used for the ecliptic-horizon angle.
        Dim PhiPrime As Single = 90 - TP.nLatitude
        ' HW3 is taken from sidereal time at UT, less the site longitude and 90 degrees, then
        ' brought into one turn.
        Dim HW3 As Double = Fnw360(Sidereal(ET0) - TP.nLongitude - 90)
        ' azimuth of angle A due to Bruin.
        If L1 < 0 Then HW3 = Fnw360(-HW3)
        ' The spherical law of cosines gives AngleA from the obliquity, the colatitude and HW3.
        ' Sine and Cosine take degrees here.
        Dim AngleA As Double = ArcCosine(-Cosine(23.44) * Cosine(PhiPrime) + Sine(23.44) * Sine(PhiPrime) * Cosine(HW3))
        Dim B0 As Double = ArcSine(Sine(HW3) * Sine(23.44) / Sine(AngleA))
        Dim AngleAM As Double = ArcCosine(Cosine(B0) * Cosine(HW3) + Sine(B0) * Sine(HW3) * Cosine(PhiPrime))
        If HW3 > 180 Then AngleAM = 360 - AngleAM
        ' The reported angle between the ecliptic and the horizon is the supplement of AngleA.
        EclipHorizon = 180 - AngleA
        ' angle at the sun between the moon and the sun ,KERAN A
        Dim ArcLA As Double = ArcCosine(Sine(Sundata0.Altitude) * Sine(Altmoonapparent0) + Cosine(Sundata0.Altitude) * Cosine(Altmoonapparent0) * Cosine(Daz))
        ' The sine rule gives the sine of the horn angle at the Moon from the azimuth difference,
        ' the Sun's altitude and ArcLA.
        Dim CK As Double = Sine(-Daz) * Cosine(Sundata0.Altitude) / Sine(ArcLA)
        ' When CK falls outside (-1, 1), including the case where ArcLA is zero, 999 is stored
        ' instead of calling ArcSine.
        If CK > -1 And CK < 1 Then MoonKerenA = ArcSine(CK) Else MoonKerenA = 999
        ' The lag in days is scaled by 360 to give degrees. For a lag that Fnw1 leaves unchanged,
        ' 45 minutes (0.03125 day) gives 11.25 degrees.
        KR = Fnw1((UTmoonset - UTsunset)) * 360
        Dim DT0 As Double = DeltaT(ET0) / (24 * 3600)
        ' The verdict is based on the geocentric Moon longitude, the signed elongation and the lag
        ' in degrees, all taken at ET.
        sSight = Sight(MoonLongitude0, L1, KR)
        ' fraction of moon at vision
        Dim arcltv As Double = ArcCosine(Cosine(L1) * Cosine(MoonLatitude0))
        ' The illuminated fraction is (1 - cos psi) / 2, where psi is the Sun-Moon separation. psi
        ' = 90 gives 50 percent, and psi = 0 gives 0 percent.
        Light = CSng(((1 - Cosine(arcltv)) / 2) * 100) ' % 0f illuminated
    End Sub
    ''' <summary>
    ''' Returns a Hebrew verdict: "the Moon will be seen in the evening", "in the morning", or "will
    ''' not be seen". Lm is the Moon's longitude in degrees, L1 the signed elongation and KR the lag
    ''' in degrees.
    ''' </summary>
    Public Function Sight(ByVal Lm As Double, ByVal L1 As Double, _
                                      ByVal KR As Double) As String
        Sight = ""
        Dim G As Single = CSng(Math.Abs(L1))
        ' For a Moon longitude strictly between 90 and 270 the bounds are 10 and 24 degrees of
        ' elongation. Elsewhere only elongations below 9 are rejected outright, and all others go
        ' on to the lag test.
        If Lm < 270 And Lm > 90 Then
            If G <= 10 Then GoTo Sight_No_First
            If G > 24 Then GoTo Sight_First
        ElseIf G < 9 Then
            GoTo Sight_No_First
        End If
        ' The lag test needs KR above 9, and then either KR above 14 or the whole degrees of
        ' elongation plus KR above 22. For example, G = 12.4 and KR = 11 gives 12 + 11 = 23, so
        ' the Moon is seen. G = 12.4 with KR = 9 is rejected.
        If KR > 9 AndAlso (KR > 14 OrElse Int(G) + KR > 22) Then GoTo Sight_First
        GoTo Sight_No_First
Sight_First:
        ' The sign of L1 decides evening (positive) or morning (negative). A zero elongation never
        ' reaches this label, because G = 0 is rejected above.
        If L1 > 0 Then Sight = "הירח יראה בערב"
        If L1 < 0 Then Sight = "הירח יראה בבוקר"
        Return (Sight)
Sight_No_First:
        Sight = "הירח לא יראה"
        Return (Sight)
    End Function
    ''' <summary>
    ''' Returns the position angle, in degrees from 0 to 360, of the Sun as seen from the Moon,
    ''' using the atan2 of the two spherical components. The inputs are degrees, as used by Sine and
    ''' Cosine.
    ''' </summary>
    Public Function PostionAngle(ByVal RaMoon As Double, ByVal DeMoon As Double, ByVal RaSun As Double, ByVal DeSun As Double) As Double
        ' The components are narrowed to Single before Math.Atan2, which limits the result's
        ' precision to single precision.
        Dim a As Single = CSng(Cosine(DeSun) * Sine(RaSun - RaMoon))
        Dim b As Single = CSng(Cosine(DeMoon) * Sine(DeSun) - Sine(DeMoon) * Cosine(DeSun) * Cosine(RaSun - RaMoon))
        Dim D As Double
        D = Fnw360(RadToDeg(Math.Atan2(a, b)))
        Return D
    End Function

    ''' <summary>
    ''' Builds a five-column table of Sun and Moon data for a single UT instant NJD at place TP.
    ''' Every candidate row passes through SSS, which records its English label in ListStr and adds
    ''' the row only when CheckedList at that index is True. Because SSS assigns indexes in call
    ''' order, inserting or reordering a row shifts which CheckedList entry controls every row after
    ''' it.
    ''' </summary>
    Public Function DataCurrentMoonAndSunData(ByVal NJD As Double, ByVal TP As CSS.PlaceProperties, _
                                              ByRef ListStr() As String, ByVal CheckedList() As Boolean, _
                                              ByVal InterfaceLang As Byte) As DataTable
        'dt = data table to fill
        Dim DT As New DataTable : Dim Index As Integer = 0 : Dim NJDT As Double = NJD + DeltaT(NJD) / 86400
        ' These locals receive the fundamental arguments in degrees. Only Lp and T are used below.
        Dim Lp As Double, M As Double, Mp As Double, d As Double, f As Double, T As Double, E As Double
        Moon_Lp_M_Mp_D_f_E(NJDT, T, Lp, M, Mp, d, f, E)
        'Average Lunar Longitude
        Dim LZ0 As Double = Lp
        ' average Solar longitude
        Dim LZ As Double = Fnw360(280.46645 + 36000.76983 * T + 0.0003032 * T * T)
        Dim Hdate As CSS.Hebrew_Date = JdToHebDate(NJD, TP.nTimeZone + TP.nSummer)
        ' InterfaceLang 1 gives a Hebrew title and 0 gives an English one. Any other value leaves
        ' TableName empty.
        Select Case InterfaceLang
            Case 1
                DT.TableName = "נתוני השמש  והירח ל" & TP.HebName & " " & _
                Gim(Hdate.Day, True) & " " & HebMonthNameHeb(Hdate.Year, Hdate.Month, False) & " " & Gim(Hdate.Year, True)
            Case 0
                DT.TableName = "Sun & Moon Data for " & TP.EngName & " " & _
                Hdate.Day.ToString & "/" & HebMonthNameFrench(Hdate.Year, Hdate.Month) & "/" & Hdate.Year.ToString
        End Select
        '  Gettind DATA.....
        Dim Lmoon As Double, Lmoon_m As Double, RAmoon As Double, Demoon As Double, MoonAzimuth As Double, _
            UTsunsetGeo As Double, UTsunriseGeo As Double, ArcV As Double, Daz As Double, ArcL As Double, _
            LAG As Double, MoonKerenA As Double, EclipHorizon As Double, RealMolad As Double, UTmoonset As Double, _
            UTsunset As Double, UTsunrise As Double, UTmoonrise As Double, UTvision As Double, KR As Double, _
            L1 As Double, light As Single
        Dim Sight2, IndTest As String : IndTest = "" : Sight2 = ""
        Dim GeoMoonAltitude As Double, moonparallax1 As Double, Moonrefraction As Double, MoonAltitude As Double
        Dim Sundata As CSS.StarData
        ' MoonAndSunData receives NJDT, the ephemeris instant, and returns its rise, set and
        ' vision times in UT.
        MoonAndSunData(NJDT, Lmoon, Lmoon_m, RAmoon, Demoon, MoonAzimuth, UTsunsetGeo, UTsunriseGeo, ArcV, Daz, ArcL, LAG, _
            MoonKerenA, EclipHorizon, RealMolad, UTmoonset, UTsunset, UTsunrise, UTmoonrise, UTvision, KR, L1, light, _
            IndTest, Sight2, GeoMoonAltitude, moonparallax1, Moonrefraction, MoonAltitude, Sundata, TP)
        ' When the Moon and Sun are within 1.5 degrees of geocentric altitude, the Moon's apparent
        ' altitude is rebuilt with the Sun's refraction in place of its own.
        If Math.Abs(GeoMoonAltitude - Sundata.GeoAltitude) < 1.5 Then MoonAltitude = GeoMoonAltitude + moonparallax1 + Sundata.Refraction
        'daily motion of the moon
        Dim StepJD As Single = 0.000001
        ' Daily motion is taken as a forward difference over 0.000001 day. This call replaces
        ' MoonLongitude's one-instant cache with NJDT + StepJD.
        Dim minLS As Double = (MoonLongitude(NJDT + StepJD) - Lmoon) / StepJD
        'transit of the sun (java)
        Dim Tran As Double = Transit_JD(NJD, TP, "Sun", False)
        'praper the 5 column of Do-table
        DT.Columns.Add("N")  '0
        DT.Columns.Add("Content")  '1
        DT.Columns.Add("Num1")  '2
        DT.Columns.Add("Num2")  '3
        DT.Columns.Add("תוכן") '4
        Dim Col1 As String = ""
        Dim Col2 As String = ""
        Dim Col3 As String = "" : Dim Col4 As String = "" 'col meaning
        Col1 = "יום בשבוע"
        Col2 = WeekdayName(CInt(JdToDay(NJD, (TP.nTimeZone + TP.nSummer))))
        Col3 = WeekdayName(CInt(JdToDay(NJD, (TP.nTimeZone + TP.nSummer))), True)
        Col4 = "Week Day"
        ' SSS clears all four Col strings through ByRef. Each following block therefore sets only
        ' the columns it needs, and any column left unset arrives empty.
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "תאריך עברי"
        Dim HebYear As String = Gim(Hdate.Year, True)
        Col2 = Gim(Hdate.Day, True) & " " & _
        HebMonthNameHeb(Hdate.Year, Hdate.Month, False) & " " & HebYear.Substring(2, HebYear.Length - 2)
        Col4 = "Hebrew Date"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Col1 = "תאריך לועזי"
        ' The civil date is built from local time using the zone and summer offsets.
        Col2 = Ldate(NJD, TP.nTimeZone, TP.nSummer, "dd/mmm/yyyy")
        Col4 = "Civil Date"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Col1 = "זמן אזורי"
        ' Zone time is formatted from the UT instant through JdToZman. Col2 is empty here because
        ' SSS cleared it.
        Col3 = JdToZman(NJD, TP, "Time/24h with seconds", 0, "אשכנז", "", "Closest")
        Col4 = "Zone Time"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Dim SFormat As String = "#########0.00000"
        Col1 = "יום יוליאני"
        Col3 = Format(NJD, SFormat)
        Col4 = "JD = Julian Day"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Col1 = "דלתא T"
        ' DeltaT is shown in seconds and, in Col3, in days (seconds divided by 86400).
        Col2 = Format(DeltaT(NJD), "##0.0") & " Seconds"
        Col3 = Format(DeltaT(NJD) / 86400, SFormat)
        Col4 = "delta T"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        ' JDE is the UT Julian day plus DeltaT, the same NJDT passed to the astronomical routines.
        Col1 = "יום יוליאני אפימרי" : Col3 = Format(NJDT, SFormat)
        Col4 = "JDE = Julian Ephemeris Day"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "אורך השמש -גאוצנטרי" : Col2 = DecimalToMinSec(SunLong(NJDT))
        Col3 = Format(SunLong(NJDT), "##0.0000") : Col4 = "Sun - geocentric longitude "
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "אורך הירח -גאוצנטרי" : Col2 = DecimalToMinSec(Lmoon)
        Col3 = Format(Lmoon, "##0.0000") : Col4 = "Moon - geocentric longitude"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Col1 = "מהירות הירח ביממה"
        ' The Moon's speed is in degrees per day, taken from the finite difference above.
        Col2 = "" : Col3 = Format(minLS, "##0.00")
        Col4 = "Moon speed (Deg. - day"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        ' Geocentric latitude is always small, varing between + OR - 1 d 30'
        Col1 = "רוחב השמש -גאוצנטרי" : Col2 = DecimalToMinSec(0)
        Col3 = Format(0, "#0.0000") : Col4 = "Sun - geocentric latitude"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "רוחב הירח -גאוצנטרי" : Col2 = DecimalToMinSec(Lmoon_m)
        Col3 = Format(Lmoon_m, "#0.0000") : Col4 = "Moon - geocentric latitude"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Col1 = "עלייה ישרה-שמש" : Col2 = DecimalToMinSec(Sundata.RightAscension)
        Col3 = Format(Sundata.RightAscension, "##0.000") : Col4 = "Sun - right ascension - RA"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "עלייה ישרה-ירח" : Col2 = DecimalToMinSec(RAmoon)
        Col3 = Format(RAmoon, "##0.000") : Col4 = "Moon - right ascension - RA"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "נטייה-שמש" : Col2 = DecimalToMinSec(Sundata.Declination)
        Col3 = Format(Sundata.Declination, "##0.000") : Col4 = "Sun - declination"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "נטייה-ירח" : Col2 = DecimalToMinSec(Demoon)
        Col3 = Format(Demoon, "##0.000") : Col4 = "Moon - declination"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "רום גאוצנטרי-שמש" : Col2 = DecimalToMinSec(Sundata.GeoAltitude)
        Col3 = Format(Sundata.GeoAltitude, "00.000") : Col4 = "Geo. Sun altitude"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "פרלקס-שמש" : Col2 = DecimalToMinSec(Sundata.Parallax)
        Col3 = Format(Sundata.Parallax, "0.000") : Col4 = "Sun parallax"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "רפרקציה-שמש" : Col2 = DecimalToMinSec(Sundata.Refraction)
        Col3 = Format(Sundata.Refraction, "0.000") : Col4 = "Sun refraction"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "רום טופוצנטרי-שמש" : Col2 = DecimalToMinSec(Sundata.Altitude)
        Col3 = Format(Sundata.Altitude, "###.000") : Col4 = "Topocentric Sun altitude"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "אזימוט השמש" : Col2 = DecimalToMinSec(Sundata.Azimuth)
        Col3 = Format(Sundata.Azimuth, "##0.000") : Col4 = "Sun azimuth"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Col1 = "חצות היום"
        ' Midday comes from the Sun's transit on NJD, which Transit_JD returns as a Julian day.
        Col3 = JdToZman(Tran, TP, "Time/24h with seconds", 0, "אשכנז", "", "Closest")
        Col4 = "Midday"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        ' Geocentric moons
        Col1 = "רום גאוצנטרי-ירח" : Col2 = DecimalToMinSec(GeoMoonAltitude)
        Col3 = Format(GeoMoonAltitude, "##0.000") : Col4 = "Geo. Moon altitude"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "פרלקס-ירח" : Col2 = DecimalToMinSec(moonparallax1)
        Col3 = Format(moonparallax1, "0.000") : Col4 = "Moon parallax"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "רפרקציה-ירח" : Col2 = DecimalToMinSec(Moonrefraction)
        Col3 = Format(Moonrefraction, "0.000") : Col4 = "Moon refraction"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "רום טופוצנטרי-ירח" : Col2 = DecimalToMinSec(MoonAltitude)
        Col3 = Format(MoonAltitude, "##0.000") : Col4 = "Topocentric Moon altitude"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "אזימוט הירח" : Col2 = DecimalToMinSec(MoonAzimuth)
        Col3 = Format(MoonAzimuth, "##0.000") : Col4 = "Moon azimuth"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Col1 = "שקיעה גאומטרית של החמה"
        ' Geometric sunset is the altitude-0 event found in MoonAndSunData.
        Col3 = JdToZman(UTsunsetGeo, TP, "Time/24h with seconds", 0, "אשכנז", "", "Closest")
        Col4 = "Geometric Sunset"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "קשת הראייה האנכית הגאומטרית"
        Col3 = Format(ArcV, "##0.0")
        Col4 = "ArcV at Geo. Sunset"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "הפרש האזימוטים בשקיעה"
        Col3 = Format(Daz, "##0.0")
        Col4 = "Daz at Geo. Sunset"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "קשת האור בשקיעה הגאומטרית"
        Col3 = Format(ArcL, "##0.0")
        Col4 = "ArcL at Geo. Sunset"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "הקריטריון ההודי"
        ' The visibility test result is shown only when ArcL lies strictly between 0 and 50
        ' degrees. Otherwise the cell shows "---".
        If ArcL > 0 And ArcL < 50 Then Col3 = IndTest Else Col3 = "---"
        Col4 = "Indian Test"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        ' Geographic data
        Col1 = "שם המקום"
        Col3 = TP.HebName
        ' Col3 holds the Hebrew place name whatever the interface language.
        Col4 = "Select Place Name" : SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "מעלת האורך"
        Col3 = Format(TP.nLongitude, "###0.000") : Col4 = "Geographic longitude"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "מעלת הרוחב"
        Col3 = Format(TP.nLatitude, "###0.000") : Col4 = "Geographic latitude"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        ' Varoius
        Col1 = "הפרש השעות מהזמן האוניברסלי"
        ' The offset to UT is the sum of the zone and summer offsets, in hours.
        Col3 = CStr(TP.nTimeZone + TP.nSummer) & " Hours "
        Col4 = "Time difference to UT"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "גובה מעל האופק במטרים"
        Col3 = CStr(TP.iHeight) : Col4 = "Geographic Height above horizon"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "גיל הירח בשעות"
        ' The age is the UT instant (NJDT less DeltaT) minus the UT conjunction, times 24. For
        ' example, 1.5 days after RealMolad gives 36.00.
        Col3 = Format((24 * (NJDT - RealMolad - DeltaT(NJDT) / 86400)), "###.00")
        Col4 = "Moon's age - hours"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "אחוז תאורה"
        Col3 = Format(light, "###.00") & "%" : Col4 = "Moon - illuminated fraction of disk"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "זווית קרני הירח  מקו הרום "
        ' The horn angle is shown with its sign reversed; MoonAndSunData returns it unreversed.
        ' The 999 marker therefore displays as -999.
        Col3 = Format(-MoonKerenA, "###")
        Col4 = "Moon - Horn Angle"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "זווית אופק-מילקה"
        Col3 = Format(EclipHorizon, "###.00")
        Col4 = "Angle between ecliptic and horizon "
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "אורך ראשון גאוצנטרי"
        ' Elongation is shown both as degrees-minutes-seconds and as decimal degrees.
        Col2 = DecimalToMinSec(L1) : Col3 = Format(L1, "###.0000")
        Col4 = "Elongation on ecliptic"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "קשת הראיה"
        Col2 = "" : Col3 = Format(KR, "###.0000")
        Col4 = "KR"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "אורך ראשון + קשת הראיה"
        Col2 = DecimalToMinSec(L1 + KR) : Col3 = Format(L1 + KR, "###.0000")
        Col4 = "L1 + KR"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        ' This row reuses the previous block's row slot pattern, but Col1 was cleared by SSS. The
        ' lag row therefore has no Hebrew label.
        Col3 = Format(LAG, "##0.0 minutes") : Col4 = "LAG"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "מרחק ארץ-שמש"
        ' The format puts "km" after the number. The value is taken as returned by
        ' SunEarthDistance.
        Col3 = Format(SunEarthDistance(NJDT), "###,###,###.0 km") : Col4 = "Sun - distance from Earth"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        ' MoonDistance gives kilometres for NJDT, usually from its cache after MoonAndSunData.
        Col1 = "מרחק ארץ-ירח" : Col3 = Format(MoonDistance(NJDT), "###,###,###.0 km ")
        Col4 = "Moon - distance from Earth"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Col1 = "זריחת השמש"
        Col3 = JdToZman(UTsunrise, TP, "Time/24h with seconds", 0, "אשכנז", "", "Closest")
        Col4 = "Sunrise"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "זריחת הירח" : Col2 = ""
        Col3 = JdToZman(UTmoonrise, TP, "Time/24h with seconds", 0, "אשכנז", "", "Closest")
        Col4 = "Moon rise"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "שקיעת השמש"
        Col3 = JdToZman(UTsunset, TP, "Time/24h with seconds", 0, "אשכנז", "", "Closest")
        Col4 = "Sunset"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "הזמן המיטבי"
        ' When no evening lag in the 0-120 minute window exists, UTvision is the 1.0E+89 marker,
        ' and that value is what JdToZman receives.
        Col3 = JdToZman(UTvision, TP, "Time/24h with seconds", 0, "אשכנז", "", "Closest")
        Col4 = "best time (for first sighting of  the New Moon)"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col1 = "שקיעת הירח"
        Col3 = JdToZman(UTmoonset, TP, "Time/24h with seconds", 0, "אשכנז", "", "Closest")
        Col4 = "Moonset"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        ' These last three rows carry no Hebrew label because Col1 is empty after the previous SSS
        ' call.
        Col3 = Format(LZ, "###.0000")
        Col4 = "Sun mean longitude"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Col3 = Format(LZ0, "###.0000")
        Col4 = "Moon mean longitude"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        ' Mean elongation is the Moon's mean longitude minus the Sun's mean longitude, without
        ' wrapping, so it can be negative or exceed 360.
        Col3 = Format(LZ0 - LZ, "###.0000")
        Col4 = "mean elongation on ecliptic"
        SSS(Index, Col1, Col2, Col3, Col4, DT, CheckedList, ListStr)
        Return (DT)
    End Function
    ''' <summary>
    ''' Builds a 22-column table with one row per month of Hebrew year Hyear, as many rows as
    ''' HebMonthsCount returns. Each row holds the first evening crescent data found by
    ''' DataOneNewMoon.
    ''' </summary>
    Public Function DataNewViews(ByVal Hyear As Short, ByVal TP As CSS.PlaceProperties, _
                                              ByVal InterfaceLang As Byte) As DataTable
        Dim DT As New DataTable

        With DT
            ' InterfaceLang 1 or 0 chooses the title language. Other values leave TableName empty.
            Select Case InterfaceLang
                Case 1
                    DT.TableName = "הראיות הראשונות לשנת " & Gim(Hyear, True) & _
                      ". בזמן הזה ר''ח אינם נקבעים לפי הראייה, אלא לפי הלוח הקבוע!"
                Case 0
                    DT.TableName = "First Sightings at best time acc to Rambam, in indicated Hebrew year"
            End Select
            ' Column order must match the Row.Item indexes 0 to 21 written by DataOneNewMoon.
            .Columns.Add("חודש") : .Columns.Add("תאריך" & vbCrLf & "לועזי")
            .Columns.Add("שעה") '2
            .Columns.Add("תאריך" & vbCrLf & "עברי")
            .Columns.Add("יום" & vbCrLf & "בשבוע")
            .Columns.Add("האורך" & vbCrLf & "הראשון")         '5
            .Columns.Add("קשת" & vbCrLf & "הראייה" & vbCrLf & "במעלות") '6
            .Columns.Add("סכום" & vbCrLf & "א״ר" & vbCrLf & "ק״ר") '7
            .Columns.Add("גיל" & vbCrLf & "הירח" & vbCrLf & "בשעות") '8
            .Columns.Add("זווית" & vbCrLf & "אופק" & vbCrLf & "מילקה") '9
            .Columns.Add("זווית" & vbCrLf & "קרני" & vbCrLf & "הירח")  '10
            .Columns.Add("אחוז" & vbCrLf & "תאורה") '11    
            .Columns.Add("אזימוט" & vbCrLf & "השמש" & vbCrLf & "מהצפון")  '12  
            .Columns.Add("אזימוט" & vbCrLf & "הירח" & vbCrLf & "מהצפון")  '13
            .Columns.Add("רום" & vbCrLf & "השמש" & vbCrLf & "טופוצ'") '14
            .Columns.Add("רום" & vbCrLf & "הירח" & vbCrLf & "טופוצ'")  '15
            .Columns.Add("אורך" & vbCrLf & "השמש") '16
            .Columns.Add("אורך" & vbCrLf & "הירח") '17    
            .Columns.Add("Arc" & vbCrLf & "V")
            .Columns.Add("Daz")
            .Columns.Add("Arc" & vbCrLf & "L")
            .Columns.Add("Ind." & vbCrLf & "test")
            ' An empty row is added before each call, because DataOneNewMoon writes to
            ' DT.Rows(IMonth - 1) and expects that row to exist.
            For Imonth As Short = 1 To HebMonthsCount(Hyear)
                .Rows.Add()
                DataOneNewMoon(Hyear, Imonth, DT, TP)
            Next
        End With
        Return (DT)
    End Function
    ''' <summary>
    ''' Builds a 12-row, four-column key/value table for the best evening view in one Hebrew month,
    ''' using the values DataOneNewMoonData finds.
    ''' </summary>
    Public Function DataBetterView(ByVal Hyear As Short, ByVal Hmonth As Short, _
                                   ByVal TP As CSS.PlaceProperties, ByVal InterfaceLang As Byte) As DataTable
        Dim DT As New DataTable
        With DT
            Dim NewMoonJD As Double, L1 As Double, KR As Double, RealMolad0 As Double
            Dim Phaze As Object, Ph As Object, light As Single
            Dim SunAzimuth As Double, MoonAzimuth As Double, Altsun As Double, Altmoon As Double, Lsun As Double, Lmoon As Double, _
                Pm As Double, ArcV As Double, Daz As Double, ArcL As Double
            Dim IndTest As String

            Select Case InterfaceLang
                Case 1
                    DT.TableName = "הזמן המיטבי בחודש  " & HebMonthNameHeb(Hyear, Hmonth, False) & " " & Gim(Hyear, True) & " ל" & TP.HebName
                Case 0
                    DT.TableName = "Best view new moon  " & HebMonthNameFrench(Hyear, Hmonth) & " " & Hyear.ToString & " ל" & TP.EngName
            End Select
            ' Phaze and Ph are Objects passed to ByRef Single parameters. They receive the
            ' ecliptic-horizon angle and the horn angle respectively.
            Phaze = 0 : Ph = 0
            IndTest = ""

            ' By position, NewMoonJD receives the UT vision time and Pm receives the Moon's
            ' latitude. IndTest is filled but not shown in this table.
            DataOneNewMoonData(Hmonth, Hyear, NewMoonJD, L1, KR, RealMolad0, Phaze, Ph, light, SunAzimuth, MoonAzimuth, _
                               Altsun, Altmoon, Lsun, Lmoon, Pm, ArcV, Daz, ArcL, IndTest, TP)
            ' enter to the table...
            .Columns.Add(" ") : .Columns.Add("  ") : .Columns.Add("   ") : .Columns.Add("    ")
            .Rows.Add()
            .Rows(0).Item(0) = "תאריך עברי" : .Rows(0).Item(1) = HebDate(NewMoonJD, TP, 0, True, False, True)
            .Rows(0).Item(2) = "תאריך לועזי" : .Rows(0).Item(3) = Ldate(NewMoonJD, TP.nTimeZone, TP.nSummer, "dd/mmm/yyyy")
            .Rows.Add()
            .Rows(1).Item(0) = "יום בשבוע" : .Rows(1).Item(1) = "יום " & WeekDayNameLang(NjdToDay(NewMoonJD, TP), 1)
            .Rows(1).Item(2) = "זווית אופק-מילקה" : .Rows(1).Item(3) = Format(Phaze, "###.00")
            .Rows.Add()
            .Rows(2).Item(0) = "הזמן המיטבי לצפיה"

            ' A myDllClock value of 2 means the summer offset is chosen automatically for the
            ' vision date. Any other value is used directly as the offset in hours.
            If myDllClock = 2 Then
                TP.nSummer = AutoSummerTime(NewMoonJD, TP)
            Else
                TP.nSummer = myDllClock
            End If
            ' The best time is shown in local clock time, using the summer offset just set.
            .Rows(2).Item(1) = JdToTime(NewMoonJD, TP.nTimeZone + TP.nSummer, "HH:mm:ss")
            ' The age in hours is the UT vision time minus the UT conjunction, times 24.
            .Rows(2).Item(2) = "גיל הירח בשעות" : .Rows(2).Item(3) = Format((24 * (NewMoonJD - RealMolad0)), "##0.00")
            .Rows.Add()
            .Rows(3).Item(0) = "קשת הראייה" : .Rows(3).Item(1) = Format(KR, "###0.00")
            .Rows(3).Item(2) = "אורך ראשון" : .Rows(3).Item(3) = Format(L1, "###0.00")
            .Rows.Add()
            .Rows(4).Item(0) = "אחוז תאורה" : .Rows(4).Item(1) = Format(light, "##0.0") & "%"
            .Rows(4).Item(2) = "זווית קרני הירח" : .Rows(4).Item(3) = Format(Ph, "##0.0")
            .Rows.Add()
            .Rows(5).Item(0) = "רום השמש" : .Rows(5).Item(1) = Format(Altsun, "##0.00")
            .Rows(5).Item(2) = "רום הירח" : .Rows(5).Item(3) = Format(Altmoon, "##0.00")

            .Rows.Add()
            .Rows(6).Item(0) = "אזימוט השמש" : .Rows(6).Item(1) = Format(SunAzimuth, "##0.00")
            .Rows(6).Item(2) = "אזימוט הירח" : .Rows(6).Item(3) = Format(MoonAzimuth, "##0.00")
            .Rows.Add()
            .Rows(7).Item(0) = "אורך השמש" : .Rows(7).Item(1) = Format(Lsun, "##0.00")
            .Rows(7).Item(2) = "אורך הירח" : .Rows(7).Item(3) = Format(Lmoon, "##0.00")
            .Rows.Add()
            .Rows(8).Item(0) = "רוחב השמש" : .Rows(8).Item(1) = 0
            .Rows(8).Item(2) = "רוחב הירח" : .Rows(8).Item(3) = Format(Pm, "0.00")
            .Rows.Add()
            ' Both distances are divided by 1000000 and labelled in millions of kilometres.
            .Rows(9).Item(0) = "מרחק ארץ-שמש" : .Rows(9).Item(1) = Format(SunEarthDistance(NewMoonJD) / 1000000, "###.### m.km")
            .Rows(9).Item(2) = "מרחק ארץ-ירח" : .Rows(9).Item(3) = Format(MoonDistance(NewMoonJD) / 1000000, "0.###### m.km")
            .Rows.Add()
            .Rows(10).Item(0) = "מעלת האורך" : .Rows(10).Item(1) = Format(TP.nLongitude, "####.000")
            .Rows(10).Item(2) = "מעלת הרוחב" : .Rows(10).Item(3) = Format(TP.nLatitude, "####.000")
            .Rows.Add()
            .Rows(11).Item(0) = "הפרש מגריניץ'" : .Rows(11).Item(1) = TP.nTimeZone.ToString & " Hours "
            .Rows(11).Item(2) = "גובה המקום" : .Rows(11).Item(3) = TP.iHeight
        End With
        Return (DT)
    End Function
    ''' <summary>
    ''' Finds the first evening, starting from the day of the month's conjunction, on which moonset
    ''' follows sunset and the crescent is judged visible in the evening. It returns the quantities
    ''' for that evening's best time in the ByRef arguments. Times are UT Julian days and angles are
    ''' degrees.
    ''' </summary>
    Public Sub DataOneNewMoonData(ByVal IMonth As Integer, ByVal Hy As Integer, _
                                     ByRef UTvision As Double, ByRef L1 As Double, ByRef KR As Double, _
                                     ByRef RealMolad As Double, ByRef EclipHorizon As Single, _
                                     ByRef MoonKerenA As Single, ByRef Light As Single, ByRef SunAzimuth As Double, _
                                     ByRef MoonAzimuth As Double, ByRef SunAltitude As Double, _
                                     ByRef MoonAltitude As Double, ByRef Lsun As Double, ByRef Lmoon As Double, _
                                     ByRef MoonLatitude0 As Double, ByRef ArcV As Double, ByRef Daz As Double, _
                                     ByRef ArcL As Double, ByRef IndTest As String, ByVal TP As CSS.PlaceProperties)
        Dim Et As Double, NJD As Double

        ' The search starts from the 3rd of the Hebrew month. Molad then finds the conjunction at
        ' or before that instant.
        Et = HebDateToJd(HebrewDate(CShort(Hy), CShort(IMonth), 3, 12), TP.nTimeZone)
        ' The conjunction is moved from ephemeris time to UT.
        RealMolad = Molad(Et, "Molad") - DeltaT(Et) / (24 * 3600)
        Dim Dy As Integer, Dm As Integer, Dd As Integer, Da As Double
        NJDtLD(RealMolad, TP.nTimeZone, TP.nSummer, Dy, Dm, Dd, Da)
        LdtNJD(NJD, TP.nTimeZone, TP.nSummer, Dy, Dm, Dd, 12)
        Dim I As Short = 0, IL As Short
        Dim MoonParallax0 As Double, UTs As Double, UTr As Double
        Dim Hd As CSS.Hebrew_Date
        Dim Moonlong0 As Double, RAmoon0 As Double, Demoon0 As Double, GeoMoonAlt0 As Double, _
            moonparallax1 As Double, MoonRefraction0 As Double

        While True
            ' Despite its name, this is the Moon's standard altitude for setting, computed from
            ' parallax exactly as in MoonAndSunData.
            MoonParallax0 = 0.7275 * MoonParallax(NJD + I, TP) - 0.5667
            Hd = JdToHebDate(NJD + I, TP.nTimeZone)
            ' Late in the Hebrew month (after day 25) the moonset search starts one day earlier.
            If Hd.Day > 25 Then IL = -1 Else IL = 0
            UTr = Set_Rise_JD(NJD + I + IL, TP, "Moon", MoonParallax0, "Setting", "Nearest")
            UTs = Set_Rise_JD(NJD + I, TP, "Sun", -0.833, "Setting", "Nearest")
            'Sun sunset time
            Dim TestsS As String = JdToTime(UTs, TP.nTimeZone, "HH:mm:ss") & " " & Ldate(UTs, TP.nTimeZone, 0, "dd/mmm/yyyy")
            Hd = JdToHebDate(UTs, TP.nTimeZone)
            'moon sunset time
            Dim TestmS As String = JdToTime(UTr, TP.nTimeZone, "HH:mm:ss") & " " & Ldate(UTr, TP.nTimeZone, 0, "dd/mmm/yyyy")
            Hd = JdToHebDate(UTr, TP.nTimeZone)
            ' Rise and set results above 1.0E+50 are treated as no event. The search stops, and
            ' the outputs keep whatever they held.
            If UTr > 1.0E+50 Or UTs > 1.0E+50 Then Exit While
            ' When the Moon sets before the Sun, no evening crescent is possible that day, and the
            ' search moves to the next day.
            If (UTr < UTs) Then
                I = I + 1
            Else
                ' found first lunar crescent  = UTvision.....
                UTvision = UTs + (UTr - UTs) * 4 / 9
                Dim j As String = JdToTime(UTvision, TP.nTimeZone, "HH:mm:ss")
                Hd = JdToHebDate(UTvision, TP.nTimeZone)
                ' The lag is scaled to degrees at 360 per day. For example, a 40-minute lag gives
                ' 10 degrees when Fnw1 leaves the value unchanged.
                KR = Fnw1((UTr - UTs)) * 360
                Dim DE0 As Double = DeltaT(UTvision) / (24 * 3600)
                ' DT0 is the vision time in ephemeris time, the scale the position routines
                ' expect.
                Dim DT0 As Double = UTvision + DE0
                Dim ii As Double = JdToDay(UTvision, (TP.nTimeZone + TP.nSummer))
                Lsun = SunLong(DT0)
                Lmoon = MoonLongitude(DT0)
                Dim MoonLat As Double = MoonLatitude(DT0)
                L1 = Fnw360(Lmoon - Lsun)
                ' The elongation is wrapped into (-180, 180]. A positive value means the Moon is
                ' east of the Sun, in the evening sky.
                If L1 > 180 Then L1 = L1 - 360
                Dim Sight1 As String = Sight(Lmoon, L1, KR)
                Dim arcltv As Double
                arcltv = ArcCosine(Cosine(L1) * Cosine(MoonLat))
                ' Illuminated percent is (1 - cos psi) / 2 * 100, where psi is the separation from
                ' the elongation and the lunar latitude.
                Light = CSng(((1 - Cosine(arcltv)) / 2) * 100)
                ' Only an evening verdict fills the positional outputs and ends the search. A "not
                ' seen" or morning verdict falls through to try the next day.
                If Sight1 = "הירח יראה בערב" Then
                    MoonData(DT0, Moonlong0, MoonLatitude0, RAmoon0, Demoon0, GeoMoonAlt0, moonparallax1, _
                    MoonRefraction0, MoonAltitude, MoonAzimuth, TP)
                    Dim RAsun As Double = SunRightAscension(DT0)
                    Dim Demun As Double = SunDeclination(DT0)
                    ' The Sun's hour angle is taken from sidereal time at UT, less its right
                    ' ascension and the site longitude.
                    Dim Hw As Double = Sidereal(DT0 - DeltaT(DT0) / (24 * 3600)) - RAsun - TP.nLongitude
                    SunAltitude = Altitude(Hw, Demun, TP.nLatitude)
                    SunAzimuth = Azimuth(Hw, Demun, TP.nLatitude)
                    ' ArcV here is the topocentric Moon altitude minus the Sun's altitude at the
                    ' best time. MoonAndSunData instead derives ArcV from ArcL at geometric
                    ' sunset.
                    ArcV = MoonAltitude - SunAltitude
                    Daz = SunAzimuth - MoonAzimuth
                    ' ArcL here follows from the right spherical triangle: cos ArcL = cos Daz *
                    ' cos ArcV.
                    ArcL = ArcCosine(Cosine(Daz) * Cosine(ArcV))
                    ' minimum time of the moon's altitude
                    Dim onema As Double = Math.Abs(CSng(((UTr - UTs) * 24 * 60)))
                    Dim DAzz As Double
                    ' Only positive Daz is capped at 20. The threshold uses the square and the
                    ' absolute value, as in MoonAndSunData.
                    If Daz < 20 Then DAzz = Daz Else DAzz = 20
                    If ArcV > -0.0097 * (DAzz ^ 2) - 0.0137 * Math.Abs(DAzz) + 10.3743 Or Math.Abs(L1) > 25 _
                    Then IndTest = "YES" Else IndTest = "NO "
                    Dim PhiPrime As Single = 90 - TP.nLatitude
                    ' The hour angle for the ecliptic-horizon angle is taken from sidereal time at
                    ' the UT vision time.
                    Dim HW3 As Double = Fnw360(Sidereal(UTvision) - TP.nLongitude - 90)
                    ' azimuth of angle A due to Bruin.
                    If L1 < 0 Then HW3 = Fnw360(-HW3)
                    ' alpha A;dist. sun spiral
                    Dim AngleA As Double = ArcCosine(-Cosine(23.44) * Cosine(PhiPrime) + Sine(23.44) * Sine(PhiPrime) * Cosine(HW3))
                    Dim B0 As Double = ArcSine(Sine(HW3) * Sine(23.44) / Sine(AngleA))
                    Dim AngleAM As Double = ArcCosine(Cosine(B0) * Cosine(HW3) + Sine(B0) * Sine(HW3) * Cosine(PhiPrime))
                    If HW3 > 180 Then AngleAM = 360 - AngleAM
                    ' The ecliptic-horizon angle is the supplement of AngleA, narrowed to Single
                    ' for the ByRef output.
                    EclipHorizon = CSng(180 - AngleA)
                    ' angle at the sun between the moon and the sun ,KERAN A
                    Dim ArcLA As Double = ArcCosine(Sine(SunAltitude) * Sine(MoonAltitude) + Cosine(SunAltitude) * Cosine(MoonAltitude) * Cosine(Daz))
                    Dim CK As Double = Sine(-Daz) * Cosine(SunAltitude) / Sine(ArcLA)
                    ' The horn angle is stored with its sign reversed, unlike MoonAndSunData. A CK
                    ' outside (-1, 1) stores 999.
                    If CK > -1 And CK < 1 Then MoonKerenA = CSng(-ArcSine(CK)) Else MoonKerenA = 999
                    Exit Sub
                End If
                'not found first lunar crescent on the 4th day
                I = I + 1
                ' After the first day on which moonset follows sunset, at most three more days are
                ' tried. On giving up, the outputs hold the last day's vision time, KR, elongation
                ' and light.
                If (I > 3) Then Exit While
            End If
        End While
    End Sub

    ''' <summary>
    ''' Fills row IMonth - 1 of DT with the crescent data for one Hebrew month. The row must already
    ''' exist, and the table must have at least 22 columns.
    ''' </summary>
    Public Sub DataOneNewMoon(ByVal Hyear As Integer, ByVal IMonth As Integer, _
        ByRef DT As DataTable, ByVal TP As CSS.PlaceProperties)

        Dim UTvision As Double, L1 As Double, KR As Double, RealMolad0 As Double
        ' These Objects receive Single values from the ByRef parameters of DataOneNewMoonData and
        ' are formatted as numbers below.
        Dim EclipHorizon As Object = 0
        Dim MoonKerenA As Object = 0
        Dim Light As Single
        Dim SunAzimuth As Double, MoonAzimuth As Double, Altsun As Double, Altmoon As Double, Lsun As Double, _
            Lmoon As Double, MoonLat As Double, ARCV As Double, DAZ As Double, ARCL As Double
        Dim TestTime As String = ""
        ' TestTime receives the "YES"/"NO " visibility-test result in the IndTest position.
        DataOneNewMoonData(IMonth, Hyear, UTvision, L1, KR, RealMolad0, EclipHorizon, MoonKerenA, Light, SunAzimuth, _
        MoonAzimuth, Altsun, Altmoon, Lsun, Lmoon, MoonLat, ARCV, DAZ, ARCL, TestTime, TP)
        Dim Row As DataRow = DT.Rows(IMonth - 1)
        ' erase all before
        For ID As Short = 0 To 21 : Row.Item(ID) = "" : Next ID
        ' choose summer
        If myDllClock = 2 Then
            TP.nSummer = AutoSummerTime(UTvision, TP)
        Else
            TP.nSummer = myDllClock
        End If
        Row.Item(0) = " " & HebMonthNameHeb(CShort(Hyear), CShort(IMonth), False)
        Row.Item(1) = Ldate(UTvision, TP.nTimeZone, TP.nSummer, "xxx")
        ' The local time of the best view uses the zone plus the summer offset chosen above.
        Row.Item(2) = JdToLongTime(UTvision, (TP.nTimeZone + TP.nSummer))
        Row.Item(3) = JdToZman(UTvision, TP, "Hebrew/Day && Month", 0, "אשכנז", "", "Closest")
        Row.Item(4) = WeekDayNameLang(JdToDay(UTvision, (TP.nTimeZone + TP.nSummer)), 1)
        Row.Item(5) = Format(L1, "###0.00")
        Row.Item(6) = Format(KR, "###0.00")
        Row.Item(7) = Format(KR + L1, "###0.00")
        ' The age is hours from the UT conjunction to the UT vision time.
        Row.Item(8) = Format((24 * (UTvision - RealMolad0)), "##0.00")
        Row.Item(9) = Format(EclipHorizon, "##0.00")
        Row.Item(10) = Format(MoonKerenA, "##0.00")
        Row.Item(11) = Format(Light, "##0.00")
        Row.Item(12) = Format(SunAzimuth, "##0.00")
        Row.Item(13) = Format(MoonAzimuth, "##0.00")
        Row.Item(14) = Format(Altsun, "##0.00")
        Row.Item(15) = Format(Altmoon, "##0.00")
        Row.Item(16) = Format(Lsun, "##0.00")
        Row.Item(17) = Format(Lmoon, "##0.00")
        Row.Item(18) = Format(ARCV, "##0.00")
        Row.Item(19) = Format(DAZ, "##0.00")
        Row.Item(20) = Format(ARCL, "##0.00")
        Row.Item(21) = TestTime
    End Sub
    ' ========================================
    '  SSS : Fill data table with data from "zmanim"
    Public Sub SSS(ByRef Index As Short, ByRef col1 As String, ByRef col2 As String, _
        ByRef col3 As String, ByRef col4 As String, ByRef DT As DataTable, _
        ByVal CheckedList() As Boolean, ByRef ListStr() As String)
        ' Dc1 counts the rows actually added and persists between calls. It is reset only when
        ' Index is 0, so every table build must start its first call with Index = 0 and an empty
        ' DT.
        Static Dc1 As Integer
        If (Index = 0) Then Dc1 = 0
        ' ListStr receives the English label for every index, checked or not. Both ListStr and
        ' CheckedList must be longer than the number of SSS calls made.
        ListStr(Index) = col4
        If (CheckedList(Index) = True) Then
            DT.Rows.Add()
            ' The row number shown is Dc1, which counts from 0 and has no gaps for skipped items.
            DT.Rows(Dc1).Item(0) = Dc1
            DT.Rows(Dc1).Item(1) = col4
            DT.Rows(Dc1).Item(2) = col2
            DT.Rows(Dc1).Item(3) = col3
            DT.Rows(Dc1).Item(4) = col1 : Dc1 = Dc1 + 1
        End If
        ' Index advances for every call, and all four strings are cleared through ByRef, so
        ' callers must set each column afresh for the next item.
        Index = Index + 1 : col1 = "" : col2 = "" : col3 = "" : col4 = ""
    End Sub
    ''' <summary>
    ''' Formats decimal degrees as sign, degrees, minutes and seconds: a space for non-negative
    ''' values and "-" for negative ones. For example, 12.5083 gives 12, then 30.498 minutes, then
    ''' CInt(29.88) = 30 seconds, so " 12°30'30"". -0.25 gives "-0°15'00"".
    ''' </summary>
    Public Function DecimalToMinSec(ByVal d As Object) As String
        ' translate ESLSD. to degree minute. second result format to DMS
        Dim SIGN As String = " " : If (d < 0) Then d = -d : SIGN = "-"
        ' The fractional degrees become minutes as a Single; seconds are then rounded with CInt
        ' from the minute fraction.
        Dim DD As Short = CShort(Int(d)) : Dim MM As Single = CSng(60.0 * (d - Int(d)))
        Dim MS As Short = CShort(Int(MM)) : Dim SS As Short = CInt(60.0 * (MM - MS))
        ' Rounding up to 60 seconds carries into minutes, and 60 minutes carries into degrees. For
        ' example, 59.99 seconds becomes 0 seconds with the minute raised by one.
        If (SS = 60) Then SS = 0 : MS = MS + 1
        If (MS = 60) Then DD = DD + 1 : MS = 0
        Dim DS As String = Trim(Str(DD))
        If (Len(DS) = 2) Then DS = DS + ""
        If (Len(DS) = 3) Then DS = DS + ""
        Dim MS1 As String = Trim(Str(MS))
        ' Minutes and seconds are zero-padded to two digits; degrees are not padded.
        If (Len(MS1) = 1) Then MS1 = "0" + MS1
        Dim SSS As String = "" : If (SSS = " 00'") Then SSS = "    "
        SSS = Trim(Str(SS))
        If (Len(SSS) = 1) Then SSS = "0" + SSS
        If (SIGN = "-") Then d = -d
        ' Chr(176) is the degree sign and Chr(34) the double quote that marks seconds.
        DecimalToMinSec = SIGN + DS + Chr(176) + MS1 + "'" + SSS + Chr(34)
        Return (DecimalToMinSec)
    End Function
End Module
