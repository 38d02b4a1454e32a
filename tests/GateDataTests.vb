' Password_Is_True is one flag for the whole process, and one test here clears it, so the tests
' of this assembly run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The library's resources as Gate uses them: places, method templates, daily times.
''' True times: the NOAA solar algorithm, sea level, -0.833°, standard time, Friday 2025-01-17.
''' </summary>
Public Class GateDataTests

    Private Shared Sub SetLicenceFlag(Value As Boolean)
        ' The flag is a shared field, so SetValue takes Nothing as its target; the type is found
        ' by its assembly-qualified name.
        Type.GetType("Zmanim_Info_2016.modFriendVariables, ZmanimInfo2016").GetField("Password_Is_True").SetValue(Nothing, Value)
    End Sub

    Private Shared Function Place(G As Gate, English As String, Region As String) As PlaceProperties
        Return ModCalculateZmanim.NameToLocationProperties(English, Region, False, G.GetDtLocations(), True)
    End Function

    ''' <summary>Minutes after local midnight of the time shown for a zman, or -1.</summary>
    Private Shared Function Minutes(Dt As DataTable, ZmanName As String) As Double
        For Each R As DataRow In Dt.Rows
            ' Column 0 holds the zman's name and column 1 its time text, e.g. "06:39" parses to
            ' 399 minutes.
            If R(0).ToString = ZmanName Then Return TimeSpan.Parse(R(1).ToString).TotalMinutes
        Next
        ' A missing zman gives -1, which fails every range check below.
        Return -1
    End Function

    <Fact>
    Public Sub GateConstructsAndListsItsPlaces()
        Dim G As New Gate("")
        Dim Dv As DataView = G.GetDtLocations().DefaultView
        Dv.Sort = "English"
        Assert.True(Dv.Count >= 13)
        ' DataView.Find searches the sort key, so it needs the English sort set just above;
        ' without a sort it throws.
        Dim Jer As DataRowView = Dv(Dv.Find("Jerusalem")), NY As DataRowView = Dv(Dv.Find("New York"))
        ' Longitude is west-positive.
        Assert.Equal({"ירושלים", "Israel", "31.778", "-35.235", "2", "*"}, {Jer("Hebrew"), Jer("Region"), Jer("Latitude"), Jer("Longitude"), Jer("TimeZone"), Jer("Chabad")})
        Assert.Equal({"US", "40.713", "74.006", "-5"}, {NY("Region"), NY("Latitude"), NY("Longitude"), NY("TimeZone")})
        ' The text form of the places gives a table with as many rows as the table itself.
        Assert.Equal(G.GetDtLocations().Rows.Count, ModFiles.ConvertTextToDataTable(G.GetDtLocationsString()).Rows.Count)
        ' A place not in the list is missing each time it is asked for, not the place found before.
        ModCalculateZmanim.ShowMsgBox = False
        ' The Finally block turns the message switch back on even when an assert fails.
        Try
            ' New York is found first, so a stale result from that lookup would show up in the
            ' lookups that follow.
            Place(G, "New York", "US")
            For Round As Integer = 1 To 2
                Dim Err As Boolean = False, Missing As String = ""
                Assert.NotEqual("New York", ModCalculateZmanim.NameToLocationProperties("Atlantis", "US", False, G.GetDtLocations(), True, Err, Missing).EngName)
                Assert.True(Err)
            Next
        Finally
            ModCalculateZmanim.ShowMsgBox = True
        End Try
    End Sub

    <Fact>
    Public Sub ZmanimTableGivesEachMethodsTemplateWithItsRows()
        Dim G As New Gate("")
        ' Each of these eleven methods must contain the seven core zmanim.
        For Each M In {Gate.M_Ashkenazi, Gate.M_Ashkenazi_Short, Gate.M_Chabad_Mechon_Halacha, Gate.M_Nedarim_Plus, Gate.M_GalmeZo2020, Gate.M_Sefaradi,
                       Gate.M_Europe, Gate.M_Tokatzinski, Gate.M_HaKotel, Gate.M_Kise_Rachamim, Gate.M_Temanim}
            Dim Names = G.ZmanimTable(M).Rows.Cast(Of DataRow)().Select(Function(R) R("ZmanName").ToString).ToArray()
            For Each Z In {"עלות השחר", "זריחה", "סוף זמן ק״ש גר״א", "חצות", "הדלקת נרות", "שקיעה", "צאת הכוכבים"}
                Assert.Contains(Z, Names)
            Next
            ' The method's template text is the one its table is read from.
            Assert.Equal(Names.Length, ModFiles.ConvertTextToDataTable(G.ZmanimTableStr(M)).Rows.Count)
        Next
        ' The Levana table is checked by ViewOption, in the table's order.
        Dim Levana = G.ZmanimTable(Gate.M_Levana).Rows.Cast(Of DataRow)().Select(Function(R) R("ViewOption").ToString).ToArray()
        Assert.Equal({"Hebrew/Molad", "Hebrew/Begin Kiddush 3", "Hebrew/Begin Kiddush 7", "Hebrew/End Kiddush", "Hebrew/End Kiddush 15", "Astronomy/Moon Rising", "Astronomy/Moon Setting"}, Levana)
    End Sub

    <Theory>
    <InlineData("Jerusalem", "Israel", 398.97, 1019.68)>
    <InlineData("New York", "US", 436.87, 1015.98)>
    Public Sub DailyTimesGiveTrueSunriseAndSunset(English As String, Region As String, TrueSunrise As Double, TrueSunset As Double)
        Dim G As New Gate("")
        SetLicenceFlag(True)
        Dim Dt = G.Content_Daily_Times(New Date(2025, 1, 17), Gate.M_Ashkenazi, Place(G, English, Region), 1)
        Dim Sunrise = Minutes(Dt, "זריחה"), Midday = Minutes(Dt, "חצות"), Sunset = Minutes(Dt, "שקיעה"), Nightfall = Minutes(Dt, "צאת הכוכבים")
        ' A window of one minute on each side, e.g. 398.97 minutes, about 6:38:58, accepts 6:38 to
        ' 6:39.
        Assert.InRange(Sunrise, TrueSunrise - 1, TrueSunrise + 1)
        Assert.InRange(Sunset, TrueSunset - 1, TrueSunset + 1)
        ' Together with the two windows, this order catches times that are each close but assigned
        ' to the wrong rows.
        Assert.True(Sunrise < Midday AndAlso Midday < Sunset AndAlso Sunset < Nightfall)
        ' Friday: candle lighting is the place's minutes before sunset.
        Assert.Equal(Sunset - Place(G, English, Region).Candle_Light_Time, Minutes(Dt, "הדלקת נרות"))
    End Sub

    <Theory>
    <InlineData("Jerusalem", "Israel", 398.97, 709.13, 1019.68)>
    <InlineData("New York", "US", 436.87, 726.2, 1015.98)>
    Public Sub SunriseMiddaySunsetStringsAgree(English As String, Region As String, TrueSunrise As Double, TrueMidday As Double, TrueSunset As Double)
        Dim G As New Gate("")
        SetLicenceFlag(True)
        ' Hour 12 puts the civil date at noon; the three strings come back as sunrise, midday,
        ' sunset in that order.
        Dim S = G.Sunrise_Midday_Sunset_Strings(ModCivilDate.CivilDate(2025, 1, 17, 12), Place(G, English, Region))
        Dim Got = S.Select(Function(T) TimeSpan.Parse(T).TotalMinutes).ToArray()
        Assert.InRange(Got(0), TrueSunrise - 1, TrueSunrise + 1)
        Assert.InRange(Got(1), TrueMidday - 1, TrueMidday + 1)
        Assert.InRange(Got(2), TrueSunset - 1, TrueSunset + 1)
    End Sub

    <Fact>
    Public Sub WithoutTheLicenceFlagNoTimesAreGiven()
        Dim G As New Gate("")
        SetLicenceFlag(False)
        Try
            ' Without the flag the table is empty rather than failing; the Finally block sets the
            ' flag back for the other tests.
            Assert.Equal(0, G.Content_Daily_Times(New Date(2025, 1, 17), Gate.M_Ashkenazi, Place(G, "Jerusalem", "Israel"), 1).Rows.Count)
        Finally
            SetLicenceFlag(True)
        End Try
    End Sub

    <Fact>
    Public Sub SunAndMoonTableGivesTheDaysRisings()
        Dim G As New Gate("")
        SetLicenceFlag(True)
        ' One hundred empty labels, all checked, so every row of the sun and moon table is
        ' produced.
        Dim Labels(99) As String, Checked = Enumerable.Repeat(True, 100).ToArray()
        Dim Dt = G.CurrentMoonAndSunTable(ModCivilDate.CivilDateToJD(ModCivilDate.CivilDate(2025, 1, 17, 12), 2), Place(G, "Jerusalem", "Israel"), Labels, Checked, 0)
        ' Takes the Num2 cell of the first row whose Content equals the label; indexing (0) throws
        ' if no row matches.
        Dim Row = Function(Label As String) Dt.Select("Content = '" & Label & "'")(0)("Num2").ToString
        Assert.InRange(TimeSpan.Parse(Row("Sunrise")).TotalMinutes, 398.97 - 1, 398.97 + 1)
        ' The Moon, three days past full, rises at night.
        Assert.InRange(TimeSpan.Parse(Row("Moon rise")).TotalHours, 20, 24)
    End Sub

    <Fact>
    Public Sub OnTheAutomaticClockSummerDatesShowSummerTime()
        Dim G As New Gate("")
        SetLicenceFlag(True)
        ' The Finally block puts the clock back to winter, which the other tests' expected times
        ' assume.
        ModCalculateZmanim.myDllClock = cClock.Auto
        Try
            ' Jerusalem, 17 July 2025: sunrise about 4:46 standard time, 5:46 on the summer clock.
            Assert.InRange(Minutes(G.Content_Daily_Times(New Date(2025, 7, 17), Gate.M_Ashkenazi, Place(G, "Jerusalem", "Israel"), 1), "זריחה"), 343, 349)
        Finally
            ModCalculateZmanim.myDllClock = cClock.Winter
        End Try
    End Sub

End Class
