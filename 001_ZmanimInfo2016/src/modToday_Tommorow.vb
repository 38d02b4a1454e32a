''' <summary>
''' Classifies a civil date by converting it to a Hebrew date and applying weekday, holiday and fast
''' rules. It then tests whether a pair of requested codes for today and tomorrow fits that date.
''' GetDayTypeByte yields 0 weekday, 1 chol hamoed, 3 Shabbat, 4 holiday, 7 fast and 11 rosh
''' chodesh, and TodayTomorrow computes this for a date and the next day. CheckTodayTomorrow answers
''' some requested codes directly through the Is_ helpers and matches the rest through CheckDayType.
''' While Password_Is_True is False, the helpers return False and GetDayTypeByte returns 0.
''' </summary>
Public Module modToday_Tommorow
    Private P As String = "٠١٢٣٤٥٦٧٨٩"

    ''' <summary>
    ''' True only when the weekday number is 7, which this module treats as Shabbat, and the Hebrew
    ''' day is 1 to 7. For example, Shabbat on day 7 gives True and on day 8 gives False.
    ''' </summary>
    Public Function Is_FirstShabbat(SelDate As CSS.Civil_Date, TimeZone As Single) As Boolean
        If Password_Is_True = False Then Return False
        Dim MyHebDate As CSS.Hebrew_Date = CivilDateToHebrew_Date(SelDate, TimeZone)
        Dim Yom As Byte = CivilDateToDay(SelDate, TimeZone)
        If Yom <> 7 Then Return False
        Return MyHebDate.Day <= 7
    End Function
    ''' <summary>
    ''' Shabbat on Hebrew day 23 to 29 qualifies, except in the month whose number equals the year's
    ''' month count; the strict comparisons exclude days 22 and 30.
    ''' </summary>
    Public Function Is_Shabat_Mevarchin(SelDate As CSS.Civil_Date, TimeZone As Single) As Boolean
        If Password_Is_True = False Then Return False
        Dim MyHebDate As CSS.Hebrew_Date = CivilDateToHebrew_Date(SelDate, TimeZone)
        Dim Yom As Byte = CivilDateToDay(SelDate, TimeZone)
        If Yom <> 7 Then Return False
        If MyHebDate.Month = CShort(HebMonthsCount(MyHebDate.Year)) Then Return False
        Return 22 < MyHebDate.Day And MyHebDate.Day < 30
    End Function
    ''' <summary>
    ''' Friday always counts as a candle-lighting day and Shabbat never does. On other weekdays it
    ''' counts when the Chag text is not the holiday word today but is the holiday word tomorrow.
    ''' </summary>
    Public Function Is_Candle_Light_Day(SelDate As CSS.Civil_Date, Chool As Boolean, TimeZone As Single) As Boolean
        If Password_Is_True = False Then Return False
        Dim Yom As Byte = CivilDateToDay(SelDate, TimeZone)
        Select Case Yom
            Case 6 : Return True
            Case 7 : Return False
        End Select
        Dim MyHebDate As CSS.Hebrew_Date = CivilDateToHebrew_Date(SelDate, TimeZone)
        Dim MyHebDate_Tomorrow As CSS.Hebrew_Date = AddDaysToHebrewDate(MyHebDate, 1)
        Dim Chag_today As String = Chag(MyHebDate.Year, MyHebDate.Month, MyHebDate.Day, Chool)
        Dim Chag_tommorow As String = Chag(MyHebDate_Tomorrow.Year, MyHebDate_Tomorrow.Month, MyHebDate_Tomorrow.Day, Chool)
        Return Chag_today <> "חג" And Chag_tommorow = "חג"
    End Function
    ''' <summary>
    ''' Shabbat always counts and Friday never does; on other weekdays the result depends only on
    ''' whether today itself has the holiday text.
    ''' </summary>
    Public Function Is_Motzae_Day(SelDate As CSS.Civil_Date, Chool As Boolean, TimeZone As Single) As Boolean
        If Password_Is_True = False Then Return False
        Dim Yom As Byte = CivilDateToDay(SelDate, TimeZone)
        Select Case Yom
            Case 6 : Return False
            Case 7 : Return True
        End Select
        Dim MyHebDate As CSS.Hebrew_Date = CivilDateToHebrew_Date(SelDate, TimeZone)
        Return Chag(MyHebDate.Year, MyHebDate.Month, MyHebDate.Day, Chool) = "חג"
    End Function

    ''' <summary>
    ''' Turns the byte code into a Hebrew label; code 11 (rosh chodesh) and any unknown code give an
    ''' empty string.
    ''' </summary>
    Public Function GetDayType(SelDate As CSS.Civil_Date, Chool As Boolean, TimeZone As Single) As String
        Select Case GetDayTypeByte(SelDate, Chool, TimeZone)
            Case 4 : Return "חג"
            Case 0 : Return "יום חול"
            Case 1 : Return "חול המועד"
            Case 3 : Return "שבת"
            Case 7 : Return "צום דרבנן"
            Case Else : Return ""
        End Select

    End Function
    Public Function GetDayTypeByte(SelDate As CSS.Civil_Date, Chool As Boolean, TimeZone As Single) As Byte
        If Password_Is_True = False Then Return 0

        Dim MyHebDate As CSS.Hebrew_Date = CivilDateToHebrew_Date(SelDate, TimeZone)
        Dim DayOfWeek As Byte = CivilDateToDay(SelDate, TimeZone)
        Dim SpecialDay As String = Chag(MyHebDate.Year, MyHebDate.Month, MyHebDate.Day, Chool)
        Dim Month As Int16 = MyHebDate.Month
        ' In a leap year, months from 6 on are moved down by one so the Select below uses
        ' common-year numbering. For example, leap-year month 7 becomes 6 and month 6 becomes 5.
        If IsLeap(MyHebDate.Year) = True And Month >= 6 Then Month -= 1
        Dim MyDay As New Day_Properties_mod_Today_Tommorow
        MyDay.Tzom = False
        Select Case Month
            ' Each fast has a fixed day but shifts around Shabbat. Days 3, 17 and 9 are replaced
            ' by the following day when that day is Sunday, and day 13 is replaced by day 11 on
            ' Thursday. The day-10 fast in month 4 has no weekday test.
            Case 1
                If DayOfWeek <> 7 And MyHebDate.Day = 3 Then MyDay.Tzom = True
                If DayOfWeek = 1 And MyHebDate.Day = 4 Then MyDay.Tzom = True
            Case 4 : If MyHebDate.Day = 10 Then MyDay.Tzom = True
            Case 6
                If DayOfWeek <> 7 And MyHebDate.Day = 13 Then MyDay.Tzom = True
                If DayOfWeek = 5 And MyHebDate.Day = 11 Then MyDay.Tzom = True
            Case 10
                If DayOfWeek <> 7 And MyHebDate.Day = 17 Then MyDay.Tzom = True
                If DayOfWeek = 1 And MyHebDate.Day = 18 Then MyDay.Tzom = True
            Case 11
                If DayOfWeek <> 7 And MyHebDate.Day = 9 Then MyDay.Tzom = True
                If DayOfWeek = 1 And MyHebDate.Day = 10 Then MyDay.Tzom = True
        End Select
        ' Rosh chodesh is day 30 of any month or day 1 of months after the first; in month 1 only
        ' day 30 counts, so the year's first day is not flagged.
        If Month = 1 And MyHebDate.Day = 30 Then
            MyDay.RoshChodesh = True
        Else
            MyDay.RoshChodesh = Month > 1 And (MyHebDate.Day = 1 Or MyHebDate.Day = 30)
        End If

        MyDay.RoshChodeshOrTzom = MyDay.RoshChodesh Or MyDay.Tzom

        MyDay.EveryDay = True
        MyDay.Shabbath = DayOfWeek = 7
        MyDay.YomTov = SpecialDay = "חג"
        MyDay.ShabbathOrYomTov = MyDay.Shabbath Or MyDay.YomTov
        ' Chol hamoed is not reported on Shabbat, so such a day is classified by its Shabbat flag
        ' instead.
        MyDay.CholHaMoed = SpecialDay = "חוה^מ" And MyDay.Shabbath = False
        MyDay.YomChol = MyDay.ShabbathOrYomTov = False And MyDay.CholHaMoed = False
        MyDay.YomCholOrCholHaMoed = MyDay.YomChol Or MyDay.CholHaMoed
        MyDay.YomCholOrTzom = MyDay.YomChol Or MyDay.Tzom
        ' Priority order: fast beats holiday, holiday beats Shabbat, then rosh chodesh, chol
        ' hamoed and weekday. YomChol is True whenever none of the earlier flags are, so one of
        ' these returns is always reached.
        If MyDay.Tzom Then Return 7
        If MyDay.YomTov Then Return 4
        If MyDay.Shabbath Then Return 3
        If MyDay.RoshChodesh Then Return 11
        If MyDay.CholHaMoed Then Return 1
        If MyDay.YomChol Then Return 0
    End Function

    ''' <summary>
    ''' Computes the code for the given date and for the civil date one day later, using the same
    ''' Chool and time zone for both.
    ''' </summary>
    Private Function TodayTomorrow(SelDate As CSS.Civil_Date, Chool As Boolean, TimeZone As Single) As Today_Tomorrow_DayType
        TodayTomorrow.Today = GetDayTypeByte(SelDate, Chool, TimeZone)
        TodayTomorrow.Tomorrow = GetDayTypeByte(AddDaysToCivilDate(SelDate, 1), Chool, TimeZone)
    End Function

    Public Function CheckTodayTomorrow(TabToday As Byte, TabTommorow As Byte, SelDate As CSS.Civil_Date, TP As CSS.PlaceProperties, NJD As Double, Optional Consider_Time As Boolean = False) As Boolean
        ' An NJD exactly equal to -1.0E-18 returns False before any date work. The time zone used
        ' below adds nSummer to nTimeZone.
        If NJD = -1.0E-18 Then Return False
        Dim TimeZone As Single = TP.nTimeZone + TP.nSummer
        Dim Chool As Boolean = IsChool(TP)
        ' A request of 6 for today with 3 for tomorrow is decided by the weekday alone and is True
        ' only on Friday.
        If TabTommorow = 3 AndAlso TabToday = 6 Then Return CivilDateToDay(SelDate, TimeZone) = 6
        Select Case TabToday
            Case 13 : Return CivilDateToDay(SelDate, TimeZone) = 1
            ' Today code 3 is settled here in every case. It is True on Shabbat only when
            ' tomorrow's code is 6; otherwise it returns False without reaching the general match.
            Case 3 : If TabTommorow = 6 Then Return CivilDateToDay(SelDate, TimeZone) = 7
                Return False
            Case 17 : Return Is_FirstShabbat(SelDate, TimeZone)
            Case 16 : Return Is_Shabat_Mevarchin(SelDate, TimeZone)
            ' Code 9 requires a candle-lighting day whose next-day type fits TabTommorow. For
            ' example, Friday with TabTommorow 3 passes when tomorrow computes as 3 but fails when
            ' tomorrow is a fast (7).
            Case 9 : Dim Erev As Today_Tomorrow_DayType = TodayTomorrow(SelDate, Chool, TimeZone)
                Return Is_Candle_Light_Day(SelDate, Chool, TimeZone) And CheckDayType(TabTommorow, Erev.Tomorrow)
            Case 15 : Return Is_Motzae_Day(SelDate, Chool, TimeZone)
            Case 10
                ' Checks for day 14 of month 7, counting one month later in a leap year; for
                ' example, leap-year month 8 day 14 passes.
                Dim today1 As CSS.Hebrew_Date = CivilDateToHebrew_Date(SelDate, TimeZone)
                Dim Tev As Int16 = 0
                If IsLeap(today1.Year) Then Tev = 1
                Return today1.Month - Tev = 7 And today1.Day = 14
            ' When tomorrow's code is not 6, control falls through to the general match, where
            ' today code 6 accepts any day type and only tomorrow's type decides the result.
            Case 6 : If TabTommorow = 6 Then Return True
        End Select
        Dim MyTodayTomorrow As Today_Tomorrow_DayType = TodayTomorrow(SelDate, Chool, TimeZone)
        Return CheckDayType(TabToday, MyTodayTomorrow.Today) And CheckDayType(TabTommorow, MyTodayTomorrow.Tomorrow)
    End Function

    ''' <summary>
    ''' This overload takes Chool as an argument and passes nTimeZone without nSummer. Today codes
    ''' 3, 16 and 17 get no special handling here and go to the general match.
    ''' </summary>
    Public Function CheckTodayTomorrow(TabToday As Byte, TabTommorow As Byte, SelDate As CSS.Civil_Date, Chool As Boolean, SelLocation As CSS.PlaceProperties) As Boolean
        Select Case TabToday
            Case 13 : Return CivilDateToDay(SelDate, SelLocation.nTimeZone) = 1
            Case 9 : Dim Erev As Today_Tomorrow_DayType = TodayTomorrow(SelDate, Chool, SelLocation.nTimeZone)
                Return Is_Candle_Light_Day(SelDate, Chool, SelLocation.nTimeZone) And CheckDayType(TabTommorow, Erev.Tomorrow)
            Case 15 : Return Is_Motzae_Day(SelDate, Chool, SelLocation.nTimeZone)
            Case 10
                Dim today1 As CSS.Hebrew_Date = CivilDateToHebrew_Date(SelDate, SelLocation.nTimeZone)
                Dim Tev As Int16 = 0
                If IsLeap(today1.Year) Then Tev = 1
                Return today1.Month - Tev = 7 And today1.Day = 14
            Case 6 : If TabTommorow = 6 Then Return True
        End Select
        Dim MyTodayTomorrow As Today_Tomorrow_DayType = TodayTomorrow(SelDate, Chool, SelLocation.nTimeZone)
        Return CheckDayType(TabToday, MyTodayTomorrow.Today) And CheckDayType(TabTommorow, MyTodayTomorrow.Tomorrow)
    End Function
    ''' <summary>
    ''' Pair of GetDayTypeByte codes, one for a date and one for the following civil day.
    ''' </summary>
    Public Structure Today_Tomorrow_DayType
        Dim Today As Byte
        Dim Tomorrow As Byte
    End Structure
    ''' <summary>
    ''' GetDayTypeByte fills this structure; its returned code is chosen from Tzom, YomTov,
    ''' Shabbath, RoshChodesh, CholHaMoed and YomChol.
    ''' </summary>
    Public Structure Day_Properties_mod_Today_Tommorow
        Dim YomChol As Boolean
        Dim YomCholOrTzom As Boolean
        Dim CholHaMoed As Boolean
        Dim YomCholOrCholHaMoed As Boolean
        Dim Shabbath As Boolean
        Dim YomTov As Boolean
        Dim Tzom As Boolean
        Dim RoshChodesh As Boolean
        Dim RoshChodeshOrTzom As Boolean
        Dim ShabbathOrYomTov As Boolean
        Dim EveryDay As Boolean
    End Structure
    ''' <summary>
    ''' Returns True on an exact match; otherwise group codes widen the match. Code 6 accepts any
    ''' type, 5 accepts Shabbat or holiday, 2 accepts weekday or chol hamoed, and 8 accepts anything
    ''' except Shabbat or holiday. For example, request 8 with day type 11 is True, and request 2
    ''' with type 7 is False.
    ''' </summary>
    Public Function CheckDayType(SchDayType As Byte, MyDayType As Byte) As Boolean
        CheckDayType = False
        If SchDayType = MyDayType Then
            CheckDayType = True
        Else
            Select Case SchDayType
                Case 6 : Return True
                Case 5 : If MyDayType = 3 Or MyDayType = 4 Then Return True
                Case 2 : If MyDayType = 0 Or MyDayType = 1 Then Return True
                Case 8 : If MyDayType <> 3 And MyDayType <> 4 Then Return True
            End Select
        End If
    End Function
End Module
