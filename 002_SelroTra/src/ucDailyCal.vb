' Shows one day: a caption with the Hebrew and civil date, a day-name panel, a month calendar and
' a data table, laid out in split panels. The arrow buttons, Today and clicks in the month
' calendar never change the date here; each raises CivilDate_Changed with this control's name, and
' the owner is expected to set conCivilDate back. Setting conCivilDate then pushes the date to the
' table and the calendar and rebuilds the caption. The caption is rebuilt only once the main form
' has loaded and this control is visible, so showing the control triggers a refresh.
Imports Zmanim_Info_2016.CSS
Imports Zmanim_Info_2016
Public Class ucDailyCal

    Private LastFileNameList As String = ""

    Private MyCivilDate As Civil_Date
    Private myHebDate As Hebrew_Date
    Private myCalendarType As String
    Private myRightToLeft As String

    Private ucBtnRight As ucBtn
    Private ucBtnLeft As ucBtn
    Private AfterNew As Boolean = False
    Public Event CivilDate_Changed(ByVal selCivilDate As Civil_Date, ByVal UcName As String)
    Public ucMonthlyCal1 As ucMonthlyCal_A
    Public ucTables1 As ucTables
    Private DT As New DataTable
    Private myViewOption As String
    Private myClock As Byte
    Private myInterfaceLanguage As Byte
    Private myDayNamePro As DayNamePro
    Private myDayNameProStr As String
    Private myLicense_Stage As Byte

    Public Property conDayNameProperties As String
        Get
            Return myDayNameProStr
        End Get
        Set(value As String)
            myDayNameProStr = value
            ' Changing the day-name properties only shows up after the day-name panel is rebuilt,
            ' so the caption refresh runs right away.
            Refresh_Daily_Caption()
        End Set
    End Property

    Public Property ConInterfaceLanguage As Byte
        Get
            Return myInterfaceLanguage
        End Get
        Set(value As Byte)
            myInterfaceLanguage = value
            ucTables1.ConInterfaceLanguage = value
            ' Only 0 and 1 are handled; any other value is still passed to the table, but the
            ' Today button keeps its current text.
            Select Case myInterfaceLanguage
                Case 1
                    btnToday.Text = "היום"
                Case 0
                    btnToday.Text = "Today"
            End Select
        End Set
    End Property

    Public Property conClock As Byte
        Get
            Return myClock
        End Get
        Set(value As Byte)
            myClock = value
            Refresh_Daily_Caption()
        End Set
    End Property

    Public Property ConViewOption As String
        Get
            Return myViewOption
        End Get
        Set(value As String)
            myViewOption = value
            ' The table gets the new view option directly; the caption is not rebuilt.
            ucTables1.conViewOption = myViewOption
        End Set
    End Property

    Private Sub CreateUcTables()
        ucTables1 = New ucTables
        With ucTables1
            .Dock = DockStyle.Fill
            AddHandler .UserChangeFont, AddressOf UserChangeFont_Sub
            ' The table fills the first panel of the table/calendar splitter; the month calendar
            ' goes into pnlFill instead.
            Me.splcTabCal.Panel1.Controls.Add(ucTables1)
            .BringToFront()
            .Visible = True
        End With
    End Sub

    Private Sub UserChangeFont_Sub()
    End Sub

    Public Property conCalendarType As String
        Get
            Return myCalendarType
        End Get
        Set(value As String)
            myCalendarType = value
            ucMonthlyCal1.conCalendarType = myCalendarType
            Refresh_Daily_Caption()
        End Set
    End Property

    Public Property conRightToLeft As String
        Get
            Return myRightToLeft
        End Get
        Set(value As String)
            myRightToLeft = value
            ucMonthlyCal1.conRightToLeft = myRightToLeft
        End Set
    End Property

    Public Property conCivilDate As Civil_Date
        Get
            Return MyCivilDate
        End Get
        Set(value As Civil_Date)
            ' The old and new dates are compared by day, month and year only, so a value that
            ' differs only in its time of day counts as the same date.
            Dim bIsSameDate As Boolean = True
            With MyCivilDate
                bIsSameDate = bIsSameDate And (MyCivilDate.Day = value.Day)
                bIsSameDate = bIsSameDate And (MyCivilDate.Month = value.Month)
                bIsSameDate = bIsSameDate And (MyCivilDate.Year = value.Year)
            End With
            MyCivilDate = value
            If Not bIsSameDate Then
                ' The Hebrew date must be recomputed before Refresh_Daily_Caption, because the
                ' day-name panel reads myHebDate rather than converting the civil date again.
                ucTables1.conCivilDate = MyCivilDate
                myHebDate = ModHebDate.CivilDateToHebrew_Date(MyCivilDate, frmMain.conMainLocation.nTimeZone)
                Refresh_Daily_Caption()
                ucMonthlyCal1.conCivilDate = MyCivilDate
            End If
            ' In this one view option the table is updated even for the same calendar date, so a
            ' change in the time part of the value still reaches it.
            If ConViewOption = "נתונים אסטרונומיים" Then
                ucTables1.conCivilDate = MyCivilDate
            End If
        End Set
    End Property

    Private Sub uc_SizeChanged()
        ' mRightTimeLeft is zero, so it adds no spacing. Example: width 500 and a 60-wide Today
        ' button give Left 430; a 30-wide right arrow then sits at 390, a 30-wide left arrow at
        ' 360, and a 200-wide label at 160.
        Dim mRightTimeLeft As Short = 0
        Me.btnToday.Left = Me.Width - 10 - mRightTimeLeft - btnToday.Width

        Me.ucBtnRight.Left = btnToday.Left - 10 - mRightTimeLeft - ucBtnRight.Width
        Me.ucBtnLeft.Left = ucBtnRight.Left - mRightTimeLeft - ucBtnLeft.Width
        Me.lblHebCivil.Left = ucBtnLeft.Left - mRightTimeLeft - lblHebCivil.Width
    End Sub

    Public Property ConLicense_Stage As Byte
        Get
            Return myLicense_Stage
        End Get
        Set(value As Byte)
            myLicense_Stage = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        ' The control starts hidden, so the property setters that call Refresh_Daily_Caption
        ' during setup exit early until the control is shown.
        Me.Visible = False
        CreateUcTables()
        With ucTables1.dgTable
            .RightToLeft = RightToLeft.Yes
            .RowHeadersVisible = False
        End With

        ' The arrow buttons are created after InitializeComponent, so any Resize raised before
        ' AfterNew is set would find them unset.
        ucBtnRight = New ucBtn(My.Resources.btn_Right, My.Resources.btn_Right_Hover, My.Resources.btn_Right, ptRight)
        ucBtnLeft = New ucBtn(My.Resources.btn_Left, My.Resources.btn_Left_Hover, My.Resources.btn_Left, ptLeft)


        With ucBtnRight
            .Font = New Font("Arial", 11, FontStyle.Regular)
            .ForeColor = sel_Fore_Color
            .prText = ""
            .Name = "ucBtnRight"
            .prIsDuplicate = True
            Me.Controls.Add(ucBtnRight)
            .BringToFront()
            AddHandler .btn_Click, AddressOf All_buttons_Click
        End With

        With ucBtnLeft
            .Font = New Font("Arial", 11, FontStyle.Regular)
            .ForeColor = sel_Fore_Color
            .prText = ""
            .Name = "ucBtnLeft"
            .prIsDuplicate = True
            Me.Controls.Add(ucBtnLeft)
            .BringToFront()
            AddHandler .btn_Click, AddressOf All_buttons_Click
        End With

        ucMonthlyCal1 = New ucMonthlyCal_A
        With ucMonthlyCal1
            .conForeColor = sel_Fore_Color
            .conBackColor = Sel_Back_Color
            .conShabat_Chag_BackColor = Shabat_Chag_BackColor
            .conShabat_Chag_ForeColor = Shabat_Chag_ForeColor

            .Dock = DockStyle.Fill
            .BringToFront()
            .conHebAndCivil = False
            .conCalendarType = "Hebrew"
            AddHandler .CivilDate_Changed, AddressOf CivilDate_Changed_Sub
        End With
        Me.pnlFill.Controls.Add(ucMonthlyCal1)
        ' From here on, Resize may run uc_SizeChanged, because both arrow buttons now exist.
        AfterNew = True
    End Sub

    Public Sub Refresh_Daily_Caption()
        If Not frmMain.AfterLoad Then Exit Sub
        If Not Me.Visible Then Exit Sub
        ' The caption text is built in Tag and then copied to Text: the Hebrew date, a backslash
        ' separator, the civil day, month name and year, then whatever PlaceNameAddition returns.
        Dim myJD As Double = CivilDateToJD(conCivilDate, FL.nTimeZone)
        Dim myDayName As String
        Dim myMonthName As String = LangLoaziMonthName(conCivilDate.Month, 1)

        Dim myYearName As String = conCivilDate.Year.ToString
        Dim myDayNumName As String = conCivilDate.Day.ToString
        lblHebCivil.Tag = ""
        lblHebCivil.Tag += HebDate(myJD, FL, 0, True, False, True)
        lblHebCivil.Tag += " \ " & myDayNumName & " " & myMonthName & " " & myYearName
        myDayName = PlaceNameAddition(ConInterfaceLanguage, FL)
        lblHebCivil.Tag += myDayName
        lblHebCivil.Text = lblHebCivil.Tag


        Dim BDL As String = "- - - - - - "
        myDayName = ""
        ' A weekday value of 7 selects the weekly reading layout: its name comes first, then any
        ' day properties on a new line. Any other day shows only the properties.
        Dim myHebDate_HebDateToDay As Short = HebDateToDay(myHebDate, FL.nTimeZone)

        Dim mDayNameProperties As String = HebDayDescription(myHebDate, myHebDate_HebDateToDay, IsChool(FL), "אשכנז", conDayNameProperties, "")


        If myHebDate_HebDateToDay = 7 Then
            myDayName = "פרשת " & Parasha(myHebDate, IsChool(FL), False)
            If mDayNameProperties.Trim <> "" Then myDayName += vbCrLf & mDayNameProperties
        Else
            myDayName = mDayNameProperties
        End If

        ' When nothing applies, a fixed Hebrew placeholder is shown, so the panel between the two
        ' dash lines is never blank.
        If myDayName.Trim = "" Then myDayName = "אין"
        lblDayName.Text = BDL & vbCrLf & myDayName & vbCrLf & BDL
        ' The table is refreshed on every caption rebuild, including rebuilds caused by a clock or
        ' calendar-type change.
        ucTables1.aaRefresh()
    End Sub

    Private Sub All_buttons_Click(ByVal str As String)
        Dim days As Short
        Select Case str
            Case ucBtnRight.Name, ucBtnLeft.Name
                Dim myCivDay As Civil_Date
                Select Case str
                    Case ucBtnRight.Name
                        ' The right arrow goes back one day and the left arrow forward one, which
                        ' suits a right-to-left layout. The result is only reported through the
                        ' event; MyCivilDate stays as it is.
                        days = -1
                    Case ucBtnLeft.Name
                        days = 1
                End Select
                myCivDay = AddDaysToCivilDate(MyCivilDate, days)
                RaiseEvent CivilDate_Changed(myCivDay, Me.Name)
        End Select
    End Sub

    Public Sub CivilDate_Changed_Sub(ByVal selCivildate As Civil_Date, ByVal UcName As String)
        ' The month calendar's own name is replaced with this control's name, so the owner sees
        ' every date change as coming from this control.
        RaiseEvent CivilDate_Changed(selCivildate, Me.Name)
    End Sub

    Private Sub ucDailyCal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub ucDailyCal_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
    End Sub

    Private Sub ucDailyCal_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' This guard prevents positioning the arrow buttons before New has created them.
        If AfterNew Then uc_SizeChanged()
    End Sub

    Private Sub btnToday_Click(sender As Object, e As EventArgs) Handles btnToday.Click
        Dim cnow As DateTime = Now
        ' The time of day is passed as fractional hours; for example, 14:30 becomes 14.5.
        RaiseEvent CivilDate_Changed(CivilDate(cnow.Year, cnow.Month, cnow.Day, cnow.TimeOfDay.TotalHours), Me.Name)
    End Sub

    Private Sub ucDailyCal_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
    End Sub

    Private Sub ucDailyCal_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Select Case Visible
            Case True
                With ucTables1.dgTable
                    ' Refreshing here covers any setter calls that were skipped while the control
                    ' was hidden.
                    Refresh_Daily_Caption()
                    uc_SizeChanged()
                End With
        End Select
    End Sub

    Public Sub SaveSplitterDistance()
        With My.Settings
            ' Both splitter positions are saved, but setSplitterDistances restores only the
            ' calendar height. Once the splitter is wider than 400, the table width is set again
            ' by splcTabCal_Resize.
            .Daily_Table_Width = Me.splcTabCal.SplitterDistance
            .Daily_Calendar_Height = Me.splcCalDayName.SplitterDistance
            .Save()

        End With
    End Sub
    Public Sub setSplitterDistances()
        With My.Settings
            Dim bSaveSettings As Boolean = False
            Me.splcCalDayName.SplitterDistance = .Daily_Calendar_Height
        End With
    End Sub

    Private Sub btnEditProperties_Click(sender As Object, e As EventArgs) Handles btnEditProperties.Click
        ' The dialog is modal. Its value is copied back to the main form after it closes, however
        ' it was closed.
        With FrmEditDayNameProperties
            .conDayNameProperties = frmMain.conDayNameProperties
            .ShowDialog()
            frmMain.conDayNameProperties = .conDayNameProperties
        End With
    End Sub

    Private Sub splcTabCal_MouseUp(sender As Object, e As MouseEventArgs) Handles splcTabCal.MouseUp
        ' The Focused check limits saving to a mouse-up on the splitter itself.
        If splcTabCal.Focused Then SaveSplitterDistance()
    End Sub

    Private Sub splcTabCal_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles splcTabCal.SplitterMoved
    End Sub

    Private Sub splcTabCal_Resize(sender As Object, e As EventArgs) Handles splcTabCal.Resize
        ' For example, a width of 800 puts the splitter at 600. A width of 801 gives 600.75, which
        ' is converted to an integer when assigned. At 400 or less, the current distance is left
        ' as it is.
        If Me.splcTabCal.Width > 400 Then Me.splcTabCal.SplitterDistance = Me.splcTabCal.Width * 0.75
    End Sub

End Class
