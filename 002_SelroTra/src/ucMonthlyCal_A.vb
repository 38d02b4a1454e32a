' A month-view calendar control that shows a 7-by-6 grid of ucOneDay cells for either a Hebrew or
' a civil month, with weekday header labels, month and year captions, and year and month combo
' boxes. Setting conCivilDate stores the date and, when the day changes, rebuilds the grid through
' Refresh_Monthly_Sch and syncs the combos; it then marks the matching cell through GetPoint and
' SetFrame. Cell clicks, arrow keys in txtBrowseKeys and combo selections do not call that setter;
' each raises CivilDate_Changed with a proposed date for the host to handle. Refresh_Monthly_Sch
' ends by running the layout in uc_SizeChanged, because the row count depends on the cell
' contents. None of this runs until AfterLoad is True.
Imports Zmanim_Info_2016
Imports Zmanim_Info_2016.CSS
Imports System.Drawing.Drawing2D
Public Class ucMonthlyCal_A
    ''' <summary>
    ''' Indexed (column, row): 7 columns by 6 rows, so 42 cells. New fills it, and every loop in the
    ''' class walks it with these bounds.
    ''' </summary>
    Public DaysArr(6, 5) As ucOneDay
    Public Point As Point
    Public IsFocused As Boolean = True
    ''' <summary>
    ''' Set only at the end of New, so SizeChanged and VisibleChanged events raised while
    ''' InitializeComponent runs do not lay out the grid before DaysArr is filled.
    ''' </summary>
    Private AfterNew As Boolean = False
    ''' <summary>
    ''' Public gate read by Refresh_Monthly_Sch, uc_SizeChanged and SetMonthNameFontAndVisible. Each
    ''' returns at once while it is False, so the host must set it once the control is ready.
    ''' </summary>
    Public AfterLoad As Boolean = False
    Private MyCivilDate As CSS.Civil_Date
    Private myHebDate As Hebrew_Date
    Private MySelDayColRow As Point
    Private myBackColor As Color
    Private myShabat_Chag_BackColor As Color
    Private myShabat_Chag_ForeColor As Color
    Private myFont As Font = New Font("Tahoma", 12)
    Private myMonthNameFont As Font
    ''' <summary>
    ''' Month bounds treat any value other than "Civil" as Hebrew. Out-of-month marking and weekday
    ''' captions compare against "Hebrew" and "Civil" exactly, so other values leave those
    ''' untouched.
    ''' </summary>
    Private myCalendarType As String = "Hebrew" '"Hebrew", "Civil"
    ''' <summary>
    ''' Only the exact text "LeftToRight" gives left-to-right layout and arrow keys; any other value
    ''' is handled as right-to-left.
    ''' </summary>
    Private myRightToLeft As String = "RightToLeft" '"RightToLeft", "LeftToRight
    Private myChool As Boolean = False
    Private myHebAndCivil As Boolean
    ''' <summary>
    ''' BrowseState becomes Browse_Cmb when a combo gets focus. It returns to Browse_Key when a day
    ''' cell is clicked. txtBrowseKeys_KeyDown ignores arrows in Browse_Cmb, and SetFrame moves
    ''' focus to txtBrowseKeys only in Browse_Key.
    ''' </summary>
    Private Const Browse_Cmb As String = "Browse_Cmb", Browse_Key As String = "Browse_Key"
    Private BrowseState As String = Browse_Key
    Public Event CivilDate_Changed(ByVal selCivilDate As Civil_Date, UcName As String)

    ''' <summary>
    ''' Finds the first and last day of the displayed month in both calendars and assigns each cell
    ''' its date and out-of-month flag. It then builds the two caption labels and finishes by
    ''' resizing fonts and redoing the layout.
    ''' </summary>
    Public Sub Refresh_Monthly_Sch()
        If AfterLoad = False Then Exit Sub

        Dim OneDayColumn As Int16
        Dim OneDayRow As Int16
        Dim Shift As Single
        Dim HebDate As Hebrew_Date
        Dim HebFirstDay_HebDate As Hebrew_Date
        Dim HebFirstDay_CivilDate As Civil_Date
        Dim HebLastDay_HebDate As Hebrew_Date
        Dim HebLastDay_CivilDate As Civil_Date
        Dim lEngFirstDayValue As Double
        Dim day_pos As Int16
        Dim iMonthDay As Int16
        Dim TmpHebrewDate As Hebrew_Date
        Dim HebFirst_hebMonthName As String
        Dim HebFirstGim As String
        Dim HebLast_hebMonthName As String
        Dim HebLastGim As String
        Dim HebLastGimSubstring As String
        Dim CivilFirst_MonthName As String
        Dim CivilFirstYear As String
        Dim CivilLast_MonthName As String
        Dim CivilLastYear As String
        Dim CivilLastYearSubstring As String
        If MyCivilDate.Hours = 0 Then MyCivilDate.Hours = 0.0001

        ' An all-zero year, month and day marks a date that was never set, so the method stops
        ' before any conversion.
        If MyCivilDate.Year = 0 And MyCivilDate.Month = 0 And MyCivilDate.Day = 0 Then Exit Sub

        HebDate = CivilDateToHebrew_Date(MyCivilDate, Shift)
        ' Civil mode takes the civil month's day 1 and day MonthDays, then converts them to
        ' Hebrew. Hebrew mode builds day 1 and the last day of the Hebrew month, then converts
        ' them to civil. Either way both calendars' bounds exist for the captions.
        Select Case myCalendarType
            Case "Civil"
                HebFirstDay_CivilDate = CivilDate(MyCivilDate.Year, MyCivilDate.Month, 1, MyCivilDate.Hours)
                HebFirstDay_HebDate = CivilDateToHebrew_Date(HebFirstDay_CivilDate, Shift)
                iMonthDay = MonthDays(MyCivilDate.Year, MyCivilDate.Month)
                HebLastDay_CivilDate = CivilDate(MyCivilDate.Year, MyCivilDate.Month, iMonthDay, MyCivilDate.Hours)
                HebLastDay_HebDate = CivilDateToHebrew_Date(HebLastDay_CivilDate, Shift)
            Case Else
                HebFirstDay_HebDate = ModHebDate.HebrewDate(HebDate.Year, HebDate.Month, 1, HebDate.Hours)
                HebFirstDay_CivilDate = HebDateToCivilDate(HebFirstDay_HebDate, Shift)
                iMonthDay = HebMonthDaysCount(HebDate.Year, HebDate.Month)
                HebLastDay_HebDate = ModHebDate.HebrewDate(HebDate.Year, HebDate.Month, iMonthDay, HebDate.Hours)
                HebLastDay_CivilDate = HebDateToCivilDate(HebLastDay_HebDate, Shift)
        End Select

        lEngFirstDayValue = CivilDateToJD(HebFirstDay_CivilDate, Shift)

        ' day_pos is the column that receives the first of the month. For example, if JdToDay
        ' gives 3, then day_pos is 2: cells (0,0) and (1,0) get the two days before the first, and
        ' cell (2,0) gets the first.
        day_pos = JdToDay(lEngFirstDayValue, Shift) - 1

        For OneDayRow = 0 To 5
            For OneDayColumn = 0 To 6

                ' The offset is the cell's linear position minus day_pos. With day_pos 2, cell
                ' (3,1) gets 3 + 7 - 2 = 8 days after the first, so consecutive cells run through
                ' consecutive dates across rows.
                DaysArr(OneDayColumn, OneDayRow).conCivilDate = AddDaysToCivilDate(HebFirstDay_CivilDate, OneDayColumn + OneDayRow * 7 - day_pos)
                Dim DayorMonth As Int16 = DaysArr(OneDayColumn, OneDayRow).conCivilDate.Day

                Select Case myCalendarType
                    Case "Civil"
                        ' In civil mode, a cell is outside the month when its civil month differs.
                        ' Hebrew mode instead converts each cell to a Hebrew date and compares
                        ' Hebrew months, because a Hebrew month spans two civil months.
                        DaysArr(OneDayColumn, OneDayRow).conOutOfMonth = (DaysArr(OneDayColumn, OneDayRow).conCivilDate.Month <> MyCivilDate.Month)
                    Case "Hebrew"
                        TmpHebrewDate = ModHebDate.CivilDateToHebrew_Date(DaysArr(OneDayColumn, OneDayRow).conCivilDate, Shift)
                        DaysArr(OneDayColumn, OneDayRow).conOutOfMonth = (TmpHebrewDate.Month <> HebDate.Month)
                End Select

                DaysArr(OneDayColumn, OneDayRow).Refresh()
            Next OneDayColumn
        Next OneDayRow

        ' The Hebrew caption is the first day's month name and, when the last day's month name
        ' differs, " - " and that name. Then comes the first year, plus "-" and the last three
        ' characters of the last year when the years differ. The fixed substrings are stripped
        ' from names and years before comparing.
        HebFirst_hebMonthName = HebMonthNameHeb(HebFirstDay_HebDate.Year, HebFirstDay_HebDate.Month, False)
        HebFirst_hebMonthName = HebFirst_hebMonthName.Replace("מנחם ", "")
        HebFirstGim = Gim(HebFirstDay_HebDate.Year, True)
        HebFirstGim = HebFirstGim.Replace("ה׳", "")
        lblHebMonth.Text = HebFirst_hebMonthName

        HebLast_hebMonthName = HebMonthNameHeb(HebLastDay_HebDate.Year, HebLastDay_HebDate.Month, False)
        HebLast_hebMonthName = HebLast_hebMonthName.Replace("מנחם ", "")
        HebLastGim = Gim(HebLastDay_HebDate.Year, True)
        HebLastGim = HebLastGim.Replace("ה׳", "")
        HebLastGimSubstring = HebLastGim


        ' Comparison happens after both years have had the same text removed, so equal years leave
        ' no suffix.
        If HebLastGimSubstring = HebFirstGim Then
            HebLastGimSubstring = ""
        Else
            HebLastGimSubstring = "-" & Strings.Right(HebLastGimSubstring, 3)
        End If

        If lblHebMonth.Text <> HebLast_hebMonthName Then
            lblHebMonth.Text += " - " & HebLast_hebMonthName
        End If
        lblHebMonth.Text += " " & HebFirstGim & HebLastGimSubstring

        ' Each caption gets a leading space after it is fully built.
        lblHebMonth.Text = " " & lblHebMonth.Text

        ' The civil caption follows the same pattern. A month spanning two civil years gets the
        ' last year's final two digits: first year "2023" and last year "2024" give "2023 - 24".
        CivilFirst_MonthName = LmonthNameEng(HebFirstDay_CivilDate.Month)
        CivilFirstYear = HebFirstDay_CivilDate.Year.ToString()
        lblCivilMonth.Text = CivilFirst_MonthName
        CivilLast_MonthName = LmonthNameEng(HebLastDay_CivilDate.Month)
        CivilLastYear = HebLastDay_CivilDate.Year.ToString()
        CivilLastYearSubstring = CivilLastYear
        If CivilLastYear = CivilFirstYear Then
            CivilLastYearSubstring = ""
        Else
            CivilLastYearSubstring = " - " & CivilLastYear.Substring(2)

        End If
        If lblCivilMonth.Text <> CivilLast_MonthName Then
            lblCivilMonth.Text += " - " & CivilLast_MonthName
        End If
        lblCivilMonth.Text += " " & CivilFirstYear & CivilLastYearSubstring

        lblCivilMonth.Text = " " & lblCivilMonth.Text

        SetMonthNameFontAndVisible()
        uc_SizeChanged()
    End Sub

    Public Sub SetTime(SelHours As Double)
        Dim OneDayRow As Int16, OneDayColumn As Int16
        MyCivilDate.Hours = SelHours
        For OneDayColumn = 0 To 6
            For OneDayRow = 0 To 5
                DaysArr(OneDayColumn, OneDayRow).SetTime(SelHours)
            Next OneDayRow
        Next OneDayColumn

    End Sub
    ''' <summary>
    ''' Writes the seven weekday header labels lbl1..lbl7, where column index 0 maps to lbl1. With
    ''' ShortName False, civil mode uses the first three characters of the language-0 weekday name
    ''' and Hebrew mode uses the language-1 name.
    ''' </summary>
    Private Sub SetWeeklyDaysCaptions(ShortName As Boolean)
        Dim Cancel As Boolean = True
        Dim lbl_wday = New Label

        For OneDayColumn As Int16 = 0 To 6

            lbl_wday = Controls("lbl" & (OneDayColumn + 1).ToString)

            With lbl_wday
                Select Case ShortName
                    Case False
                        Select Case myCalendarType
                            Case "Civil"
                                .Text = WeekDayNameLang(OneDayColumn + 1, 0).Substring(0, 3)
                            Case "Hebrew"
                                .Text = WeekDayNameLang(OneDayColumn + 1, 1)
                        End Select
                    ' Cancel holds True, so this branch runs for ShortName True. Hebrew mode takes
                    ' the first character of Gim for the day number, and civil mode uses the
                    ' digits 1 to 7.
                    Case Cancel 'if ShortName is number
                        If myCalendarType = "Hebrew" Then
                            .Text = Gim(OneDayColumn + 1, True)(0)
                            ' The seventh column's letter is swapped for "ש"; the other columns
                            ' keep Gim's letter.
                            .Text = .Text.Replace("ז", "ש")
                        Else
                            .Text = (OneDayColumn + 1).ToString
                        End If
                End Select
            End With
        Next OneDayColumn

    End Sub

    ''' <summary>
    ''' Scales one shared font from the control size and applies it to both captions and the seven
    ''' weekday labels. The size is 2.2% of Width, capped at 4% of Height, then clamped to 3..20.
    ''' For example, Width 500 gives 11, Height 200 caps it at 8, and the result is 8.
    ''' </summary>
    Private Sub SetMonthNameFontAndVisible()
        If AfterLoad = False Then Exit Sub
        If Me.Width = 0 Then Exit Sub
        If Me.Height <= 0 Then Exit Sub
        Dim vFontSize As Single
        Dim vFontName As String = myFont.Name.ToString
        ' Falls back to Tahoma when the configured font has no name.
        If vFontName = "" Then vFontName = "Tahoma"
        vFontSize = CSng(((Me.Width * 2.2) / 100))
        Dim percent_height As Single = 0.04
        If vFontSize > Me.Height * percent_height Then vFontSize = Me.Height * percent_height
        If vFontSize < 3 Then vFontSize = 3
        If vFontSize > 20 Then vFontSize = 20
        Dim fnt = New Font(vFontName, vFontSize, FontStyle.Regular)

        lblCivilMonth.Font = fnt
        lblHebMonth.Font = fnt

        For Index = 0 To 6
            Me.Controls("lbl" & (Index + 1).ToString).Font = fnt
        Next
        ' The previous shared font is disposed only after the labels already point at the new one,
        ' so no label is left holding a disposed font.
        If myMonthNameFont IsNot Nothing Then myMonthNameFont.Dispose()
        myMonthNameFont = fnt
    End Sub

    ''' <summary>
    ''' Changing direction only redoes the layout; cell dates do not change, only which screen
    ''' column each one occupies.
    ''' </summary>
    Public Property conRightToLeft() As String
        Get
            Return myRightToLeft
        End Get
        Set(ByVal Value As String)
            myRightToLeft = Value
            uc_SizeChanged()
        End Set
    End Property

    ''' <summary>
    ''' Refreshes the grid under the new type first, then hides both caption labels, shows PnlLeft
    ''' only for non-Hebrew types with pnlRight as its opposite, and pushes the type to every cell.
    ''' Finally it rewrites the headers and reselects the current day.
    ''' </summary>
    Public Property conCalendarType() As String
        Get
            Return myCalendarType
        End Get
        Set(ByVal Value As String)
            myCalendarType = Value
            Refresh_Monthly_Sch()
            Select Case myCalendarType
                Case "Civil"
                    lblCivilMonth.BringToFront()
                Case "Hebrew"
                    lblHebMonth.BringToFront()
            End Select

            ' Both captions end up hidden whatever the type; the BringToFront calls above only
            ' change their z-order.
            lblHebMonth.Visible = False
            lblCivilMonth.Visible = False
            PnlLeft.Visible = myCalendarType <> "Hebrew"
            pnlRight.Visible = Not PnlLeft.Visible

            For OneDayColumn = 0 To 6
                For OneDayRow = 0 To 5
                    DaysArr(OneDayColumn, OneDayRow).conCalendarType = myCalendarType
                Next OneDayRow
            Next OneDayColumn
            Dim Cancel As Boolean = False
            SetWeeklyDaysCaptions(Cancel)
            SetFrame(GetPoint(MyCivilDate))
        End Set
    End Property

    Public Property conShabat_Chag_BackColor() As Color
        Get
            Return myShabat_Chag_BackColor
        End Get
        Set(ByVal Value As Color)
            myShabat_Chag_BackColor = Value
            For OneDayColumn = 0 To 6
                For OneDayRow = 0 To 5
                    DaysArr(OneDayColumn, OneDayRow).conShabat_Chag_BackColor = Value
                Next OneDayRow
            Next OneDayColumn
        End Set
    End Property

    Public Property conShabat_Chag_ForeColor() As Color
        Get
            Return myShabat_Chag_ForeColor
        End Get
        Set(ByVal Value As Color)
            myShabat_Chag_ForeColor = Value
            For OneDayColumn = 0 To 6
                For OneDayRow = 0 To 5
                    DaysArr(OneDayColumn, OneDayRow).conShabat_Chag_ForeColor = Value
                Next OneDayRow
            Next OneDayColumn
        End Set
    End Property

    ''' <summary>
    ''' Value goes to the captions and the day cells. The control's own background, the combos and
    ''' the weekday headers get fixed colours that do not depend on Value.
    ''' </summary>
    Public Property conBackColor() As Color
        Get
            Return myBackColor
        End Get
        Set(ByVal Value As Color)
            myBackColor = Value
            lblHebMonth.BackColor = Value
            lblCivilMonth.BackColor = Value
            Dim CalFocusColor As Color = Color.FromArgb(233, 239, 246)
            cmbHmonth.BackColor = Color.White
            cmbHyear.BackColor = Color.White
            cmbLmonth.BackColor = Color.White
            cmbLyear.BackColor = Color.White
            Me.BackColor = CalFocusColor

            For OneDayColumn = 0 To 6
                For OneDayRow = 0 To 5
                    DaysArr(OneDayColumn, OneDayRow).BackColor = Value
                Next OneDayRow
            Next OneDayColumn

            For Index = 0 To 6
                Me.Controls("lbl" & (Index + 1).ToString).BackColor = Color.FromArgb(124, 152, 180)
            Next

        End Set
    End Property

    ''' <summary>
    ''' Pushes the same font object to all cells. It is also the source of the font name in
    ''' SetMonthNameFontAndVisible.
    ''' </summary>
    Public Property conFont() As Font
        Get
            Return myFont
        End Get
        Set(ByVal Value As Font)
            myFont = Value

            For OneDayColumn = 0 To 6
                For OneDayRow = 0 To 5
                    DaysArr(OneDayColumn, OneDayRow).conFont = myFont
                Next OneDayRow
            Next OneDayColumn

        End Set
    End Property
    Public Property conForeColor() As Color
        Get
            Return Me.ForeColor
        End Get
        Set(ByVal Value As Color)
            Me.ForeColor = Value
            lblHebMonth.ForeColor = Value
            lblCivilMonth.ForeColor = Value

            cmbHmonth.ForeColor = Value
            cmbHyear.ForeColor = Value
            cmbLmonth.ForeColor = Value
            cmbLyear.ForeColor = Value

            For OneDayColumn = 0 To 6
                For OneDayRow = 0 To 5
                    DaysArr(OneDayColumn, OneDayRow).conForeColor = Value
                Next OneDayRow
            Next OneDayColumn
            For Index = 0 To 6
                Me.Controls("lbl" & (Index + 1).ToString).ForeColor = Color.White
            Next
        End Set
    End Property
    Public Property conSelDayRowCol() As Point
        Get
            Return MySelDayColRow
        End Get
        Set(ByVal Value As Point)
            MySelDayColRow = Value
        End Set
    End Property

    Public Property conCivilDate() As Civil_Date
        Get
            Return MyCivilDate
        End Get
        Set(ByVal Value As CSS.Civil_Date)
            ' Only year, month and day are compared, so a change of hours alone skips the grid
            ' rebuild and combo sync, and just forwards the hours to every cell.
            Dim IsSameDay As Boolean = True
            IsSameDay = IsSameDay And MyCivilDate.Day = Value.Day
            IsSameDay = IsSameDay And MyCivilDate.Month = Value.Month
            IsSameDay = IsSameDay And MyCivilDate.Year = Value.Year
            MyCivilDate = Value
            For OneDayColumn = 0 To 6
                For OneDayRow = 0 To 5
                    With DaysArr(OneDayColumn, OneDayRow)
                        .SetHours(Value.Hours)
                    End With
                Next OneDayRow
            Next OneDayColumn

            If IsSameDay = False Then
                Refresh_Monthly_Sch()

                myHebDate = CivilDateToHebrew_Date(MyCivilDate, ML.nTimeZone)

                ' The cmbHyear items start at year 1, so index = year - 1. setHmonthNames must run
                ' before cmbHmonth is set, because it clears and refills the month list for that
                ' year's month count.
                cmbHyear.SelectedIndex = myHebDate.Year - 1
                setHmonthNames(myHebDate.Year)

                ' Matches New's fill, where the item at index i reads i - 3760. For example, year
                ' 2024 gives index 5784, whose text is "2024". These programmatic index changes
                ' raise no CivilDate_Changed, because the handlers require the combo to be
                ' focused.
                cmbLyear.SelectedIndex = MyCivilDate.Year + 3760
                cmbLmonth.SelectedIndex = MyCivilDate.Month - 1
                cmbHmonth.SelectedIndex = myHebDate.Month - 1
            End If

            ' Runs even when the day is unchanged, so the selection frame and keyboard focus are
            ' reapplied on every assignment.
            SetFrame(GetPoint(MyCivilDate))
        End Set
    End Property


    Private Sub ucMonthlyCal_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop

    End Sub

