''' <summary>
''' Converts between Julian day numbers and civil dates in the Julian or Gregorian calendar, works
''' out weekdays and regional summer time, and turns a Julian day into display text for a chosen
''' view option. JdToZman is the entry point: it splits the option into "Group/Item" and routes the
''' item to JdToZmanCivil, JdToZmanHebrew, the astronomy, time-formatting and table lookups, or the
''' study-schedule helpers. All of these rely on NJDTLD and LDTNJD for date arithmetic and on
''' JdToDay for weekday numbers, where 1 is Sunday and 7 is Saturday, going by WeekDayNameLang.
''' Julian days are held in universal time. A zone offset plus a summer offset, usually from
''' PlaceProperties, is added when a local date is produced and subtracted when one is read. Several
''' lookup tables are loaded from resources or a file on first use and then kept in module-level
''' fields or Static locals.
''' </summary>
Public Module ModCivilDate
    ''' <summary>
    ''' Module-level string that the "Next Parasha If Chag" branch of JdToZmanHebrew assigns with
    ''' the looked-up parasha text just before returning it.
    ''' </summary>
    Dim P As String = "٠١٢٣٤٥٦٧٨٩"
#Region "General Constants and Variables"
    ''' <summary>
    ''' Values of the Details argument that the "Month" case of JdToZmanCivil recognises: the first
    ''' three characters of the month name, the long name, or the month number.
    ''' </summary>
    Public Const CDF_WordsLong As String = "Words Long"
    Public Const CDF_WordsShort As String = "Words Short"
    Public Const CDF_Num As String = "Num"
    ''' <summary>
    ''' Invariant-culture calendar, used only by the "Weeks numbers" case of JdToZmanCivil to
    ''' compute the week of the year.
    ''' </summary>
    Dim myCal As Globalization.Calendar = Globalization.CultureInfo.InvariantCulture.Calendar

    ''' <summary>
    ''' Region names compared against PlaceProperties.sRegion. AutoSummerTime picks its
    ''' daylight-saving rule from them, IsChool returns False only for Israel, and the "Mashiv
    ''' Haruach" case checks US and Europe. IsChool and that case trim sRegion before comparing;
    ''' AutoSummerTime compares it as it stands.
    ''' </summary>
    Public Const Region_Israel As String = "Israel"
    Public Const Region_US As String = "US"
    Public Const Region_OLD_US As String = "OLD_US"
    Public Const Region_Canada As String = "Canada"
    Public Const Region_Europe As String = "Europe"
    Public Const Region_Brazil As String = "Brazil"
    Public Const Region_Mexico As String = "Mexico"
    Public Const Region_Else As String = "Else"
    ''' <summary>
    ''' Named Boolean values used as Case labels when a Select Case runs on a Boolean flag, for
    ''' example Select Case OldToNew with Case b_First. Several methods declare a local constant
    ''' with the same name.
    ''' </summary>
    Public Const b_Last As Boolean = False
    Public Const b_First As Boolean = True
    ''' <summary>
    ''' Cache for the day/month time table of the lookup function further down. It is filled on the
    ''' first call and reused afterwards; the view is sorted on column AA so that DataView.Find can
    ''' search by key.
    ''' </summary>
    Dim dtRavDebelitski As DataTable
    Dim dvRavDebelitski As DataView
    ''' <summary>
    ''' These choose the Israeli rule in AutoSummerTime. Summer2013 is tested first and starts as
    ''' True, so NewIsraelSummerTime matters only after Summer2013 is cleared. With both False, the
    ''' rule tied to the Hebrew year is used.
    ''' </summary>
    Public Summer2013 As Boolean = True
    Public NewIsraelSummerTime As Boolean
#End Region
    Public dtParashotNames As New DataTable
    Public dvParashotNames As New DataView
    Public dtDescriptionDictionary As New DataTable
    Public dvDescriptionDictionary As New DataView

#Region "General beginning"

    ''' <summary>
    ''' Turns a selected Hebrew date and a start/end month-and-day range into numbers in the chosen
    ''' calendar. N is month*100+day of the selected date, so month 6 day 14 gives 614. nStart and
    ''' nEnd come from convertMonthAndDayToNumber for the matching Hebrew or civil year. For "Civil"
    ''' the Hebrew date is first converted with nTimeZone. Any other CalendarType leaves all three
    ''' ByRef outputs untouched.
    ''' </summary>
    Public Sub getStartEndDate_a_Num(ByVal nTimeZone As Single, selHebDate As CSS.Hebrew_Date, ByVal CalendarType As String, ByVal StartMonth As String, ByVal EndMonth As String, ByVal StartDay As String, ByVal EndDay As String, ByRef N As Integer, ByRef nStart As Short, ByRef nEnd As Short)

        Const b_First = True
        Select Case CalendarType
            Case "Hebrew"
                Dim LeapYear As Boolean = IsLeap(selHebDate.Year)
                If LeapYear Then
                    Select Case LeapYear
                        Case b_First
                            If StartMonth = "אדר" Then StartMonth = "אדר ב'"
                            If EndMonth = "אדר" Then EndMonth = "אדר ב'"
                    End Select
                Else
                    If StartMonth = "אדר ב'" Then StartMonth = "אדר"
                    ' A range that starts in Adar I, a month a common year lacks, is moved to the
                    ' first day of Adar (day letter א).
                    If StartMonth = "אדר א'" Then
                        StartMonth = "אדר"
                        StartDay = "א"
                    End If
                    If EndMonth = "אדר ב'" Then EndMonth = "אדר"
                    If EndMonth = "אדר א'" Then
                        EndMonth = "שבט"
                        EndDay = "ל"
                    End If
                End If

                ' Both ends are converted with the selected Hebrew year, after the Adar names have
                ' been adjusted for that year's type.
                nStart = convertMonthAndDayToNumber(selHebDate.Year, StartMonth, StartDay, CalendarType)
                nEnd = convertMonthAndDayToNumber(selHebDate.Year, EndMonth, EndDay, CalendarType)
                N = selHebDate.Month * 100 + selHebDate.Day
            Case "Civil"
                Dim civDate As CSS.Civil_Date = HebDateToCivilDate(selHebDate, nTimeZone)
                nStart = convertMonthAndDayToNumber(civDate.Year, StartMonth, StartDay, CalendarType)
                nEnd = convertMonthAndDayToNumber(civDate.Year, EndMonth, EndDay, CalendarType)
                N = CInt(civDate.Month * 100 + civDate.Day)
        End Select
    End Sub

#End Region
#Region "General Date Functions"
    ''' <summary>
    ''' Returns the universal-time Julian day of a local Date. The time of day in hours goes to
    ''' LDTNJD, which subtracts TimeZone/24. The summer argument is passed as 0, so TimeZone must
    ''' already include any summer shift. A further 1e-10 hours, well under a microsecond, is added
    ''' to the hours.
    ''' </summary>
    Function DateToJD(ByVal MyDate As Date, ByVal TimeZone As Single) As Double
        Dim z_w As Double
        Dim z_jd As Double
        z_w = MyDate.TimeOfDay.TotalHours
        LDTNJD(z_jd, TimeZone, 0, MyDate.Year, MyDate.Month, MyDate.Day, z_w + 0.0000000001)

        DateToJD = z_jd
    End Function
    ''' <summary>
    ''' Builds a System.Date from a Civil_Date and carries the fractional Hours along. The Date
    ''' constructor throws if Year, Month or Day is out of range.
    ''' </summary>
    Function CivilDateToDate(ByVal MyDate As CSS.Civil_Date) As Date
        Return New Date(MyDate.Year, MyDate.Month, MyDate.Day).AddHours(MyDate.Hours)
    End Function
    ''' <summary>
    ''' Converts a local civil date and hours to a UT Julian day. LDTNJD subtracts TimeZone, which
    ''' must already include any summer offset because 0 is passed for summer.
    ''' </summary>
    Function CivilDateToJD(ByVal MyDate As CSS.Civil_Date, ByVal TimeZone As Double) As Double
        Dim z_w As Double
        LDTNJD(z_w, TimeZone, 0, MyDate.Year, MyDate.Month, MyDate.Day, MyDate.Hours)
        CivilDateToJD = z_w
    End Function
    ''' <summary>
    ''' Weekday number 1..7 of the local civil date. LDTNJD removes the zone offset and JdToDay adds
    ''' it back, so the day counted is the local one and not the UT one.
    ''' </summary>
    Function CivilDateToDay(ByVal MyDate As CSS.Civil_Date, ByVal TimeZone As Double) As Short
        Dim z_jd As Double
        LDTNJD(z_jd, TimeZone, 0, MyDate.Year, MyDate.Month, MyDate.Day, MyDate.Hours)
        Return JdToDay(z_jd, TimeZone)
    End Function
    ''' <summary>
    ''' Builds a title for a span of civil dates. It takes the language-1 month name from
    ''' LangLoaziMonthName for the first date and, when the last date's month name differs, appends
    ''' " - " and that name. Months 3 and 4 give both names joined by a dash; months 3 and 3 give
    ''' one name. Years are not compared.
    ''' </summary>
    Function CivilMonthTitle(ByVal FirstDayCivilDate As CSS.Civil_Date, ByVal LastDayCivilDate As CSS.Civil_Date)
        Dim FirstMonthName As String
        Dim LastMonthName As String
        FirstMonthName = LangLoaziMonthName(FirstDayCivilDate.Month, 1)
        LastMonthName = FirstMonthName
        LastMonthName = LangLoaziMonthName(LastDayCivilDate.Month, 1)
        If FirstMonthName <> LastMonthName Then
            FirstMonthName = FirstMonthName & " - " & LastMonthName
        End If

        Return FirstMonthName
    End Function

    ''' <summary>
    ''' Adds a possibly fractional number of days by converting to a Julian day with zone 0 and
    ''' back. Month and year carry-over therefore come from NJDTLD: day 31 of month 1 plus 1 day
    ''' yields day 1 of month 2, and a negative AddDays moves backwards the same way.
    ''' </summary>
    Public Function AddDaysToCivilDate(ByVal MyDate As CSS.Civil_Date, ByVal AddDays As Single) As CSS.Civil_Date
        Dim rJd As Double
        Dim rTimeZone As Integer
        rTimeZone = 0
        LDTNJD(rJd, rTimeZone, 0, MyDate.Year, MyDate.Month, MyDate.Day, MyDate.Hours)
        rJd = rJd + AddDays
        Return JdToCivilDate(rJd, rTimeZone)
    End Function
    ''' <summary>
    ''' Shifts the month field and wraps once across a year boundary. Month 11 plus 3 gives month 2
    ''' of the next year; month 1 minus 1 gives month 12 of the previous year. Because it wraps only
    ''' once, the result stays in 1..12 only when the raw sum lies between -11 and 24. Day and Hours
    ''' are kept, so day 31 moved into a 30-day month is not clamped. A fractional AddMonths is
    ''' rounded by CShort after the addition.
    ''' </summary>
    Public Function AddMonthsToCivilDate(ByVal MyDate As CSS.Civil_Date, ByVal AddMonths As Single) As CSS.Civil_Date
        MyDate.Month = CShort(MyDate.Month + AddMonths)
        Select Case MyDate.Month
            Case Is <= 0
                MyDate.Month += 12
                MyDate.Year -= 1
            Case Is > 12
                MyDate.Month -= 12
                MyDate.Year += 1
        End Select

        Return MyDate

    End Function
    ''' <summary>
    ''' Total offset from UT in hours for a place: the standard zone plus the summer shift.
    ''' </summary>
    Friend Function Tz_Sm(ByVal TP As CSS.PlaceProperties) As Single
        Return TP.nTimeZone + TP.nSummer
    End Function
    ''' <summary>
    ''' Converts a day between the ordinary civil calendar and a second 12-month layout of the same
    ''' year. Moldd holds the real month lengths, with February at 28 or 29 days. Mnew gives odd
    ''' months 31 days and even months 30, except month 11, which has 30 days in a common year and
    ''' 31 in a leap year, so both layouts total 365 or 366. With OldToNew True the old month and
    ''' day become a day of year and are split again into new months. Otherwise NewMonth and NewDay
    ''' are read and OldMonth and OldDay are written.
    ''' </summary>
    Friend Sub NewLdate(ByVal Lyear As Int16, ByRef OldMonth As Int16, ByRef OldDay As Int16, ByRef NewMonth As Int16, ByRef NewDay As Int16, ByRef OldToNew As Boolean)
        'This code convert old civil day into new , if new ye
        Const b_First As Boolean = True
        ' Index 0 of both arrays is unused; months are stored at indexes 1..12.
        Dim Moldd(12) As Int16
        Dim Mnew(12) As Int16
        Dim SumMonth As Int16

        'convert month length to string
        Dim MonthDaysStr As String = "31 28 31 30 31 30 31 31 30 31 30 31 "

        Dim Month As Int16
        Dim i1 As Int16
        For Month = 1 To 12
            ' Each month length takes three characters of MonthDaysStr, so Mid at Month*3-2 reads
            ' two digits: month 1 starts at position 1 ("31") and month 2 at position 4 ("28").
            i1 = CInt(Val(Mid(MonthDaysStr, Month * 3 - 2, 2)))
            ' The leap rules apply in order, each able to override the last. Divisible by 4 gives
            ' 29, divisible by 100 drops back to 28, and divisible by 400 restores 29.
            If Month = 2 Then
                If (Lyear Mod 4) = 0 Then
                    i1 = 29
                End If
                If (Lyear Mod 100) = 0 Then
                    i1 = 28
                End If
                If (Lyear Mod 400) = 0 Then
                    i1 = 29
                End If
            End If

            Moldd(Month) = i1
        Next

        For Month = 1 To 12
            ' Month Mod 2 is 1 for odd months, so month 3 gets 30 + 1 = 31 and month 4 gets 30.
            i1 = 30 + (Month Mod 2) ' 1=January, number of days For i month
            ' Month 11 follows the leap rule instead, so the new layout matches the year's 365 or
            ' 366 days.
            If (Month = 11) Then
                i1 = 30
                If (Lyear Mod 4) = 0 Then
                    i1 = 31
                End If
                If (Lyear Mod 100) = 0 Then
                    i1 = 30
                End If
                If (Lyear Mod 400) = 0 Then
                    i1 = 31
                End If
            End If

            Mnew(Month) = i1
        Next

        Dim SumNew As Int16 = 0
        Select Case OldToNew
            Case b_First
                SumMonth = 0
                ' Builds the day of year from the old month lengths, then uses up whole new months
                ' while the next one still ends before that day. Example for a common year, old
                ' month 3 day 1: SumMonth = 31 + 28 + 1 = 60. New month 1 (31 days) is used up,
                ' and month 2 would reach 61, which is not below 60, so the loop stops with Month
                ' = 1. That gives NewMonth 2 and NewDay 60 - 31 = 29. The strict comparison keeps
                ' the last day of a month in that month.
                For Month = 1 To OldMonth - 1
                    SumMonth += Moldd(Month)

                Next
                SumMonth += OldDay

                Month = 0

                While SumNew + Mnew(Month + 1) < SumMonth
                    Month += 1
                    SumNew += Mnew(Month)
                End While

                NewMonth = CType(Month + 1, Int16) 'Convert to 1..12 from old zero base
                NewDay = CType(SumMonth - SumNew, Int16)
            Case Else
                SumMonth = 0
                ' The reverse direction builds the day of year from the new month lengths and
                ' splits it with the old ones, using the same strict test and a fresh running
                ' total.
                For Month = 1 To NewMonth - 1
                    SumMonth += Mnew(Month)
                Next
                SumMonth += NewDay

                Month = 0
                SumNew = 0 'In this case they Do Not need to accumolate

                While SumNew + Moldd(Month + 1) < SumMonth
                    Month += 1
                    SumNew += Moldd(Month)

                End While
                OldMonth = CType(Month + 1, Int16) 'Convert to 1..12 from old zero base
                OldDay = CType(SumMonth - SumNew, Int16)
        End Select
    End Sub
    ''' <summary>
    ''' Packs the four parts into a Civil_Date without checking their ranges.
    ''' </summary>
    Function CivilDate(ByVal Year As Short, ByVal Month As Short, ByVal Day As Short, ByVal Hrs As Double) As CSS.Civil_Date
        CivilDate.Year = Year
        CivilDate.Month = Month
        CivilDate.Day = Day
        CivilDate.Hours = Hrs
        Return CivilDate
    End Function
    ''' <summary>
    ''' Converts a Julian day to a local System.Date: NJDTLD applies TimeZone, then the parts and
    ''' the hours build the Date. On any error a fixed far-future sentinel date is returned instead
    ''' of raising. One such error: NJDTLD returns early and leaves Ly, Lm and Ld at 0, and the Date
    ''' constructor then throws.
    ''' </summary>
    Function JdToDate(ByVal JD As Double, ByVal TimeZone As Double) As Date
        'JD =2415018.5 ' where jd is larger than one billion and smaller than minus  billion=1000,000,000
        Dim Ly, Lm, Ld As Int16
        Dim Hrs As Single
        On Error GoTo L0
        NJDTLD(JD, TimeZone, 0, Ly, Lm, Ld, Hrs)
        Return New Date(Ly, Lm, Ld).AddHours(Hrs)
        Exit Function
