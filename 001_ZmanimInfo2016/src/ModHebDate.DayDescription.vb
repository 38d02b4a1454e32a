' Produces Hebrew-language text about a Hebrew calendar day. It covers a three-letter code built
' from the weekday and month, a description of holidays, fasts and other observances, an English
' parasha label with special-Shabbat suffixes, and week and day-of-year counts. HebDayDescription
' is the core: it turns a flag string into options and sets a base Rosh Chodesh label from the day
' of the month. A per-month table may then overwrite that label, and the text passes through
' optional add-on functions in a fixed order, each taking and returning the growing string, joined
' by AddComma. Weekdays are compared against FirstDayOfWeek values (Sunday 1 to Saturday 7), and
' Chool switches to the two-day festival calendar.
Imports Microsoft.Office.Interop
Imports System.XML.Serialization
Partial Public Module ModHebDate
#Region "Constants"
#End Region
#Region "Functions"
#Region "HebDate"
    ''' <summary>
    ''' Joins three letters: one chosen by weekday, one by month, and a group letter from the
    ''' month's position. Certain results are then swapped for a fixed replacement.
    ''' </summary>
    Public Function OtiyotHayom(ByVal Hdate As CSS.Hebrew_Date, ByVal Wd As Short) As String 'Returns the Hebrew letters of the day and months
        Const Letters As String = "בגדכפרת"
        Const MonthLetters As String = "לנסעצקהוזחטי"
        ' Wd indexes the seven-letter string by position, so it must be 1 through 7; any other
        ' value throws on the index.
        Dim Tmp As String = Letters(Wd - 1)
        Dim Tmp2 As String = ""
        Dim Tmp3 As String = ""
        Dim i As Short = Hdate.Month
        ' In a leap year, months above 6 move down by one so the twelve month letters still line
        ' up. Months 6 and 7 then both map to index 6, and month 13 maps to 12.
        If IsLeap(Hdate.Year) And Hdate.Month > 6 Then i -= 1
        Tmp3 = MonthLetters(i - 1)
        ' The group letter depends on the adjusted month, so both months that map to 6 in a leap
        ' year get the same group letter.
        Select Case i
            Case 1, 2, 3, 7, 8, 9
                Tmp2 = "א"
            Case 4, 5, 6
                Tmp2 = "מ"
            Case 10, 11, 12
                Tmp2 = "ש"
        End Select
        Dim Letters2 As String = Tmp & Tmp3 & Tmp2
        'Special cases in case of conflict with Shabbat (like "ת" is verboten) or other reasons

        Select Case Letters2
            Case "גלא"
                Return "גאל"

            Case "בלא"
                Return "באל"

            Case "דלא"
                Return "אלד"

            Case "כלא"
                Return "אכל"

            Case "רלא"
                Return "אלר"

            Case "תלא"
                Return "לאת"

            Case "כנא"
                Return "אכן"

            Case "פנא"
                Return "אפן"

            Case "רנא"
                Return "ארן"

            Case "תנא"
                Return "אתן"

            Case Else
                Return Letters2
        End Select

    End Function
    ''' <summary>
    ''' Returns a comma-joined description of the day, or an empty string if nothing applies. Wd is
    ''' the weekday as a FirstDayOfWeek value. Chool True adds the second festival days and shifts
    ''' the day after each festival by one. SelNusach changes some labels. DayNameProString selects
    ''' which groups of labels are produced. SummerTimeChange1, if not empty, is appended to the
    ''' text.
    ''' </summary>
    Public Function HebDayDescription(ByVal Hdate As CSS.Hebrew_Date, ByVal Wd As Short, ByVal Chool As Boolean,
                                      Optional ByVal SelNusach As String = "אשכנז",
                                      Optional ByVal DayNameProString As String = "",
                                      Optional ByVal SummerTimeChange1 As String = "") As String
        Dim DayNamePro1 As CSS.DayNamePro
        ' Every later optional step reads its switch from the flags parsed here.
        DayNamePro1 = StringToDayNamePro(DayNameProString)
        Dim MonthName As String
        MonthName = HebMonthNameHeb(Hdate.Year, Hdate.Month, False)
        ' Both the ASCII apostrophe and the Hebrew geresh are removed, so month names match the
        ' plain spellings used in the Select below, such as "אדר א".
        MonthName = MonthName.Replace("'", "")
        MonthName = MonthName.Replace("׳", "")
        Dim PlagStr As String = ""
        Dim DaysPrevMonth As Short
        ' The holiday table runs when the description flag is set, or when no flag string is given
        ' at all. The add-on steps after this block depend only on their own flags.
        If DayNamePro1.DayDescription Or DayNameProString = "" Then
            ' Sets a base Rosh Chodesh label from the day number alone. The month table that
            ' follows can overwrite it, as it does for 1 Tishrei or Chanukah on day 30 of Kislev.
            Select Case Hdate.Day
                Case 29
                    PlagStr = "ערב ר״ח"
                    If Wd = FirstDayOfWeek.Saturday Then Exit Select

                Case 30
                    PlagStr = "א׳ דר״ח"
                    If Wd = FirstDayOfWeek.Saturday Then PlagStr = "שבת ר״ח"
                Case 1
                    ' Day 1 is called the second day of Rosh Chodesh only when the previous month
                    ' had 30 days, because then day 30 was the first day. After a 29-day month it
                    ' is the only day.
                    DaysPrevMonth = HebMonthDaysCount(Hdate.Year, Hdate.Month - 1)
                    If DaysPrevMonth = 30 Then
                        PlagStr = "ב׳ דר״ח"
                    Else
                        PlagStr = "ר״ח"
                    End If
                    If Wd = FirstDayOfWeek.Saturday Then PlagStr = "שבת ר״ח"
                Case Else
                    Exit Select
            End Select
            ' Every branch below assigns the label outright, replacing the Rosh Chodesh text,
            ' except the Tammuz and Av branches. Those append with &=, but on their days (17, 18,
            ' 8, 9, 10) the step above leaves the label empty.
            Select Case MonthName
                Case "תשרי"
                    Select Case Hdate.Day
                        Case 1
                            If Wd = FirstDayOfWeek.Saturday Then
                                PlagStr = "א׳ דר״ה בשבת"
                            Else
                                PlagStr = "א׳ דר״ה"
                            End If
                        Case 2
                            PlagStr = "ב׳ דר״ה"
                        ' If the 3rd falls on Saturday, the fast label is cleared here and given
                        ' to Sunday the 4th in the next case.
                        Case 3
                            If Wd = FirstDayOfWeek.Saturday Then
                                PlagStr = ""
                            Else
                                PlagStr = "צום גדליה"
                            End If
                        Case 4
                            If Wd = FirstDayOfWeek.Sunday Then
                                PlagStr = "צום גדליה נדחה"
                            Else
                                PlagStr = ""
                            End If
                        Case 9
                            PlagStr = "ערב יום כיפור"
                        Case 10
                            PlagStr = "יום כיפור"
                        Case 14
                            PlagStr = "ערב סוכות"
                        Case 15
                            If Wd = FirstDayOfWeek.Saturday Then
                                PlagStr = "א׳ דסוכות בשבת"
                            Else
                                PlagStr = "א׳ דסוכות"
                            End If
                        ' Numbers the intermediate days from the day of the month. In Israel, the
                        ' 17th gives Gim 17 - 15 = 2. With Chool, the 16th is the second festival
                        ' day, and the 17th gives 17 - 1 - 15 = 1. A Saturday takes the Shabbat
                        ' label with no number.
                        Case 16, 17, 18, 19, 20
                            If (Hdate.Day = 16 And Chool = True) Then
                                PlagStr = "ב׳ דסוכות"
                            ElseIf Wd = FirstDayOfWeek.Saturday Then
                                PlagStr = "שבת חוה״מ סוכות"
                            Else
                                Dim cholAddi As Integer = 0
                                If Chool = True Then cholAddi = -1
                                PlagStr = "חוה״מ סוכות"
                                PlagStr = Gim(Hdate.Day + cholAddi - 15, True) & " ד" & PlagStr
                            End If
                        Case 21
                            PlagStr = "הושענא רבה"
                        Case 22
                            ' With Chool, the 22nd and 23rd carry the two final festival days and
                            ' the 24th the day after. Without Chool, the 22nd carries the festival
                            ' and the 23rd the day after.
                            If Chool = True Then
                                PlagStr = "שמ״ע"
                            Else
                                PlagStr = "שמ״ת"
                            End If
                        Case 23
                            If Chool = True Then
                                PlagStr = "שמ״ת"
                            Else
                                PlagStr = "אסרו חג"
                            End If
                        Case 24
                            If Chool = True Then
                                PlagStr = "אסרו חג"
                            End If
                    End Select

                Case "מרחשון", "חשון", "מרחשוון"
                    ' The Monday–Thursday–Monday fast labels apply only when the Bahab flag is
                    ' set. Each fast is recognised by weekday plus a fixed set of days, so a day
                    ' outside the listed sets gets no label.
                    If DayNamePro1.Bahab Then
                        Select Case Wd
                            Case FirstDayOfWeek.Monday
                                Select Case Hdate.Day
                                    Case 5, 6, 8, 10
                                        PlagStr = "תענית שני קמא"
                                    Case 12, 13, 15, 17
                                        PlagStr = "תענית שני בתרא"
                                    Case Else
                                        Exit Select
                                End Select
                            Case FirstDayOfWeek.Thursday
                                Select Case Hdate.Day
                                    Case 8, 9, 11, 13
                                        PlagStr = "תענית חמישי"
                                    Case Else
                                        Exit Select
                                End Select
                            Case Else
                                Exit Select
                        End Select

                    End If

                    ' The 7th is labelled only when Chool is False. Later, the rain-request step
                    ' adds its own label for the diaspora date.
                    Select Case Hdate.Day
                        Case 7
                            If Chool = False Then
                                PlagStr = "ותן טל ומטר"
                            End If
                        Case 61
                            If SelNusach = Nusach_Sefaradi Then
                                PlagStr = "בערב אומרים ברך עלינו"
                            Else
                                PlagStr = "בערב אומרים ותן טל ומטר"
                            End If
                    End Select

                Case "כסליו", "כסלו"
                    Select Case Hdate.Day
                        Case 19
                            If SelNusach = Nusach_Chabad Then
                                PlagStr = "חג הגאולה"
                            Else
                                Exit Select
                            End If
                        ' Chanukah day N is the day of the month minus 24: the 25th gives 1 and
                        ' the 30th gives 6. Days 29 and 30 also carry the Rosh Chodesh wording,
                        ' because this branch overwrites the base label.
                        Case 25, 26, 27, 28
                            PlagStr = Gim(Hdate.Day - 24, True) & " דחנוכה"
                        Case 29
                            PlagStr = Gim(Hdate.Day - 24, True) & " דחנוכה ערב ראש חודש"
                        Case 30
                            PlagStr = Gim(Hdate.Day - 24, True) & " דחנוכה ראש חודש"
                    End Select
                Case "טבת"
                    Dim DaysPrevMonth2 As Short
                    Dim ArrangementDayCompByKislev As Short
                    ' Month 3 is taken as Kislev, so the Chanukah count in Tevet depends on
                    ' whether Kislev had 30 days. The adjustment is 1 if it did and 0 if not.
                    DaysPrevMonth2 = HebMonthDaysCount(Hdate.Year, 3)
                    ArrangementDayCompByKislev = DaysPrevMonth2 - 29
                    Select Case Hdate.Day
                        Case 1
                            ' 1 Tevet is Chanukah day 1 + adjustment + 5: day 7 after a 30-day
                            ' Kislev and day 6 after a 29-day one.
                            PlagStr = Gim(Hdate.Day + ArrangementDayCompByKislev + 5, True) & " דחנוכה ראש חודש"
                        Case 2
                            ' After a 30-day Kislev, the 2nd is the eighth and last day and the
                            ' 3rd gets no label. After a 29-day Kislev, the 2nd is the seventh day
                            ' and the 3rd is the last.
                            If DaysPrevMonth2 = 30 Then
                                PlagStr = "זאת חנוכה"
                            Else
                                PlagStr = "ז׳ דחנוכה"
                            End If
                        Case 3
                            If DaysPrevMonth2 = 30 Then
                                PlagStr = ""
                            Else
                                PlagStr = "זאת חנוכה"
                            End If
                        Case 10
                            PlagStr = "צום עשרה בטבת"
                            ' With the Zioni flag, a second label is appended to the fast name
                            ' with a space rather than a comma.
                            If DayNamePro1.Zioni Then
                                PlagStr &= " יום הקדיש הכללי"
                            End If

                    End Select

                Case "שבט"
                    Select Case Hdate.Day
                        Case 15
                            PlagStr = "ראש השנה לאילנות"

                    End Select

                Case "אדר א"
                    Select Case Hdate.Day
                        Case 14
                            PlagStr = "פורים קטן"
                        Case 15
                            PlagStr = "שושן פורים קטן"
                    End Select

                ' The name without a suffix is the single Adar of a common year, and "אדר ב" is
                ' the second Adar of a leap year. Both get the same Purim labels.
                Case "אדר", "אדר ב"
                    Select Case Hdate.Day
                        Case 11
                            ' If the 13th is a Saturday, the fast is labelled on Thursday the 11th
                            ' instead, and the 13th itself gets nothing.
                            If Wd = FirstDayOfWeek.Thursday Then PlagStr = "תענית אסתר מוקדם"
                        Case 13
                            If Not Wd = FirstDayOfWeek.Saturday Then PlagStr = "תענית אסתר"
                        Case 14
                            PlagStr = "פורים"
                        Case 15
                            PlagStr = "שושן פורים"
                    End Select
                Case "ניסן"
                    Select Case Hdate.Day
                        Case 12
                            ' The evening search is labelled on the 13th unless that day is
                            ' Friday. In that case Thursday the 12th carries it.
                            If Wd = FirstDayOfWeek.Thursday Then PlagStr = "בערב בדיקת חמץ"
                        Case 13
                            If Not Wd = FirstDayOfWeek.Friday Then PlagStr = "בערב בדיקת חמץ"
                        Case 14
                            If Wd = FirstDayOfWeek.Saturday Then
                                PlagStr = "ערב פסח שחל בשבת"
                            Else
                                PlagStr = "ערב פסח"
                            End If
                        Case 15
                            If Wd = FirstDayOfWeek.Saturday Then
                                PlagStr = "א׳ דפסח בשבת"
                            Else
                                PlagStr = "א׳ דפסח"
                            End If
                        ' Uses the same numbering as the Sukkot intermediate days: in Israel the
                        ' 18th gives 3, and with Chool the 18th gives 2.
                        Case 16, 17, 18, 19, 20
                            If Hdate.Day = 16 And Chool = True Then
                                PlagStr = "ב׳ דפסח"
                            ElseIf Wd = FirstDayOfWeek.Saturday Then
                                PlagStr = "שבת חוה״מ פסח"
                            Else
                                Dim cholAddi As Integer = 0
                                If Chool = True Then cholAddi = -1
                                PlagStr = "חוה״מ פסח"
                                PlagStr = Gim(Hdate.Day + cholAddi - 15, True) & " ד" & PlagStr
                            End If
                        Case 21
                            PlagStr = "שביעי של פסח"
                        Case 22
                            If Chool = True Then
                                If Wd = FirstDayOfWeek.Saturday Then
                                    PlagStr = "אחרון של פסח"
                                Else
                                    PlagStr = "אחרון של פסח"
                                End If
                            Else
                                PlagStr = "אסרו חג"
                            End If
                        Case 23
                            If Chool = True Then PlagStr = "אסרו חג"
                        Case 26 'Start of Yom Hashoah
                            If Not DayNamePro1.Zioni = True Then Exit Select
                            ' The label falls on 27 Nisan unless that day is Friday, Saturday or Sunday.
                            ' Otherwise a Thursday 26 or a Monday 28 carries it.
                            If Wd = FirstDayOfWeek.Thursday Then
                                PlagStr = "יום הזכרון לשואה ולגבורה"
                            End If
                        Case 27 'Start of Yom Hashoah
                            If Not DayNamePro1.Zioni = True Then Exit Select
                            If Not Wd = FirstDayOfWeek.Friday And Not Wd = FirstDayOfWeek.Saturday And Not Wd = FirstDayOfWeek.Sunday Then
                                PlagStr = "יום הזכרון לשואה ולגבורה"
                            End If
                        Case 28 'Start of Yom Hashoah
                            If Not DayNamePro1.Zioni = True Then Exit Select
                            If Wd = FirstDayOfWeek.Monday Then
                                PlagStr = "יום הזכרון לשואה ולגבורה"
                            End If
                    End Select
                Case "אייר"
                    ' Same fast pattern as Cheshvan but with different day sets. If both Bahab and
                    ' Zioni apply to one date, the Zioni assignment below runs later and wins. For
                    ' example, Monday the 5th ends up with the late memorial-day label.
                    If DayNamePro1.Bahab Then
                        Select Case Wd
                            Case FirstDayOfWeek.Monday
                                Select Case Hdate.Day
                                    Case 5, 7, 8, 10
                                        PlagStr = "תענית שני קמא"
                                    Case 12, 14, 15, 17
                                        PlagStr = "תענית שני בתרא"
                                    Case Else
                                        Exit Select
                                End Select
                            Case FirstDayOfWeek.Thursday
                                Select Case Hdate.Day
                                    Case 8, 10, 11, 13
                                        PlagStr = "תענית חמישי"
                                    Case Else
                                        Exit Select
                                End Select
                            Case Else
                                Exit Select
                        End Select

                    End If

                    ' The memorial and independence days move by weekday. Monday to Wednesday on
                    ' the 4th is the usual memorial day. Thursday on the 3rd or 4th is the early
                    ' independence day. Monday the 5th is a late memorial day, and Tuesday the 6th
                    ' a late independence day.
                    If DayNamePro1.Zioni = True Then
                        Select Case Hdate.Day
                            Case 2
                                If Wd = FirstDayOfWeek.Wednesday Then PlagStr = "יום הזכרון לחללי מערכות ישראל (מוקדם)"
                            Case 3
                                Select Case Wd
                                    Case FirstDayOfWeek.Wednesday
                                        PlagStr = "יום הזכרון לחללי מערכות ישראל(מוקדם)"
                                    Case FirstDayOfWeek.Thursday
                                        PlagStr = "יום העצמאות (מוקדם)"
                                End Select
                            Case 4
                                Select Case Wd
                                    Case FirstDayOfWeek.Monday, FirstDayOfWeek.Tuesday, FirstDayOfWeek.Wednesday
                                        PlagStr = "יום הזכרון לחללי מערכות ישראל"
                                    Case FirstDayOfWeek.Thursday
                                        PlagStr = "יום העצמאות (מוקדם)"
                                End Select
                            Case 5
                                Select Case Wd
                                    Case FirstDayOfWeek.Monday
                                        PlagStr = "יום הזכרון לחללי מערכות ישראל (מאוחר)"
                                    Case FirstDayOfWeek.Wednesday
                                        PlagStr = "יום העצמאות"
                                End Select
                            Case 6
                                If Wd = FirstDayOfWeek.Tuesday Then PlagStr = "יום העצמאות (מאוחר)"
                            Case 28
                                PlagStr = "יום שחרור ירושלים"
                            Case Else
                                Exit Select
                        End Select

                    End If

                    ' These two labels are assigned last in the month, so they replace any Bahab
                    ' label on the 14th or 18th.
                    Select Case Hdate.Day
                        Case 14
                            PlagStr = "פסח שני"
                        Case 18
                            PlagStr = "ל״ג בעומר"
                    End Select
                Case "סיוון", "סיון"
                    Select Case Hdate.Day
                        Case 5
                            PlagStr = "ערב שבועות"
                        Case 6
                            PlagStr = "א׳ דשבועות"
                        Case 7
                            If Chool = True Then
                                PlagStr = "ב׳ דשבועות"
                            Else
                                PlagStr = "אסרו חג"
                            End If
                        Case 8
                            If Chool = True Then PlagStr = "אסרו חג"
                    End Select
                Case "תמוז"
                    Select Case Hdate.Day
                        Case 17
                            ' A fast whose date falls on Saturday is labelled on Sunday as
                            ' postponed, here and for the Av fast below.
                            If Not Wd = FirstDayOfWeek.Saturday Then PlagStr &= "צום י״ז בתמוז"
                        Case 18
                            If Wd = FirstDayOfWeek.Sunday Then PlagStr &= "צום י״ז בתמוז (נדחה)"
                    End Select
                Case "אב", "מנחם אב"
                    Select Case Hdate.Day
                        Case 8
                            ' Sunday is 1 and Friday is 6, so only Sunday through Thursday gets
                            ' the eve label.
                            If Wd < FirstDayOfWeek.Friday Then PlagStr &= "ערב תשעה באב"
                        Case 9
                            If Not Wd = FirstDayOfWeek.Saturday Then PlagStr &= "צום תשעה באב"
                        Case 10
                            If Wd = FirstDayOfWeek.Sunday Then PlagStr &= "צום תשעה באב (נדחה)"
                        Case 15
                            PlagStr = "ט״ו באב"
                    End Select
                Case "אלול"
                    Select Case Hdate.Day
                        Case 2
                            ' For the Sefaradi nusach, the start is labelled on the 2nd unless
                            ' that day is Saturday. In that case Sunday the 3rd carries it.
                            If Not Wd = FirstDayOfWeek.Saturday And SelNusach = Nusach_Sefaradi Then
                                PlagStr = "התחלת סליחות לספרדים"
                            End If
                        Case 3
                            If Wd = FirstDayOfWeek.Sunday And SelNusach = Nusach_Sefaradi Then
                                PlagStr = "התחלת סליחות לספרדים"
                            End If
                        ' For other nusachs, only the single Sunday that falls between the 21st
                        ' and 26th is labelled.
                        Case 21, 22, 23, 24, 25, 26
                            If Wd = FirstDayOfWeek.Sunday And Not SelNusach = Nusach_Sefaradi Then
                                PlagStr = "א׳ דסליחות"
                            End If
                        Case 29
                            PlagStr = "ערב ראש השנה"

                    End Select
            End Select
            ' The summer-time text is added only inside this block, so it is dropped when the
            ' description flag is off and a flag string was given.
            If SummerTimeChange1 <> "" Then
                PlagStr = AddComma(PlagStr, SummerTimeChange1)
            End If

        End If   'Regular
        ' Each add-on receives the current text and returns the new text, so their order sets the
        ' order of the parts in the result.
        If DayNamePro1.Nesieem Then
            PlagStr = Nesieem(Hdate, Wd, Chool, PlagStr)
        End If
        If DayNamePro1.EruvTavshilin Then
            PlagStr = EruvTavshilin(Hdate, Wd, Chool, PlagStr)
        End If
        If DayNamePro1.ShabatMevarchin Then
            PlagStr = Mevarchin(Hdate, Wd, PlagStr)
        End If
        If DayNamePro1.Hilulot Then
            PlagStr = Hilulot(Hdate, Wd, PlagStr)
        End If
        If DayNamePro1.YmeRoshChodesh Then
            PlagStr = YmeRoshChodedh(Hdate, Wd, Chool, PlagStr)
        End If
        If DayNamePro1.YomKipurKatan Then
            Dim YomKK As Boolean
            ' The weekday is written into the date before the check, so IsYomKipurK sees the
            ' caller's Wd.
            Hdate.DayOfWeek = Wd
            YomKK = IsYomKipurK(Hdate)
            If YomKK Then
                PlagStr = AddComma(PlagStr, "יום כיפור קטן")
            End If
        End If
        If DayNamePro1.Shovavim Then
            ' Only Mondays and Thursdays qualify. Split uses its default space separator, so
            ' element 0 is the first word of the parasha text, which is compared against the names
            ' below.
            If Wd = FirstDayOfWeek.Monday Or Wd = FirstDayOfWeek.Thursday Then
                Dim ParshaStr As String()
                ParshaStr = Split(Parasha(Hdate, Chool, False))
                ' Excludes the 15th of month 5. With Tishrei as month 1, as the Kislev lookup
                ' above uses, this is 15 Shevat. Days 1 and 30 are excluded as Rosh Chodesh days.
                If Not (Hdate.Month = 5 And Hdate.Day = 15) Then
                    If Not (Hdate.Day = 1 Or Hdate.Day = 30) Then  'Not Rosh Chodesh
                        ' A leap year extends the list by the three parashot through Tetzaveh,
                        ' under both spellings, and uses the longer label.
                        If IsLeap(Hdate.Year) Then
                            Select Case ParshaStr(0)
                                Case "שמות", "וארא", "בא", "בשלח", "יתרו", "משפטים", "תרומה", "תצווה", "תצוה"
                                    Dim shovavim1 As String = "שובבי״ם ת״ת"
                                    PlagStr = AddComma(PlagStr, shovavim1)
                            End Select
                        Else
                            Select Case ParshaStr(0)
                                Case "שמות", "וארא", "בא", "בשלח", "יתרו", "משפטים"
                                    Dim shovavim1 As String = "שובבי״ם"
                                    PlagStr = AddComma(PlagStr, shovavim1)
                            End Select
                        End If
                    End If
                End If
            End If
        End If
        Dim PrevHday As CSS.Hebrew_Date
        Dim ShaalatGeshing As Boolean
        Dim ShaalatGeshingYesterDay As Boolean
        ' The label is added only on the first day the rain-request test turns True. This is found
        ' by testing the previous day as well as this one. The step runs whatever flags were
        ' passed.
        PrevHday = AddDaysToHebrewDate(Hdate, -1)
        ShaalatGeshing = ModHebDate.שאילת_גשמים(Hdate.Year, Hdate.Month, Hdate.Day, Hdate.Hours, True)
        ShaalatGeshingYesterDay = ModHebDate.שאילת_גשמים(PrevHday.Year, PrevHday.Month, PrevHday.Day, PrevHday.Hours, True)
        If (ShaalatGeshing = True And ShaalatGeshingYesterDay = False) Then
            PlagStr = AddComma(PlagStr, "שאילת גשמים בחו״ל")
        End If
        Return PlagStr
    End Function
    ''' <summary>
    ''' Joins with a comma and a space, but never leaves a leading comma: "" and "X" give "X", while
    ''' "A" and "B" give "A, B".
    ''' </summary>
    Public Function AddComma(ByVal SrcStr As String, ByVal AddStr As String) As String
        If Not SrcStr = "" Then
            SrcStr = SrcStr & ", " & AddStr
        Else
            SrcStr = AddStr
        End If
        Return SrcStr
    End Function
    ''' <summary>
    ''' Builds the English parasha name, then appends a suffix when the maftir lookup names one of
    ''' six special Shabbatot. Any other result leaves the name unchanged.
    ''' </summary>
    Public Function ParashaEng(ByVal Hdate As CSS.Hebrew_Date, ByVal Chool As Boolean) As String
        Dim ParshaStr As String
        Dim Haftara2 As String
        ParshaStr = ParashaNoAddition(Hdate, Chool, 1)
        Haftara2 = SpecialHaftaraOrMaftir(Hdate, Chool, "מפטיר", False)
        ParshaStr = ChangeParashaName(ParshaStr, True)
        Select Case Haftara2
            Case "פרשת שקלים"
                ParshaStr &= "/Shekalim"
            Case "פרשת זכור"
                ParshaStr &= "/Zachor"
            Case "פרשת פרה"
                ParshaStr &= "/Parah"
            Case "פרשת החודש"
                ParshaStr &= "/Hachodesh"
            Case "שבת הגדול"
                ParshaStr &= "/Hagadol"
            Case "שובה"
                ParshaStr &= "/Shuvah"
        End Select
        Return ParshaStr
    End Function
    ''' <summary>
    ''' Weeks are counted from the first day of the year, with that day's weekday as the offset, so
    ''' week 2 starts on the first day of the following week rather than seven days in.
    ''' </summary>
    Public Function WeekNumberHeb(ByVal MyHebDate As CSS.Hebrew_Date) As Short

        Dim WD As Short
        Dim FirstDayOfYearJd As Integer
        ' Both dates are converted at hour 12, so the two day numbers differ by whole days.
        FirstDayOfYearJd = CInt(HebDateToJd(HebrewDate(MyHebDate.Year, 1, 1, 12), 0))
        WD = CShort(JdToDay(FirstDayOfYearJd, 0))
        ' Worked case: if the first day has weekday WD 3, day offset 4 gives Int((4 + 3 - 1) / 7)
        ' + 1 = 1, and offset 5 gives Int(7 / 7) + 1 = 2.
        WeekNumberHeb = CShort(Int(CShort(CInt(HebDateToJd(HebrewDate(MyHebDate.Year, MyHebDate.Month, MyHebDate.Day, 12), 0)) - FirstDayOfYearJd + WD - 1) / 7) + 1)

    End Function
    ''' <summary>
    ''' Returns the day's position in its Hebrew year, counting the first day of the year as 1.
    ''' </summary>
    Public Function DayOfHebYear(ByVal SelHebDate As CSS.Hebrew_Date, ByVal nTimeZone As Single) As Short
        Dim Tmp_JD As Double
        Dim TmpY_JD As Double
        Tmp_JD = HebDateToJd(SelHebDate, nTimeZone)
        ' The year's first day is converted with the same hours and time zone as the selected
        ' date, so any fractional part cancels in the subtraction.
        TmpY_JD = HebDateToJd(HebrewDate(SelHebDate.Year, 1, 1, SelHebDate.Hours), nTimeZone)
        ' Worked case: the 10th of month 1 is 9 days after the 1st, so the result is 1 + 9 = 10.
        DayOfHebYear = CInt(1 + Tmp_JD - TmpY_JD).ToString
    End Function
#End Region

#End Region
End Module