#Region "Form Events"

    Private Sub UcMonth_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub UcMonth_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

    End Sub
    Private Sub UcMonth_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If AfterNew = True Then uc_SizeChanged()
    End Sub

    ''' <summary>
    ''' Lays out the header panel, the seven weekday labels and the 42 cells from the control size,
    ''' then reselects the current day, rescales fonts, rewrites the headers and repaints.
    ''' </summary>
    Public Sub uc_SizeChanged()
        If AfterLoad = False Then Exit Sub
        Dim DayLineHeight As Int16

        pnlMonth.Height = cmbHmonth.Height

        Dim oneDayWidth As Int32 = CInt(Int(Me.Width / 7))
        Dim DaysHeightRowScale As Single = 0.66
        lblCivilMonth.Width = CInt(Me.Width / 2)
        lblHebMonth.Width = CInt(Int(oneDayWidth * 7 / 2))
        pnlMonth.Dock = DockStyle.None
        pnlMonth.Width = oneDayWidth * 7 - 6
        Dim RowsNum As Int16 = 5
        ' Six rows are used when cell (0,5) still belongs to the month, otherwise five. This
        ' depends on conOutOfMonth as set by Refresh_Monthly_Sch.
        If DaysArr(0, 5).conOutOfMonth = False Then RowsNum = 6 Else RowsNum = 5
        ' The header row counts as 0.66 of a day row. For example, Height 300, a panel 21 high and
        ' 5 rows give Int(279 / 5.66) = 49 for each day row and CInt(49 * 0.66) = 32 for the
        ' header.
        DayLineHeight = CInt(Int((Me.Height - pnlMonth.Height) / (RowsNum + DaysHeightRowScale)))
        Dim LeftMargin = CInt((Me.Width - oneDayWidth * 7) / 2)

        For OneDayColumn As Int16 = 0 To 6
            Dim lbl_wday As Label = Controls("lbl" & (OneDayColumn + 1).ToString)
            With lbl_wday
                .Top = pnlMonth.Height
                .Width = oneDayWidth
                .Height = CInt(DayLineHeight * DaysHeightRowScale)
                Dim i As Int16 = 0
                ' Columns step by oneDayWidth - 1, so neighbouring single-pixel borders overlap.
                ' With Width 700, oneDayWidth is 100, and left-to-right column 3 sits at 99 * 3 +
                ' 1 = 298. Right-to-left mirrors the index, so column 0 lands at the right edge.
                Select Case myRightToLeft
                    Case "LeftToRight"
                        i = (oneDayWidth - 1) * OneDayColumn + 1
                    Case Else 'RightToLeft
                        i = (oneDayWidth - 1) * (6 - OneDayColumn) + 1
                End Select


                .Left = LeftMargin + i

            End With
        Next OneDayColumn
        ' The month panel is stretched to span from the leftmost to the rightmost of lbl1 and
        ' lbl7, whichever direction is active.
        pnlMonth.Left = Math.Min(lbl1.Left, lbl7.Left)
        pnlMonth.Width = Math.Max(lbl1.Right, lbl7.Right) - pnlMonth.Left

        For OneDayColumn As Int16 = 0 To 6
            Dim lbl_wday As Label = Controls("lbl" & (OneDayColumn + 1).ToString)
            For OneDayRow As Int16 = 0 To 5

                With DaysArr(OneDayColumn, OneDayRow)
                    .Size = New Size(oneDayWidth, DayLineHeight)
                    ' Each cell takes its column's header Left. Rows step by DayLineHeight - 1
                    ' from just under the headers, overlapping borders as the columns do. All six
                    ' rows are positioned even when RowsNum is 5.
                    .Location = New Point(lbl_wday.Left, lbl1.Top + lbl1.Height + OneDayRow * (DayLineHeight - 1) - 1)
                    .BorderStyle = BorderStyle.FixedSingle
                End With
            Next OneDayRow
        Next OneDayColumn

        SetFrame(GetPoint(MyCivilDate))

        SetMonthNameFontAndVisible()
        Dim Cancel As Boolean = False
        SetWeeklyDaysCaptions(Cancel)
        Refresh()
    End Sub

    Public Sub New()
        InitializeComponent()

        ' Every cell is created with (999, 999) as conMonthlyRowCol.
        Dim selDayPoint As New Point(999, 999)


        For OneDayColumn As Int16 = 0 To 6

            For OneDayRow As Int16 = 0 To 5

                DaysArr(OneDayColumn, OneDayRow) = New ucOneDay(2345604793847321)
                With DaysArr(OneDayColumn, OneDayRow)

                    .conColRow = New Point(OneDayColumn, OneDayRow)
                    .conMonthlyRowCol = selDayPoint
                    .conPeriod = dcPeriodType.cycleMonth
                    .conIsMaxLetterSize = True

                    ' Each cell's click is routed to CivilDate_Changed_Sub, which re-raises it as
                    ' this control's CivilDate_Changed.
                    AddHandler DaysArr(OneDayColumn, OneDayRow).ucOneDay_Click, AddressOf CivilDate_Changed_Sub

                    Controls.Add(DaysArr(OneDayColumn, OneDayRow))

                End With

            Next OneDayRow

        Next OneDayColumn

        ' Fills both year combos with 6000 items in parallel, so index i maps to Hebrew year i + 1
        ' in cmbHyear and to the civil text i - 3760 in cmbLyear. The setter and the year handlers
        ' rely on this mapping.
        For selyear As Int16 = 1 To 6000

            Dim tmpstr2 As String
            tmpstr2 = Gim(CType(selyear, Int16), True)
            tmpstr2 = tmpstr2.Replace("״", "")
            tmpstr2 = tmpstr2.Replace("׳", "")
            cmbHyear.Items.Add(tmpstr2)
            cmbLyear.Items.Add((selyear - 3760 - 1).ToString())
        Next selyear
        For Lmonth As Int16 = 1 To 12
            cmbLmonth.Items.Add(LmonthNameEng(Lmonth).Substring(0, 3))
        Next

        AfterNew = True
    End Sub
    ''' <summary>
    ''' Rebuilds cmbHmonth for the given Hebrew year, giving one item per month from HebMonthsCount.
    ''' Index i therefore maps to month i + 1 of that year. Clearing also drops any current
    ''' selection.
    ''' </summary>
    Public Sub setHmonthNames(ByVal Hyear As Int16)
        Dim HmonthsNum As Int16
        cmbHmonth.Items.Clear()

        HmonthsNum = CType(HebMonthsCount(Hyear), Int16)
        For i As Int16 = 1 To HmonthsNum
            cmbHmonth.Items.Add(HebMonthNameHeb(Hyear, i, False))
        Next i

    End Sub

    ''' <summary>
    ''' Restores arrow-key browsing and re-raises the date under this control's Name, replacing the
    ''' name passed in by the cell.
    ''' </summary>
    Public Sub CivilDate_Changed_Sub(selCivildate As Civil_Date, UcName As String)
        BrowseState = Browse_Key
        RaiseEvent CivilDate_Changed(selCivildate, Me.Name)
    End Sub
    ''' <summary>
    ''' Scans column by column for the cell whose year, month and day match MyCivilDate, and returns
    ''' its (column, row).
    ''' </summary>
    Private Function GetPoint(selCivilDate As Civil_Date) As Point
        Dim OneDayColumn As Int16
        Dim OneDayRow As Int16
        For OneDayColumn = 0 To 6
            For OneDayRow = 0 To 5
                With DaysArr(OneDayColumn, OneDayRow)
                    Dim IsSameDay As Boolean = True
                    IsSameDay = IsSameDay And MyCivilDate.Day = .conCivilDate.Day
                    IsSameDay = IsSameDay And MyCivilDate.Month = .conCivilDate.Month
                    IsSameDay = IsSameDay And MyCivilDate.Year = .conCivilDate.Year
                    If IsSameDay Then Return New Point(OneDayColumn, OneDayRow)
                End With
            Next OneDayRow
        Next OneDayColumn

        ' Reached only when no cell matches. The finished loops leave the counters at 7 and 6, and
        ' Point(7, 6) matches no cell, so SetFrame then clears the selection everywhere.
        GetPoint = New Point(OneDayColumn, OneDayRow)

    End Function
    ''' <summary>
    ''' Sets conIsSelected on exactly the cell at SelPoint and clears it on all others. While
    ''' focused in key mode it first moves focus to txtBrowseKeys, so arrow keys reach
    ''' txtBrowseKeys_KeyDown.
    ''' </summary>
    Public Sub SetFrame(ByVal SelPoint As Point)
        If IsFocused Then
            Select Case BrowseState
                Case Browse_Key
                    txtBrowseKeys.Focus()
                Case Browse_Cmb
            End Select
        End If


        For OneDayColumn As Int16 = 0 To 6
            For OneDayRow As Int16 = 0 To 5
                With DaysArr(OneDayColumn, OneDayRow)
                    .conIsSelected = (SelPoint.X = OneDayColumn) And (SelPoint.Y = OneDayRow)
                End With
            Next OneDayRow
        Next OneDayColumn
    End Sub
