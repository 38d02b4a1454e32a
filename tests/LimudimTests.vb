''' <summary>
''' The study-cycle views, each as one row of a zmanim table (the sunrise row of the Ashkenazi
''' template with the view's ViewOption), computed by cContent.Content_DailyTimes as the program's
''' table does. Expected items come from each cycle's start date and day counts.
''' </summary>
<Collection("Gate")>
Public Class LimudimTests

    Private Shared ReadOnly Gate1 As New Gate("")

    Private Shared Function View(ViewOption As String, Day As Date, Optional Details As String = "", Optional Lang As Byte = 1,
                                 Optional Place As String = "ירושלים", Optional Region As String = "Israel") As String
        Type.GetType("Zmanim_Info_2016.modFriendVariables, ZmanimInfo2016").GetField("Password_Is_True").SetValue(Nothing, True)
        Dim Template As DataTable = Gate1.ZmanimTable(Gate.M_Ashkenazi)
        Dim Dt As DataTable = Template.Clone()
        Dt.ImportRow(Template.Select("ZmanName = 'זריחה'")(0))
        Dt.Rows(0)("ViewOption") = ViewOption
        Dt.Rows(0)("Details") = Details
        Dt.Rows(0)("Lang") = Lang
        Dim TP As PlaceProperties = NameToLocationProperties(Place, Region, False, Gate1.dtLocations)
        Dim Res As DataTable = New cContent().Content_DailyTimes(Gate1.DateToJulDay(Day.AddHours(12), TP.nTimeZone), TP, Dt, 1, Gate1.dtLocations, 1099511627776L)
        Return If(Res.Rows.Count = 0, "", CStr(Res.Rows(0)(1)))
    End Function

    <Fact>
    Public Sub RambamCyclesCountFromSunday27Nisan5744()
        ' 1017 chapters: 12 introduction parts, then Yesodei HaTorah 10, Deot 7, Talmud Torah 7,
        ' Avodah Zarah 12, Teshuvah 10, Kriat Shema 4, Tefillah 15 ... The 3-chapter track runs 339 days.
        Dim Start As New Date(1984, 4, 29)
        Dim A As Date = Start.AddDays(1017 * 14 + 4), B As Date = Start.AddDays(1017 * 14 + 22)
        Assert.Equal({"יסודי התורה א-ג", "מצוות עשה פד-קסו", "מ""ע א, ל""ת א, מ""ע ב"},
                     {View("Limudim/Rambam 3 pereq", A), View("Limudim/Rambam daily pereq", A), View("Limudim/Rambam 613", A)})
        Assert.Equal({"תפילה וברכת כהנים ה-ז", "דעות פרק א", "מ""ע ה"},
                     {View("Limudim/Rambam 3 pereq", B), View("Limudim/Rambam daily pereq", B), View("Limudim/Rambam 613", B)})
    End Sub

    <Fact>
    Public Sub MishnaYomitTakesTwoMishnayotADayFrom20May1947()
        ' 4192 mishnayot, 2096 days; Berakhot 1 has 5 mishnayot.
        Dim CycleStart As Date = New Date(1947, 5, 20).AddDays(2096 * 13)
        Assert.Equal("ברכות א, א-ב", View("Limudim/Mishna Yomit", CycleStart))
        Assert.Equal("ברכות א,ה - ב,א", View("Limudim/Mishna Yomit", CycleStart.AddDays(2)))
    End Sub

    <Fact>
    Public Sub DafYomiTractateNamesAreTranslated()
        ' Cycle 14 began with Berakhot 2 on 5 Jan 2020; Berakhot's 63 pages bring Shabbat 2 on day 63.
        Dim Start As New Date(2020, 1, 5)
        Assert.Equal("Berakhot 12", View("Limudim/Daf Yomi Bably", Start.AddDays(10), "", 0))
        Assert.Equal("Chabbat 4", View("Limudim/Daf Yomi Bably", Start.AddDays(65), "", 3))
    End Sub

    <Fact>
    Public Sub AmudYomiGoesASideADayFrom4Tammuz5776()
        ' Berakhot runs from 2a to 64a, 125 sides.
        Dim Start As New Date(2016, 7, 10)
        Assert.Equal("לא נהג", View("Limudim/Amood_Yomi_Bably", Start.AddDays(-1)))
        Assert.Equal("ברכות ב׳ ע""ב", View("Limudim/Amood_Yomi_Bably", Start.AddDays(1)))
        Assert.Equal("שבת ב׳ ע""א", View("Limudim/Amood_Yomi_Bably", Start.AddDays(125)))
    End Sub

    <Fact>
    Public Sub DirshuLearnsSundayToThursdayAndReviewsOnFridayFrom20Feb2022()
        Assert.Equal("לא נהג", View("Limudim/Dirshu_Daf_Yomi_BaHalacha", New Date(2021, 12, 25)))
        Assert.Equal("סימן א סעיף א", View("Limudim/Dirshu_Daf_Yomi_BaHalacha", New Date(2022, 2, 20)))
        Assert.Equal("חזרה: סימן א סעיף א - סימן ב סעיף ה", View("Limudim/Dirshu_Daf_Yomi_BaHalacha", New Date(2022, 2, 25)))
    End Sub

    <Fact>
    Public Sub HalachaYomitWalksTheShulchanAruchFrom18Tevet5772()
        ' A siman a day: Orach Chaim 697, Yoreh Deah 403, Even HaEzer 178, Choshen Mishpat 427.
        Dim Start As New Date(2012, 1, 13)
        Assert.Equal("או״ח א א-סוף", View("Limudim/Halacha Yomit", Start))
        Assert.Equal("יו״ד ד א-סוף", View("Limudim/Halacha Yomit", Start.AddDays(700)))
        Assert.Equal("יו״ד", View("Limudim/Halacha Yomit", Start.AddDays(700), "ספר"))
        ' The week of Sunday 8 Dec 2013 (days 695 to 701) runs from Orach Chaim 696 to Yoreh Deah 5.
        Assert.Equal("יו״ד-או״ח", View("Limudim/Halacha Yomit Weekly", New Date(2013, 12, 10), "ספר"))
        Assert.Equal("או״ח תרצו,א - יו״ד ה,סוף", View("Limudim/Halacha Yomit Weekly", New Date(2013, 12, 10)))
        ' Before the start the count wraps back by whole cycles: 14 days earlier is day 1691, Choshen Mishpat 414.
        Dim Early As Threading.Tasks.Task(Of String) = Threading.Tasks.Task.Run(Function() View("Limudim/Halacha Yomit", Start.AddDays(-14)))
        Assert.True(Early.Wait(60000))
        Assert.Equal("חו״מ תיד א-סוף", Early.Result)
    End Sub

    <Fact>
    Public Sub TanyaYearRunsFrom19KislevTo18Kislev()
        ' 5784 is a leap year: its table runs from 19 Kislev 5784 to 18 Kislev 5785.
        Assert.Equal("קונטרס אחרון ט", View("Limudim/Tanya", New Date(2023, 12, 1)))
        Assert.Equal("ליקוטי אמרים, הקדמת המלקט", View("Limudim/Tanya", New Date(2023, 12, 2)))
        Assert.Equal("קונטרס אחרון ט", View("Limudim/Tanya", New Date(2024, 12, 19)))
        Assert.Equal("ליקוטי אמרים, הקדמת המלקט", View("Limudim/Tanya", New Date(2024, 12, 20)))
    End Sub

    <Fact>
    Public Sub PirkeAvotAshkenaziChaptersFromPesachToRoshHashana()
        ' 5785: Pesach on Sunday; 22 Shabbatot from 28 Nisan, none on 8 Av; the last four read 1, 2, 3-4, 5-6.
        Assert.Equal("פרקי אבות א׳", View("Limudim/Pirke Avot", New Date(2025, 4, 26), "Ashkenazi"))
        Assert.Equal("א""א פרקי אבות", View("Limudim/Pirke Avot", New Date(2025, 8, 2), "Ashkenazi"))
        Assert.Equal("פרקי אבות ה׳-ו׳", View("Limudim/Pirke Avot", New Date(2025, 9, 20), "Ashkenazi"))
        Assert.Equal("Pirke Avoth 5-6", View("Limudim/Pirke Avot", New Date(2025, 9, 20), "Ashkenazi", 0))
        ' 5786: Pesach on Thursday; 7 Sivan is Shabbat, a holiday abroad only, in week 7.
        Assert.Equal("פרקי אבות א׳", View("Limudim/Pirke Avot", New Date(2026, 5, 23), "Ashkenazi"))
        Assert.Equal("א""א פרקי אבות", View("Limudim/Pirke Avot", New Date(2026, 5, 23), "Ashkenazi", 1, "ניו יורק", "US"))
    End Sub

    <Fact>
    Public Sub TzadikimViewNamesTheDaysYahrzeits()
        Assert.Equal("הרמב״ם", View("Hebrew/Tzadikim", New Date(2025, 1, 20)))
        Assert.Equal("דוד המלך | הבעל שם טוב", View("Hebrew/Tzadikim", New Date(2025, 6, 2)))
        Assert.Equal("", View("Hebrew/Tzadikim", New Date(2025, 6, 3)))
    End Sub

    <Fact>
    Public Sub CivilDayViewFollowsThePlacesClock()
        ' Sunrise in Sydney (UT+10) is the evening before in UT; the view shows the local day.
        Assert.Equal("17", View("Civil/Day of month", New Date(2025, 1, 17), "", 1, "סידני", "Australasia"))
    End Sub

End Class
