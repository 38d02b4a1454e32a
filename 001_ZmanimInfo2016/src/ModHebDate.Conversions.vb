' Converts between Julian day numbers, civil dates and Hebrew calendar dates, and formats Hebrew
' dates and month names in several languages. JdToHebDate and HebDateToJd do the core work: both
' fill the shared JdFirstDayOfYear table on first use, and both walk the month lengths from
' SetNumDaysMonth. Their month numbering runs 1 to 12, or 1 to 13 in a leap year, where 6 and 7
' are the two Adars. NJDTHD, HDTNJD and the Date and Civil_Date wrappers all route through this
' pair, adding the summer offset to the time zone. Hebrew_Date_1 holds months 1 to 12 with a
' separate Adar field, and the Old/New pair translates it. The display functions pass NJDTHD
' results into the month-name tables and Gim.
Partial Public Module ModHebDate

    ' The One and Only Modlue of HebDates 
    ' All HebDate manipulations should be going here and HebDate From other types should be converted to here

#Region "Global Variables"

    ''' <summary>
    ''' The W_ constants act as key names in the pipe-joined string built by DayNameProToString,
    ''' where each key is followed by its field value.
    ''' </summary>
    Public Const W_Zioni As String = "Zioni"
    Public Const W_EruvTavshilin As String = "EruvTavshilin"
    Public Const W_YmeRoshChodesh As String = "YmeRoshChodesh"
    Public Const W_ShabatMevarchin As String = "ShabatMevarchin"
    Public Const W_Hilulot As String = "Hilulot"
    Public Const W_Nesieem As String = "Nesieem"
    Public Const W_Shovavim As String = "Shovavim"
    Public Const W_Bahab As String = "Bahab"
    Public Const W_DayDescription As String = "DayDesc"
    Public Const W_YomKipurKatan As String = "YomKipurK"
    Public Const W_GeshamimChool As String = "GeshamimChool"

#End Region