#End Region
#Region "Labels Events"
    Private Sub lbl1_Click(sender As Object, e As EventArgs) _
     Handles lblHebMonth.Click, lblCivilMonth.Click, lbl1.Click, lbl2.Click, lbl3.Click, lbl4.Click, lbl5.Click, lbl6.Click, lbl7.Click, Me.Click

    End Sub

#End Region


#Region "Month-Name Events"

    Private Sub lbl1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lbl1.MouseDoubleClick, lbl7.MouseDoubleClick
        Dim s As String

    End Sub
    Private Sub lblCivilMonth_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lblCivilMonth.MouseDoubleClick, lblHebMonth.MouseDoubleClick
        Dim s As String

    End Sub

#End Region


#Region "ControlsNavigate"
    Private Sub txtBrowseKeys_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBrowseKeys.KeyDown
        ' The box's text is overwritten with the key name on each key press.
        txtBrowseKeys.Text = e.KeyCode.ToString
        If BrowseState = Browse_Cmb Then Exit Sub

        Dim Shift As Int16

        ' Right-to-left makes Shift -1, so Left moves one day forward, to the visually left cell.
        ' Up and Down always move 7 days, which is one row.
        If conRightToLeft = "LeftToRight" Then Shift = 1 Else Shift = -1
        Dim NewDate As Civil_Date = conCivilDate
        Select Case e.KeyCode
            Case Keys.Left
                NewDate = AddDaysToCivilDate(MyCivilDate, -1 * Shift)
            Case Keys.Right
                NewDate = AddDaysToCivilDate(MyCivilDate, 1 * Shift)
            Case Keys.Up
                NewDate = AddDaysToCivilDate(MyCivilDate, -7)
            Case Keys.Down
                NewDate = AddDaysToCivilDate(MyCivilDate, 7)
        End Select
        ' Raised for every key, including non-arrow keys, which leave NewDate as the current date.
        RaiseEvent CivilDate_Changed(NewDate, Me.Name)

    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBrowseKeys.KeyPress

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles txtBrowseKeys.TextChanged


    End Sub


