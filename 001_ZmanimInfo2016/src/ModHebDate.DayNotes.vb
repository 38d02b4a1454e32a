' Builds Hebrew text notes for a Hebrew date: a short list of prayer insertions, and notices for
' eruv tavshilin, the Nisan nesiim readings, blessing the new month, memorial days and the weekday
' of the coming Rosh Chodesh. Several functions take the note string built so far as C and return
' it with their own text added through AddComma, so their results can be chained. Months are
' matched either by number, after leap-year months past 6 are shifted down by one into 12-month
' numbering, or by the Hebrew name from HebMonthNameHeb. StringToDayNamePro turns a pipe-separated
' settings string into flags.
Imports Hebrew_Date = Zmanim_Info_2016.CSS.Hebrew_Date

Partial Public Module ModHebDate

    ''' <summary>
    ''' Nusach names are compared as Hebrew text in the Select Case blocks of PrayChangesShort, so
    ''' their spelling must match the nusach value exactly.
    ''' </summary>
    Public Const Nusach_Sefaradi As String = "ספרדי"
    Public Const Nusach_Sefarad As String = "ספרד"
    Public Const Nusach_Chabad As String = "חבד"

    ''' <summary>
    ''' Collects the prayer changes for the date into MySSch and returns them joined by backslashes.
    ''' Wd 7 is Shabbat here. If any step throws, the exception message is returned in place of the
    ''' list.
    ''' </summary>
    Public Function PrayChangesShort(Hy As Int16, Hm As Int16, Hd As Int16, Wd As Int16, IsChool1 As Boolean) As String

        ' Slots 1 to 20 hold notes. MyCnt is raised before each write, so slot 0 stays empty and
        ' the join loop skips it.
        Dim MySSch(20) As String
        Dim MyCnt As Int16 = 0
        Dim MyLine As String
        Dim HalYom As Int16
        Dim AdarName As String = ""
        Dim AdarA As String = "אדר א"
        Dim AdarB As String = "אדר ב"
        Dim AdarR As String = "אדר"
        Dim S1 As String = ""
        ' Hm1 keeps the month as received for calls that do their own leap-year handling, namely
        ' משיב_הרוח and HebrewDate. Hm is shifted below.
        Dim Hm1 As Int16 = Hm
        ' The nusach is fixed here, so each Select Case on ZeNusah takes the branch that lists
        ' Nusach_Sefarad.
        Dim ZeNusah As String = Nusach_Sefarad

        Try

            ' AdarName is set before the shift. In a leap year months 6 and 7 are the two Adars;
            ' otherwise month 6 is the single Adar.
            If SignYear(Hy) = "מעוברת" Then
                If Hm = 6 Then AdarName = AdarA
                If Hm = 7 Then AdarName = AdarB
            Else
                If Hm = 6 Then AdarName = AdarR
            End If

            ' From here Hm is in 12-month numbering, so a key Hm * 100 + Hd names the same
            ' festival day in every year. For example, leap-year month 8 day 15 becomes key 715.
            If SignYear(Hy) = "מעוברת" And Hm > 6 Then Hm = Hm - 1

            'Hamelech Hakadosh R"H – 10 yamim rishonim'
            If Hm = 1 And Hd <= 10 Then
                MyCnt = MyCnt + 1
                MySSch(MyCnt) = "המלך הקדוש"
            End If

            If Hm = 1 And Hd = 1 Then
                MyCnt = MyCnt + 1
                MySSch(MyCnt) = "כתיבה וחתימה טובה"
            End If

            If Hm = 1 And Hd = 10 Then
                MyCnt = MyCnt + 1
                MySSch(MyCnt) = "גמר חתימה טובה"
            End If

            If Hm = 1 And Hd = 21 Then
                MyCnt = MyCnt + 1
                MySSch(MyCnt) = "פתקא טבא"
            End If

            ' Ushpizin names cover days 15 to 21. Day 22 passes the range test but matches no
            ' case, so it stores an empty string that the join loop drops.
            If Hm = 1 And Hd >= 15 And Hd <= 22 Then
                Dim optXXX = ""
                Select Case Hd
                    Case 15
                        optXXX = "אושפיזין: אברהם"
                    Case 16
                        optXXX = "אושפיזין: יצחק"
                    Case 17
                        optXXX = "אושפיזין: יעקב"
                    Case 18
                        optXXX = "אושפיזין: יוסף\משה"
                    Case 19
                        optXXX = "אושפיזין: משה\אהרון"
                    Case 20
                        optXXX = "אושפיזין: אהרון\יוסף"
                    Case 21
                        optXXX = "אושפיזין - דוד"
                End Select
                MyCnt = MyCnt + 1
                MySSch(MyCnt) = optXXX
            End If

            If Hm * 100 + Hd = 713 Then
                MyCnt = MyCnt + 1
                MySSch(MyCnt) = "תזכורת - מכירת חמץ"
            End If

            ' Omer count from key 716 to 905. Day 16 of month 7 gives 1. Month 8 adds 15, and
            ' month 9 adds 15 plus 29 for month 8. For example, month 9 day 5 gives 5 + 15 + 29 =
            ' 49.
            If Hm * 100 + Hd >= 716 And Hm * 100 + Hd <= 905 Then
                Select Case Hm
                    Case 7
                        HalYom = Hd - 15
                    Case 8
                        HalYom = Hd + 15
                    Case 9
                        HalYom = Hd + 15 + 29
                End Select
                MyCnt = MyCnt + 1
                MySSch(MyCnt) = SphiratHaomer(HalYom, Nusach_Sefarad, "")

            End If

            MyCnt = MyCnt + 1
            ' Passed the unshifted Hm1, because משיב_הרוח shifts leap-year months itself.
            MyLine = משיב_הרוח(Hy, Hm1, Hd, ZeNusah, IsChool1)
            ' The wind/dew line is kept only around the changeovers, at keys 122 to 206 and 716 to
            ' 800. The rest of the year it is blanked and not listed.
            If Hm * 100 + Hd <= 121 Then MyLine = ""
            If Hm * 100 + Hd >= 207 And Hm * 100 + Hd <= 715 Then MyLine = ""
            If Hm * 100 + Hd >= 801 Then MyLine = ""
            If MyLine.Trim <> "" Then
                MyCnt = MyCnt + 1
                MySSch(MyCnt) = MyLine
            End If

            'שאילת גשמים - טל ומטר
            MyLine = ""
            Dim Tbz As Single
            ' An hour of 17 is before the 18 h cutoff in שאילת_גשמים, so the date is not moved to
            ' the next day.
            Tbz = 17
            ' Passed the shifted Hm, matching the 12-month numbering that שאילת_גשמים expects.
            If שאילת_גשמים(Hy, Hm, Hd, Tbz, IsChool1) Then
                Select Case ZeNusah
                    Case Nusach_Ashkanz, Nusach_Sefarad, Nusach_Chabad
                        MyLine = "ותן טל ומטר"
                    Case Nusach_Sefaradi
                        MyLine = "ברך עלינו"
                End Select
            Else
                Select Case ZeNusah
                    Case Nusach_Ashkanz, Nusach_Sefarad, Nusach_Chabad
                        MyLine = "ותן ברכה"
                    Case Nusach_Sefaradi
                        MyLine = "ברכנו"
                End Select
            End If

            ' The rain-request wording is listed only in the two weeks after each change, at keys
            ' 207 to 221 and 716 to 800.
            If Hm * 100 + Hd < 207 Then MyLine = ""
            If Hm * 100 + Hd >= 222 And Hm * 100 + Hd <= 715 Then MyLine = ""
            If Hm * 100 + Hd >= 801 Then MyLine = ""
            If MyLine.Trim() <> "" Then
                MyCnt = MyCnt + 1
                MySSch(MyCnt) = MyLine
            End If

            'אתה יצרת - ראש חודש שחל בשבת
            If (Hd = 30 Or Hd = 1) And Wd = 7 And Hm <> 1 Then
                MyCnt = MyCnt + 1
                MySSch(MyCnt) = "אתה יצרת במוסף"
            End If

            'יעלה ויבוא
            Dim OptYaalehVeyavo = False
            ' Intermediate festival days: month 1 days 16 to 21 and month 7 days 16 to 20.
            Select Case Hm
                Case 1
                    If Hd >= 16 And Hd <= 21 Then OptYaalehVeyavo = True
                Case 7
                    If Hd >= 16 And Hd <= 20 Then OptYaalehVeyavo = True
            End Select
            ' And binds tighter than Or, so this is true on day 30 of any month and on day 1 of
            ' every month except 1.
            If Hd = 30 Or Hd = 1 And Hm <> 1 Then OptYaalehVeyavo = True
            If OptYaalehVeyavo Then
                MyCnt = MyCnt + 1
                MySSch(MyCnt) = "יעלה ויבא"
            End If

            'עננו
            If modDayProperties.Is_Tzom_Not_Consider_Time(HebrewDate(Hy, Hm1, Hd, 12)) Then
                MyCnt = MyCnt + 1
                MySSch(MyCnt) = "עננו"
            End If

            Select Case Hm
                Case 11
                    ' In month 11 the line is listed on day 9 unless it is Shabbat. It is also
                    ' listed on day 10 when that is weekday 1, the day after a Shabbat day 9.
                    If Hd = 9 And Wd <> 7 Or Hd = 10 And Wd = 1 Then
                        MyCnt = MyCnt + 1
                        MySSch(MyCnt) = "נחם בתפילת מנחה"
                    End If
            End Select

            Dim OptAlHanisim = False
            ' Eight days starting at day 25 of month 3. If month 3 has 29 days, that is days 25 to
            ' 29 plus days 1 to 3 of month 4. If it has 30 days, it is days 25 to 30 plus days 1
            ' to 2.
            Select Case Hm
                Case 3
                    If Hd >= 25 Then OptAlHanisim = True
                Case 4
                    Dim NumberOfDays As Short
                    NumberOfDays = HebMonthDaysCount(Hy, 3)
                    Select Case NumberOfDays
                        Case 29
                            If Hd <= 3 Then OptAlHanisim = True
                        Case 30
                            If Hd <= 2 Then OptAlHanisim = True
                    End Select
            End Select
            If OptAlHanisim Then
                MyCnt = MyCnt + 1
                MySSch(MyCnt) = "על הניסים"
            End If

            ' Uses the Adar name fixed before the shift, so the first Adar of a leap year gets no
            ' Purim lines.
            Select Case AdarName
                Case AdarR, AdarB
                    Select Case Hd
                        Case 14
                            'אדר בפרזים
                            MyCnt = MyCnt + 1
                            MySSch(MyCnt) = " על הניסים בפרזין"
                        Case 15
                            'אדר במוקפים
                            MyCnt = MyCnt + 1
                            MySSch(MyCnt) = "על הניסים במוקפין"
                    End Select
            End Select

        Catch ex As Exception
            ' Exiting inside the Catch skips the join, so the caller receives the message text in
            ' place of the list.
            PrayChangesShort = ex.Message
            Exit Function
        End Try

        Try
            ' Joins the non-blank slots with backslashes. Empty slots, including slot 0, add
            ' nothing.
            For Cnt As Short = 0 To MyCnt
                If Trim(MySSch(Cnt)) <> "" Then
                    If S1 <> "" Then S1 = S1 + "\"
                    S1 = S1 + MySSch(Cnt)
                End If
            Next
        Catch ex As Exception
        End Try

        PrayChangesShort = S1
    End Function

    ''' <summary>
    ''' Flag values sit at odd indexes 1, 3, … 21. An empty string returns DayNamePro with nothing
    ''' assigned, and fewer than 14 fields returns a fixed set of defaults. Fields 1 to 13 go
    ''' through CBool without a Catch, so a value it cannot convert raises to the caller. Later
    ''' fields fall back to defaults when absent or unreadable.
    ''' </summary>
    Public Function StringToDayNamePro(str As String) As CSS.DayNamePro
        Dim Temp2() As String = Split(str, "|")
        Dim DayNamePro As CSS.DayNamePro

        If str = "" Then
            Return DayNamePro
        End If

        If Temp2.Length < 14 Then
            DayNamePro.EruvTavshilin = True
            DayNamePro.Hilulot = False
            DayNamePro.Nesieem = False
            DayNamePro.ShabatMevarchin = False
            DayNamePro.YmeRoshChodesh = False
            DayNamePro.Zioni = False
            DayNamePro.Shovavim = False
            DayNamePro.Bahab = True
            DayNamePro.DayDescription = True

            Return DayNamePro
        End If

        DayNamePro.EruvTavshilin = CBool(Temp2(1))
        DayNamePro.Hilulot = CBool(Temp2(3))
        DayNamePro.Nesieem = CBool(Temp2(5))
        DayNamePro.ShabatMevarchin = CBool(Temp2(7))
        DayNamePro.YmeRoshChodesh = CBool(Temp2(9))
        DayNamePro.Zioni = CBool(Temp2(11))
        DayNamePro.Shovavim = CBool(Temp2(13))
        Try
            ' If field 15 is absent or does not convert, Bahab is either left unassigned or set to
            ' False by the Catch.
            If Temp2.Length > 14 Then
                DayNamePro.Bahab = CBool(Temp2(15))
            End If
        Catch ex As Exception
            DayNamePro.Bahab = False
        End Try

        Try
            If Temp2.Length > 17 Then
                DayNamePro.GeshamimChool = CBool(Temp2(17))
            End If
        Catch ex As Exception
            DayNamePro.GeshamimChool = False
        End Try

        Try
            ' DayDescription falls back to True, unlike the other optional flags. This matches the
            ' short-string defaults above.
            If Temp2.Length >= 20 Then
                DayNamePro.DayDescription = CBool(Temp2(19))
            Else
                DayNamePro.DayDescription = True
            End If
        Catch ex As Exception
            DayNamePro.DayDescription = True
        End Try

        Try
            If Temp2.Length >= 22 Then
                DayNamePro.YomKipurKatan = CBool(Temp2(21))
            Else
                DayNamePro.YomKipurKatan = False
            End If
        Catch ex As Exception
            DayNamePro.YomKipurKatan = False
        End Try

        Return DayNamePro

    End Function

    'OnlyInHEbLang Chool - ערב יום טוב
    Function EruvTavshilin(Hdate As Hebrew_Date, Wd As Short, Chool As Boolean, C As String) As String

        Dim S As String
        ' Month names are matched as Hebrew text, so the apostrophe is removed before comparing.
        S = Replace(HebMonthNameHeb(Hdate.Year, Hdate.Month, False), "'", "")

        Select Case S
            Case "תשרי"
                If Chool And Wd = 4 Then
                    Select Case Hdate.Day
                        Case 14, 21
                            C = AddComma(C, "עירוב תבשילין")
                    End Select
                End If
            Case "ניסן"
                If Chool AndAlso Wd = 4 Then
                    Select Case Hdate.Day
                        Case 14, 20
                            C = AddComma(C, "עירוב תבשילין")
                    End Select
                End If
                If Wd = 5 Then
                    Select Case Hdate.Day
                        Case 20
                            C = AddComma(C, "עירוב תבשילין")
                    End Select
                End If
            Case "סיוון", "סיון"
                If Wd = 5 Then
                    Select Case Hdate.Day
                        Case 5
                            C = AddComma(C, "עירוב תבשילין")
                    End Select
                End If
            Case "אלול"
                If Wd = 4 Then
                    Select Case Hdate.Day
                        Case 29
                            C = AddComma(C, "עירוב תבשילין")
                    End Select
                End If
        End Select
        Return C
    End Function

    'OnlyInHebLang - נשיאים
    Function Nesieem(Hdate As Hebrew_Date, Wd As Short, Chool As Boolean, C As String) As String

        Dim S As String
        S = HebMonthNameHeb(Hdate.Year, Hdate.Month, False)

        Select Case S
            Case "ניסן"
                Select Case Hdate.Day
                    Case 1
                        Nesieem = AddComma(C, "ברכת האילנות, פרשת הנשיאים יום א׳")
                    Case 2 To 12
                        Nesieem = AddComma(C, "פ. הנשיאים יום " + StringsFunctions.Gim(Hdate.Day, True))
                    Case Else
                        Nesieem = C
                End Select
            Case Else
                Nesieem = C
        End Select
    End Function

    'OnlyInHebLang - מברכין את החודש
    Public Function Mevarchin(Hdate As Hebrew_Date, Wd As Short, C As String) As String

        Dim S As String
        S = HebMonthNameHeb(Hdate.Year, Hdate.Month, False)
        Select Case S
            Case "אלול"
                Return C
            Case Else
                If Hdate.Day >= 23 And Hdate.Day <> 30 And Wd = 7 Then
                    Return AddComma(C, "מברכין החודש")
                End If
        End Select
        Return C
    End Function

    'ShabbatMevacherchin
    Public Function ShabbatMevarechin(Hy As Int16, Hm As Int16, TimeZone As Single) As Hebrew_Date

        Dim HebrewDay As Short = 23
        Dim TmpX As Short
        TmpX = ModCivilDate.JdToDay(HebDateToJd(HebrewDate(Hy, Hm, HebrewDay, 0), TimeZone), TimeZone)

        If TmpX = 7 Then Return HebrewDate(Hy, Hm, HebrewDay, 0)
        For ZBC2 As Short = 1 To 6
            HebrewDay = HebrewDay + 1
            TmpX = TmpX + 1
            If TmpX = 7 Then Return HebrewDate(Hy, Hm, HebrewDay, 0)
        Next

    End Function
    ''' <summary>
    ''' Same search as ShabbatMevarechin, but it advances the Julian day itself and returns it, so
    ''' no Hebrew date is rebuilt for the result.
    ''' </summary>
    Public Function JdShabbatMevarechin(Hy As Int16, Hm As Int16, TimeZone As Single) As Double

        Dim Tmphd As Hebrew_Date
        Dim HebrewDay As Short = 23
        Tmphd = HebrewDate(Hy, Hm, HebrewDay, 0)
        Dim Tmpjd As Double = HebDateToJd(Tmphd, TimeZone)
        Dim TmpX As Short
        TmpX = ModCivilDate.JdToDay(Tmpjd, TimeZone)

        If TmpX = 7 Then Return Tmpjd
        For ZBC2 As Short = 1 To 6
            TmpX = TmpX + 1
            Tmpjd = Tmpjd + 1
            If TmpX = 7 Then Exit For
        Next

        Return Tmpjd

    End Function

    ''' <summary>
    ''' Applies the date rules of EruvTavshilin, except that day 20 of Nisan counts only on weekday
    ''' 5. Returns Hebrew text when Lang is 1, English otherwise, and an empty string when no rule
    ''' applies. Both the apostrophe and the geresh are stripped from the month name.
    ''' </summary>
    Public Function EruvTabshilin(Hdate As Hebrew_Date, Wd As Short, IsChool As Boolean, Lang As Byte) As String
        Dim ErTav As Boolean = False
        Dim S = HebMonthNameHeb(Hdate.Year, Hdate.Month, False)
        S = S.Replace("'", "")
        S = S.Replace("׳", "")

        Select Case S
            Case "תשרי"
                Select Case Hdate.Day
                    Case 14, 21
                        ' The comparison binds tighter than And, so this reads (Wd = 4) And
                        ' IsChool.
                        ErTav = Wd = 4 And IsChool
                End Select
            Case "ניסן"
                Select Case Hdate.Day
                    Case 14
                        ErTav = (Wd = 4 And IsChool)
                    Case 20
                        ErTav = Wd = 5
                End Select
            Case "סיוון", "סיון"
                Select Case Hdate.Day
                    Case 5
                        ErTav = Wd = 5
                End Select
            Case "אלול"
                Select Case Hdate.Day
                    Case 29
                        ErTav = Wd = 4
                End Select
        End Select

        If ErTav Then
            EruvTabshilin = If(Lang = 1, "עירוב תבשילין", "EruvTabshilin")
        Else
            EruvTabshilin = ""
        End If
    End Function

    ''' <summary>
    ''' Adds memorial-day notices for fixed dates, matched on the month name with the apostrophe and
    ''' geresh removed. Months listed with no body, and day 1 of Nisan, leave C unchanged. A plain
    ''' Adar and the second Adar share entries, while the first Adar of a leap year has none.
    ''' </summary>
    Function Hilulot(Hdate As Hebrew_Date, Wd As Short, C As String) As String

        Dim S As String
        S = HebMonthNameHeb(Hdate.Year, Hdate.Month, False)
        S = S.Replace("'", "")
        S = S.Replace("׳", "")

        Select Case S
            Case "תשרי"
            Case "מרחשוון", "חשוון"
                Select Case Hdate.Day
                    Case 11
                        C = AddComma(C, "יום פטירת רחל אמנו")
                    Case 20
                        C = AddComma(C, "הילולת רבי מרדכי שרעבי זיע״א")
                End Select
            Case "כסליו", "כסלו"
            Case "טבת"
                Select Case Hdate.Day
                    Case 20
                        C = AddComma(C, "הילולת הרמב״ם זיע״א, הילולת ר' יעקב אבוחצירא זיע״א")
                End Select
            Case "שבט"
                Select Case Hdate.Day
                    Case 4
                        C = AddComma(C, "הילולת הבבא סאלי זיע״א")
                    Case 10
                        C = AddComma(C, "הילולת הרש״ש זיע״א")
                End Select
            Case "אדר א"
            Case "אדר", "אדר ב"
                Select Case Hdate.Day
                    Case 7
                        C = AddComma(C, "הילולת משה רבינו זיע״א")
                    Case 11
                        C = AddComma(C, "הילולת הרב החיד״א זיע״א")
                End Select
            Case "ניסן"
                Select Case Hdate.Day
                    Case 1
                    Case 13
                        C = AddComma(C, "הילולת מרן הבית יוסף זיע״א")
                End Select
            Case "אייר"
                Select Case Hdate.Day
                    Case 14
                        C = AddComma(C, "הילולת רבי מאיר בעל הנס זיע״א")
                    Case 18
                        C = AddComma(C, "הילולת רשב״י זיע״א")
                    Case 28
                        C = AddComma(C, "הילולת שמואל הנביא זיע״א")
                End Select
            Case "סיוון", "סיון"
            Case "תמוז"
                Select Case Hdate.Day
                    Case 15
                        C = AddComma(C, "הילולת ״אור החיים״ הקדוש זיע״א")
                    Case 21
                        C = AddComma(C, "הילולת הצדיק משטפנשט זיע״א")
                End Select
            Case "אב", "מנחם אב"
                Select Case Hdate.Day
                    Case 5
                        C = AddComma(C, "הילולת האר״י הקדוש זיע״א")
                End Select
            Case "אלול"
                Select Case Hdate.Day
                    Case 13
                        C = AddComma(C, "הילולת הבן איש חי זיע״א")
                    Case 24
                        C = AddComma(C, "הילולת החפץ חיים זיע״א")
                End Select
        End Select

        Return C
    End Function

    'OnlyInHEbLang
    Function YmeRoshChodedh(Hdate As Hebrew_Date, Wd As Short, Chool As Boolean, C As String) As String

        Dim S As String
        Dim Tmp As Byte
        Dim Tmp1 As String
        Dim HebrewDate1 As Hebrew_Date
        HebrewDate1.Year = Hdate.Year
        HebrewDate1.Hours = 12
        S = HebMonthNameHeb(Hdate.Year, Hdate.Month, False)

        Select Case S
            Case "אלול"
                Return C
            Case Else
                If Hdate.Day >= 23 And Wd = 7 Then
                    If HebMonthDaysCount(Hdate.Year, Hdate.Month) = 29 Then
                        HebrewDate1.Month = Hdate.Month + 1
                        HebrewDate1.Day = 1

                        Tmp1 = "ר""ח ביום " + StringsFunctions.Gim(HebDateToDay(HebrewDate1, 0), True)
                        C = AddComma(C, Tmp1)
                    Else
                        HebrewDate1.Month = Hdate.Month
                        HebrewDate1.Day = 30
                        Tmp = CByte(HebDateToDay(HebrewDate1, 0))
                        Tmp1 = "ר""ח ביום " + StringsFunctions.Gim(Tmp, True)
                        HebrewDate1.Month = Hdate.Month + 1
                        HebrewDate1.Day = 1
                        Tmp = CByte(HebDateToDay(HebrewDate1, 0))
                        Tmp1 = Tmp1 + " וביום " + StringsFunctions.Gim(Tmp, True)

                        C = AddComma(C, Tmp1)

                    End If
                End If

                Return C

        End Select
    End Function

    Function OtiyotHayomGim(Hdate As Hebrew_Date, Wd As Short) As String
        ' Passes the result of OtiyotHayom for the date through StringsFunctions.ArcGim and
        ' returns it as text.
        Return StringsFunctions.ArcGim(OtiyotHayom(Hdate, Wd)).ToString()
    End Function

    ''' <summary>
    ''' After shifting leap-year months past 6, keys 122 to 715 return the winter phrase. Otherwise
    ''' it returns the summer phrase, or nothing when Chool is set and Nusach equals Nusach_Ashkanz.
    ''' For example, leap-year month 8 day 15 gives 715, which is winter; day 16 gives 716, which is
    ''' summer.
    ''' </summary>
    Public Function משיב_הרוח(ByVal Hy As Short, ByVal Hm As Short, ByVal Hd As Short, ByVal Nusach As String, ByVal Chool As Boolean) As String
        If IsLeap(Hy) And Hm > 6 Then Hm = Hm - 1
        ' From Musaf of Shemini Atzeret to Musaf of the first day of Pesach.
        If Hm * 100 + Hd >= 122 And Hm * 100 + Hd <= 715 Then Return "משיב הרוח"
        If Chool And Nusach = Nusach_Ashkanz Then Return ""
        Return "מוריד הטל"
    End Function

    Public Function שאילת_גשמים(ByVal Hy As Short, ByVal Hm As Short, ByVal Hd As Short, ByVal Hours As Double, ByVal Chool As Boolean) As Boolean
        ' Hm is in 12-month numbering (Nisan = 7). From Maariv (18 h) a date counts as the next day.
        Dim Key As Integer = Hm * 100 + Hd
        ' For example, day 6 of month 2 at 18 h becomes key 207, the first day of the request in
        ' Israel.
        If Hours >= 18 Then Key = Key + 1
        ' In Israel from 7 Cheshvan; abroad from day 60 after the Tishrei tekufa of Shmuel, the tekufa
        ' being day 1 (its day taken in Jerusalem time, 2 h, and starting at 18 h, hence 8 h). Both until
        ' 14 Nisan.
        Dim FirstKey As Integer = 207
        If Chool Then
            ' TkufatShemuel gives a Julian-day value, as JdToHebDate takes. Adding 0.5 moves to a
            ' midnight-based count, 8/24 applies the offset described above, and Int drops the
            ' fraction. Adding 59 counts the tekufa day as day 1, which lands on day 60.
            Dim Day60 As Hebrew_Date = JdToHebDate(Int(TkufatShemuel(Hy, 0) + 0.5 + 8 / 24) + 59, 0)
            FirstKey = Day60.Month * 100 + Day60.Day
        End If
        ' The bound 714 works with the evening shift. Day 13 of month 7 after 18 h becomes 714 and
        ' still requests rain, while day 14 after 18 h becomes 715 and does not.
        Return Key >= FirstKey And Key <= 714
    End Function

End Module
