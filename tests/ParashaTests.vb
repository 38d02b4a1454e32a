''' <summary>
''' Weekly portion, haftara and Torah reading (Parashot_14_Kinds2, Parashot_Data1). Expected values
''' follow the yearly cycle: Bereshit after Simchat Torah, Devarim before 9 Av, Nitzavim before Rosh
''' Hashana, and a Shabbat that is Yom Tov only abroad (22 Nisan, 7 Sivan) puts Israel a portion
''' ahead until the diaspora joins a pair that Israel reads apart.
''' </summary>
<Collection("Gate")>
Public Class ParashaTests

    Private Shared ReadOnly Gate1 As New Gate("")

    Private Shared Function Day(Y As Short, M As Short, D As Short) As Hebrew_Date
        Type.GetType("Zmanim_Info_2016.modFriendVariables, ZmanimInfo2016").GetField("Password_Is_True").SetValue(Nothing, True)
        Return ModHebDate.CivilDateToHebrew_Date(ModCivilDate.CivilDate(Y, M, D, 12), 2)
    End Function

    <Fact>
    Public Sub SaturdayCaptionShowsThePortionInIsraelAndAbroad()
        Dim Jer As PlaceProperties = NameToLocationProperties("ירושלים", "Israel", False, Gate1.dtLocations)
        Dim NY As PlaceProperties = NameToLocationProperties("ניו יורק", "US", False, Gate1.dtLocations)
        ' The daily caption's own calls (ucDailyCal.Refresh_Daily_Caption): weekday 7, then the portion.
        Dim Caption = Function(H As Hebrew_Date, TP As PlaceProperties) If(HebDateToDay(H, 2) = 7, "פרשת " & Parasha(H, IsChool(TP), False), "")
        ' 5786 (גכה): 7 Sivan is Shavuot II abroad; Chukat and Balak are joined abroad only.
        Assert.Equal({"פרשת נשא", "פרשת ב׳ דשבועות בשבת"}, {Caption(Day(2026, 5, 23), Jer), Caption(Day(2026, 5, 23), NY)})
        Assert.Equal({"פרשת בלק", "פרשת חוקת בלק"}, {Caption(Day(2026, 6, 27), Jer), Caption(Day(2026, 6, 27), NY)})
        ' 5782 (גכז, leap): 22 Nisan is Pesach VIII abroad; the two meet again when the diaspora joins Matot-Masei.
        Assert.Equal({"אח״מ", "אחרון של פסח בשבת"}, {Parasha(Day(2022, 4, 23), False), Parasha(Day(2022, 4, 23), True)})
        Assert.Equal({"מסעי", "מטות מסעי"}, {Parasha(Day(2022, 7, 30), False), Parasha(Day(2022, 7, 30), True)})
        ' 5785 (השא): Noach on Rosh Chodesh Cheshvan, Tetzave on Shabbat Zachor, Tazria-Metzora joined.
        Assert.Equal({"נח", "תצוה זכור", "תז״מ"}, {Parasha(Day(2024, 11, 2), True), Parasha(Day(2025, 3, 8), False), Parasha(Day(2025, 5, 3), True)})
        ' 5784 (זחג, leap): Shemini Atzeret on Shabbat is Simchat Torah in Israel; a weekday shows its week's Shabbat.
        Assert.Equal({"שמ״ת", "שמ״ע בשבת", "ויקהל שקלים"}, {Parasha(Day(2023, 10, 7), False), Parasha(Day(2023, 10, 7), True), Parasha(Day(2024, 3, 5), False)})
    End Sub

    <Fact>
    Public Sub HaftaraOfAnOrdinaryAndOfSpecialShabbatot()
        ' Lech Lecha: Isaiah 40:27-41:16 in every custom.
        Assert.Equal("ישעיה מ,כז-מא,טז", HaftaraString(Day(2024, 11, 9), "אשכנזים", False, 1, True))
        Assert.Equal("Isaiah 40:27-41:16", HaftaraString(Day(2024, 11, 9), "ספרדים", True, 0))
        ' Shabbat Zachor: I Samuel 15:2-34, for Sephardim from 15:1; Shabbat Rosh Chodesh: Isaiah 66.
        Assert.Equal({"שמואל א טו,ב-לד", "שמואל א טו,א-לד", "ישעיה סו,א-כד"},
                     {HaftaraString(Day(2025, 3, 8), "אשכנזים", False, 1, True), HaftaraString(Day(2025, 3, 8), "ספרדים", False, 1, True),
                      HaftaraString(Day(2024, 11, 2), "אשכנזים", True, 1, True)})
        ' Leap year 5782: 9 Av is Shabbat, so the fast is on Sunday 10 Av.
        Assert.Equal({"אין", "צום תשעה באב"}, {HagNameByDate(Day(2022, 8, 6), False), HagNameByDate(Day(2022, 8, 7), False)})
    End Sub

    <Fact>
    Public Sub TorahReadingOfBereshitGivesBookAndAliyot()
        ' Shabbat 24 Tishrei 5785: Genesis 1:1-2:3 for the first aliya, maftir Genesis 6:5-8.
        Dim Dt As DataTable = Gate1.Keriah_Pereq_Pasuq(Day(2024, 10, 26), False, 2, False, False)
        Assert.Equal(8, Dt.Rows.Count)
        Assert.Equal({"ראשון", "בראשית", "א", "א", "ב", "ג"}, Dt.Rows(0).ItemArray.Select(Function(x) x.ToString).ToArray())
        Assert.Equal({"מפטיר", "בראשית", "ו", "ה", "ו", "ח"}, Dt.Rows(7).ItemArray.Select(Function(x) x.ToString).ToArray())
        Dim Eng As DataTable = Gate1.Keriah_Pereq_Pasuq(Day(2024, 10, 26), True, 2, True, False)
        Assert.Equal({"Bereshit", "1", "1", "2", "3"}, Eng.Rows(0).ItemArray.Skip(1).Select(Function(x) x.ToString).ToArray())
        ' Shabbat HaChodesh on Rosh Chodesh Nisan 5778: three books, the first named once.
        Assert.Equal("ספר א' - ויקרא \ ספר ב' - ובראשי חדשיכם \ ספר ג' - החודש (שמות יב,א)", Kriat_Hatora(Day(2018, 3, 17), 7, False, False))
    End Sub

    <Fact>
    Public Sub WeekdayReadingsOfCholHamoedFastsAndTheDaysAfterYomKippur()
        Dim First = Function(Y As Short, M As Short, D As Short, Chool As Boolean) String.Join(" ", Gate1.Keriah_Pereq_Pasuq(Day(Y, M, D), Chool, 2, False, False).Rows(0).ItemArray.Skip(1))
        ' Monday 19 Tishrei 5785: the fifth day of Sukkot in Israel (Numbers 29:26); abroad the fourth day's (29:23) first.
        Assert.Equal("במדבר כט כו כט כח", First(2024, 10, 21, False))
        Assert.Equal("במדבר כט כג כט כה", First(2024, 10, 21, True))
        ' Monday 12 Tishrei, between Yom Kippur and Sukkot: Vezot HaBeracha; Friday 10 Tevet: the fast's Exodus 32:11.
        Assert.Equal("דברים לג א לג ז", First(2024, 10, 14, False))
        Assert.Equal("שמות לב יא לב יד", First(2025, 1, 10, False))
        ' Wednesday 21 Tishrei 5785, Hoshana Rabba: the seventh day's portion in Israel, abroad a day behind, the sixth.
        Assert.Equal({"וביום השביעי (במדבר כט,לב)", "וביום השישי (במדבר כט,כט)"}, {Kriat_Hatora(Day(2024, 10, 23), 4, False, False), Kriat_Hatora(Day(2024, 10, 23), 4, True, False)})
    End Sub

End Class