#End Region

    ''' <summary>
    ''' On becoming visible after construction, it lays out and then rebuilds the grid; the rebuild
    ''' ends with a second layout based on the fresh row count.
    ''' </summary>
    Private Sub ucSelectDayOfMonth_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If AfterNew = True And Me.Visible = True Then
            uc_SizeChanged()
            Refresh_Monthly_Sch()

        End If
    End Sub
    Public Property conHebAndCivil() As Boolean
        Get
            Return myHebAndCivil
        End Get
        Set(ByVal Value As Boolean)
            myHebAndCivil = Value
            For OneDayColumn = 0 To 6
                For OneDayRow = 0 To 5
                    DaysArr(OneDayColumn, OneDayRow).conHebAndCivil = myHebAndCivil
                Next OneDayRow
            Next OneDayColumn
        End Set
    End Property

#Region "Calendars Events"

#Region "Year Events"
    Private Sub cmbHyear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHyear.SelectedIndexChanged
        ' Requiring focus limits these handlers to user selections; the index changes made in the
        ' conCivilDate setter pass through without raising anything.
        If sender.Focused = True Then
            With myHebDate
                Dim oldYear = .Year
                .Year = cmbHyear.SelectedIndex + 1

                ' KeepSameHebMonth picks the month in the new year from the old year, the new year
                ' and the current month. The result then becomes the month used for the
                ' conversion.
                .Month = KeepSameHebMonth(oldYear, .Year, .Month)
            End With

            Dim CivilDate As Civil_Date
            CivilDate = HebDateToCivilDate(myHebDate, ML.nTimeZone)
            RaiseEvent CivilDate_Changed(CivilDate, Me.Name)
        End If

    End Sub
    Private Sub cmbLyear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLyear.SelectedIndexChanged
        If sender.Focused = True Then
            Dim CivilDate As Civil_Date = MyCivilDate

            ' Inverse of the cmbLyear fill: index 5784 gives year 2024.
            CivilDate.Year = CType((cmbLyear.SelectedIndex - 3760), Int16)
            ' The day is clamped to the target month's MonthDays, so a day past the end of the new
            ' month becomes that month's last day.
            If CivilDate.Day > MonthDays(CivilDate.Year, CivilDate.Month) Then CivilDate.Day = MonthDays(CivilDate.Year, CivilDate.Month)

            RaiseEvent CivilDate_Changed(CivilDate, Me.Name)
        End If

    End Sub