#Region "HebDate type Manipulations"

    ''' <summary>
    ''' Estimates the Hebrew year, steps back until that year's first day is not after the date,
    ''' then walks the month lengths to find month and day. JD is clamped to 347997.5 through
    ''' 2540000 before the zone shift, so days outside that range give the edge dates instead of an
    ''' error.
    ''' </summary>
    Function JdToHebDate(ByVal JD As Double, ByVal TimeZone As Single) As Hebrew_Date
        ' A zero entry for year 1 marks the shared table as not yet filled.
        If JdFirstDayOfYear(1) = 0 Then SetJdFirstDayOfYear()

        Dim ys(13) As Short

        Dim MyHebDate As Hebrew_Date, JdOrg As Double
        Dim D As Integer, Yh As Double
        Dim HebMonth As Short, PrevTishre As Integer

        JdOrg = JD
        Dim MaxJd As Double
        MaxJd = 2540000  ' max
        Dim MinJd As Double
        MinJd = 347997.5  ' from the first DayOf Jewish Year
        'NJDTHD Out of range!
        If JD >= MaxJd Then JD = MaxJd
        If JD < MinJd Then JD = MinJd

        'TimeZone combine with Degrees/15
        JD = JD + (TimeZone / 24)
        MyHebDate.Hours = (Fnw1(JD + 0.5) * 24)

        ' D counts whole days from 347998, and adding 0.5 makes each day begin at a half-day
        ' boundary. The clamped minimum 347997.5 gives Int(347998.0) - 347998 = 0.
        D = Int(JD + 0.5) - 347998

        Yh = 365.2422118946605
        ' The estimate divides by the mean year length and adds 2 to lean high, because the loop
        ' below only decrements and could not correct an estimate that is too low.
        MyHebDate.Year = CInt(D / Yh) + 2

        Dim YJD As Double
        YJD = JdFirstDayOfYear(MyHebDate.Year)
        YJD = YJD - 347998

        ' YJD is kept relative to the same 347998 origin as D, so the two compare directly.
        Do While D < YJD
            MyHebDate.Year = MyHebDate.Year - 1
            YJD = JdFirstDayOfYear(MyHebDate.Year)
            YJD = YJD - 347998
        Loop


        ' ys receives that year's month lengths, indexed from 1 in this module's month numbering.
        SetNumDaysMonth(MyHebDate.Year, ys)
        '
        PrevTishre = YJD

        Dim MonthsInYear As Short
        If IsLeap(MyHebDate.Year) Then
            MonthsInYear = 13
        Else
            MonthsInYear = 12
        End If

        ' Example: with D 40 days past the year start and a 30-day first month, month 1 fails (40
        ' is not below 30) and PrevTishre rises to 30. Month 2 then passes, and Day becomes 40 -
        ' 30 + 1 = 11. If D lies past every month, Month stays at the last month and Day exceeds
        ' that month's length.
        For HebMonth = 1 To MonthsInYear
            MyHebDate.Month = HebMonth
            If D < PrevTishre + ys(HebMonth) Then Exit For
            PrevTishre = PrevTishre + ys(HebMonth)
        Next HebMonth

        MyHebDate.Day = D - PrevTishre + 1

        ' The weekday uses the original, unclamped JD with the zone passed separately, because JD
        ' has already been clamped and shifted here.
        MyHebDate.DayOfWeek = JdToDay(JdOrg, TimeZone)

        Return MyHebDate

    End Function
    ''' <summary>
    ''' Splits JdToHebDate's result into separate ByRef values; Summer is added to the zone offset.
    ''' </summary>
    Sub NJDTHD(ByVal JD As Double, ByVal TimeZone As Single, ByVal Summer As Short, ByRef Hy As Short, ByRef Hm As Short, ByRef Hd As Short, ByRef Hrs As Double)

        ' 1.0E+50 is a sentinel; the outputs are left exactly as the caller passed them.
        If JD = 1.0E+50 Then Exit Sub
        Dim HebDate As Hebrew_Date
        'JdToHebDate add Timezone
        HebDate = JdToHebDate(JD, TimeZone + (Summer))

        Hy = HebDate.Year
        Hm = HebDate.Month
        Hd = HebDate.Day
        Hrs = HebDate.Hours

    End Sub
    Public Sub HDTNJD(ByRef JD As Double, ByVal TimeZone As Double, ByVal Summer As Double, ByVal Hy As Short, ByVal Hm As Short, ByVal Hd As Short, ByVal Hrs As Double)
        ' The inverse of NJDTHD: a local Hebrew date and hour to a UT Julian day.
        JD = HebDateToJd(HebrewDate(Hy, Hm, Hd, Hrs), TimeZone + Summer)
    End Sub
    ''' <summary>
    ''' Adds the year's first day from the shared table, the lengths of all earlier months, Day - 1,
    ''' and an hour offset. Years outside 0 to 7000 return 0 instead of a Julian day.
    ''' </summary>
    Function HebDateToJd(ByVal HebDate As Hebrew_Date, Optional ByVal TimeZone As Single = 0) As Double
        If JdFirstDayOfYear(1) = 0 Then SetJdFirstDayOfYear()

        If HebDate.Year > 7000 Or HebDate.Year < 0 Then
            Dim BadHeb As Short = HebDate.Year
            Return 0
        End If

        Dim temp As Double = JdFirstDayOfYear(HebDate.Year)
        Dim dayup As Double
        Dim month As Short

        Dim LocalNumberDay(13) As Short
        SetNumDaysMonth(HebDate.Year, LocalNumberDay)

        ' HebDate.Month must use the same numbering as SetNumDaysMonth's table; month 1 adds
        ' nothing.
        For month = 1 To HebDate.Month - 1
            temp += LocalNumberDay(month)
        Next month

        temp += (HebDate.Day - 1)

        ' Local noon adds nothing, and the zone is subtracted to reach UT; for example Hours 18
        ' with TimeZone 2 gives (18 - 12 - 2)/24 = 0.1667 day. JdToHebDate adds TimeZone/24 back.
        dayup = ((HebDate.Hours - 12 - TimeZone) / 24)

        temp += dayup
        Return temp

    End Function

    Function HebDateToDate(ByVal HebDate As Hebrew_Date, ByVal TimeZone As Single) As Date
        Return JdToDate(HebDateToJd(HebDate, TimeZone), TimeZone)
    End Function
    ''' <summary>
    ''' Maps Hebrew_Date_1 to the older month numbering before converting, so either form reaches
    ''' the same Julian day.
    ''' </summary>
    Public Function HebDateToDate(ByVal HebDate_1 As Hebrew_Date_1, ByVal TimeZone As Single) As Date
        Return JdToDate(HebDateToJd(New_Heb_Date_To_Old_HebDate(HebDate_1), TimeZone), TimeZone)
    End Function

    ''' <summary>
    ''' Converts at noon, with the zone plus summer offset applied on both sides.
    ''' </summary>
    Public Function HdateToDate(ByVal Hy As Short, ByVal Hm As Short, ByVal Hd As Short, ByVal TP As PlaceProperties) As Date
        Return JdToDate(HdateToJd(Hy, Hm, Hd, 12, TP), TP.nTimeZone + TP.nSummer)
    End Function
    ''' <summary>
    ''' CInt rounds to the nearest whole number, with halves to even, so any fraction from Hrs and
    ''' the zone is dropped.
    ''' </summary>
    Public Function HdateToJd(ByVal Hy As Short, ByVal Hm As Short, ByVal Hd As Short, ByVal Hrs As Single, ByVal TP As PlaceProperties) As Integer
        Dim Jd As Integer = 0
        Dim Jd2#
        Jd2 = Jd
        ' HDTNJD overwrites Jd2, so its starting value of 0 is never read.
        HDTNJD(Jd2, TP.nTimeZone, TP.nSummer, Hy, Hm, Hd, Hrs)
        Jd = CInt(Jd2)
        Return Jd
    End Function
    ''' <summary>
    ''' Moves a month number to the same-named month in another year, allowing for the extra
    ''' leap-year month. Going from a leap year to a common year shifts months above 6 down (8
    ''' becomes 7). Going from a common year to a leap year shifts months above 5 up (Adar 6 becomes
    ''' 7). Month 6 of a leap year stays 6, and years of the same kind pass through unchanged.
    ''' </summary>
    Public Function KeepSameHebMonth(ByVal LastHyear As Short, ByVal NewHyear As Short, ByVal Hmonth As Short) As Short
        'Adar
        'SignYear

        Dim NewHMonth As Short
        ' Compares against the exact labels SignYear returns, which depend only on IsLeap.
        If SignYear(NewHyear) = "פשוטה" And SignYear(LastHyear) = "מעוברת" And Hmonth > 6 Then
            NewHMonth = Hmonth - 1   'Adar B to Adar
        ElseIf SignYear(NewHyear) = "מעוברת" And SignYear(LastHyear) = "פשוטה" And Hmonth > 5 Then
            NewHMonth = Hmonth + 1   'Adar to AdarB
        Else
            NewHMonth = Hmonth
        End If
        Return NewHMonth

    End Function
    Function HebDateToCivilDate(ByVal HebDate As Hebrew_Date, ByVal TimeZone As Single) As Civil_Date
        Return JDtoCivilDate(HebDateToJd(HebDate, TimeZone), TimeZone)
    End Function
    Public Function HebDateToCivilDate(ByVal HebDate_1 As Hebrew_Date_1, ByVal TimeZone As Single) As Civil_Date
        Return JDtoCivilDate(HebDateToJd(New_Heb_Date_To_Old_HebDate(HebDate_1), TimeZone), TimeZone)
    End Function

    ''' <summary>
    ''' Gets the weekday of a Hebrew date by going through its Julian day.
    ''' </summary>
    Function HebDateToDay(ByVal HebDate As Hebrew_Date, ByVal TimeZone As Single) As Short
        'Gilyon area 
        '20/06/2005
        'This just wrap the elementar code
        Return JdToDay(HebDateToJd(HebDate, TimeZone), TimeZone)

    End Function

    ''' <summary>
    ''' Builds a Hebrew_Date with noon as the default hour; DayOfWeek is left unset.
    ''' </summary>
    Function HebrewDate(ByVal Hy As Short, ByVal Hm As Short, ByVal Hd As Short, Optional ByVal Hrs As Double = 12) As Hebrew_Date
        Dim Hebj1 As Hebrew_Date
        With Hebj1
            .Year = Hy
            .Month = Hm
            .Day = Hd
            .Hours = Hrs
        End With
        Return Hebj1
    End Function

#End Region

#Region "HebDate Displayed"
    ''' <summary>
    ''' Mode 0 returns day, month and year, Mode 1 returns day and month, and any other Mode returns
    ''' an empty string. WithB puts a letter before the month, Chaser picks the short month
    ''' spellings and trims the year prefix, and WithGeresh is passed on to Gim.
    ''' </summary>
    Function HebDate(ByVal JD As Double, ByVal TP As PlaceProperties, ByVal Mode As Short, Optional ByVal WithB As Boolean = True,
                     Optional ByVal Chaser As Boolean = False, Optional ByVal WithGeresh As Boolean = True) As String
        Dim Day As Short
        Dim Hmonth As Short
        Dim Hyear As Short
        Dim Hhour As Single
        Dim Str As String = ""

        ' NJDTHD fills its outputs in the order year, month, day, so the local named Day holds the
        ' year and Hyear holds the day; the code below uses them in that sense.
        NJDTHD(JD, TP.nTimeZone, TP.nSummer, Day, Hmonth, Hyear, Hhour)
        ' A year of zero or less returns fixed text instead of a formatted date.
        If Day <= 0 Then
            Str = "לפני הבריאה"
            Return Str
        End If
        Dim M As String
        Dim Y As String
        M = HebMonthNameHeb(Day, Hmonth, Chaser)
        Y = Gim(Day, WithGeresh)
        If Chaser Then Y = Y.Replace("התש", "תש")
        Dim BStr As String = ""
        If WithB Then
            BStr = "ב"
        Else
            BStr = ""
        End If
        Select Case Mode
            Case 0
                Return (Gim(Hyear, WithGeresh) & " " & BStr & M & " " & Y)
            Case 1
                Return (Gim(Hyear, WithGeresh) & " " & BStr & M)

        End Select
        Return Str
    End Function
    ''' <summary>
    ''' Returns month and year text for one Julian day or, when IsWeekly, for the week around it.
    ''' When the week spans two months or two years, the names are joined with " - ". As in HebDate,
    ''' Day receives the year and Hyear the day.
    ''' </summary>
    Public Function Heb_Month_a_Year(ByVal JD As Double, ByVal TP As PlaceProperties,
                                   ByVal Chaser As Boolean, ByVal Geresh As Boolean,
                                   ByVal IsWeekly As Boolean) As String
        'in The print this translate agreing


        Dim Day As Short
        Dim Hmonth As Short
        Dim Hyear As Short
        Dim Hhour As Single


        Dim M As String
        Dim Y As String

        If Not IsWeekly Then
            NJDTHD(JD, TP.nTimeZone, TP.nSummer, Day, Hmonth, Hyear, Hhour)
            If Day <= 0 Then Return "לפני הבריאה"
            M = HebMonthNameHeb(Day, Hmonth, Chaser)
            Y = Gim(Day, Geresh)
            Y = Y.Replace("התש", "תש")
            Return M & " " & Y

        Else
            Dim FirstMondayJd As Double
            ' Holds the weekday number from JdToDay, which is used as a day offset.
            FirstMondayJd = ModCivilDate.JdToDay(JD, (TP.nTimeZone + TP.nSummer))

            Dim M0 As String
            Dim M1 As String
            Dim Y0 As String
            Dim Y1 As String

            Dim MM(1) As String
            Dim YY(1) As String

            Dim Line As Integer
            For Line = 0 To 1
                NJDTHD(JD - FirstMondayJd + 1 + Line * 6, TP.nTimeZone, TP.nSummer, Day, Hmonth, Hyear, Hhour)
                MM(Line) = HebMonthNameHeb(Day, Hmonth, Chaser)
                YY(Line) = Gim(Day, Geresh)
                YY(Line) = YY(Line).Replace("התש", "תש")
                ' Both spellings of the year prefix are removed, so two years compare equal
                ' whichever form Gim produced.
                YY(Line) = YY(Line).Replace("ה׳תש", "תש")

            Next Line
            M0 = MM(0)
            M1 = MM(1)
            Y0 = YY(0)
            Y1 = YY(1)
            Dim HebMonth As String = M0
            ' A week that stays inside one month and one year produces a single month name and a
            ' single year.
            If M1 <> M0 Then HebMonth = HebMonth & " - " & M1
            HebMonth = HebMonth & " " & Y0
            If Y1 <> Y0 Then HebMonth = HebMonth & " - " & Y1
            Return HebMonth
        End If


    End Function

    ''' <summary>
    ''' Find searches the view's Sort column for the trimmed text. Language 1 returns the Hebrew
    ''' column and any other value returns the English column; text that is not found is returned
    ''' trimmed.
    ''' </summary>
    Function Translate_Day_Description(ByVal Str As String, ByVal SelLanguage As Byte) As String

        Str = Str.Trim
        Dim T As String
        Dim I As Short
        I = dvDescriptionDictionary.Find(Str)
        Dim K As String = dvDescriptionDictionary.Sort

        If I >= 0 Then
            Select Case SelLanguage
                Case 1
                    T = dvDescriptionDictionary(I)("Hebrew").ToString.Trim
                Case Else
                    T = dvDescriptionDictionary(I)("English").ToString.Trim
            End Select
        Else
            T = Str
        End If
        Return T

    End Function
    ''' <summary>
    ''' The view is loaded on first use, and Sort is set before any Find because Find searches that
    ''' column. Unlike Translate_Day_Description, the input is not trimmed, and unmatched names come
    ''' back unchanged.
    ''' </summary>
    Friend Function ChangeParashaName(ByVal MyParasha As String, ByVal Eng As Boolean) As String

        If dtParashot_Data1 Is Nothing Then
            dtParashot_Data1 = ConvertSimpleTextToDataTable(My.Resources.res_Fixed_Texts_Dll.Parashot_Data1)
            dvParashot_Data1 = dtParashot_Data1.DefaultView
            dvParashot_Data1.Sort = "Parasha"
        End If

        Dim T As String
        Dim I As Short
        I = dvParashot_Data1.Find(MyParasha)
        If I = -1 Then Return MyParasha
        If Eng Then
            T = dvParashot_Data1(I)("English").ToString
        Else
            T = dvParashot_Data1(I)("Hebrew").ToString
        End If
        Return T

    End Function

    ''' <summary>
    ''' KeepSameHebMonth compares against these two exact strings.
    ''' </summary>
    Public Function SignYear(ByVal Hyear As Short) As String
        'Zioni: ModMisc  4_2
        Dim YSign As String

        If IsLeap(Hyear) Then
            YSign = "מעוברת"
        Else
            YSign = "פשוטה"  'Simple
        End If
        Return YSign
    End Function
    ''' <summary>
    ''' Converts at zone 0 both ways, so the calendar day maps directly. Language 0 gives English
    ''' names separated by spaces, 1 gives Gim numerals with Hebrew names, and any other value gives
    ''' French names joined by hyphens; for example day 5 of month 7 in a common year gives
    ''' "5-Nissan-" followed by the year.
    ''' </summary>
    Function DateToHebDateStr(ByVal MyDate As Date, ByVal Language As Byte, Optional ByVal withYear As Boolean = True) As String
        Dim H As Hebrew_Date
        H = JdToHebDate(DateToJD(MyDate, 0), 0)

        Select Case Language
            Case 0 'English
                If withYear Then
                    Return H.Day.ToString & " " & HebMonthNameEng(H.Year, H.Month) & " " & H.Year.ToString
                Else
                    Return H.Day.ToString & " " & HebMonthNameEng(H.Year, H.Month)
                End If

            Case 1 'Hebrew
                Dim Hy As String = ""
                If withYear Then
                    Hy = Gim(H.Year, True)
                    Return Gim(H.Day, True) & " " & HebMonthNameHeb(H.Year, H.Month) & " " & Hy
                Else
                    Return Gim(H.Day, True) & " " & HebMonthNameHeb(H.Year, H.Month)
                End If

            Case Else
                If withYear Then
                    Return H.Day.ToString & "-" & HebMonthNameFrench(H.Year, H.Month) & "-" & H.Year.ToString
                Else
                    Return H.Day.ToString & "-" & HebMonthNameFrench(H.Year, H.Month)
                End If

        End Select

    End Function
    Function DateToHebrew_Date(ByVal MyDate As Date, ByVal TimeZone As Single) As Hebrew_Date
        'from Working Project
        'Tisha BaAv
        'And Some other Place
        Return JdToHebDate(DateToJD(MyDate, TimeZone), TimeZone)
    End Function
    ''' <summary>
    ''' The same zone is used going in and coming out, so the civil day is preserved.
    ''' </summary>
    Function CivilDateToHebrew_Date(ByVal MyDate As Civil_Date, ByVal TimeZone As Single) As Hebrew_Date
        Return JdToHebDate(CivilDateToJD(MyDate, TimeZone), TimeZone)
    End Function
    ''' <summary>
    ''' Packs the result as month * 100 + day; month 7, day 15 gives 715. An unknown Hebrew month
    ''' counts as month 0, and a selCalendar other than the two listed gives 0.
    ''' </summary>
    Function convertMonthAndDayToNumber(ByVal Hy As Short, ByVal MonthStr As String, ByVal DayStr As String, ByVal selCalendar As String) As Short
        Dim _Month As Short
        Dim _Day As Short
        Select Case selCalendar
            Case "Hebrew"
                _Month = HebMonthNumber(Hy, MonthStr)
                _Day = ArcGimNoElef(DayStr)
            Case "Civil"
                _Month = ConvertLmonthNameEng_To_Num(MonthStr)
                _Day = Val(DayStr)
        End Select
        Return (_Month * 100) + _Day
    End Function
    ''' <summary>
    ''' In a leap year, months 6 and 7 both become month 6, with Adar set to 1 or 2, and later
    ''' months shift down; leap month 8 becomes month 7 with Adar 0. In a common year the month is
    ''' copied and Adar stays 0.
    ''' </summary>
    Function Old_Heb_Date_To_New_HebDate(ByVal hd As Hebrew_Date) As Hebrew_Date_1
        Dim hd1 As New Hebrew_Date_1

        hd1.Year = hd.Year
        hd1.Day = hd.Day
        hd1.Hours = hd.Hours
        hd1.DayOfWeek = hd.DayOfWeek
        hd1.Adar = 0
        If IsLeap(hd.Year) Then
            Select Case hd.Month
                Case 1 To 5 'TishreHeshvan...
                    hd1.Month = hd.Month
                Case 6  'Adar TypeA
                    hd1.Adar = 1
                    hd1.Month = 6
                Case 7  'Adar TypeB
                    hd1.Adar = 2
                    hd1.Month = 6
                Case Is > 7 'Nissan...
                    hd1.Month = hd.Month - 1
            End Select
        Else  'not leap
            hd1.Month = hd.Month
        End If

        Return hd1
    End Function
    ''' <summary>
    ''' In a leap year, month 6 with Adar 0 is treated like Adar 2 and becomes month 7, so a plain
    ''' Adar in a leap year maps to the second Adar. Months 7 to 12 become 8 to 13, and other month
    ''' values leave Month unassigned.
    ''' </summary>
    Function New_Heb_Date_To_Old_HebDate(ByVal hd1 As Hebrew_Date_1) As Hebrew_Date
        Dim hd As New Hebrew_Date

        hd.Year = hd1.Year
        hd.Day = hd1.Day
        hd.Hours = hd1.Hours
        hd.DayOfWeek = hd1.DayOfWeek
        If IsLeap(hd1.Year) Then
            Select Case hd1.Month
                Case 1 To 5 'TishreHeshvan...
                    hd.Month = hd1.Month
                Case 6  'Adar (hd1.Adar = 0)  TypeA
                    Select Case hd1.Adar
                        Case 0
                            hd.Month = 7  'Adar B
                        Case 1
                            hd.Month = 6  'Adar 1
                        Case 2
                            hd.Month = 7  'Adar 
                    End Select
                Case 7 To 12 'Nissan...
                    hd.Month = hd1.Month + 1
            End Select
        Else  'not leap
            hd.Month = hd1.Month
        End If

        Return hd

    End Function

    Function GetMonthsInYear(ByVal Hyear As Short) As Short
        If IsLeap(Hyear) Then Return 13 Else Return 12
    End Function

#End Region

#Region "Titles for Printing"
    ''' <summary>
    ''' Month names lose their long prefix and the year numeral loses its leading prefix. If the two
    ''' years differ, "-" and the last three characters of the second year's numeral are appended;
    ''' for example first-year text "ABC" and second-year text "ABD" give "ABC-ABD".
    ''' </summary>
    Public Function HebrewMonthTitle(ByVal FirstDayHebDate As Hebrew_Date, ByVal LastDayHebDate As Hebrew_Date, ByVal withYear As Boolean) As String
        'display 2 Months Titles if needed

        Dim HM1 As String = HebMonthNameHeb(FirstDayHebDate.Year, FirstDayHebDate.Month).Replace("מנחם ", "")
        Dim YH1 As String = Gim(FirstDayHebDate.Year, True).Replace("ה׳", "")
        Dim Y1 As String = HM1

        ' HM1 is reused here for the last month, while Y1 keeps the first month's name.
        HM1 = HebMonthNameHeb(LastDayHebDate.Year, LastDayHebDate.Month).Replace("מנחם ", "")
        Dim YH2 As String = Gim(LastDayHebDate.Year, True).Replace("ה׳", "")

        If YH2 = YH1 Then
            YH2 = ""
        Else
            YH2 = "-" & Right(YH2, 3)
        End If
        If Y1 <> HM1 Then Y1 = Y1 & " - " & HM1
        If withYear Then Y1 = Y1 & " " & YH1 & YH2

        Return Y1

    End Function

#End Region

#Region "Month Name and Number Manipulations"

    ''' <summary>
    ''' The Static tables are built once. Index 0 holds a generic word, and the leap tables put two
    ''' Adars at 6 and 7, so later months sit one index higher. Index 13 in a common year, or 14 in
    ''' a leap year, returns "", and any higher index throws IndexOutOfRangeException.
    ''' </summary>
    Public Function HebMonthNameHeb(ByVal Hyear As Short, ByVal Hmonth As Short, Optional ByVal Chaser As Boolean = False) As String
        Static Ary2() As String = {"חודש", "תשרי", "מרחשון", "כסלו", "טבת", "שבט", "אדר", "ניסן", "אייר", "סיון", "תמוז",
                   "מנחם אב", "אלול", ""}
        Static Ary1() As String = {"חודש", "תשרי", "מרחשון", "כסלו", "טבת", "שבט", "אדר א׳", "אדר ב׳", "ניסן", "אייר", "סיון", "תמוז",
                   "מנחם אב", "אלול", ""}
        Static Ary2Chasser() As String = {"חודש", "תשרי", "חשון", "כסלו", "טבת", "שבט", "אדר", "ניסן", "אייר", "סיון", "תמוז",
                   "אב", "אלול", ""}
        Static Ary1Chasser() As String = {"חודש", "תשרי", "חשון", "כסלו", "טבת", "שבט", "אדר א׳", "אדר ב׳", "ניסן", "אייר", "סיון", "תמוז",
                  "אב", "אלול", ""}

        If Chaser Then
            If IsLeap(Hyear) Then
                Return Ary1Chasser(Hmonth)
            Else
                Return Ary2Chasser(Hmonth)
            End If
        End If

        If IsLeap(Hyear) Then
            Return Ary1(Hmonth)
        Else
            Return Ary2(Hmonth)
        End If
    End Function

    ''' <summary>
    ''' Cleans up the spelling, then returns the table index of the name, or 0 when nothing matches;
    ''' the generic word at index 0 also gives 0.
    ''' </summary>
    Public Function HebMonthNumber(ByVal Hyear As Short, ByVal HmonthName As String, Optional ByVal Allways12Months As Boolean = False) As Short
        Static Ary0() As String = {"חודש", "תשרי", "חשון", "כסלו", "טבת", "שבט", "אדר", "ניסן", "אייר", "סיון", "תמוז",
                  "אב", "אלול", ""}
        Static Ary1() As String = {"חודש", "תשרי", "חשון", "כסלו", "טבת", "שבט", "אדר א", "אדר ב", "ניסן", "אייר", "סיון", "תמוז",
                   "אב", "אלול", ""}
        Dim S As Short
        ' Removing apostrophe and geresh lets input with either mark match the bare Adar entries
        ' in Ary1.
        HmonthName = HmonthName.Replace("'", "")
        HmonthName = HmonthName.Replace("׳", "")


        ' Each spelling variant is reduced to the form used in the tables before the search.
        HmonthName = HmonthName.Replace("מרחשוון", "חשון")
        HmonthName = HmonthName.Replace("מרחשון", "חשון")
        HmonthName = HmonthName.Replace("חשוון", "חשון")
        HmonthName = HmonthName.Replace("מנחם אב", "אב")
        HmonthName = HmonthName.Replace("כסליו", "כסלו")
        HmonthName = HmonthName.Replace("סיוון", "סיון")

        ' Both Adars fold into a single Adar and the 12-month table is used whatever Hyear is, so
        ' later months keep common-year numbers.
        If Allways12Months Then
            HmonthName = HmonthName.Replace("אדר א", "אדר")
            HmonthName = HmonthName.Replace("אדר ב", "אדר")

            For S = 0 To Ary0.Length - 1
                If HmonthName = Ary0(S) Then Return S  'CurMonthName
            Next S

        Else
            If IsLeap(Hyear) Then
                For S = 0 To Ary1.Length - 1
                    If HmonthName = Ary1(S) Then Return S  'CurMonthName
                Next S

            Else
                For S = 0 To Ary0.Length - 1
                    If HmonthName = Ary0(S) Then Return S  'CurMonthName
                Next S
            End If

        End If

        Return 0

    End Function   ' SEE ALSO CivilMonthNameToNumber
    ''' <summary>
    ''' The Hebrew branch always uses the full spellings.
    ''' </summary>
    Public Function HebMonthNameLang(ByVal Hyear As Short, ByVal Hmonth As Short,
                                     ByVal Lang As Byte) As String
        Select Case Lang
            Case 1 'Hebrew
                Return HebMonthNameHeb(Hyear, Hmonth)
            Case 3 'French
                Return HebMonthNameFrench(Hyear, Hmonth)
            Case 7 'Portuguese
                Return HebMonthNamePortuguese(Hyear, Hmonth)
            Case Else
                Return HebMonthNameEng(Hyear, Hmonth)
        End Select
    End Function

#End Region

#Region "MonthNameEng"

    ''' <summary>
    ''' For a leap year, entries 7 to 12 are copied up to 8 to 13, walking downward so each entry is
    ''' read before it is overwritten; then the two Adars go into 6 and 7. In a leap year, month 8
    ''' gives "Nisan" and 13 gives "Elul".
    ''' </summary>
    Public Function HebMonthNameEng(ByVal Hyear As Short, ByVal Hmonth As Short) As String

        Dim Eng(14) As String
        Eng(0) = "Month"
        Eng(1) = "Tishre"
        Eng(2) = "Heshvan"
        Eng(3) = "Kislev"
        Eng(4) = "Teveth"
        Eng(5) = "Shevat"
        Eng(6) = "Adar"
        Eng(7) = "Nisan"
        Eng(8) = "Iyar"
        Eng(9) = "Sivan"
        Eng(10) = "Tamuz"
        Eng(11) = "Av"
        Eng(12) = "Elul"
        Eng(13) = ""
        If IsLeap(Hyear) Then
            For Months = 13 To 8 Step -1
                Eng(Months) = Eng(Months - 1)
            Next Months
            Eng(6) = "Adar A"
            Eng(7) = "Adar B"
            Eng(14) = ""
        End If
        Return Eng(Hmonth)

    End Function

#End Region

#Region "MonthNameFrench"

    ''' <summary>
    ''' Uses the same leap-year shift as HebMonthNameEng, with the same valid index range.
    ''' </summary>
    Public Function HebMonthNameFrench(ByVal Hyear As Short, ByVal Hmonth As Short) As String
        'Take from Place Easy Chabad  Calendar In Francois


        Dim Francais(14) As String
        Francais(0) = "mois"
        Francais(1) = "Tichri"
        Francais(2) = "Heshvan"
        Francais(3) = "Kislev"
        Francais(4) = "Tevet"
        Francais(5) = "Chevat"
        Francais(6) = "Adar"
        Francais(7) = "Nissan"
        Francais(8) = "l'air"
        Francais(9) = "Sivan"
        Francais(10) = "Tammuz"
        Francais(11) = "Av"
        Francais(12) = "Eloul"
        Francais(13) = ""

        If IsLeap(Hyear) Then
            For Months = 13 To 8 Step -1
                Francais(Months) = Francais(Months - 1)
            Next Months
            Francais(6) = "Adar A"
            Francais(7) = "Adar B"
            Francais(14) = ""
        End If
        Return Francais(Hmonth)

    End Function
    ''' <summary>
    ''' Uses the same leap-year shift and index range as HebMonthNameEng.
    ''' </summary>
    Function HebMonthNamePortuguese(ByVal Hyear As Short, ByVal Hmonth As Short) As String
        Dim Portugues(14) As String
        Portugues(0) = "um mês"
        Portugues(1) = "Tishrei"
        Portugues(2) = "Cheshvan"
        Portugues(3) = "Kislev"
        Portugues(4) = "Tevet"
        Portugues(5) = "Tribo"
        Portugues(6) = "Adar"
        Portugues(7) = "Nissan"
        Portugues(8) = "lyar"
        Portugues(9) = "Sivan"
        Portugues(10) = "Tamuz"
        Portugues(11) = "Av"
        Portugues(12) = "Elul"
        Portugues(13) = ""

        If IsLeap(Hyear) Then
            For Months = 13 To 8 Step -1
                Portugues(Months) = Portugues(Months - 1)
            Next Months
            Portugues(6) = "Adar A"
            Portugues(7) = "Adar B"
            Portugues(14) = ""
        End If
        Return Portugues(Hmonth)

    End Function

#End Region

#Region "Count Months In Years"

    ''' <summary>
    ''' Gives the same count as GetMonthsInYear, but has no declared return type.
    ''' </summary>
    Function HebMonthsCount(ByVal Hyear As Short)
        If IsLeap(Hyear) Then Return 13 Else Return 12
    End Function

#End Region

#Region "Convert To String"
    ''' <summary>
    ''' Produces 11 name/value pairs in a fixed order, for example
    ''' "EruvTavshilin|&lt;value&gt;|Hilulot|&lt;value&gt;|...".
    ''' </summary>
    Function DayNameProToString(ByVal DayNamePro As DayNamePro) As String
        Dim MyStr(21) As String
        MyStr(0) = W_EruvTavshilin
        MyStr(1) = DayNamePro.EruvTavshilin.ToString

        MyStr(2) = W_Hilulot
        MyStr(3) = DayNamePro.Hilulot.ToString

        MyStr(4) = W_Nesieem
        MyStr(5) = DayNamePro.Nesieem.ToString

        MyStr(6) = W_ShabatMevarchin
        MyStr(7) = DayNamePro.ShabatMevarchin.ToString

        MyStr(8) = W_YmeRoshChodesh
        MyStr(9) = DayNamePro.YmeRoshChodesh.ToString

        MyStr(10) = W_Zioni
        MyStr(11) = DayNamePro.Zioni.ToString

        MyStr(12) = W_Shovavim
        MyStr(13) = DayNamePro.Shovavim.ToString

        MyStr(14) = W_Bahab
        MyStr(15) = DayNamePro.Bahab.ToString

        MyStr(16) = W_GeshamimChool
        MyStr(17) = DayNamePro.GeshamimChool.ToString

        MyStr(18) = W_DayDescription
        MyStr(19) = DayNamePro.DayDescription.ToString

        MyStr(20) = W_YomKipurKatan
        MyStr(21) = DayNamePro.YomKipurKatan.ToString

        Dim S As String = ""
        ' The "|" goes only between elements, so the string has no trailing separator.
        For I = 0 To MyStr.Length - 1
            S = S & MyStr(I)
            If I < MyStr.Length - 1 Then S = S & "|"
        Next I
        Return S

    End Function

#End Region

    ''' <summary>
    ''' Returns a two-digit month in the 12-month numbering plus a letter: A for ordinary months, B
    ''' and C for the first and second Adar. The codes sort correctly as text, for example "06A"
    ''' &lt; "06B" &lt; "06C" &lt; "07A". Names that do not match come back trimmed.
    ''' </summary>
    Public Function MonthNameToNum(MonthName As String) As String
        ' Removing the two-letter prefix reduces both long spellings of the second month to forms
        ' listed below; it removes that pair of letters wherever it appears.
        MonthName = MonthName.Replace("'", "") : MonthName = MonthName.Replace("׳", "") : MonthName = MonthName.Replace("מר", "")
        Select Case MonthName.Trim
            Case "תשרי" : Return "01A"
            Case "חשוון", "חשון" : Return "02A"
            Case "כסלו", "כסליו" : Return "03A"
            Case "טבת" : Return "04A"
            Case "שבט" : Return "05A"
            Case "אדר" : Return "06A"
            Case "אדר א" : Return "06B"
            Case "אדר ב" : Return "06C"
            Case "ניסן" : Return "07A"
            Case "אייר" : Return "08A"
            Case "סיון", "סיוון" : Return "09A"
            Case "תמוז" : Return "10A"
            Case "מנחם אב", "אב" : Return "11A"
            Case "אלול" : Return "12A"
            Case Else : Return MonthName.Trim
        End Select
    End Function
End Module
