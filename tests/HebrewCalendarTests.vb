''' <summary>
''' Checks the Hebrew calendar routines: civil dates at noon are carried through a Julian day to a
''' Hebrew date and back, years are classed as leap or common with their type and length, and the
''' rain request and wind insertions are decided by date, hour and whether the place is in Israel. A
''' last test reads the hours, minutes and parts of the moladot table.
''' </summary>
Public Class HebrewCalendarTests

    <Theory>
    <InlineData(2024, 10, 3, 5785, 1, 1, 5)>
    <InlineData(2025, 4, 13, 5785, 7, 15, 1)>
    <InlineData(2024, 4, 23, 5784, 8, 15, 3)>
    <InlineData(2023, 11, 14, 5784, 3, 1, 3)>
    Public Sub CivilAndHebrewDatesConvertBothWays(Ly As Short, Lm As Short, Ld As Short, Hy As Short, Hm As Short, Hd As Short, WeekDay As Short)
        Dim JD As Double = ModCivilDate.CivilDateToJD(ModCivilDate.CivilDate(Ly, Lm, Ld, 12), 2)
        Dim H As Hebrew_Date = ModHebDate.JdToHebDate(JD, 2)
        ' Months count from Tishrei as 1, so Nisan is 7 in a common year such as 5785 and 8 in a
        ' leap year such as 5784; weekdays count from Sunday as 1.
        Assert.Equal({Hy, Hm, Hd, WeekDay}, {H.Year, H.Month, H.Day, H.DayOfWeek})
        Dim Back As Double
        ' HDTNJD writes the Julian day into Back, which is passed by reference.
        ModHebDate.HDTNJD(Back, 2, 0, Hy, Hm, Hd, 12)
        ' Agreement to six decimal places.
        Assert.Equal(JD, Back, 6)
    End Sub

    <Fact>
    Public Sub LeapYearsAndYearTypes()
        Assert.Equal({True, False, True, False, False}, {5782, 5783, 5784, 5785, 5786}.Select(Function(y) ModHebDate.IsLeap(y)).ToArray())
        Assert.Equal({"בשה", "זחג", "השא", "גכה"}, {5783, 5784, 5785, 5786}.Select(Function(y) ModHebDate.YearSimanString(y)).ToArray())
        ' Common years have 354 or 355 days here; the leap year 5784 has 383.
        Assert.Equal({355, 383, 355, 354}, {5783, 5784, 5785, 5786}.Select(Function(y) CInt(ModHebDate.YearDaysCount(y))).ToArray())
    End Sub

    <Fact>
    Public Sub RainRequestStartsOn7CheshvanInIsraelAndOnDay60AbroadUntil14Nisan()
        ' Israel: from the evening of 6 Cheshvan (Maariv of the 7th).
        Assert.False(ModHebDate.שאילת_גשמים(5785, 2, 6, 17, False))
        ' The hour argument decides the day: 17 is still the afternoon before, 19 already counts
        ' as the evening that starts the next day.
        Assert.True(ModHebDate.שאילת_גשמים(5785, 2, 6, 19, False))
        ' Abroad: the evening of 4 Dec 2024 (3 Kislev 5785), and of 5 Dec 2023 (22 Kislev 5784), before a civil leap year.
        Assert.False(ModHebDate.שאילת_גשמים(5785, 3, 3, 17, True))
        Assert.True(ModHebDate.שאילת_גשמים(5785, 3, 3, 19, True))
        Assert.False(ModHebDate.שאילת_גשמים(5784, 3, 21, 19, True))
        Assert.True(ModHebDate.שאילת_גשמים(5784, 3, 22, 19, True))
        ' Last said at Mincha of 14 Nisan.
        Assert.True(ModHebDate.שאילת_גשמים(5785, 7, 14, 17, True))
        Assert.False(ModHebDate.שאילת_גשמים(5785, 7, 14, 19, False))
    End Sub

    <Fact>
    Public Sub MashivHaruachFromShminiAtzeretToPesach()
        Assert.Equal("מוריד הטל", ModHebDate.משיב_הרוח(5785, 1, 21, "אשכנז", False))
        Assert.Equal("משיב הרוח", ModHebDate.משיב_הרוח(5785, 1, 22, "אשכנז", True))
        ' A leap year's raw Nisan (8) is folded.
        Assert.Equal("משיב הרוח", ModHebDate.משיב_הרוח(5784, 8, 15, "ספרד", True))
        Assert.Equal("מוריד הטל", ModHebDate.משיב_הרוח(5784, 8, 16, "ספרד", True))
        ' Ashkenaz gets an empty string after Pesach, where Sefarad gets the dew phrase.
        Assert.Equal("", ModHebDate.משיב_הרוח(5784, 8, 16, "אשכנז", True))
    End Sub

    <Fact>
    Public Sub MoladotTableCountsTheHoursFromSixInTheEvening()
        Ui.SetLicenceFlag(True)
        Dim JD = ModCivilDate.CivilDateToJD(ModCivilDate.CivilDate(2025, 10, 1, 12), 2)
        ' Molad Cheshvan 5786: Wednesday, 6 hours 980 parts from six on Tuesday evening, that is 0:54 and 8 parts.
        Dim Heb = New cContent().Content_Moladot(JD, PlaceDataByNumber(0), 1, False).Rows(1)
        ' Columns 4 to 6 of the second row hold the hours, minutes and parts.
        Assert.Equal({"0", "54", "8"}, {Heb(4).ToString, Heb(5).ToString, Heb(6).ToString})
        ' Past midnight the English table keeps the weekday.
        Assert.Equal(WeekDayNameLang(4, 0), New cContent().Content_Moladot(JD, PlaceDataByNumber(0), 0, True).Rows(1)(3))
    End Sub

End Class