#End Region

#Region "Month Events"
    Private Sub cmbLmonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLmonth.SelectedIndexChanged

        If sender.Focused = True Then

            Dim CivilDate = MyCivilDate

            CivilDate.Month = cmbLmonth.SelectedIndex + 1
            If CivilDate.Day > MonthDays(CivilDate.Year, CivilDate.Month) Then CivilDate.Day = MonthDays(CivilDate.Year, CivilDate.Month)
            RaiseEvent CivilDate_Changed(CivilDate, Me.Name)
        End If
    End Sub

#End Region

#Region "General Events"
    Private Sub cmb_GotFocus(sender As Object, e As EventArgs) Handles cmbLmonth.GotFocus, cmbLyear.GotFocus, cmbHmonth.GotFocus, cmbHyear.GotFocus
        BrowseState = Browse_Cmb
    End Sub
    Private Sub cmb_KeyDown(sender As ComboBox, e As KeyEventArgs) Handles cmbLmonth.KeyDown, cmbLyear.KeyDown, cmbHmonth.KeyDown, cmbHyear.KeyDown
        cmb_SetIndexByTextOnEnter(sender, e)
    End Sub

#End Region

#End Region

#Region "Hebrew Calendar Events"

    ''' <summary>
    ''' On Enter, selects the first item whose text equals the typed text, ignoring case. A change
    ''' made this way raises SelectedIndexChanged, which acts only while the combo has focus.
    ''' </summary>
    Private Sub cmb_SetIndexByTextOnEnter(ByRef Cmb As ComboBox, e As KeyEventArgs)
        With Cmb
            If e.KeyCode = Keys.Enter Then

                For i As Int16 = 0 To .Items.Count - 1
                    If .Text.ToLower = .Items(i).ToLower Then
                        .SelectedIndex = i
                        Exit Sub
                    End If
                Next i
            End If

        End With
    End Sub

    Private Sub cmbHmonth_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbHmonth.KeyPress

    End Sub

    Private Sub cmbHmonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHmonth.SelectedIndexChanged
        If sender.Focused = True Then
            ' Index i becomes Hebrew month i + 1 of the year last set in myHebDate. The day and
            ' year are kept as they are before converting with ML.nTimeZone.
            myHebDate.Month = cmbHmonth.SelectedIndex + 1
            Dim CivilDate As Civil_Date
            CivilDate = HebDateToCivilDate(myHebDate, ML.nTimeZone)
            RaiseEvent CivilDate_Changed(CivilDate, Me.Name)

        End If
    End Sub
#End Region

End Class
