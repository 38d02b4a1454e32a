''' <summary>
''' The main window as the program starts it: caption, month grid and daily table, joined by
''' frmMain.
''' </summary>
Public Class MainFormTests

    ''' <summary>
    ''' Returns the time cell of the first row whose first cell equals ZmanName. It returns Nothing
    ''' when no row matches, so an assertion on an absent row fails by comparing against Nothing.
    ''' </summary>
    Private Shared Function Cell(Grid As DataGridView, ZmanName As String) As String
        For Each R As DataGridViewRow In Grid.Rows
            If R.Cells(0).Value.ToString = ZmanName Then Return R.Cells(1).Value.ToString
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub StartShowsTodaysCaptionMonthGridAndTheDailyTable()
        Ui.Run(Sub()
                   ' Fresh drops the form that earlier tests changed, so the caption, month grid
                   ' and table show a new start on today's date.
                   Dim F = Ui.Main(Fresh:=True)
                   Dim T = Now
                   Dim Caption = Ui.Find(Of Label)(F, "lblHebCivil").Text
                   ' The Julian day comes from the form's own date and its place's time zone, so
                   ' the expected Hebrew date is worked out the way the form works it out.
                   Dim JD = ModCivilDate.CivilDateToJD(F.ConCivilDate, F.conFileLocation.nTimeZone)
                   ' The caption must contain the Hebrew date, then " \ ", then today's civil day
                   ' followed by a space.
                   Assert.Contains(ModHebDate.HebDate(JD, F.conFileLocation, 0, True, False, True) & " \ " & T.Day & " ", Caption)
                   Assert.Contains(T.Year.ToString, Caption)
                   ' Only the year, month and day of the month grid's date are compared, so its
                   ' time of day does not matter.
                   Assert.Equal(T.Date, New Date(F.ucDailyCal1.ucMonthlyCal1.conCivilDate.Year, F.ucDailyCal1.ucMonthlyCal1.conCivilDate.Month, F.ucDailyCal1.ucMonthlyCal1.conCivilDate.Day))
                   Assert.Equal("זמנים יומי", F.conViewOption)
                   ' The library's check is in force: names and times need its flag.
                   Assert.Equal({"שם", "זמן", "ID"}, F.ucTables1.dgTable.Columns.Cast(Of DataGridViewColumn).Select(Function(C) C.Name).ToArray())
                   ' Without the flag the columns exist but no rows are filled.
                   Assert.Equal(0, F.ucTables1.dgTable.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub DailyTableHasOneRowPerZmanAndFollowsThePlace()
        Licensed(Sub(F)
                       ' Noon is used so the time zone cannot move the civil day.
                       F.ConCivilDate = ModCivilDate.CivilDate(2025, 1, 17, 12)
                       Dim Grid = F.ucTables1.dgTable
                       ' A Friday: every row of the default method shows, candle lighting included.
                       Assert.Equal(F.conDtZmanim.Select("ZmanDisplay").Length, Grid.Rows.Count)
                       ' Sunrise and sunset at the first place in the list, which Licensed
                       ' restores after every run.
                       Assert.Equal("6:39", Cell(Grid, "זריחה"))
                       Assert.Equal("17:00", Cell(Grid, "שקיעה"))
                       Dim Places = F.cmbLocations
                       Places.SelectedIndex = Places.FindStringExact("ניו יורק")
                       ' Setting SelectedIndex in code does not raise SelectionChangeCommitted.
                       ' Calling the protected raiser through reflection runs the form's handler
                       ' as a user's pick would.
                       GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Places, {EventArgs.Empty})
                       Assert.Equal("ניו יורק", F.conMainLocation.HebName)
                       ' The same grid object now shows New York's times, so the table is refilled
                       ' in place.
                       Assert.Equal("7:17", Cell(Grid, "זריחה"))
                       Assert.Equal("16:56", Cell(Grid, "שקיעה"))
                   End Sub)
    End Sub

    ''' <summary>
    ''' Runs Check at the premium stage with the library's flag set, then puts back the daily view
    ''' and Jerusalem.
    ''' </summary>
    Private Shared Sub Licensed(Check As Action(Of SelroTra.frmMain))
        Ui.Run(Sub()
                   Dim F = Ui.Main()
                   ' The stage is set before the flag is turned on. Check then runs with both
                   ' already in force.
                   F.conLicense_Stage = 1
                   Ui.SetLicenceFlag(True)
                   Try
                       Check(F)
                   Finally
                       F.conViewOption = "זמנים יומי"
                       F.conMainLocation = PlaceDataByNumber(0)
                       Ui.SetLicenceFlag(False)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SteppingTheDateMovesCaptionGridAndTableTogether()
        Ui.Run(Sub()
                   Dim F = Ui.Main()
                   F.ConCivilDate = ModCivilDate.CivilDate(2025, 4, 11, 12)
                   Dim LeftArrow = Ui.Find(Of Control)(F, "ucBtnLeft")
                   ' This raises a left-button press on the arrow control directly, because no
                   ' real mouse input reaches the test thread.
                   GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(LeftArrow, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
                   ' Pumping lets queued messages run, so the caption, grid and table have all
                   ' updated before they are checked.
                   Ui.Pump()
                   ' The left arrow goes forward a day, to 15 Nisan 5785.
                   Assert.Equal(12, F.ConCivilDate.Day)
                   Assert.Contains(" \ 12 ", Ui.Find(Of Label)(F, "lblHebCivil").Text)
                   Assert.Equal(12, F.ucDailyCal1.ucMonthlyCal1.conCivilDate.Day)
                   Assert.Equal(12, F.ucTables1.conCivilDate.Day)
                   ' The picker's Julian day is converted back to a Hebrew date, and its fields
                   ' are compared as one array.
                   Dim H = ModHebDate.JdToHebDate(F.UcHebGreDatePicker1.prJD, 2)
                   Assert.Equal({5785S, 7S, 14S}, {H.Year, H.Month, H.Day})
               End Sub)
    End Sub

    <Fact>
    Public Sub AtTheFreeStageADateOver600DaysAwayKeepsTheOldRows()
        Ui.Run(Sub()
                   Dim F = Ui.Main()
                   F.conLicense_Stage = 0
                   Dim Shown = F.ucTables1.dgTable.DataSource
                   Dim Far = Now.AddDays(700)
                   F.ConCivilDate = ModCivilDate.CivilDate(Far.Year, Far.Month, Far.Day, 12)
                   ' At stage 0 a date 700 days ahead leaves the same DataSource object in place,
                   ' so the table was not rebuilt.
                   Assert.Same(Shown, F.ucTables1.dgTable.DataSource)
                   Assert.Equal("רכוש רישיון הפרמיום !", F.ucTables1.LblTitle.Text)
                   F.conLicense_Stage = 1
                   ' The day moves back when Far.Day is above 27 and forward otherwise. This keeps
                   ' the date valid in any month (for example 30 becomes 29 and 5 becomes 6) and
                   ' different from the date just set.
                   F.ConCivilDate = ModCivilDate.CivilDate(Far.Year, Far.Month, Far.Day + If(Far.Day > 27, -1, 1), 12)
                   Assert.NotSame(Shown, F.ucTables1.dgTable.DataSource)
               End Sub)
    End Sub

    <Fact>
    Public Sub HamodiaViewsGiveEveryListedPlaceItsOwnRow()
        Licensed(Sub(F)
                       F.ConCivilDate = ModCivilDate.CivilDate(2025, 1, 17, 12)
                       F.conViewOption = "זמנים המודיע יומי"
                       ' ToDictionary throws on a repeated place name, so the count below also
                       ' proves that every name is distinct.
                       Dim Rows = F.ucTables1.dgTable.Rows.Cast(Of DataGridViewRow)().ToDictionary(Function(R) R.Cells(0).Value.ToString)
                       ' A place missing from the table would stop on a message box and repeat Jerusalem.
                       Assert.Equal(34, Rows.Count)
                       ' Joins every cell after the name into one string, so whole rows can be
                       ' compared.
                       Dim Times = Function(Name As String) String.Join(" ", Rows(Name).Cells.Cast(Of DataGridViewCell)().Skip(1).Select(Function(C) C.Value))
                       ' Two places must get different times, which shows each row was computed
                       ' for its own place.
                       Assert.NotEqual(Times("Sydney"), Times("Manchester"))
                       F.conViewOption = "המודיע בצרפתית יומי"
                       ' Distinct first-cell values are counted, so repeated names would lower the
                       ' count.
                       Assert.Equal(11, F.ucTables1.dgTable.Rows.Cast(Of DataGridViewRow)().Select(Function(R) R.Cells(0).Value).Distinct().Count())
                   End Sub)
    End Sub

    <Fact>
    Public Sub PlacesListKeepsEveryPlaceAfterTheChabadView()
        Licensed(Sub(F)
                       F.conViewOption = "לוח חב״ד יומי"
                       ' After the Chabad view is selected, the combo must still hold one item per
                       ' row of the locations table.
                       Assert.Equal(SelroTra.ModPublics.DtLocations.Rows.Count, F.cmbLocations.Items.Count)
                   End Sub)
    End Sub

    <Fact>
    Public Sub MonthBarSpansTheWeekLeftToRight()
        Ui.Run(Sub()
                   Dim F = Ui.Main()
                   Dim M = F.ucDailyCal1.ucMonthlyCal1
                   Try
                       F.conRightToLeft = "LeftToRight"
                       ' In left-to-right layout, the month panel's left edge matches lbl1's left
                       ' edge and its right edge matches lbl7's right edge.
                       Assert.Equal({M.lbl1.Left, M.lbl7.Right}, {M.pnlMonth.Left, M.pnlMonth.Right})
                   Finally
                       ' The shared form is returned to right-to-left layout, even if the
                       ' assertion fails.
                       F.conRightToLeft = "RightToLeft"
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub StatusLineFollowsTheAutomaticClockAcrossTheYear()
        Ui.Run(Sub()
                   Dim F = Ui.Main()
                   ' The clock setting is saved here and restored in Finally, because the form is
                   ' shared with other tests.
                   Dim Clock = F.conClock
                   Try
                       F.conClock = 2
                       ' A mid-January date must give winter time in the status line, and the
                       ' mid-July date below must give summer time.
                       F.ConCivilDate = ModCivilDate.CivilDate(2025, 1, 15, 12)
                       Assert.Contains("שעון חורף", Ui.Find(Of Label)(F, "lblState").Text)
                       F.ConCivilDate = ModCivilDate.CivilDate(2025, 7, 15, 12)
                       Assert.Contains("שעון קיץ", Ui.Find(Of Label)(F, "lblState").Text)
                   Finally
                       F.conClock = Clock
                   End Try
               End Sub)
    End Sub
End Class
