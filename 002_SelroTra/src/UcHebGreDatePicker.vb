' Keeps a Julian-day value in sync with two sets of combo boxes, one for a Hebrew date and one for
' a civil date, plus week-day, weekly-portion and time-of-day pickers. Every user change goes
' through a handler that turns the edited fields back into myJD, and then through aaRefresh, which
' converts myJD into both calendars and sets every control from the result. aaRefresh sets
' NoEvents while it assigns SelectedIndex values, so those programmatic changes don't re-enter the
' handlers. Init must run first, because it fills the year lists that the refresh indexes into.
Imports Zmanim_Info_2016
Public Class UcHebGreDatePicker
    Dim Hyear, Hmonth, Hday As Short
    Dim Lyear, Lmonth, Lday As Short
    Dim Wd, NumWeeks As Short
    Dim Hrs As Double
    ''' <summary>
    ''' Lowest Hebrew year in the year list. CmbHyear index is the year minus this value, so 5784
    ''' sits at index 184.
    ''' </summary>
    Dim myHyearFirstYear As Integer = 5600
    Dim myLyearFirstYear As Integer
    Dim myJD As Double
    ''' <summary>
    ''' Starts True so that handlers ignore changes until the first refresh finishes. It is True
    ''' again during each aaRefresh.
    ''' </summary>
    Dim NoEvents As Boolean = True
    Public Event JD_Changed(ByVal selJD As Double)

    ''' <summary>
    ''' The conversions must come before ResetCombox, which sizes the day list from Hyear/Hmonth and
    ''' builds the year lists from the first year.
    ''' </summary>
    Public Sub Init(ByVal HyearFirstYear As Integer, ByVal selJD As Double)
        myJD = selJD
        prHyearFirstYear = HyearFirstYear
        ModHebDate.NJDTHD(myJD, ML.nTimeZone, ML.nSummer, Hyear, Hmonth, Hday, Hrs)
        ModCivilDate.NJDTLD(myJD, ML.nTimeZone, ML.nSummer, Lyear, Lmonth, Lday, Hrs)
        ResetCombox()
        aaRefresh(myJD)
    End Sub

    Public Property prShowTime() As Boolean
        Get
            prShowTime = dtp1.Visible
        End Get
        Set(ByVal Value As Boolean)
            dtp1.Visible = Value
        End Set
    End Property

    Public Property prLargeList() As Boolean
        Get
            prLargeList = chkLargeList.Checked
        End Get
        Set(ByVal Value As Boolean)
            ' chkLargeList_CheckedChanged only calls back here when the box has focus, so setting
            ' Checked from code does not loop.
            chkLargeList.Checked = Value
            Dim p As Integer
            ' A true value lists years from 1. A false value starts the list at 5600 and jumps the
            ' date to the current moment.
            If Value Then      'From Creation
                p = 1
            Else
                p = 5600
                myJD = ModCivilDate.DateToJD(Now, ML.nTimeZone + ML.nSummer)
            End If
            Init(p, myJD)
        End Set
    End Property
    Public Property prJD() As Double
        Get
            prJD = myJD
        End Get
        Set(ByVal Value As Double)
            myJD = Value
            aaRefresh(myJD)
        End Set
    End Property

    Public Property prHyearFirstYear() As Integer
        Get
            Return myHyearFirstYear
        End Get
        Set(ByVal Value As Integer)
            myHyearFirstYear = Value
            ' Keeps the civil year list aligned with the Hebrew one: 5600 - 3761 gives 1839 as the
            ' first civil entry.
            myLyearFirstYear = myHyearFirstYear - 3761
        End Set
    End Property

    ''' <summary>
    ''' Clamps the value to a fixed range and beeps when it had to clamp. It then derives both
    ''' calendar dates and pushes them into every control. The clamped value is not written back to
    ''' myJD.
    ''' </summary>
    Private Sub aaRefresh(ByVal NJD As Double)
        NoEvents = True
        If NJD > 2530000 Then
            NJD = 2530000
            Beep()
        End If
        If NJD < 347998 Then
            NJD = 347998
            Beep()
        End If
        ModCivilDate.NJDTLD(NJD, ML.nTimeZone, ML.nSummer, Lyear, Lmonth, Lday, Hrs)
        ModHebDate.NJDTHD(NJD, ML.nTimeZone, ML.nSummer, Hyear, Hmonth, Hday, Hrs)
        ' Years below the list start have no combo index, so the user only gets a message and no
        ' control is updated.
        If Hyear < myHyearFirstYear Then
            MsgBox("השנה העברית קטנה מדי Hyear =" & Hyear.ToString)
        Else
            CmbWeekDay.SelectedIndex = ModCivilDate.NjdToDay(NJD, ML)
            ' Adds a day entry when the list is too short for Hday, for example a 30th day when
            ' the list was built for a 29-day month.
            If CmbHday.Items.Count - 1 < Hday - 1 Then CmbHday.Items.Add(StringsFunctions.Gim(Hday, True))
            ' An out-of-range index is ignored here, leaving the previous selection.
            Try
                CmbHday.SelectedIndex = Hday - 1
            Catch ex As Exception
            End Try
            ' The month list is rebuilt only when the year changes, because the month names and
            ' count depend on the year.
            If CmbHyear.SelectedIndex <> Hyear - myHyearFirstYear Then
                CmbHyear.SelectedIndex = Hyear - myHyearFirstYear
                CmbHmonthReset()
            End If
            Dim myHmonth As String
            Try
                CmbHmonth.SelectedIndex = Hmonth - 1
            Catch ex As Exception
            End Try
            myHmonth = CmbHmonth.Text

            ' CmbLday has a "0" entry at index 0, so the day number is the index itself. CmbLmonth
            ' has "-" at index 0, so the months take indexes 1 to 12.
            CmbLday.SelectedIndex = Lday
            CmbLmonth.SelectedIndex = Lmonth
            CmbLyear.SelectedIndex = Lyear - myLyearFirstYear
            WeekNum_Update(NJD)
            ' Only the time part is shown. The fixed date just carries Hrs as a time of day.
            Dim w = New Date(2000, 1, 1, 0, 0, 0)
            dtp1.Value = w.AddHours(Hrs)
            Wd = ModCivilDate.NjdToDay(NJD, ML)
            ' Listeners are told about the new value only when auto update is checked.
            If chkAutoUpdate.Checked Then RaiseEvent JD_Changed(NJD)
        End If
        NoEvents = False
    End Sub

    ''' <summary>
    ''' Counts weeks from day 1 of month 1 of Hyear. Example: that day falls on week-day 3 and NJD
    ''' is 10 days later, so d = 10 + 3 - 1 = 12 and NumWeeks = Int(12/7) + 1 = 2. The second entry
    ''' of the portion list is selected.
    ''' </summary>
    Private Sub WeekNum_Update(ByVal NJD As Long)
        Static lastHyear As Short
        Dim jd1 As Double = 0
        Dim d1 As Short
        Dim d As Integer
        HDTNJD(jd1, ML.nTimeZone, ML.nSummer, Hyear, 1, 1, 12)
        d1 = ModCivilDate.NjdToDay(jd1, ML)
        d = NJD - jd1 + d1 - 1
        NumWeeks = Int(d / 7) + 1
        ' Static lastHyear rebuilds the portion and month lists only when the Hebrew year has
        ' changed since the last call.
        If Hyear <> lastHyear Then
            CmbShabatNameReset()
            lastHyear = Hyear
            CmbHmonthReset()
            Try
                CmbHmonth.SelectedIndex = Hmonth - 1
            Catch ex As Exception
            End Try
        End If
        CmbShabatName.SelectedIndex = NumWeeks - 1
    End Sub

    Public Sub ResetCombox()
        ' Hidden while all the lists are cleared and refilled.
        Visible = False
        Dim x As Integer
        CmbHday.Items.Clear()
        CmbLmonth.Items.Clear()
        CmbWeekDay.Items.Clear()
        CmbHyear.Items.Clear()
        CmbLyear.Items.Clear()
        CmbLday.Items.Clear()
        x = 0
        ' Fills entries 0 to 32, so any index set from Lday is valid.
        Do
            CmbLday.Items.Add(x.ToString)
            x += 1
        Loop Until x > 32

        Dim mm As Short = ModHebDate.HebMonthDaysCount(Hyear, Hmonth)
        x = 1
        Do Until x > mm
            ' Interface languages 1 and 5 show days as Gim strings, and the others show plain
            ' numbers.
            If InterfaceLanguage = 1 Or InterfaceLanguage = 5 Then
                CmbHday.Items.Add(StringsFunctions.Gim(x, False))
            Else
                CmbHday.Items.Add(x)
            End If
            x += 1
        Loop

        ' Holds one slot per year from the first year to 6000 inclusive. The arrays are then added
        ' in one call.
        Dim n As Integer = 6000 - myHyearFirstYear
        Dim h(n), l(n) As Object
        For x = prHyearFirstYear To 6000
            If InterfaceLanguage <> 1 Then
                h(x - myHyearFirstYear) = x.ToString
            Else
                h(x - myHyearFirstYear) = StringsFunctions.Gim(x, False)
            End If
            l(x - myHyearFirstYear) = (x - 3761).ToString
        Next
        CmbHyear.Items.AddRange(h)
        CmbLyear.Items.AddRange(l)

        ' The "-" and "+" entries at indexes 0 and 13 let CmbLmonth step into the previous or next
        ' civil year.
        CmbLmonth.Items.Add("-")
        For x = 1 To 12
            CmbLmonth.Items.Add(ModCivilDate.LmonthNameEng(x))
        Next
        CmbLmonth.Items.Add("+")

        ' Week days take indexes 1 to 7, with "-" at 0 and "+" at 8 for stepping out of the
        ' current week.
        With CmbWeekDay
            .Items.Add("-")
            For x = 1 To 7
                .Items.Add(ModCivilDate.WeekDayNameLang(x, InterfaceLanguage))
            Next
            .Items.Add("+")
        End With

        CmbShabatNameReset()
        CmbHmonthReset()
        Visible = True
    End Sub

    Private Sub ShabatNameUpdate()
        Static lastHyear As Short
        If Hyear <> lastHyear Then
            CmbShabatNameReset()
            lastHyear = Hyear
            CmbHmonthReset()
        End If
    End Sub
    ''' <summary>
    ''' Builds one entry for each date in the year whose JdToDay is 7, and adds a final entry after
    ''' the last one. The list stays in date order, so WeekNum_Update can use week number minus one
    ''' as the index.
    ''' </summary>
    Private Sub CmbShabatNameReset()
        Dim hMinDay(100) As Object
        Dim n As Integer
        Dim HebNumDays As Short
        Dim HebDate As CSS.Hebrew_Date
        Dim Rc As Double
        Dim Day100, ShabatCount As Short
        CmbShabatName.Items.Clear()
        n = 12
        ' A year with the "מעוברת" sign is scanned over 13 months, and other years over 12.
        If ModHebDate.SignYear(Hyear) = "מעוברת" Then n = 13
        ShabatCount = 0
        For x = 1 To n
            HebNumDays = ModHebDate.HebMonthDaysCount(Hyear, x)
            For y = 1 To HebNumDays
                HebDate.Year = Hyear
                HebDate.Month = x
                HebDate.Day = y
                Rc = ModHebDate.HebDateToJd(ModHebDate.HebrewDate(Hyear, x, y, 12), ML.nTimeZone + ML.nSummer)
                Day100 = ModCivilDate.JdToDay(Rc, ML.nSummer + ML.nTimeZone)
                If Day100 = 7 Then
                    hMinDay(ShabatCount) = ModHebDate.Parasha(HebDate, ModCivilDate.IsChool(ML), False)
                    ShabatCount += 1
                End If
            Next
        Next

        hMinDay(ShabatCount) = "שנה הבאה"
        ' Trims the 101-slot buffer to the entries actually filled, including the trailing one.
        ReDim Preserve hMinDay(ShabatCount)
        CmbShabatName.Items.AddRange(hMinDay)

    End Sub

    Private Sub CmbHmonthReset()
        Dim y As String
        CmbHmonth.Items.Clear()
        For x = 1 To 13
            y = ModHebDate.HebMonthNameLang(Hyear, x, InterfaceLanguage)
            ' Month numbers that give an empty name for this year are skipped. Apostrophes are
            ' swapped for the Hebrew geresh.
            If y <> "" Then CmbHmonth.Items.Add(y.Replace("'", "׳"))
        Next
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub CmbHday_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbHday.SelectedIndexChanged
        If Not NoEvents Then
            Hday = CmbHday.SelectedIndex + 1
            HDTNJD(myJD, ML.nTimeZone, ML.nSummer, Hyear, Hmonth, Hday, Hrs)
            aaRefresh(myJD)
        End If
    End Sub

    Private Sub CmbHmonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbHmonth.SelectedIndexChanged
        If Not NoEvents Then
            Hmonth = CmbHmonth.SelectedIndex + 1
            ' Keeps the day list the same length as the new month: it drops the 30th entry for a
            ' 29-day month and adds it for a 30-day month.
            Select Case ModHebDate.HebMonthDaysCount(Hyear, Hmonth)
                Case 29
                    If CmbHday.Items.Count = 30 Then CmbHday.Items.RemoveAt(29)
                Case 30
                    If CmbHday.Items.Count < 30 Then
                        If InterfaceLanguage = 1 Or InterfaceLanguage = 5 Then
                            CmbHday.Items.Add("ל")
                        Else
                            CmbHday.Items.Add("30")
                        End If
                    End If
            End Select
            HDTNJD(myJD, ML.nTimeZone, ML.nSummer, Hyear, Hmonth, Hday, Hrs)
            aaRefresh(myJD)
        End If
    End Sub

    Private Sub CmbHyear_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbHyear.KeyDown
    End Sub

    Private Sub CmbHyear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbHyear.SelectedIndexChanged
        If Not NoEvents Then
            ' Reverses the year-list mapping: index 184 with a first year of 5600 gives 5784.
            Hyear = myHyearFirstYear + CmbHyear.SelectedIndex
            ChangeHyear()
            HDTNJD(myJD, ML.nTimeZone, ML.nSummer, Hyear, Hmonth, Hday, Hrs)
            aaRefresh(myJD)
        End If
    End Sub
    ''' <summary>
    ''' Shifts Hmonth when the year type changes, because a 13-month year has one more month in the
    ''' list. Example: month 8 in a "מעוברת" year becomes 7 when the new year is "פשוטה". The first
    ''' call only rebuilds the month list.
    ''' </summary>
    Private Sub ChangeHyear()
        Static prevHyear As Integer
        If prevHyear = 0 Then
            CmbHmonthReset()
        Else
            If ModHebDate.SignYear(Hyear) = "פשוטה" And ModHebDate.SignYear(prevHyear) = "מעוברת" And Hmonth > 6 Then
                Hmonth -= 1
                CmbHmonthReset()
            End If
            If ModHebDate.SignYear(Hyear) = "מעוברת" And ModHebDate.SignYear(prevHyear) = "פשוטה" And Hmonth > 5 Then
                Hmonth += 1
                CmbHmonthReset()
            End If
        End If
        prevHyear = Hyear
    End Sub

    Private Sub CmbShabatName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbShabatName.SelectedIndexChanged
        Dim t, w, CivilWeekDay As Integer
        Dim JD As Double
        If Not NoEvents Then
            w = CmbShabatName.SelectedIndex + 1
            t = CmbWeekDay.SelectedIndex
            ' Works from the start of the year. Example: day 1 falls on week-day 3, with week 2
            ' and week-day 5 selected, so myJD = JD + 7 + 2.
            HDTNJD(JD, ML.nTimeZone, ML.nSummer, Hyear, 1, 1, Hrs)
            CivilWeekDay = NjdToDay(JD, ML)
            myJD = JD + 7 * (w - 1) + (t - CivilWeekDay)
            aaRefresh(myJD)
        End If
    End Sub

    Private Sub CmbLday_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbLday.SelectedIndexChanged
        If Not NoEvents Then
            Lday = CmbLday.SelectedIndex
            ModCivilDate.LDTNJD(myJD, ML.nTimeZone, ML.nSummer, Lyear, Lmonth, Lday, Hrs)
            aaRefresh(myJD)
        End If
    End Sub

    Private Sub CmbLmonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbLmonth.SelectedIndexChanged
        If Not NoEvents Then
            With CmbLmonth
                Select Case .SelectedIndex
                    Case 0
                        Lyear -= 1
                        Lmonth = 12
                    Case 13
                        Lyear += 1
                        Lmonth = 1
                    Case Else
                        Lmonth = .SelectedIndex
                End Select
                ModCivilDate.LDTNJD(myJD, ML.nTimeZone, ML.nSummer, Lyear, Lmonth, Lday, Hrs)
                aaRefresh(myJD)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Lets the user type a civil year outside the list and apply it with Enter. Text that does not
    ''' parse as a Short is ignored.
    ''' </summary>
    Private Sub CmbLyear_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbLyear.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim y As Short
            If Not Short.TryParse(CmbLyear.Text, y) Then Exit Sub
            Lyear = y
            ModCivilDate.LDTNJD(myJD, ML.nTimeZone, ML.nSummer, Lyear, Lmonth, Lday, Hrs)
            aaRefresh(myJD)
        End If
    End Sub

    Private Sub CmbLyear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbLyear.SelectedIndexChanged
        If Not NoEvents Then
            ' The list starts at myLyearFirstYear, so the index plus that value gives the year.
            Lyear = CmbLyear.SelectedIndex + myLyearFirstYear
            ModCivilDate.LDTNJD(myJD, ML.nTimeZone, ML.nSummer, Lyear, Lmonth, Lday, Hrs)
            aaRefresh(myJD)
        End If
    End Sub

    Private Sub CmbWeekDay_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbWeekDay.SelectedIndexChanged
        If Not NoEvents Then
            If ModCivilDate.NjdToDay(myJD, ML) = CmbWeekDay.SelectedIndex Then Exit Sub
            ' Moves within the current week. Example: on week-day 3, choosing "+" (index 8) adds 5
            ' days, and choosing "-" (index 0) subtracts 3.
            myJD = myJD + CmbWeekDay.SelectedIndex - ModCivilDate.NjdToDay(myJD, ML)
            aaRefresh(myJD)
        End If
    End Sub

    Private Sub BtnToday_Click(sender As Object, e As EventArgs) Handles BtnToday.Click
        Dim t As Single
        ' Uses the current time only in the "נתונים אסטרונומיים" view option. Otherwise it uses
        ' noon.
        If frmMain.conViewOption = "נתונים אסטרונומיים" Then
            t = Now.TimeOfDay.TotalHours
        Else
            t = 12
        End If
        ModCivilDate.LDTNJD(myJD, ML.nTimeZone, ML.nSummer, Now.Year, Now.Month, Now.Day, t)
        aaRefresh(myJD)
    End Sub

    Private Sub DateTimePicker1_KeyDown(sender As Object, e As KeyEventArgs) Handles dtp1.KeyDown
    End Sub

    Private Sub DateTimePicker1_MouseDown(sender As Object, e As MouseEventArgs) Handles dtp1.MouseDown
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles dtp1.ValueChanged
        If Not NoEvents Then
            Dim d = dtp1.Value
            ' Keeps the current civil date and replaces only the hour before converting back to
            ' myJD.
            Hrs = d.TimeOfDay.TotalHours + 0.00000001
            ModCivilDate.LDTNJD(myJD, ML.nTimeZone, ML.nSummer, Lyear, Lmonth, Lday, Hrs)
            aaRefresh(myJD)
        End If
    End Sub

    Private Sub chkLargeList_CheckedChanged(sender As Object, e As EventArgs) Handles chkLargeList.CheckedChanged
        If chkLargeList.Focused Then prLargeList = chkLargeList.Checked
    End Sub
End Class