L0:
        Return New Date(9999, 9, 9)

    End Function
    ''' <summary>
    ''' Same conversion, returning a Civil_Date. CivilDate does not check ranges, so an early return
    ''' from NJDTLD gives zero year, month and day rather than the sentinel. The sentinel appears
    ''' only when a step raises.
    ''' </summary>
    Function JdToCivilDate(ByVal JD As Double, ByVal TimeZone As Double) As CSS.Civil_Date
        'JD =2415018.5 ' where jd is larger than one billion and smaller than minus  billion=1000,000,000
        Dim Ly, Lm, Ld As Int16
        Dim Hrs As Single
        On Error GoTo L0
        NJDTLD(JD, TimeZone, 0, Ly, Lm, Ld, Hrs)
        Return CivilDate(Ly, Lm, Ld, Hrs)
        Exit Function
L0:
        Return CivilDate(9999, 9, 9, 12)

    End Function
    ''' <summary>
    ''' Hour of day as a decimal, built from hour, minute and second; milliseconds are ignored. For
    ''' example, 13:30:36 gives 13 + 0.5 + 0.01 = 13.51.
    ''' </summary>
    Public Function Date_To_Hour(ByVal D As Date) As Single
        Dim TotalHrs As Single
        TotalHrs = D.Hour + D.Minute / 60 + D.Second / 3600
        Return TotalHrs

    End Function
    ''' <summary>
    ''' Parses "H", "H:M" or "H:M:S" into decimal hours with Val, so a non-numeric part counts as 0;
    ''' "5:30:36" gives 5.51. Four or more parts give 0. An empty string splits into one empty part
    ''' and also gives 0.
    ''' </summary>
    Public Function TimeString_To_Hour(ByVal TimeString As String) As Double
        Dim t() As String = TimeString.Split(":")
        Dim SelHour As Double
        Select Case t.Length
            Case 1
                SelHour = CDbl(Val(t(0)))
            Case 2
                SelHour = CDbl(Val(t(0)) + Val(t(1)) / 60)
            Case 3
                SelHour = CDbl(Val(t(0)) + Val(t(1)) / 60 + Val(t(2)) / (3600))
            Case Else
                SelHour = 0
        End Select
        Return SelHour
    End Function
    ''' <summary>
    ''' Returns a weekday name for day numbers 1 (Sunday) to 7 by language code: 0 English, 3
    ''' French, 7 Brazilian Portuguese, 6 Persian script, 5 a Hebrew-script set, and Hebrew for any
    ''' other code. Out-of-range day numbers return a placeholder. Code 5 is the exception: it has
    ''' no Case Else, so it returns the empty string assigned first.
    ''' </summary>
    Function WeekDayNameLang(ByVal i As Short, ByVal MyLanguage As Byte) As String
        'This function returns day of the week
        WeekDayNameLang = ""
        Select Case MyLanguage
            Case 0 'English
                Select Case i
                    Case 1
                        Return "Sunday"
                    Case 2
                        Return "Monday"
                    Case 3
                        Return "Tuesday"
                    Case 4
                        Return "Wednesday"
                    Case 5
                        Return "Thursday"
                    Case 6
                        Return "Friday"
                    Case 7
                        Return "Saturday "
                    Case Else
                        Return "אין"
                End Select
            Case 3
                Select Case i
                    Case 1
                        Return "dimanche"
                    Case 2
                        Return "lundi"
                    Case 3
                        Return "mardi"
                    Case 4
                        Return "mercredi"
                    Case 5
                        Return "jeudi"
                    Case 6
                        Return "vendredi"
                    Case 7
                        Return "shabbat"
                    Case Else
                        Return "-"
                End Select

            Case 7 'Brazilian Portuguese
                Select Case i
                    Case 1
                        Return "Domingo"
                    Case 2
                        Return "Segunda"
                    Case 3
                        Return "Terça"
                    Case 4
                        Return "Quarta"
                    Case 5
                        Return "Quinta"
                    Case 6
                        Return "Sexta"
                    Case 7
                        Return "Sábado"
                    Case Else
                        Return "-"
                End Select
            Case 6
                Select Case i
                    Case 1
                        Return "یکشنبه"
                    Case 2
                        Return "دوشنبه"
                    Case 3
                        Return "سه شنبه"
                    Case 4
                        Return "چهارشنبه"
                    Case 5
                        Return "پنجشنبه"
                    Case 6
                        Return "جمعه"
                    Case 7
                        Return "شبات"
                    Case Else
                        Return "אין"
                End Select

            Case 5
                Select Case i
                    Case 1
                        Return "זונטאג"
                    Case 2
                        Return "מאנטאג"
                    Case 3
                        Return "דינסטאג"
                    Case 4
                        Return "מיטוואך"
                    Case 5
                        Return "דאנערשטאג"
                    Case 6
                        Return "פרייטאג"
                    Case 7
                        ' GM turns the ^ in this literal into a double-quote mark, so the
                        ' abbreviation can be written inside a VB string.
                        Return GM("שב^ק")
                End Select
            Case Else
                Select Case i
                    Case 1
                        Return "ראשון"
                    Case 2
                        Return "שני"
                    Case 3
                        Return "שלישי"
                    Case 4
                        Return "רביעי"
                    Case 5
                        Return "חמישי"
                    Case 6
                        Return "שישי"
                    Case 7
                        Return "שבת"
                    Case Else
                        Return "אין"
                End Select
        End Select
    End Function
    ''' <summary>
    ''' Returns 1 when the UT Julian day falls inside the summer-time window of TP.sRegion for its
    ''' civil year, and 0 otherwise. The window edges are worked out on every call at hour 2 of
    ''' standard local time; TP_tmp2 copies the zone with nSummer set to 0. The edges are compared
    ''' strictly, so an instant exactly on an edge counts as winter. Brazil, regions not listed and
    ''' JD = 0 give 0. Each path assigns its Static locals before reading them, so nothing carries
    ''' over from an earlier call.
    ''' </summary>
    Function AutoSummerTime(ByVal JD As Double, ByVal TP As CSS.PlaceProperties) As Short
        Static Fm As Short
        Static Summer_Start As Double
        Static Cairo_Start As Double
        Static Summer_End As Double
        Static LdateMonth As Short
        Static LdateYear As Short
        Static LdateDay As Short
        Static LeYear_Heb As Short
        Static heMonth As Short
        Static heDay As Short
        Static Cairo_End As Double
        Static Hrs As Single

        'Next 25 condition is introduced to remove problem that started when shabat Sol 23:02:02 is mistakenly identified in summer time in zemanim5.mdb
        If JD = 0 Then Return 0
        Dim TP_tmp2 As New CSS.PlaceProperties
        TP_tmp2.nTimeZone = TP.nTimeZone
        TP_tmp2.nSummer = 0


        ' The civil year of the instant, in standard local time, selects which year's edges are
        ' built.
        NJDTLD(JD, TP.nTimeZone, 0, LdateYear, LdateMonth, LdateDay, Hrs)

        Select Case TP.sRegion
            Case Region_OLD_US
                ' FindDayInMonth arguments are: weekday 1 (Sunday); search forward from day 1
                ' (True) or back from the month's last day (False); occurrence count; month; year;
                ' hour 2. So the lines passing False give the last Sunday of the month.
                Summer_Start = FindDayInMonth(1, True, 1, 4, LdateYear, 2, TP_tmp2) 'First Sunday in April
                Summer_End = FindDayInMonth(1, False, 1, 10, LdateYear, 2, TP_tmp2)
            Case Region_US, Region_Canada
                Summer_Start = FindDayInMonth(1, True, 2, 3, LdateYear, 2, TP_tmp2) ' Second sunday in march
                Summer_End = FindDayInMonth(1, True, 1, 11, LdateYear, 2, TP_tmp2) ' First Sunday in November
            Case Region_Mexico
                Summer_Start = FindDayInMonth(1, True, 1, 4, LdateYear, 2, TP_tmp2) 'First Sunday in April
                Summer_End = FindDayInMonth(1, False, 1, 10, LdateYear, 2, TP_tmp2)
            Case Region_Europe
                Summer_Start = FindDayInMonth(1, False, 1, 3, LdateYear, 2, TP_tmp2) 'Last Sunday in March
                Summer_End = FindDayInMonth(1, False, 1, 10, LdateYear, 2, TP_tmp2)
            ' Start: 30 April minus its weekday number Fm plus 6 lands on weekday 6 of the same
            ' Sunday-based week. That day is moved back a week when it is after the 30th, so the
            ' result is the last weekday-6 day on or before 30 April. For example, Fm = 3 gives 30
            ' - 3 + 6 = 33, and minus 7 gives 26.
            Case "Cairo"
                LDTNJD(Cairo_Start, TP.nTimeZone, 0, LdateYear, 4, 30, 2)
                Fm = JdToDay(Cairo_Start, TP_tmp2.nSummer + TP_tmp2.nTimeZone)
                Summer_Start = Cairo_Start - Fm + 6 ' Last saturday in April
                If Fm < 6 Then
                    Summer_Start = Summer_Start - 7
                End If

                ' End: the same method with weekday 5, counting from 30 September, giving the last
                ' weekday-5 day on or before that date.
                LDTNJD(Cairo_End, TP.nTimeZone, 0, LdateYear, 9, 30, 2)
                Fm = JdToDay(Cairo_End, TP_tmp2.nSummer + TP_tmp2.nTimeZone)
                Summer_End = Cairo_End - Fm + 5 ' Last Thursday in September
                If Fm < 5 Then
                    Summer_End = Summer_End - 7
                End If

            ' Reversed pattern: summer ends on the first Sunday of April and starts on the first
            ' Sunday of October. The result is 0 only strictly between those two days and 1
            ' otherwise, and it is returned here without the shared test at the end.
            Case "Australasia"
                Summer_End = FindDayInMonth(1, True, 1, 4, LdateYear, 2, TP_tmp2) 'First Sunday in April
                Summer_Start = FindDayInMonth(1, True, 1, 10, LdateYear, 2, TP_tmp2)
                If JD > Summer_End And JD < Summer_Start Then
                    Return 0
                Else
                    Return 1
                End If
            Case Region_Brazil
                Return 0
            Case Region_Israel

                ' Start is 31 March minus Fm minus 1: one day before the Saturday that precedes
                ' the Sunday opening 31 March's week, which makes it weekday 6. If 31 March is
                ' weekday 4, the start is 31 - 4 - 1 = 26, two days before Sunday the 28th. End is
                ' 31 October minus Fm plus 1, the last Sunday on or before 31 October.
                If Summer2013 Then
                    Dim d As CSS.Civil_Date = JdToCivilDate(JD, TP_tmp2.nTimeZone)
                    'Start jewish summer time 2013
                    Dim Summer_Start2013 As Double = CivilDateToJD(CivilDate(d.Year, 3, 31, 2), TP_tmp2.nTimeZone)
                    Fm = JdToDay(Summer_Start2013, TP_tmp2.nSummer + TP_tmp2.nTimeZone)
                    Summer_Start = Summer_Start2013 - Fm - 1 'last Friday
                    Dim Summer_End2013 As Double = CivilDateToJD(CivilDate(d.Year, 10, 31, 2), TP_tmp2.nTimeZone)
                    Fm = JdToDay(Summer_End2013, TP_tmp2.nSummer + TP_tmp2.nTimeZone)
                    Summer_End = Summer_End2013 - Fm + 1 ' Sunday
                ElseIf NewIsraelSummerTime Then
                    Dim d As CSS.Civil_Date = JdToCivilDate(JD, TP_tmp2.nTimeZone)
                    'Start jewish summer time Civil
                    Dim Summer_Start2014 As Double = CivilDateToJD(CivilDate(d.Year, 3, 31, 2), TP_tmp2.nTimeZone)
                    Fm = JdToDay(Summer_Start2014, TP_tmp2.nSummer + TP_tmp2.nTimeZone)
                    Summer_Start = Summer_Start2014 - Fm - 1 'last Friday
                    Dim Summer_End2014 As Double = CivilDateToJD(CivilDate(d.Year, 10, 1, 2), TP_tmp2.nTimeZone)
                    Fm = JdToDay(Summer_End2014, TP_tmp2.nSummer + TP_tmp2.nTimeZone)
                    Summer_End = Summer_End2014 - Fm + 8
                    Dim RH_tmp As CSS.Hebrew_Date = JdToHebDate(Summer_End, TP_tmp2.nTimeZone)
                    'Cancel israeli summer time if Rh is Tish 2
                    If RH_tmp.Month = 1 And RH_tmp.Day = 2 Then Summer_End += 1
                Else
                    ' Rule tied to the Hebrew year: the civil year is taken as the Hebrew year
                    ' minus 3760. Start is the last weekday-6 day on or before 1 April. It comes
                    ' from 2 April minus Fm plus 6, less a week when Fm is at most 6, so Fm = 7
                    ' gives 1 April itself. End is the Sunday on or before day 10 of Hebrew month
                    ' 1, found as that day's JD minus Fm plus 1.
                    NJDTHD(JD, TP.nTimeZone, 0, LeYear_Heb, heMonth, heDay, Hrs)
                    'Start jewish summer time
                    LdateYear = LeYear_Heb - 3760
                    Dim Summer_Start2009 As Double
                    LDTNJD(Summer_Start2009, TP.nTimeZone, 0, LdateYear, 4, 2, 2)
                    Fm = JdToDay(Summer_Start2009, TP_tmp2.nSummer + TP_tmp2.nTimeZone)
                    Summer_Start = Summer_Start2009 - Fm + 6
                    If Fm <= 6 Then
                        Summer_Start = Summer_Start - 7
                    End If

                    Dim Summer_End2009 As Double = HebDateToJd(HebrewDate(LeYear_Heb, 1, 10, 2), TP_tmp2.nTimeZone)
                    Fm = JdToDay(Summer_End2009, TP_tmp2.nSummer + TP_tmp2.nTimeZone)
                    Summer_End = Summer_End2009 - Fm + 1
                    If Fm < 1 Then
                        Summer_End = Summer_End - 7
                    End If
                End If

            Case Else
                Return 0
        End Select
        If JD > Summer_Start And JD < Summer_End Then
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Returns the UT Julian day of the DaysCount-th occurrence of weekday Day in Month, at local
    ''' standard Hour. A forward search steps +1 from day 1 and a backward one steps -1 from the
    ''' last day given by MonthDays, until JdToDay matches. DaysCount - 1 whole weeks are then added
    ''' in the same direction. Example: if day 1 is weekday 4, a forward search for weekday 1 stops
    ''' at day 5, and DaysCount 2 moves it to day 12.
    ''' </summary>
    Private Function FindDayInMonth(ByVal Day As Short, ByVal IsFirstDay As Boolean, ByVal DaysCount As Short, ByVal Month As Short, ByVal Year As Short, ByVal Hour As Single, ByVal tp As CSS.PlaceProperties) As Double
        Const b_First = True
        Dim JD As Double = 0
        Dim cDays As Int16 = 0
        Select Case IsFirstDay
            Case b_First
                LDTNJD(JD, tp.nTimeZone, 0, Year, Month, 1, Hour)
                cDays = 1
            Case Else

                Dim z1 As Int16 = MonthDays(Year, Month)
                LDTNJD(JD, tp.nTimeZone, 0, Year, Month, z1, Hour)
                cDays = -1
        End Select
        While JdToDay(JD, tp.nTimeZone) <> Day
            JD += cDays
        End While

        Return JD + cDays * 7 * (DaysCount - 1)
    End Function
    ''' <summary>
    ''' Time of day from the fractional part of the JD, which starts at noon, shifted by the zone
    ''' and summer offsets. 24*(fraction - 0.5) lies in [-12, 12), so negative values are wrapped by
    ''' adding 24: fraction 0.25 with zone 2 gives -6 + 2 = -4, shown as 20:00. Results of 24 or
    ''' more are not wrapped and become a TimeSpan longer than one day.
    ''' </summary>
    Public Function NjdToTimeSpan(ByVal JD As Double, ByVal TP As CSS.PlaceProperties) As System.TimeSpan
        'The function converts nJD converts time to Timespan format
        Dim myHour As Double = 24 * ((JD - Int(JD) - 0.5)) + TP.nTimeZone + TP.nSummer
        If myHour < 0 Then myHour += 24
        Return TimeSpan.FromHours(myHour)
    End Function

    ''' <summary>
    ''' Converts a UT Julian day to local civil year, month, day and hours with the standard integer
    ''' algorithm, after adding TimeZone + Summer. A JD beyond ±1e10 leaves Ly, Lm, Ld and Hours as
    ''' the caller passed them. A value CInt cannot hold leaves the date parts unchanged but Hours
    ''' already set.
    ''' </summary>
    Sub NJDTLD(ByVal JD As Double, ByVal TimeZone As Double, ByVal Summer As Double, ByRef Ly As Int16, ByRef Lm As Int16, ByRef Ld As Int16, ByRef Hours As Double)
        Dim a As Integer
        Dim b As Integer
        Dim c As Integer
        Dim d As Integer
        Dim e As Integer
        Dim f As Integer
        Dim g As Integer
        Dim i As Integer
        If Math.Abs(JD) > 10000000000.0 Then Exit Sub
        Hours = Fnw1(JD + 0.5) * 24 + TimeZone + Summer
        Hours = FNW24(Hours)
        ' CInt rounds to the nearest whole number. Every instant from local midnight to just
        ' before the next one therefore maps to the day number reached at that day's local noon.
        ' An exact midnight value is rounded half to even.
        Try
            'I have use some problem with jd=2533197.00
            i = CInt(JD + (TimeZone + Summer) / 24)
        Catch ex As Exception
            Exit Sub
        End Try

        ' From day number 2299161 on, the Gregorian correction is applied. g counts elapsed
        ' centuries, and adding 1 + g - Int(g/4) days moves the count into the Julian-calendar
        ' frame the rest of the routine works in. Below that number the count is used as it is,
        ' which gives Julian-calendar dates.
        f = 2299161
        If i >= f Then
            g = Int((i - 1867216 - 0.25) / 36524.25)
            c = i + 1 + g - Int(0.25 * g)
        Else
            c = i
        End If

        ' 6680 + (e - 2439870 - 122.1)/365.25 equals (e - 122.1)/365.25, because 6680 * 365.25 =
        ' 2439870. Worked example for day number 2451545: g = 15, c = 2451558, e = 2453082, b =
        ' 6715, g becomes 2452653, e - g = 429, d = 14, and day = 429 - 428 = 1.
        e = c + 1524
        b = Int(6680 + (e - 2439870 - 122.1) / 365.25)
        g = CInt(365 * b + Int(0.25 * b))
        d = Int((e - g) / 30.6001)
        i = e - g - Int(30.6001 * d)
        a = d - 1

        ' Months run from March, so d is 14 or 15 for January and February and a = d - 1 wraps to
        ' 1 or 2. Those two months take b - 4715 as the year, and every later month takes one
        ' less; in the example a = 13 wraps to 1 and the year is 6715 - 4715.
        If (a > 12) Then
            a = a - 12

        End If
        f = b - 4715
        If (a > 2) Then f -= 1
        Lm = CShort(a)
        Ld = CShort(i)

        Ly = CShort(f)


    End Sub

    Function GetWeekNumber(ByVal SelCivilDate As CSS.Civil_Date, ByVal CalendarWeekRule As System.Globalization.CalendarWeekRule) As Short


        Dim yearStartDay As Integer = JdToDay(CivilDateToJD(CivilDate(SelCivilDate.Year, 1, 1, 12), 0), 0)


        Dim SelJd As Long = CivilDateToJD(CivilDate(SelCivilDate.Year, SelCivilDate.Month, SelCivilDate.Day, 12), 0)

        Select Case CalendarWeekRule
            Case Globalization.CalendarWeekRule.FirstDay

            Case Globalization.CalendarWeekRule.FirstFullWeek

            Case Globalization.CalendarWeekRule.FirstFourDayWeek

        End Select

        Return 999
    End Function

    ''' <summary>
    ''' Formats the local civil date of a JD in one of several fixed patterns. Day, month and year
    ''' are not padded unless the pattern says so. "dd/mm/yy" pads the month and a two-digit year.
    ''' The fallback pads both day and month, so day 5 month 3 becomes "05-03-" followed by the
    ''' year. The two Hebrew-named patterns use the language-1 month names from LangLoaziMonthName.
    ''' </summary>
    Function Ldate(ByVal JD As Double, ByVal TimeZone As Double, ByVal Summer As Double, ByVal Format As String) As String
        'We need this function to be faster thenn current method of books
        Dim Lm As Int16
        Dim Ly As Int16
        Dim Ld As Int16
        Dim Hrs As Single

        NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
        ' Month abbreviations are stored in reverse order, four characters each with a leading
        ' space, so Mid at 50 - Lm*4 picks month Lm. Month 1 gives position 46 ("JAN") and month
        ' 12 gives position 2 ("DEC").
        Dim Months = " DEC NOV OCT SEP AUG JUL JUN MAY APR MAR FEB JAN"
        Dim A1 As String = Ld.ToString
        Dim a2 As String = Mid(Months, 50 - Lm * 4, 3)
        Dim A4 As String = Ly.ToString
        Dim MyLdate As String

        Select Case Format
            Case "יום חודש שנה"
                MyLdate = A1 & " " & LangLoaziMonthName(Lm, 1) & " " & A4
            Case "חודש ושנה"
                MyLdate = LangLoaziMonthName(Lm, 1) & " " & A4

            Case "dd-mmm-yyyy"
                MyLdate = A1 & "-" & a2 & "-" & A4
            Case "dd/mm/yy"
                MyLdate = A1 & "/" & Strings.Format(Lm, "00") & "/" & Strings.Format(Ly Mod 100, "00")
            Case "dd-mm-yyyy"
                MyLdate = A1 & "-" & Lm.ToString & "-" & A4
            Case "yyyy-mm-dd"
                MyLdate = A4 & "-" & Lm.ToString & "-" & A1
            Case "mm-dd-yyyy"
                MyLdate = Lm.ToString & "-" & A1 & "-" & A4
            Case "dd-mmm"
                MyLdate = A1 & "-" & a2
            Case "mmm-dd-yyyy"
                MyLdate = a2 & "-" & A1 & "-" & A4
            Case "mmm-dd"
                MyLdate = a2 & "-" & A1
            Case "mmm/dd"
                MyLdate = a2 & "/" & A1
            Case "mmm-yyyy"
                MyLdate = a2 & " " & A4
            Case Else
                a2 = Lm.ToString
                If Lm < 10 Then a2 = "0" & a2
                If Ld < 10 Then A1 = "0" & A1
                MyLdate = A1 & "-" & a2 & "-" & A4
        End Select
        Return MyLdate
    End Function


    ''' <summary>
    ''' Converts a Gregorian date to the Julian day at 0h UT. January and February count as months
    ''' 13 and 14 of the previous year, so the leap day falls at the end of the year. (153*Lm -
    ''' 457)\5 is then the number of days before the month, counted from March. Example with Ly
    ''' 2000, Lm 1, Ld 1: this becomes 1999 and 13, and the sum is 1 + 306 + 730134 - 19 + 4 +
    ''' 1721118.5 = 2451544.5.
    ''' </summary>
    Friend Function JDg(ByVal Ly As Int16, ByVal Lm As Int16, ByVal Ld As Int16) As Double
        'Convert Civil date to julian day.
        'Ly and Year from Ld and Lm 
        If Lm < 3 Then
            Lm += CType(12, Int16)
            Ly -= CType(1, Int16)
        End If

        JDg = Ld + (153 * Lm - 457) \ 5 +
            Int(365.25 * Ly) - Int(Ly * 0.01) + Int(Ly * 0.0025) +
            1721118.5

    End Function
    ''' <summary>
    ''' Julian-calendar version of JDg. It uses the same month shift and days-before-month term but
    ''' no century corrections, and its constant is two days lower.
    ''' </summary>
    Friend Function JDj(ByVal Ly As Int16, ByVal Lm As Int16, ByVal Ld As Int16) As Double
        'Convert Old Civil date to julian day!.
        'Ly and Year from Ld and Lm 
        If Lm < 3 Then
            Lm += 12
            Ly -= 1
        End If

        JDj = Ld + (153 * Lm - 457) \ 5 + Int(365.25 * Ly) + 1721116.5

    End Function

    ''' <summary>
    ''' Converts a local civil date and hours to a UT Julian day. The date is packed as Ly + Lm/100
    ''' + Ld/10000, so month 10 day 15 adds 0.1015, and compared with the fixed calendar-change key
    ''' to choose JDg or JDj. Then (hrs - TimeZone - Summer)/24 is added, so hour 2 in zone 2 lands
    ''' exactly on 0h UT of that date.
    ''' </summary>
    Public Sub LDTNJD(ByRef JD As Double, ByVal TimeZone As Double, ByVal Summer As Double, ByVal Ly As Int16, ByVal Lm As Int16,
     ByVal Ld As Int16, ByVal hrs As Double)
        'Calculate Julian Day from civil Year,MonthInMolad,Day and hours

        'calculate Julian date from day, month, Year and hour
        If Ly + Lm / 100 + Ld / 10000 > 1582.1003999999998 Then
            JD = JDg(Ly, Lm, Ld)
        Else
            JD = JDj(Ly, Lm, Ld)
        End If
        JD = JD + (hrs - TimeZone - Summer) / 24

    End Sub

    ''' <summary>
    ''' Turns decimal hours into a Date on a fixed base day, so only the time part carries meaning.
    ''' Values of 24 or more roll into the following days.
    ''' </summary>
    Friend Function HoursToDate(ByVal Hrs As Double) As Date
        Dim SelDate As Date
        SelDate = New Date(2000, 1, 1)
        SelDate = SelDate.AddHours(Hrs)
        Return SelDate
    End Function
    ''' <summary>
    ''' Days in civil month Lm of year Ly, using the same three-character string lookup and leap
    ''' rule as NewLdate. Lm = 13 starts past the data and yields 0; Lm of 0 or less gives Mid a
    ''' start below 1, which raises.
    ''' </summary>
    Public Function MonthDays(ByVal Ly As Short, ByVal Lm As Short) As Int16
        'This part is very critical I have to make it fast
        Dim i1 As Int16
        Const MonthDaysStr As String = "31 28 31 30 31 30 31 31 30 31 30 31 "
        i1 = CShort(Val(Mid$(MonthDaysStr, (Lm * 3 - 2), 2)))
        If Lm = 2 Then
            If Ly Mod 4 = 0 Then i1 = 29
            If Ly Mod 100 = 0 Then i1 = 28
            If Ly Mod 400 = 0 Then i1 = 29
        End If
        Return i1
    End Function

#End Region
#Region "Language's Functions"
    ''' <summary>
    ''' Three-letter English abbreviation, taken with the same reversed-string method as Ldate at
    ''' position 50 - l*4 but in mixed case. Value 13 returns empty. Value 0 starts past the end of
    ''' the string and also returns empty.
    ''' </summary>
    Public Function LmonthNameEng(ByVal l As Int16) As String
        '    'This function returns months name in english from month number
        If l = 13 Then
            Return ("")
        End If
        Const z_s = " Dec Nov Oct Sep Aug Jul Jun May Apr Mar Feb Jan"

        Return (Mid(z_s, 50 - l * 4, 3))

    End Function
    ''' <summary>
    ''' French month name for 1..12. Any other value returns "---" before the zero-based array is
    ''' indexed.
    ''' </summary>
    Public Function LmonthNameFrench(ByVal I As Int16) As String
        'This function returns Month's name in French
        If I <= 0 Or I > 12 Then Return "---"
        Static z_s As String() = {"janvier",
        "février",
        "mars",
        "avril",
        "mai",
        "juin",
        "juillet",
        "août",
        "septembre",
        "octobre",
        "novembre",
        "décembre",
        "---"}
        Return (z_s(I - 1))

    End Function
    ''' <summary>
    ''' Reverse lookup against LmonthNameEng. Only an exact, case-sensitive match such as "Mar"
    ''' finds a month (3 here); anything else, including the upper-case "MAR" that Ldate produces,
    ''' gives 99.
    ''' </summary>
    Public Function ConvertLmonthNameEng_To_Num(ByVal LmonthStr As String) As Int16
        Dim l As Short
        For l = 1 To 12
            If LmonthNameEng(l) = LmonthStr Then Return l
        Next
        Return 99
    End Function
    ''' <summary>
    ''' Month name by language code: 1 Hebrew, 0 English three-letter, 3 French. Every other code
    ''' returns a fixed Hebrew placeholder text.
    ''' </summary>
    Function LangLoaziMonthName(ByVal Month As Short, ByVal MyLanguage As Byte) As String
        'This Function returns the Loazi month name of the specific culture 
        Select Case MyLanguage
            Case 1
                Return LmonthNameHeb(Month)
            Case 0
                Return LmonthNameEng(Month)
            Case 3
                Return LmonthNameFrench(Month)
            Case Else
                Return "לא בוצע בנתיים"
        End Select

    End Function
    ''' <summary>
    ''' Full English month name for 1..12; any other value gives "None".
    ''' </summary>
    Function LmonthNameEngLong(ByVal i As Int16) As String
        ' This function returns month name from it's number number

        Select Case i
            Case 1
                Return "January"
            Case 2
                Return "February"
            Case 3
                Return "March"
            Case 4
                Return "April"
            Case 5
                Return "May"
            Case 6
                Return "June"
            Case 7
                Return "July"
            Case 8
                Return "August"
            Case 9
                Return "September"
            Case 10
                Return "October"
            Case 11
                Return "November"
            Case 12
                Return "December"
            Case Else
                Return "None"
        End Select

    End Function
    ''' <summary>
    ''' Hebrew civil month names for 1..12; any other value returns a fixed Hebrew text.
    ''' </summary>
    Function LmonthNameHeb(ByVal i As Int16) As String
        Select Case i
            Case 1
                Return "ינואר"
            Case 2
                Return "פברואר"
            Case 3
                Return "מרץ"
            Case 4
                Return "אפריל"
            Case 5
                Return "מאי"
            Case 6
                Return "יוני"
            Case 7
                Return "יולי"
            Case 8
                Return "אוגוסט"
            Case 9
                Return "ספטמבר"
            Case 10
                Return "אוקטובר"
            Case 11
                Return "נובמבר"
            Case 12
                Return "דצמבר"
            Case Else
                Return "אין כזה חודש"
        End Select

    End Function

#End Region

#Region "Special Civil DateDisplay Functions"
    ''' <summary>
    ''' Formats the local time of day of a Julian day. x - 0.5 moves the day boundary from noon to
    ''' midnight, and TimeZone/24 converts to local time. The value passes through Fnw1 into an OLE
    ''' Automation date, and FormatStr decides which parts appear. When the format shows no seconds,
    ''' more than 30 seconds rounds up: 12:34:45 with "HH:mm" gives "12:35", while 12:34:30 stays
    ''' "12:34".
    ''' </summary>
    Public Function JdToTime(ByVal x As Double, ByVal TimeZone As Double, ByVal FormatStr As String) As String
        Dim MyDate As Date = Date.FromOADate((Fnw1(x - 0.5 + TimeZone / 24)))
        If Not FormatStr.Contains("ss") AndAlso MyDate.Second > 30 Then
            MyDate = MyDate.AddMinutes(1)
        End If
        Return Format(MyDate, FormatStr)
    End Function
    ''' <summary>
    ''' Same local time as JdToTime, formatted "HH:mm:ss" with no rounding.
    ''' </summary>
    Friend Function JdToLongTime(ByVal x As Double, ByVal TimeZone As Double) As String
        JdToLongTime = Format(Date.FromOADate((Fnw1(x - CDbl(0.5) + TimeZone / 24))), "HH:mm:ss")
    End Function
    ''' <summary>
    ''' Leap test with the 400 rule checked first. A year divisible by 100 but not by 400 is common;
    ''' one divisible by 400 is leap.
    ''' </summary>
    Public Function IsLeapCivil(ByVal CivilYear As Short) As Boolean
        If CivilYear Mod 400 = 0 Then
            Return True
        ElseIf CivilYear Mod 100 = 0 Then
            Return False
        ElseIf CivilYear Mod 4 = 0 Then
            Return True

        Else : Return False

        End If


    End Function
#End Region

#Region "Civil Hebrew days Texts"
    ''' <summary>
    ''' Looks up a time for civil month Lm and day Ld in a tab-separated resource with lines of the
    ''' form "key&lt;TAB&gt;time". The key is day/month padded to two digits, so day 5 month 3 is
    ''' "05/03". The table is built only on the first call. A key that is not found gives "00:00".
    ''' Summer time adds one hour, and the result is formatted "H:mm:00".
    ''' </summary>
    Friend Function RavDebelitski(ByVal Lm As Int32, ByVal Ld As Int32, ByVal SummerTime As Boolean) As String
        If dtRavDebelitski Is Nothing Then
            Dim aa() As String = Split(My.Resources.res_Fixed_Texts_Dll.RavDebelitski, vbCrLf)

            dtRavDebelitski = New DataTable
            dtRavDebelitski.Columns.Add("AA")
            dtRavDebelitski.Columns.Add("BB")


            For i As Int16 = 0 To aa.Length - 1
                Dim tmpAA() As String = Split(aa(i), vbTab)
                Dim NewRow As DataRow = dtRavDebelitski.NewRow
                For J2 As Int16 = 0 To 1
                    ' A line with fewer than two tab-separated fields gets empty strings in the
                    ' missing columns instead of failing, and the row is still added.
                    Try
                        NewRow(J2) = tmpAA(J2)
                    Catch ex As Exception
                        NewRow(J2) = ""
                    End Try
                Next J2
                dtRavDebelitski.Rows.Add(NewRow)
            Next i
            dvRavDebelitski = dtRavDebelitski.DefaultView
            ' DataView.Find searches the sort column, so sorting on AA is what makes the key
            ' lookup below work.
            dvRavDebelitski.Sort = "AA"
        End If

        Dim searchStr As String = Format(Ld, "00") & "/" & Format(Lm, "00")
        Dim SelTime As String = "00:00"
        Dim TimeSp As TimeSpan
        Dim i5 As Int16

        i5 = CInt(dvRavDebelitski.Find(searchStr))
        If i5 >= 0 Then SelTime = CStr(dvRavDebelitski.Item(i5).Item("BB"))

        TimeSp = StringToTimeSpan(SelTime)
        If SummerTime Then
            ' Building a new TimeSpan drops the seconds. An hour of 23 becomes 24 hours, which is
            ' one day and zero hours, so the text returned then starts with 0.
            TimeSp = New TimeSpan(TimeSp.Hours + 1, TimeSp.Minutes, 0)
        End If

        Return TimeSp.Hours.ToString & ":" & Format(TimeSp.Minutes, "00") & ":00"


    End Function
    ''' <summary>
    ''' Reads sunrise times from the text file named in mySpecialSunriseFileName22. The file is
    ''' parsed once into dtSpecialSunRise22, with one row per day (row Ld - 1) and the month number
    ''' as the column index. If the file is missing or empty, the marker "!FileName22" is returned
    ''' and the table stays Nothing, so the next call tries the file again. Summer time adds an hour
    ''' and keeps the seconds.
    ''' </summary>
    Friend Function SpecialSunrise22(ByVal Lm As Int32, ByVal Ld As Int32, ByVal SummerTime As Boolean) As String
        If dtSpecialSunRise22 Is Nothing Then
            Dim Str As String = ""

            If FileExist(mySpecialSunriseFileName22) Then
                Str = OpenUnicodeTextFile(mySpecialSunriseFileName22)
            End If
            If Str = "" Then
                Return "!FileName22"
            End If
            dtSpecialSunRise22 = ConvertStringToDataTable_WithTab(Str, Nothing)
        End If

        Dim TimeSp As TimeSpan = StringToTimeSpan(CType(dtSpecialSunRise22.Rows(Ld - 1).Item(Lm), String))
        If SummerTime Then
            TimeSp = New TimeSpan(TimeSp.Hours + 1, TimeSp.Minutes, TimeSp.Seconds)
        End If

        Return TimeSp.Hours.ToString & ":" & Format(TimeSp.Minutes, "00") & ":" & Format(TimeSp.Seconds, "00")

    End Function
    ''' <summary>
    ''' Cached sunrise table and its source path. The path must be set before a call can return
    ''' anything other than the marker.
    ''' </summary>
    Dim dtSpecialSunRise22 As DataTable
    Public mySpecialSunriseFileName22 As String = ""

    ''' <summary>
    ''' Returns one of six stored daily times for civil month Lm and day Ld, or a seasonal-hour time
    ''' derived from two of them, formatted "H:mm". On the first call a resource is split into
    ''' lines, and the lines from index 5 on hold 365 consecutive days starting at a fixed Hebrew
    ''' date. NJDTLD of each day's JD supplies the civil month and day used as the array index, so
    ''' the table is keyed by civil date and serves any year.
    ''' </summary>
    Friend Function Tokatzinski(ByVal Lm As Integer, ByVal Ld As Integer, ByVal SummerTime As Boolean, ByVal ViewOptionProperty As String) As String
        Dim TakYear, TakMonth, TakDay As Integer
        Dim TakHours As Single
        Dim SelTime As Date
        Static IsLoaded As Boolean
        Static TakTimes(12, 31, 11) As String
        Dim LastHour(6) As String
        Dim Lines() As String
        Dim Columns() As String
        Dim LineText As String
        Dim StartJd As Double
        Dim i, j, ColonPos As Integer
        On Error GoTo 0
        Tokatzinski = ""
        If Not IsLoaded Then
            IsLoaded = True
            Lines = Split(My.Resources.res_Fixed_Texts_Dll.Tokatzinski_data2, vbCrLf)
            For i = 0 To 4
                LineText = Lines(i)
            Next
            StartJd = HebDateToJd(HebrewDate(5766, 1, 1, 12), 0)
            For i = 1 To 365
                NJDTLD(StartJd + i - 1, 0, 0, TakYear, TakMonth, TakDay, TakHours)
                Columns = Split(Lines(4 + i), vbTab)
                LineText = Columns(0)
                LineText = Columns(1)
                LineText = Columns(2)
                LineText = Columns(3)
                LineText = Columns(4)
                TakTimes(TakMonth, TakDay, 1) = Columns(5)
                TakTimes(TakMonth, TakDay, 2) = Columns(6)
                TakTimes(TakMonth, TakDay, 3) = Columns(7)
                TakTimes(TakMonth, TakDay, 4) = Columns(8)
                TakTimes(TakMonth, TakDay, 5) = Columns(9)
                ' Columns 5 to 10 hold the six times. A one-character value gets a leading zero. A
                ' value without a colon is taken as minutes and prefixed with the last hour seen
                ' in that column, so after "6:58" a bare "02" becomes "6:02".
                For j = 1 To 6
                    TakTimes(TakMonth, TakDay, j) = Columns(4 + j)
                    If Len(TakTimes(TakMonth, TakDay, j)) = 1 Then
                        TakTimes(TakMonth, TakDay, j) = "0" & TakTimes(TakMonth, TakDay, j)
                    End If
                    ColonPos = InStr(TakTimes(TakMonth, TakDay, j), ":")
                    If ColonPos > 0 Then
                        LastHour(j) = Left(TakTimes(TakMonth, TakDay, j), ColonPos - 1)
                    Else
                        TakTimes(TakMonth, TakDay, j) = LastHour(j) & ":" & TakTimes(TakMonth, TakDay, j)
                    End If
                Next
            Next
            ' The 29 February slot is filled from fixed literals after the loop, replacing
            ' anything the loop stored there.
            TakTimes(2, 29, 1) = "4:37"
            TakTimes(2, 29, 2) = "6:05"
            TakTimes(2, 29, 3) = "8:14"
            TakTimes(2, 29, 4) = "12:21"
            TakTimes(2, 29, 5) = "5:39"
            TakTimes(2, 29, 6) = "6:11"
            FileClose(6)
        End If

        Select Case ViewOptionProperty
            Case "Tak_Alot"
                SelTime = CDate(TakTimes(Lm, Ld, 1))
            Case "tak_Sunrise"
                SelTime = CDate(TakTimes(Lm, Ld, 2))
            Case "tak_Sof_KS"
                SelTime = CDate(TakTimes(Lm, Ld, 3))
            Case "tak_Mg"
                SelTime = CDate(TakTimes(Lm, Ld, 4))
            Case "tak_Sunset"
                SelTime = CDate(TakTimes(Lm, Ld, 5))
            Case "tak_Motzae"
                SelTime = CDate(TakTimes(Lm, Ld, 6))
            Case "tak_Sof_KS_GR", "tak_Sof_TF_GR"
                Dim SunsetTime As Date = CDate(TakTimes(Lm, Ld, 5))
                Dim SunriseTime As Date = CDate(TakTimes(Lm, Ld, 2))
                Dim HourLength As Single
                ' Seasonal hour built from the stored sunrise and sunset. The +12 treats sunset as
                ' an afternoon time written on a 12-hour clock. Sunrise 6:05 and sunset 5:39 give
                ' (12 + 5.65 - 6.083)/12 ≈ 0.964 h, and three of those hours after sunrise land at
                ' about 8:58.
                HourLength = (12 + SunsetTime.TimeOfDay.TotalHours - SunriseTime.TimeOfDay.TotalHours) / 12
                Select Case ViewOptionProperty
                    Case "tak_Sof_KS_GR"
                        SelTime = SunriseTime.AddHours(HourLength * 3)
                    Case "tak_Sof_TF_GR"
                        SelTime = SunriseTime.AddHours(HourLength * 4)
                End Select
        End Select
        ' An unmatched ViewOptionProperty leaves SelTime at its default midnight value, so the
        ' output is "0:00", or "1:00" in summer time.
        If SummerTime Then
            SelTime = SelTime.AddHours(1)
        End If
        ' Rounds to the nearest minute, with exactly 30 seconds rounding down.
        If SelTime.Second > 30 Then
            SelTime = SelTime.AddSeconds(-SelTime.Second)
            SelTime = SelTime.AddMinutes(1)
        Else
            SelTime = SelTime.AddSeconds(-SelTime.Second)
        End If
        Return Format(SelTime, "H:mm")
    End Function

    ''' <summary>
    ''' Reads a time from the named column of a table that Nof_Ayalon_From_Res loads on demand. The
    ''' key has the same "dd/mm" form as above, so day 5 month 3 is "05/03", and StringToTimeSpan
    ''' parses the cell. A missing key returns zero without the summer hour; a found key gets one
    ''' hour added when SummerTime is set.
    ''' </summary>
    Friend Function Nof_Ayalon(ByVal Lm As Integer, ByVal Ld As Integer, ByVal SummerTime As Boolean, ByVal ColName As String) As TimeSpan
        If DvNof_Ayalon Is Nothing Then
            Nof_Ayalon_From_Res()
        End If
        Dim searchStr As String = Format(Ld, "00") & "/" & Format(Lm, "00")
        Dim i5 As Short = CShort(DvNof_Ayalon.Find(searchStr))
        Dim TimeSp As New TimeSpan(0, 0, 0)
        If i5 >= 0 Then
            TimeSp = StringToTimeSpan(CStr(DvNof_Ayalon.Item(i5).Item(ColName)))
            If SummerTime Then
                TimeSp = TimeSp.Add(New TimeSpan(1, 0, 0))
            End If
        End If
        Return TimeSp
    End Function

    ''' <summary>
    ''' Time from the per-month table array dtMaase_Nisim, whose slot Lm - 1 is loaded on first use;
    ''' Ld is used directly as the row index. Cells hold "hours.minutes" and are split on the dot.
    ''' Any failure, such as a bad cell or a missing row, is caught and returns zero, as does a
    ''' negative Ld.
    ''' </summary>
    Friend Function מעשה_ניסים(ByVal Lm As Integer, ByVal Ld As Integer, ByVal SummerTime As Boolean, ByVal ColName As String) As TimeSpan
        If dtMaase_Nisim(Lm - 1) Is Nothing Then
            מעשה_ניסים_From_Res(CShort(Lm))
        End If
        Dim TimeSp As New TimeSpan(0, 0, 0)
        Dim SummerTimeEnd() As Integer = {10, 26}
        Dim SummerTimeStart() As Integer = {3, 27}
        Try
            If Ld >= 0 Then
                Dim TimeParts() As String = Split(CStr(dtMaase_Nisim(Lm - 1).Rows(Ld).Item(ColName)), ".")
                TimeSp = New TimeSpan(CInt(TimeParts(0)), CInt(TimeParts(1)), 0)
                ' Dates with Lm*100 + Ld from 327 to 1026 inclusive have one hour taken off, and
                ' SummerTime adds one back. So month 5 day 10 (510) with SummerTime set gives the
                ' stored value unchanged, and without it one hour less.
                If Lm * 100 + Ld <= SummerTimeEnd(0) * 100 + SummerTimeEnd(1) And Lm * 100 + Ld >= SummerTimeStart(0) * 100 + SummerTimeStart(1) Then
                    TimeSp = TimeSp.Add(New TimeSpan(-1, 0, 0))
                End If
                If SummerTime Then
                    TimeSp = TimeSp.Add(New TimeSpan(1, 0, 0))
                End If
            End If
        Catch ex As Exception
        End Try
        Return TimeSp
    End Function
#End Region

#Region "Zmanim Texts"
    ''' <summary>
    ''' Renders one Hebrew-calendar item for JD, chosen by ViewOptionProperty, the part after the
    ''' slash in JdToZman. Most cases convert JD with NJDTHD or JdToHebDate in local time (zone plus
    ''' summer) and pass the result to helpers. TextLanguage selects the output language; in several
    ''' cases codes 1 and 5 send numbers through Gim. Details carries flags such as "chaser",
    ''' "nogeresh" and "withoutb", tested case-insensitively. Any exception is caught, and the empty
    ''' string set at the start is returned.
    ''' </summary>
    Private Function JdToZmanHebrew(ByVal JD As Double, ByVal TP As CSS.PlaceProperties, ByVal ViewOptionProperty As String, ByVal Details As String, ByVal TextLanguage As Byte, ByVal SelNusach As String) As String
        Dim SelDay As Short
        Dim HYear, HMonth, HDay As Short
        Dim HHour As Single
        Dim SelHebDate As CSS.Hebrew_Date
        Dim MoladYear, MoladMonth, MoladDay As Short
        Dim OmerDay As Short
        JdToZmanHebrew = ""
        Dim TimeZone As Single = TP.nTimeZone
        Dim Summer As Short = CShort(TP.nSummer)
        Try
            Select Case ViewOptionProperty
                Case "Personal"
                    JdToCivilDate(JD, TP.nSummer + TP.nTimeZone)
                    Return "בוטל בגירסא 6"
                Case "Tzadikim"
                    SelHebDate = JdToHebDate(JD, TP.nSummer + TP.nTimeZone)
                    Return Tzadikim(SelHebDate, "*")
                Case "Kriat Hatora"
                    SelDay = JdToDay(JD, TP.nSummer + TP.nTimeZone)
                    SelHebDate = JdToHebDate(JD, TP.nSummer + TP.nTimeZone)
                    ' Exact match on the Hebrew place name, whereas IsMookafin only tests whether
                    ' the name contains it.
                    Dim IsJerusalem As Boolean = TP.HebName = "ירושלים"
                    If Details.ToLower.Contains("info") Then
                        Dim dtKeriah As DataTable = Keriah_Pereq_Pasuq(SelHebDate, IsChool(TP), TimeZone, TextLanguage = 0, IsJerusalem)
                        If dtKeriah.Rows.Count > 0 Then
                            Return ConvertDataTableToString_WithoutTab(dtKeriah)
                        End If
                        Return ""
                    End If
                    Return Kriat_Hatora(SelHebDate, SelDay, IsChool(TP), IsJerusalem, TextLanguage)
                ' Tries the molad first, then the two kiddush-start items, then the end item, and
                ' returns the first text that is not blank. The per-day cases below return two
                ' spaces when the date does not match; Trim turns that into blank, so the next
                ' item is tried.
                Case "Levana Zmanim"
                    Dim LevanaStr As String = ""
                    LevanaStr = JdToZman(JD, TP, "Hebrew/Molad", TextLanguage, SelNusach, Details, "Closest")
                    If LevanaStr.Trim <> "" Then
                        Return LevanaStr
                    End If
                    LevanaStr = JdToZman(JD, TP, "Hebrew/Begin Kiddush 3", TextLanguage, SelNusach, Details, "Closest")
                    If LevanaStr.Trim <> "" Then
                        Return LevanaStr
                    End If
                    LevanaStr = JdToZman(JD, TP, "Hebrew/Begin Kiddush 7", TextLanguage, SelNusach, Details, "Closest")
                    If LevanaStr.Trim <> "" Then
                        Return LevanaStr
                    End If
                    LevanaStr = JdToZman(JD, TP, "Hebrew/End Kiddush", TextLanguage, SelNusach, Details, "Closest")
                    Return LevanaStr
                Case "Molad_0"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    ' From day 21 on, JD is moved to about day 3 of the next month (JD + 3 + 30 -
                    ' HDay, so day 25 moves 8 days) and the coming month's molad is used. Only the
                    ' day of month of the molad date is compared with the current local date.
                    If HDay > 20 Then
                        NJDTHD(JD + 3 + 30 - HDay, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    End If
                    Dim Molad0 As CSS.Date_And_Message = Molad_0(HYear, HMonth, TP, TextLanguage)
                    Dim SelDate As Date = JdToDate(JD, TP.nTimeZone + TP.nSummer)
                    If SelDate.Day = Molad0.dDate.Day Then
                        Return Molad0.tText
                    End If
                    Return "  "
                ' Kiddush cases show their text only when the current local day of month equals
                ' the event's day of month; months are not compared.
                Case "Begin Kiddush 3"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    Dim Kiddush3 As CSS.Date_And_Message = Begin_Kiddush_3(HYear, HMonth, TP, TextLanguage)
                    If JdToDate(JD, TP.nTimeZone + TP.nSummer).Day = Kiddush3.dDate.Day Then
                        Return Kiddush3.tText
                    End If
                    Return "  "
                Case "Begin Kiddush 7"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    Dim Kiddush7 As CSS.Date_And_Message = Begin_Kiddush_7(HYear, HMonth, TP, TextLanguage)
                    If JdToDate(JD, TP.nTimeZone + TP.nSummer).Day = Kiddush7.dDate.Day Then
                        Return Kiddush7.tText
                    End If
                    Return "  "
                Case "End Kiddush"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    Dim KiddushEnd As CSS.Date_And_Message = End_Kiddush(HYear, HMonth, TP, TextLanguage)
                    If JdToDate(JD, TP.nTimeZone + TP.nSummer).Day = KiddushEnd.dDate.Day Then
                        Return KiddushEnd.tText
                    End If
                    Return "  "
                Case "End Kiddush 15"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    Dim KiddushEnd15 As CSS.Date_And_Message = End_Kiddush_15(HYear, HMonth, TP, TextLanguage)
                    If JdToDate(JD, TP.nTimeZone + TP.nSummer).Day = KiddushEnd15.dDate.Day Then
                        Return KiddushEnd15.tText
                    End If
                    Return "  "
                Case "Molad"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    SelDay = JdToDay(JD, TP.nSummer + TP.nTimeZone)
                    ' On a Saturday from day 23 to day 29, JD + 10 reaches the first days of the
                    ' next month, and that month's molad text is returned on a single line.
                    If HDay >= 23 And HDay < 30 And SelDay = 7 Then
                        NJDTHD(JD + 10, TimeZone, Summer, MoladYear, MoladMonth, MoladDay, HHour)
                        Return MoladString(MoladYear, MoladMonth, 1, False).Replace(vbCrLf, " ")
                    End If
                    Return ""
                Case "Days from Hyear start"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    ' Counts days since the start of the Hebrew year. Day 1 of month 1 is built at
                    ' the same hour as JD and moved back one day, so the difference is a whole
                    ' number and the first day of the year reports 1.
                    Dim YearStartJd As Double = HebDateToJd(HebrewDate(HYear, 1, 1, HHour), TimeZone + Summer)
                    YearStartJd -= 1
                    Return CInt(JD - YearStartJd).ToString
                Case "Day of month"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    Dim DayWithGeresh As Boolean
                    If Details.ToLower.Contains("nogeresh") Then
                        DayWithGeresh = False
                    Else
                        DayWithGeresh = True
                    End If
                    ' Languages 1 and 5 pass the day through Gim, with or without the geresh mark;
                    ' other languages show the plain number.
                    If TextLanguage = 1 Or TextLanguage = 5 Then
                        Return Gim(HDay, DayWithGeresh)
                    End If
                    Return HDay.ToString
                Case "Month"
                    Dim MonthChaser As Boolean = Details.ToLower.Contains("chaser")
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    Dim MonthStr As String = ""
                    Select Case TextLanguage
                        Case 1, 5
                            MonthStr = HebMonthNameHeb(HYear, HMonth, MonthChaser).Replace("'", "׳")
                        Case 0
                            MonthStr = HebMonthNameEng(HYear, HMonth)
                        Case 3
                            MonthStr = HebMonthNameFrench(HYear, HMonth).Replace("'", "׳")
                    End Select
                    Return MonthStr
                Case "Year"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    If TextLanguage = 1 Or TextLanguage = 5 Then
                        Dim YearStr As String = Gim(HYear, True)
                        ' "chaser" replaces the leading ה׳ת sequence with ת, and "nogeresh"
                        ' removes both the single and the double punctuation marks.
                        If Details.ToLower.Contains("chaser") Then
                            YearStr = YearStr.Replace("ה׳ת", "ת")
                        End If
                        If Details.ToLower.Contains("nogeresh") Then
                            YearStr = YearStr.Replace("׳", "")
                            YearStr = YearStr.Replace("״", "")
                        End If
                        Return YearStr
                    End If
                    Return HYear.ToString
                Case "Day && Month"
                    ' The ב prefix is on unless Details contains "withoutb", and the geresh is on
                    ' unless it contains "nogeresh".
                    Dim DmWithB As Boolean = Not Details.ToLower.Contains("withoutb")
                    Dim DmChaser As Boolean = Details.ToLower.Contains("chaser")
                    Dim DmGeresh As Boolean
                    If Details.ToLower.Contains("nogeresh") Then
                        DmGeresh = False
                    Else
                        DmGeresh = True
                    End If
                    Return HebDate(JD, TP, 1, DmWithB, DmChaser, DmGeresh)
                Case "Day && Month && Year"
                    Dim DmyWithB As Boolean = Not Details.ToLower.ToLower.Contains("withoutb")
                    Dim DmyChaser As Boolean = Details.ToLower.Contains("chaser")
                    Dim DmyGeresh As Boolean
                    If Details.ToLower.Contains("nogeresh") Then
                        DmyGeresh = False
                    Else
                        DmyGeresh = True
                    End If
                    ' Same flags, with 0 as HebDate's third argument; here the ה׳ת sequence is
                    ' shortened to ת whatever the flags say.
                    Return HebDate(JD, TP, 0, DmyWithB, DmyChaser, DmyGeresh).Replace("ה׳ת", "ת")
                Case "Heb Month && Year"
                    Dim MyChaser As Boolean = Details.ToLower.Contains("chaser")
                    Dim MyGeresh As Boolean = Not Details.ToLower.Contains("nogeresh")
                    Return Heb_Month_a_Year(JD, TP, MyChaser, MyGeresh, False)
                Case "Heb Month && Year Weekly"
                    Dim WeeklyChaser As Boolean = Details.ToLower.Contains("chaser")
                    Dim WeeklyGeresh As Boolean = Not Details.ToLower.Contains("nogeresh")
                    Return Heb_Month_a_Year(JD, TP, WeeklyChaser, WeeklyGeresh, True)
                Case "Day of week"
                    Return WeekDayNameLang(JdToDay(JD, TP.nSummer + TP.nTimeZone), TextLanguage)
                Case "Week Number Heb"
                    SelHebDate = JdToHebDate(JD, TP.nSummer + TP.nTimeZone)
                    Dim WeekNum As Short = WeekNumberHeb(SelHebDate)
                    Return WeekNum.ToString
                Case "ChagOrChol"
                    Return Chag_Shabat_By_CivilDate_Time_TP(JD, TP)
                Case "Next Parasha If Chag"
                    SelHebDate = JdToHebDate(JD, TP.nSummer + TP.nTimeZone)
                    ' When the day is a festival or an intermediate festival day (the two Chag
                    ' strings tested), the parasha is looked up one week later; in month 1 after
                    ' day 10 a fixed parasha name is returned instead. On other days the result is
                    ' empty.
                    Dim ChagStr As String = Chag(SelHebDate.Year, SelHebDate.Month, SelHebDate.Day, IsChool(TP))
                    If ChagStr = "חג" Or ChagStr = "חוה^מ" Then
                        JD += 7
                        If SelHebDate.Month = 1 And (SelHebDate.Day > 10 Or SelHebDate.Day >= 15 And SelHebDate.Day <= 21) Then
                            Return "וזאת הברכה"
                        End If
                        P = JdToZman(JD, TP, "Hebrew/Parasha", TextLanguage, SelNusach, Details, "Closest")
                        Return P
                    End If
                    Return ""
                Case "PrayChanges"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    SelDay = JdToDay(JD, TP.nSummer + TP.nTimeZone)
                    Return PrayChangesShort(HYear, HMonth, HDay, SelDay, IsChool(TP))
                Case "Description", "Description && Parasha"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    SelDay = JdToDay(JD, TP.nSummer + TP.nTimeZone)
                    SelHebDate.Day = HDay
                    SelHebDate.Hours = HHour
                    SelHebDate.Month = HMonth
                    SelHebDate.Year = HYear
                    If ViewOptionProperty = "Description" Then
                        ' "Description" appends a text when the summer-time flag differs from the
                        ' previous day's (see SummerTimeChange), then translates the whole
                        ' description.
                        Dim SummerChange As String = SummerTimeChange(JD, TP)
                        Return Translate_Day_Description(HebDayDescription(SelHebDate, SelDay, IsChool(TP), SelNusach, Details, SummerChange), TextLanguage).Trim
                    End If
                    Dim DescriptionStr As String = ""
                    ' The combined option shows the parasha on Saturdays and the description on
                    ' other days; both are fetched by calling JdToZman again.
                    If SelDay = 7 Then
                        DescriptionStr = JdToZman(JD, TP, "Hebrew/Parasha", TextLanguage, SelNusach, Details, "Closest")
                        Return DescriptionStr
                    End If
                    DescriptionStr = JdToZman(JD, TP, "Hebrew/Description", TextLanguage, SelNusach, Details, "Closest")
                    DescriptionStr = Translate_Day_Description(DescriptionStr, TextLanguage)
                    Return DescriptionStr
                Case "Bar Mitzva Before", "Bar Mitzva After"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    SelHebDate.Day = HDay
                    SelHebDate.Hours = HHour
                    SelHebDate.Month = HMonth
                    ' The target is the same Hebrew day 13 years later. Month numbers after Adar
                    ' shift between leap and common years. A birth in month 7 of a leap year
                    ' becomes month 6 in a common target year, and a birth from month 6 on in a
                    ' common year moves up one month in a leap target year. The "Before" option
                    ' then looks up the parasha of the week before.
                    SelHebDate.Year = HYear + 13
                    If SignYear(SelHebDate.Year) = "פשוטה" And SignYear(HYear) = "מעוברת" And HMonth > 6 Then
                        SelHebDate.Month = HMonth - 1
                    End If
                    If SignYear(SelHebDate.Year) = "מעוברת" And SignYear(HYear) = "פשוטה" And HMonth > 5 Then
                        SelHebDate.Month = HMonth + 1
                    End If
                    Dim BarMitzvaJd As Double = HebDateToJd(SelHebDate, TP.nSummer + TP.nTimeZone)
                    If ViewOptionProperty = "Bar Mitzva Before" Then
                        BarMitzvaJd -= 7
                    End If
                    Return JdToZman(BarMitzvaJd, TP, "Hebrew/Parasha", TextLanguage, SelNusach, Details, "Closest")
                Case "Parasha"
                    Dim IsTeimani As Boolean = Details = "תימני"
                    SelDay = JdToDay(JD, TP.nSummer + TP.nTimeZone)
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    SelHebDate.Day = HDay
                    SelHebDate.Hours = HHour
                    SelHebDate.Month = HMonth
                    SelHebDate.Year = HYear
                    Dim ParashaStr As String = Parasha(SelHebDate, IsChool(TP), IsTeimani)
                    ' Adds special-Sabbath labels by plain substring replacement. For language 0
                    ' the labelled text is thrown away and ParashaEng supplies the result.
                    ' Language 1 passes it through ChangeParashaName, and other languages keep the
                    ' labelled Hebrew.
                    ParashaStr = ParashaStr.Replace("ואתחנן", "ואתחנן (שבת נחמו)")
                    ParashaStr = ParashaStr.Replace("שובה", "(שבת שובה)")
                    ParashaStr = ParashaStr.Replace("חנוכה", "(שבת חנוכה)")
                    ParashaStr = ParashaStr.Replace("שירה", "(שבת שירה)")
                    ParashaStr = ParashaStr.Replace("שקלים", "(שבת שקלים)")
                    ParashaStr = ParashaStr.Replace("זכור", "(שבת זכור)")
                    ParashaStr = ParashaStr.Replace("פרה", "(שבת פרה)")
                    ParashaStr = ParashaStr.Replace("החודש", "(שבת החודש)")
                    ParashaStr = ParashaStr.Replace("הגדול", "(שבת הגדול)")
                    ParashaStr = ParashaStr.Replace("חזון", "(שבת חזון)")
                    Select Case TextLanguage
                        Case 0
                            ParashaStr = ParashaEng(SelHebDate, IsChool(TP))
                        Case 1
                            ParashaStr = ChangeParashaName(ParashaStr, False)
                    End Select
                    Return ParashaStr
                Case "Sefirat Haomer"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    ' In a leap year, months after 6 are moved down by one so the checks below can
                    ' use common-year numbering.
                    If IsLeap(HYear) And HMonth > 6 Then
                        HMonth = HMonth - 1
                    End If
                    ' The Omer runs from 716 to 905, month 7 day 16 to month 9 day 5. The offsets
                    ' count month 7 days 16 to 30 as 15 days and month 8 as 29 days. So month 7
                    ' day 16 is day 1, month 8 day 1 is 1 + 15 = 16, and month 9 day 5 is 5 + 15 +
                    ' 29 = 49.
                    If HMonth * 100 + HDay >= 716 And HMonth * 100 + HDay <= 905 Then
                        Select Case HMonth
                            Case 7
                                OmerDay = HDay - 15
                            Case 8
                                OmerDay = HDay + 15
                            Case 9
                                OmerDay = HDay + 15 + 29
                        End Select
                        Select Case TextLanguage
                            Case 0
                                ' A Details value not listed drops out of the Select and returns
                                ' the empty string.
                                Select Case Details.ToString
                                    Case "", "DaysLaomerAsGim"
                                        Return OmerDay.ToString & " Baomer"
                                    Case "NumOnly"
                                        Return OmerDay.ToString
                                    Case "DaysAndWeeksAsWord"
                                        Return SphiratHaomer(OmerDay, SelNusach, "")
                                    Case "Sefardi"
                                        Return SphiratHaomer(OmerDay, "ספרדי", "") & " (" & Sphirot(OmerDay) & ")"
                                End Select
                            Case Else
                                Select Case Details.ToString
                                    Case "", "DaysLaomerAsGim"
                                        Return Gim(OmerDay, True) & " לעומר"
                                    Case "NumOnly"
                                        Return OmerDay.ToString
                                    Case "DaysAndWeeksAsWord"
                                        Return SphiratHaomer(OmerDay, SelNusach, "")
                                    Case "Sefardi"
                                        Return SphiratHaomer(OmerDay, "ספרדי", "") & " (" & Sphirot(OmerDay) & ")"
                                End Select
                        End Select
                    Else
                        Return ""
                    End If
                Case "Haftara Ashkenazim"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    SelHebDate.Day = HDay
                    SelHebDate.Hours = HHour
                    SelHebDate.Month = HMonth
                    SelHebDate.Year = HYear
                    Parasha(SelHebDate, IsChool(TP), False)
                    Dim AshPsukim As Boolean = Details.Contains("Psukim")
                    Return HaftaraString(SelHebDate, "אשכנזים", IsChool(TP), TextLanguage, AshPsukim, False, Details.Contains("Daily_Haftara"))
                Case "Haftara Sepharadim"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    SelHebDate.Day = HDay
                    SelHebDate.Hours = HHour
                    SelHebDate.Month = HMonth
                    SelHebDate.Year = HYear
                    Parasha(SelHebDate, IsChool(TP), False)
                    Dim SefPsukim As Boolean = Details.Contains("Psukim")
                    Return HaftaraString(SelHebDate, "ספרדים", IsChool(TP), TextLanguage, SefPsukim, False, Details.Contains("Daily_Haftara"))
                Case 21
                    Return "   "
                Case 22
                    Return " --- "
                Case "Mashiv Haruach"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    If IsLeap(HYear) And HMonth > 6 Then
                        HMonth = HMonth - 1
                    End If
                    ' From month 1 day 22 to month 7 day 15, after the leap adjustment, the first
                    ' text is returned. Outside that range the second text is returned, except
                    ' when the region is US or Europe and the nusach is Ashkenaz, which gives an
                    ' empty result. And binds tighter than Or in that condition.
                    If HMonth * 100 + HDay >= 122 And HMonth * 100 + HDay <= 715 Then
                        Return "משיב הרוח"
                    ElseIf Trim(TP.sRegion) <> Region_US And Trim(TP.sRegion) <> Region_Europe Or SelNusach <> "אשכנז" Then
                        Return "מוריד הטל"
                    End If
                Case "Civil Month Title"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    SelHebDate.Day = HDay
                    SelHebDate.Hours = HHour
                    SelHebDate.Month = HMonth
                    SelHebDate.Year = HYear
                    Return CivilMonthTitleOfHebCalendar(SelHebDate, "Hebrew", TextLanguage, True)
                Case "Tachanun"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    If IsLeap(HYear) And HMonth > 6 Then
                        HMonth = HMonth - 1
                    End If
                    ' The month/day table below clears SayTachanun. A Saturday on day 1 or 30
                    ' returns its own text before anything else. When SayTachanun is off, weekdays
                    ' and Saturday get different texts. A second table then does the same for the
                    ' afternoon prayer only.
                    Dim SayTachanun As Boolean = True
                    SelDay = JdToDay(JD, TP.nSummer + TP.nTimeZone)
                    Select Case HMonth
                        Case 1
                            Select Case HDay
                                Case 9, 11 To 14, 23 To 29
                                    SayTachanun = False
                            End Select
                        Case 3
                            Select Case HDay
                                Case 25 To 29
                                    SayTachanun = False
                            End Select
                        Case 4
                            Select Case HebMonthDaysCount(HYear, 3)
                                Case 29
                                    ' Month 4 depends on how long month 3 is: with 29 days, days 2
                                    ' and 3 are listed; with 30 days, only day 2.
                                    If HDay <= 3 And HDay > 1 Then
                                        SayTachanun = False
                                    End If
                                Case 30
                                    If HDay = 2 Then
                                        SayTachanun = False
                                    End If
                            End Select
                        Case 5
                            If HDay = 15 Then
                                SayTachanun = False
                            End If
                        Case 6
                            If HDay = 14 Or HDay = 15 Then
                                SayTachanun = False
                            End If
                        Case 7
                            Select Case HDay
                                Case 2 To 14, 23 To 29
                                    SayTachanun = False
                            End Select
                        Case 8
                            If HDay = 14 OrElse HDay = 18 Then
                                SayTachanun = False
                            End If
                        Case 9
                            ' And binds tighter than Or, so this reads as days 2 to 5 or days 7 to
                            ' 12.
                            If HDay > 1 And HDay <= 5 Or HDay >= 7 And HDay <= 12 Then
                                SayTachanun = False
                            End If
                        Case 11
                            If HDay = 15 Or HDay = 9 Then
                                SayTachanun = False
                            End If
                            If HDay = 10 And SelDay = 1 Then
                                SayTachanun = False
                            End If
                        Case 12
                            If HDay = 29 Then
                                SayTachanun = False
                            End If
                    End Select
                    SelDay = JdToDay(JD, TP.nSummer + TP.nTimeZone)
                    If (HDay = 1 Or HDay = 30) And SelDay = 7 Then
                        Return "ל״א צדקתך"
                    End If
                    If Not SayTachanun Then
                        If SelDay <> 7 Then
                            Return "א״א תחנון"
                        End If
                        Return "א״א צדקתך"
                    End If
                    Dim SayMinchaTachanun As Boolean = True
                    If HDay = 29 Then
                        Select Case HMonth
                            Case 2, 4, 5, 6, 8 To 12
                                SayMinchaTachanun = False
                        End Select
                    End If
                    Select Case HMonth
                        Case 3
                            If HDay = 24 Then
                                SayMinchaTachanun = False
                            End If
                        Case 5
                            If HDay = 14 Then
                                SayMinchaTachanun = False
                            End If
                        Case 6
                            If HDay = 13 Then
                                SayMinchaTachanun = False
                            End If
                        Case 8
                            Select Case HDay
                                Case 13
                                    Select Case SelNusach
                                        Case "אשכנז", "ספרד", "חבד"
                                            SayMinchaTachanun = True
                                        Case Else
                                            SayMinchaTachanun = False
                                    End Select
                                Case 17
                                    SayMinchaTachanun = False
                            End Select
                        Case 11
                            ' Reads as day 14, or day 8 when it is not a Friday (SelDay 6).
                            If HDay = 14 Or HDay = 8 And Not (SelDay = 6) Then
                                SayMinchaTachanun = False
                            End If
                    End Select
                    SelDay = JdToDay(JD, TP.nSummer + TP.nTimeZone)
                    If Not SayMinchaTachanun Then
                        If SelDay <> 7 Then
                            Return "א״א תחנון במנחה"
                        End If
                        Return "א״א צדקתך"
                    End If
                    Return ""
                Case "Barech Alenu"
                    NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, HHour)
                    If IsLeap(HYear) And HMonth > 6 Then
                        HMonth = HMonth - 1
                    End If
                    ' Whether rain is asked for comes from שאילת_גשמים with the IsChool flag; the
                    ' nusach then picks the wording.
                    If שאילת_גשמים(HYear, HMonth, HDay, HHour, IsChool(TP)) Then
                        Select Case SelNusach
                            Case "אשכנז", "ספרד", "חבד"
                                Return "ותן טל ומטר"
                            Case Else
                                Return "ברך עלינו"
                        End Select
                    End If
                    Select Case SelNusach
                        Case "אשכנז", "ספרד", "חבד"
                            Return "ותן ברכה"
                        Case Else
                            Return "ברכנו"
                    End Select
                Case Else
                    Return "***"
            End Select
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Compares AutoSummerTime for JD with the same instant one day earlier. A rise from 0 to 1
    ''' returns the summer-start text, a fall returns the winter-start text, and no change returns
    ''' empty.
    ''' </summary>
    Private Function SummerTimeChange(ByVal JD As Double, ByVal TP As CSS.PlaceProperties) As String
        Dim PrevDaySummer As Short = AutoSummerTime(JD - 1, TP)
        Dim SummerDiff As Short = AutoSummerTime(JD, TP) - PrevDaySummer
        Select Case SummerDiff
            Case -1
                Return " תחילת שעון חורף"
            Case 1
                Return " תחילת שעון קיץ"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Renders one civil-calendar item for JD in local time, using the zone plus TP.nSummer
    ''' converted to Short. Most cases take the date parts from NJDTLD or format with one of Ldate's
    ''' fixed patterns. Details supplies either a format string or one of the CDF_ constants.
    ''' </summary>
    Private Function JdToZmanCivil(ByVal JD As Double, ByVal TP As CSS.PlaceProperties, ByVal ViewOptionProperty As String, ByVal Details As String, ByVal TextLanguage As Byte) As String
        Dim Ly, Lm, Ld As Short
        Dim Hrs As Single
        Dim TimeZone As Single = TP.nTimeZone
        Dim Summer As Short = CShort(TP.nSummer)
        Dim YearStartJd, YearEndJd As Double
        Dim NewMonth, NewDay, NewMonth2, NewDay2 As Short
        Select Case ViewOptionProperty
            Case "Fixed Text"
                Return Details
            Case "Day of week"
                Return WeekDayNameLang(JdToDay(JD, TP.nSummer + TP.nTimeZone), 0)
            Case "Day of month"
                NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                Return CStr(Ld)
            Case "Month"
                NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                Select Case Details
                    Case CDF_WordsShort
                        ' The short form is the first three characters of the language's month
                        ' name, so it relies on the name being at least three characters long.
                        Return LangLoaziMonthName(Lm, TextLanguage).Substring(0, 3)
                    Case CDF_WordsLong
                        Select Case TextLanguage
                            Case 1
                                Return LangLoaziMonthName(Lm, 1)
                            Case Else
                                Return LmonthNameEngLong(Lm)
                        End Select
                    Case CDF_Num
                        Return Lm.ToString
                    Case Else
                        Return LangLoaziMonthName(Lm, TextLanguage)
                End Select
            Case "Year"
                NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                Return Ly.ToString
            Case "Civil Month && Year"
                ' English uses Ldate with Details as the pattern, "mmm-yyyy" when Details is
                ' empty. Other languages join that language's month name and the year with a
                ' space.
                If TextLanguage = 0 Then
                    Dim MyFormat As String
                    If Details <> "" Then
                        MyFormat = Details
                    Else
                        MyFormat = "mmm-yyyy"
                    End If
                    Return Ldate(JD, TP.nTimeZone, TP.nSummer, MyFormat)
                Else
                    NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                    Return LangLoaziMonthName(Lm, TextLanguage) & " " & Ly.ToString
                End If
            Case "Day && Month && Year"
                Select Case TextLanguage
                    Case 1
                        NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                        Dim DayStr As String = Ld.ToString
                        Dim MonthStr As String = LangLoaziMonthName(Lm, 1)
                        Dim YearStr As String = Ly.ToString
                        ' The Hebrew form puts ב directly before the month name, with the day
                        ' before it and the year after it.
                        Return DayStr & " ב" & MonthStr & " " & YearStr
                    Case Else
                        Dim DmyFormat As String
                        If Details <> "" Then
                            DmyFormat = Details
                        Else
                            DmyFormat = "dd-mmm-yyyy"
                        End If
                        Return Ldate(JD, TP.nTimeZone, TP.nSummer, DmyFormat)
                End Select
            Case "Day && Month"
                Select Case TextLanguage
                    Case 1
                        NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                        Dim DmDayStr As String = Ld.ToString
                        Dim DmMonthStr As String = LangLoaziMonthName(Lm, 1)
                        Dim WithB As Boolean = Not Details.ToLower.Contains("withoutb")
                        Dim Separator As String = " "
                        If WithB Then
                            Separator = " ב"
                        End If
                        Return DmDayStr & Separator & DmMonthStr
                    Case Else
                        Return Ldate(JD, TP.nTimeZone, TP.nSummer, "dd-mmm")
                End Select
            Case "Month && Day && Year"
                If Details.ToLower = "" Then
                    Return Ldate(JD, TP.nTimeZone, TP.nSummer, "mmm-dd-yyyy")
                Else
                    Return Ldate(JD, TP.nTimeZone, TP.nSummer, Details.ToLower)
                End If
            Case "Month && Day"
                Return Ldate(JD, TP.nTimeZone, TP.nSummer, "mmm/dd")
            Case "Days from year start"
                NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                ' Day of the year: JD minus 1 January of the same year at the same hour, plus 1,
                ' so 1 January gives 1.
                LDTNJD(YearStartJd, TimeZone, Summer, Ly, 1, 1, Hrs)
                LDTNJD(YearEndJd, TimeZone, Summer, Ly, 12, 31, Hrs)
                Return CInt(JD - YearStartJd + 1).ToString
            Case "Weeks numbers"
                Dim WeekDate As Date = JdToDate(JD, TP.nTimeZone + TP.nSummer)
                ' Week of the year from the invariant calendar, using FirstFourDayWeek with Sunday
                ' as the first day, prefixed by Details and a space.
                Dim WeekNum As Short = CShort(myCal.GetWeekOfYear(WeekDate, Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Sunday))
                Return Details & " " & WeekNum.ToString
            ' Options "2001" and "2000" return the day, or the month name, of the date after
            ' NewLdate has converted it into the alternative month layout.
            Case CShort(2001).ToString
                NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                NewLdate(Ly, Lm, Ld, NewMonth, NewDay, True)
                Return CStr(NewDay)
            Case 31
                NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                Return Format(New Date(Ly, Lm, Ld), "Short Date")
            Case CShort(2000).ToString
                NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                NewLdate(Ly, Lm, Ld, NewMonth2, NewDay2, True)
                Return LangLoaziMonthName(NewMonth2, TextLanguage)
            Case 26
                NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                Return WeeklyDafYomi(JD, TP, Details)
            Case 27
                Return LdateWeekly(JD, TP)
            Case "Julian Day"
                Return Format(JD, "##########.####")
            Case Else
                Return "***"
        End Select
    End Function

    ''' <summary>
    ''' Rounds to the nearest minute, with exactly 30 seconds rounding down: 12:34:30 stays 12:34
    ''' and 12:34:31 becomes 12:35.
    ''' </summary>
    Private Sub Closest_minute(ByRef SelDate As Date)
        Dim MaxSecond As Short = 30
        If SelDate.Second <= MaxSecond Then
            SelDate = SelDate.AddSeconds(-SelDate.Second)
            Return
        End If
        SelDate = SelDate.AddSeconds(60 - SelDate.Second)
    End Sub

    ''' <summary>
    ''' Drops the seconds unless they exceed 55, so 12:34:50 shows 12:34 and 12:34:56 becomes 12:35.
    ''' </summary>
    Private Sub Previous_mintue(ByRef SelDate As Date)
        Dim MaxSecond As Short = 55
        If SelDate.Second <= MaxSecond Then
            SelDate = SelDate.AddSeconds(-SelDate.Second)
            Return
        End If
        SelDate = SelDate.AddSeconds(60 - SelDate.Second)
    End Sub

    ''' <summary>
    ''' Moves up to the next whole minute from 5 seconds on, and drops the seconds below that:
    ''' 12:34:04 shows 12:34 and 12:34:05 becomes 12:35.
    ''' </summary>
    Private Sub Next_Minute(ByRef SelDate As Date)
        Dim MinSecond As Short = 5
        If SelDate.Second >= MinSecond Then
            SelDate = SelDate.AddSeconds(60 - SelDate.Second)
            Return
        End If
        SelDate = SelDate.AddSeconds(-SelDate.Second)
    End Sub

    ''' <summary>
    ''' Public entry point. SelViewOption has the form "Group/Item": the group picks the branch and
    ''' the item the detail. An option without a slash leaves both empty, so nothing matches and the
    ''' empty string is returned. The result is also empty when Password_Is_True is false or JD is
    ''' the marker -1e-18. It is "-" when JD is 1e50 or more in size, and "JDtoZman_Error" when a
    ''' branch throws. Several branches call JdToZman again with a fixed option.
    ''' </summary>
    Public Function JdToZman(ByVal JD As Double, ByVal TP As CSS.PlaceProperties, ByVal SelViewOption As String, Optional ByVal TextLanguage As Byte = 0, Optional ByVal SelNusach As String = "אשכנז", Optional ByVal Details As String = "", Optional ByVal RoundRule As String = "Closest") As String
        Dim Hrs As Single
        Dim Ly, Lm, Ld, HYear, HMonth, HDay, TkufaNum As Short
        Dim SelTime As Date
        If Not Password_Is_True Then
            Return ""
        End If
        Dim ViewGroup As String = ""
        Dim ViewItem As String = ""
        Try
            If SelViewOption.Contains("/") Then
                Dim ViewParts() As String = Split(SelViewOption, "/")
                ViewGroup = ViewParts(0)
                ViewItem = ViewParts(1)
            End If
            If JD = -1.0E-18 Then
                Return ""
            End If
            JdToZman = ""
            Dim TimeZone As Single = TP.nTimeZone
            Dim Summer As Short = CShort(TP.nSummer)
            If JD >= 1.0E+50 Or JD <= -1.0E+50 Then
                Return "-"
            End If
            Select Case ViewGroup
                Case "Tokachinsky"
                    NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                    Return Tokatzinski(Lm, Ld, TP.nSummer = 1, ViewItem)
                Case "Civil"
                    Return JdToZmanCivil(JD, TP, ViewItem, Details, TextLanguage)
                Case "Hebrew"
                    Return JdToZmanHebrew(JD, TP, ViewItem, Details, TextLanguage, SelNusach)
                Case "Astronomy"
                    JdToHebDate(JD, TP.nSummer + TP.nTimeZone)
                    ' DeltaT is divided by 86400 to turn seconds into days. MoonHeight is the
                    ' moon's standard altitude for rising and setting: 0.7275 times the parallax
                    ' minus 0.5667 degrees.
                    Dim AstroJd As Double = JD + DeltaT(JD) / 86400
                    Dim MoonHeight As Double = 0.7275 * MoonParallax(AstroJd, TP) - 0.5667
                    Select Case ViewItem
                        Case "Moon Rising"
                            ' Rise, set and transit times are shown as 24-hour closest-minute
                            ' text, prefixed by the Hebrew day of month of the event passed
                            ' through Gim.
                            Dim RiseJd As Double = Set_Rise_JD(JD, TP, "Moon", CSng(MoonHeight), "Rising", "Nearest")
                            Dim RiseStr As String = JdToZman(RiseJd, TP, "Time/24h Closest minute", 0, "אשכנז", "", "Closest")
                            RiseStr = Gim(JdToHebDate(RiseJd, TP.nSummer + TP.nTimeZone).Day, True) & " " & RiseStr
                            Return RiseStr
                        Case "Moon Setting"
                            Dim SetJd As Double = Set_Rise_JD(JD, TP, "Moon", CSng(MoonHeight), "Setting", "Nearest")
                            Dim SetStr As String = JdToZman(SetJd, TP, "Time/24h Closest minute", 0, "אשכנז", "", "Closest")
                            SetStr = Gim(JdToHebDate(SetJd, TP.nSummer + TP.nTimeZone).Day, True) & " " & SetStr
                            Return SetStr
                        Case "Moon Transit"
                            Dim TransitJd As Double = Transit_JD(JD, TP, "Moon", Not (MoonHeight = 0))
                            Dim TransitStr As String = JdToZman(TransitJd, TP, "Time/24h Closest minute", 0, "אשכנז", "", "Closest")
                            TransitStr = Gim(JdToHebDate(TransitJd, TP.nSummer + TP.nTimeZone).Day, True) & " " & TransitStr
                            Return TransitStr
                        Case "Real Tkufa"
                            NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                            ' Only months 3, 6, 9 and 12 can hold a season start. The text appears
                            ' only when TkufaReal's local date has the same day of month as JD.
                            Select Case Lm
                                Case 3, 6, 9, 12
                                    Dim TkufaName As String = ""
                                    Select Case Lm
                                        Case 3
                                            TkufaNum = 0
                                            TkufaName = "תקופת ניסן"
                                        Case 6
                                            TkufaName = "תקופת תמוז"
                                            TkufaNum = 1
                                        Case 9
                                            TkufaName = "תקופת תשרי"
                                            TkufaNum = 2
                                        Case 12
                                            TkufaNum = 3
                                            TkufaName = "תקופת טבת"
                                    End Select
                                    Dim TkufaDate As Date = JdToDate(TkufaReal(Ly, TkufaNum, TP), TP.nSummer + TP.nTimeZone)
                                    If TkufaDate.Day <> Ld Then
                                        Return ""
                                    End If
                                    Return TkufaName & " אמיתית " & Format(TkufaDate, "HH:mm")
                                Case Else
                                    Return ""
                            End Select
                    End Select
                Case "Time", "CurrentTime"
                    Select Case ViewGroup
                        Case "Time"
                            SelTime = New Date(2000, 1, 1)
                            ' JD - 0.5 moves the day boundary from noon to midnight, and the zone
                            ' offset converts to local time. Fnw1 of that value, times 24, gives
                            ' the hours added to a fixed base day, so only the clock time is
                            ' formatted.
                            Dim DayHours As Double = JD - 0.5 + (TimeZone + Summer) / 24.0
                            DayHours = Fnw1(DayHours) * 24
                            SelTime = SelTime.AddHours(DayHours)
                        Case "CurrentTime"
                            SelTime = Now
                    End Select
                    Dim TimeFormat As String = ""
                    Dim SecondsNum As Short = 0
                    SecondsNum = CShort(SelTime.Second)
                    Dim Addition As String = ""
                    Dim Suffix As String = ""
                    Select Case ViewItem
                        Case "Relative Hour"
                            ' One seasonal hour: the interval from CalcBaseTime's sunrise to its
                            ' sunset, in days, divided by 12 and shown as a duration on a base
                            ' day. This replaces SelTime completely.
                            Dim SunsetBase As Double = CalcBaseTime(JD, TempSunset(), TP, "")
                            Dim SunriseBase As Double = CalcBaseTime(JD, TempSunrise(), TP, "")
                            SelTime = New Date(2000, 1, 1)
                            SelTime = SelTime.AddDays((SunsetBase - SunriseBase) / 12)
                            TimeFormat = "H:mm:ss"
                        Case "12h with seconds"
                            TimeFormat = "h:mm:ss"
                        Case "12h Next minute"
                            Next_Minute(SelTime)
                            TimeFormat = "h:mm"
                        Case "12h Previous mintue"
                            Previous_mintue(SelTime)
                            TimeFormat = "h:mm"
                        Case "12h Closest minute"
                            Closest_minute(SelTime)
                            TimeFormat = "h:mm"
                        Case "12h ampm with seconds"
                            TimeFormat = "h:mm:ss tt"
                        Case "12h ampm Next minute"
                            Next_Minute(SelTime)
                            TimeFormat = "h:mm tt"
                        Case "12h ampm Previous mintue"
                            Previous_mintue(SelTime)
                            TimeFormat = "h:mm tt"
                        Case "12h ampm Closest minute"
                            ' Same rounding as Closest_minute, but applied inline using the
                            ' seconds captured before rounding.
                            If SecondsNum > 30 Then
                                SelTime = SelTime.AddSeconds(-SecondsNum)
                                SelTime = SelTime.AddMinutes(1)
                            Else
                                SelTime = SelTime.AddSeconds(-SecondsNum)
                            End If
                            TimeFormat = "h:mm tt"
                        Case "12h Closest minute Plus Sign"
                            ' Closest minute with a sign: "-" when rounding up, because the exact
                            ' time is before the minute shown, and "+" when rounding down.
                            If SecondsNum > 30 Then
                                SelTime = SelTime.AddSeconds(-SecondsNum)
                                SelTime = SelTime.AddMinutes(1)
                                Addition = "-"
                            Else
                                SelTime = SelTime.AddSeconds(-SecondsNum)
                                Addition = "+"
                            End If
                            TimeFormat = "h:mm"
                        Case "24h with seconds"
                            TimeFormat = "H:mm:ss"
                        Case "24h Next minute"
                            Next_Minute(SelTime)
                            TimeFormat = "H:mm"
                        Case "24h Previous mintue"
                            Previous_mintue(SelTime)
                            TimeFormat = "H:mm"
                        Case "24h Closest minute"
                            If SecondsNum > 30 Then
                                SelTime = SelTime.AddSeconds(-SecondsNum)
                                SelTime = SelTime.AddMinutes(1)
                            Else
                                SelTime = SelTime.AddSeconds(-SecondsNum)
                            End If
                            TimeFormat = "H:mm"
                        Case "24h Closest minute Plus Sign"
                            If SecondsNum > 30 Then
                                SelTime = SelTime.AddSeconds(-SecondsNum)
                                SelTime = SelTime.AddMinutes(1)
                                Addition = "-"
                            Else
                                SelTime = SelTime.AddSeconds(-SecondsNum)
                                Addition = "+"
                            End If
                            TimeFormat = "H:mm"
                        Case "24h ¼ ½ ¾", "12h ¼ ½ ¾"
                            Select Case ViewItem
                                Case "24h ¼ ½ ¾"
                                    TimeFormat = "H:mm"
                                Case "12h ¼ ½ ¾"
                                    TimeFormat = "h:mm"
                            End Select
                            SelTime = SelTime.AddSeconds(-SecondsNum)
                            ' Seconds map to quarter-minute marks. Closest: 0–7 none, 8–22 ¼,
                            ' 23–37 ½, 38–52 ¾, and 53–59 go to the next minute, since 52 is
                            ' caught by the earlier range. So 12:34:20 gives "12:34¼". "Previos"
                            ' truncates to the quarter below; "Next" moves to the quarter above,
                            ' and 46 seconds or more roll into the next minute. Any other
                            ' RoundRule drops the seconds and adds no mark.
                            Select Case RoundRule
                                Case "Closest"
                                    Select Case SecondsNum
                                        Case 0 To 7
                                            Addition = ""
                                        Case 8 To 22
                                            Addition = "¼"
                                        Case 23 To 37
                                            Addition = "½"
                                        Case 38 To 52
                                            Addition = "¾"
                                        Case 52 To 59
                                            Addition = ""
                                            SelTime = SelTime.AddMinutes(1)
                                    End Select
                                Case "Previos"
                                    Select Case SecondsNum
                                        Case 0 To 14
                                            Addition = ""
                                        Case 15 To 29
                                            Addition = "¼"
                                        Case 30 To 44
                                            Addition = "½"
                                        Case 45 To 59
                                            Addition = "¾"
                                    End Select
                                Case "Next"
                                    Select Case SecondsNum
                                        Case 0
                                            Addition = ""
                                        Case 1 To 15
                                            Addition = "¼"
                                        Case 16 To 30
                                            Addition = "½"
                                        Case 31 To 45
                                            Addition = "¾"
                                        Case 46 To 59
                                            Addition = ""
                                            SelTime = SelTime.AddMinutes(1)
                                    End Select
                            End Select
                        Case "24h 15 30 45", "12h 15 30 45"
                            Select Case ViewItem
                                Case "24h 15 30 45"
                                    TimeFormat = "H:mm"
                                Case "12h 15 30 45"
                                    TimeFormat = "h:mm"
                            End Select
                            SelTime = SelTime.AddSeconds(-SecondsNum)
                            ' Same bands as above, but the mark is written as seconds, so 12:34:20
                            ' with Closest gives "12:34:15".
                            Select Case RoundRule
                                Case "Closest"
                                    Select Case SecondsNum
                                        Case 0 To 7
                                            Addition = ":00"
                                        Case 8 To 22
                                            Addition = ":15"
                                        Case 23 To 37
                                            Addition = ":30"
                                        Case 38 To 52
                                            Addition = ":45"
                                        Case 52 To 59
                                            Addition = ":00"
                                            SelTime = SelTime.AddMinutes(1)
                                    End Select
                                Case "Previos"
                                    Select Case SecondsNum
                                        Case 0 To 14
                                            Addition = ":00"
                                        Case 15 To 29
                                            Addition = ":15"
                                        Case 30 To 44
                                            Addition = ":30"
                                        Case 45 To 59
                                            Addition = ":45"
                                    End Select
                                Case "Next"
                                    Select Case SecondsNum
                                        Case 0
                                            Addition = ":00"
                                        Case 1 To 15
                                            Addition = ":15"
                                        Case 16 To 30
                                            Addition = ":30"
                                        Case 31 To 45
                                            Addition = ":45"
                                        Case 46 To 59
                                            Addition = ":00"
                                            SelTime = SelTime.AddMinutes(1)
                                    End Select
                            End Select
                    End Select
                    Return Format(SelTime, TimeFormat) & Addition & Suffix
                Case "Limudim"
                    ' Study schedules are keyed by the Hebrew or civil date of JD. The Halacha
                    ' Yomit items use the zone without the summer offset, while most others
                    ' include it.
                    NJDTLD(JD, TimeZone, Summer, Ly, Lm, Ld, Hrs)
                    Select Case ViewItem
                        Case "Otiyot_Hayom"
                            Dim OtiyotHebDate As CSS.Hebrew_Date = JdToHebDate(JD, TP.nSummer + TP.nTimeZone)
                            Dim OtiyotDay As Short = JdToDay(JD, TP.nSummer + TP.nTimeZone)
                            Return OtiyotHayom(OtiyotHebDate, OtiyotDay)
                        Case "Halacha Yomit"
                            Return Halacha_Yomit(JdToHebDate(JD, TP.nTimeZone), Details.Trim)
                        Case "Halacha Yomit Weekly"
                            Return Halacha_Yomit_Weekly(JdToHebDate(JD, TP.nTimeZone), TP.nTimeZone, Details.Trim)
                        Case "Chumash"
                            Return Chumash(JD, IsChool(TP), TextLanguage)
                        Case "Tanya"
                            NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, Hrs)
                            Return Tanya(HYear, HMonth, HDay)
                        Case "Tehilim"
                            NJDTHD(JD, TimeZone, Summer, HYear, HMonth, HDay, Hrs)
                            Return Tehilim(HebrewDate(HYear, HMonth, HDay, Hrs))
                        Case "Pirke Avot"
                            Return PirkeAvotLang(JD, TP.nTimeZone + TP.nSummer, Details.Contains("Ashkenazi"), TextLanguage, IsChool(TP), "Pirke Avoth", Details.Contains("From8PesachOnShabbat"))
                        Case "Rambam 3 pereq"
                            Return Rambam3pereq(JD, TP)
                        Case "Rambam daily pereq"
                            Return Rambam1pereq(JD, TP)
                        Case "Rambam 613"
                            Return Rambam613(JD, TP)
                        Case "Mishna Yomit"
                            Return DailyMishnaYomit(JD, TP.nTimeZone + TP.nSummer, Details.Trim, True)
                        Case "Weekly Mishna Yomit"
                            Return WeeklyMishnaYomit(JD, False, TP.nTimeZone + TP.nSummer, Details.Trim)
                        Case "Weekly Daf Yomi"
                            Return WeeklyDafYomi(JD, TP, Details)
                        Case "Amood_Yomi_Bably"
                            Return AmoodYomi(JD, TP, True, 1)
                        Case "Dirshu_Daf_Yomi_BaHalacha"
                            Return Dirshu_Daf_Yomi_BaHalacha(JD, TP, Details.Trim)
                        Case "Daf Yomi Bably"
                            Dim DafBavli As CSS.StringAndNumber = DafYomi(JD, TP, True, TextLanguage)
                            Select Case Details.Trim
                                Case "מסכת בלבד"
                                    Return DafBavli.Str
                                Case "דף בלבד"
                                    ' Results other than the two marker strings get the page
                                    ' number appended, through Gim for language 1. "מסכת בלבד"
                                    ' returns only the text part and "דף בלבד" only the page.
                                    If DafBavli.Str <> "-" And DafBavli.Str <> "לא נהג" Then
                                        If TextLanguage = 1 Then
                                            Return Gim(DafBavli.Num, False)
                                        End If
                                        Return DafBavli.Num.ToString
                                    End If
                                    Return DafBavli.Str
                                Case Else
                                    If DafBavli.Str <> "-" And DafBavli.Str <> "לא נהג" Then
                                        If TextLanguage = 1 Then
                                            Return DafBavli.Str & " " & Gim(DafBavli.Num, True)
                                        End If
                                        Return DafBavli.Str & " " & DafBavli.Num.ToString
                                    End If
                                    Return DafBavli.Str
                            End Select
                        Case "Daf Yerushalmi"
                            Dim DafYerushalmi As CSS.StringAndNumberAndBoolean
                            Dim DafStr As String = ""
                            DafYerushalmi = DafYomiJerusalme(JD, TP, TextLanguage)
                            If DafYerushalmi.Str <> "-" And DafYerushalmi.Str <> "לא נהג" Then
                                If TextLanguage = 1 Then
                                    Return DafYerushalmi.Str & " " & Gim(DafYerushalmi.Num, True)
                                End If
                                Return DafYerushalmi.Str & " " & DafYerushalmi.Num.ToString
                            End If
                            DafStr = DafYerushalmi.Str
                            Return DafStr
                    End Select
            End Select
        Catch ex As Exception
            Return "JDtoZman_Error"
        End Try
    End Function

    ''' <summary>
    ''' Returns the civil range of JD's week. Sunday is JD + 1 - DayNum and Saturday is JD + 7 -
    ''' DayNum. The loop visits i = 1 and 7, and Int(i/6) maps them to slots 0 and 1. Within one
    ''' month the result is "&lt;Saturday day&gt; - &lt;Sunday day&gt; &lt;month&gt;", so days 3 to
    ''' 9 give "9 - 3" and the month. Across two months, each day keeps its own month name.
    ''' </summary>
    Friend Function LdateWeekly(ByVal JD As Double, ByVal TP As CSS.PlaceProperties) As String
        Dim DayNum As Integer
        Dim WeekDates(1) As String
        DayNum = JdToDay(JD, TP.nSummer + TP.nTimeZone)
        Dim Ly, Lm, Ld As Short
        Dim Hrs As Single
        For i As Integer = 1 To 7 Step 6
            NJDTLD(JD + i - DayNum, TP.nTimeZone, 0, Ly, Lm, Ld, Hrs)
            WeekDates(Int(i / 6)) = LmonthNameHeb(Lm) & " " & Trim(Str(Ld))
        Next
        Dim FirstDay() As String = Split(WeekDates(0), " ")
        Dim LastDay() As String = Split(WeekDates(1), " ")
        If FirstDay(0) = LastDay(0) Then
            UBound(FirstDay, 1)
            Return LastDay(1) & " - " & FirstDay(1) & " " & FirstDay(0)
        Else
            Return FirstDay(1) & " " & FirstDay(0) & " - " & LastDay(1) & " " & LastDay(0)
        End If
    End Function

    ''' <summary>
    ''' Returns its argument unchanged.
    ''' </summary>
    Public Function GG(ByVal Str As String) As String
        Return Str
    End Function

    ''' <summary>
    ''' Replaces each ^ with a double-quote character, so string literals in this module can spell
    ''' Hebrew abbreviation marks, such as the Saturday name under language code 5.
    ''' </summary>
    Public Function GM(ByVal Str As String) As String
        Dim Result As String = Replace(Str, "^", """")
        Return Result
    End Function

    ''' <summary>
    ''' Weekday 1..7 of the local day, with 1 as Sunday going by WeekDayNameLang. JD - 0.5 +
    ''' TimeZone/24 counts days from local midnight, and subtracting 4 before Mod 7 aligns the
    ''' count. Example: JD 2451545.0 in zone 0 gives 2451544 - 4 = 2451540, which is divisible by 7,
    ''' so 0 becomes 7, a Saturday.
    ''' </summary>
    Public Function JdToDay(ByVal JD As Double, Optional ByVal TimeZone As Double = 0) As Short
        Dim DayNum As Short = CShort((CInt(Int(JD - 0.5 + TimeZone / 24)) - 4) Mod 7)
        If DayNum = 0 Then
            DayNum = 7
        End If
        Return DayNum
    End Function

    ''' <summary>
    ''' Gives the same weekday as JdToDay, using TP's zone plus summer. Int(JD + 2.5) equals Int(JD
    ''' - 0.5) + 3, and +3 differs from -4 by 7. DayCount - 7*Int(DayCount/7) floors, so the result
    ''' stays in 1..7 even for negative counts. JD is passed ByRef but is not changed.
    ''' </summary>
    Public Function NjdToDay(ByRef JD As Double, ByVal TP As CSS.PlaceProperties) As Short
        Dim DayCount As Integer = CInt(Int(JD + 0.5 + 2 + (TP.nTimeZone + TP.nSummer) / 24))
        Dim DayNum As Short = CShort(DayCount - 7 * Int(DayCount / 7))
        If DayNum = 0 Then
            DayNum = 7
        End If
        Return DayNum
    End Function

    ''' <summary>
    ''' False only when the trimmed sRegion is "Israel"; every other region, including an empty one,
    ''' gives True. Callers pass the result to the calendar helpers as their IsChool flag.
    ''' </summary>
    Public Function IsChool(ByVal TP As CSS.PlaceProperties) As Boolean
        If Trim(TP.sRegion) = Region_Israel Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' True when the trimmed Hebrew place name contains the literal ירושלים anywhere, so longer
    ''' names that include it also match.
    ''' </summary>
    Public Function IsMookafin(ByVal TP As CSS.PlaceProperties) As Boolean
        Return Trim(TP.HebName).Contains("ירושלים")
    End Function
#End Region


End Module
