' Labels a moment or a Hebrew date as weekday (חול), intermediate festival day (חוה^מ), holiday
' (חג) or Shabbat (שבת), and does simple Hebrew date arithmetic. The civil-date functions turn a
' Julian day into the Hebrew date of that day and of the next, using the place's summer offset
' plus time zone. Chag_Shabat labels each of those dates through the Chag overloads, which look at
' the Hebrew month name and day number. The time-aware version then uses sunset or a deeper solar
' depression to pick which day's label applies. Other helpers add days to a date, subtract dates,
' name holidays and pick Torah book names from a DataView row.
Imports System.Data
Imports System.Math
Imports System.Windows
Imports Zmanim_Info_2016.CSS

Partial Public Module ModHebDate

    ''' <summary>
    ''' Day&amp;night pair labels returned by Chag_Shabat_By_CivilDate: the part before &amp; is the
    ''' label for the civil day, the part after is for the night that follows.
    ''' </summary>
    Public Const Ch_Chol_Chol As String = "חול&חול"
    Public Const Ch_Chol_Chag_Shabat As String = "חול&חג-שבת"
    Public Const Ch_Chag_Shabat_Chol As String = "חג-שבת&חול"
    Public Const Ch_Chag_Shabat_Chag_Shabat As String = "חג-שבת&חג-שבת"

    ''' <summary>
    ''' Returns the label in force at the moment SelJD itself, not just for the civil date.
    ''' </summary>
    Public Function Chag_Shabat_By_CivilDate_Time_TP(SelJD As Double, TP As PlaceProperties) As String
        Dim NextNightSunSet As Double
        Dim NextNightFor_8Deg_5 As Double
        Dim HDate1 As Hebrew_Date
        Dim HDate2 As Hebrew_Date
        Dim CheckCh1_Text As String
        Dim CheckCh2_Text As String

        ' -0.833° is the usual altitude for visible sunset; subtracting 1/48 of a day makes the
        ' cutoff 30 minutes before sunset. Example: sunset at JD n.75 gives a cutoff of about
        ' n.7292, so SelJD n.74 already counts as the coming holiday.
        NextNightSunSet = Set_Rise_JD(SelJD, TP, "Sun", -0.833, "Setting", "Nearest") - (1 / 48)
        ' Nightfall at 8.5° below the horizon decides when a holiday or Shabbat ends, so it ends
        ' later than it began relative to sunset.
        NextNightFor_8Deg_5 = Set_Rise_JD(SelJD, TP, "Sun", -8.5, "Setting", "Nearest")

        ' HDate2 is one day later, so the two labels cover the selected day and the next one.
        HDate1 = JdToHebDate(SelJD, TP.nSummer + TP.nTimeZone)
        HDate2 = JdToHebDate(SelJD + 1, TP.nSummer + TP.nTimeZone)

        CheckCh1_Text = Chag_Shabat(HDate1, TP)
        CheckCh2_Text = Chag_Shabat(HDate2, TP)

        ' Intermediate festival days count as ordinary here, so only holiday or Shabbat on one of
        ' the two days triggers the time checks.
        If (CheckCh1_Text = "חול" Or CheckCh1_Text = "חוה^מ") Then    '1a - יום חול ליל חול
            If (CheckCh2_Text = "חול" Or CheckCh2_Text = "חוה^מ") Then
                Chag_Shabat_By_CivilDate_Time_TP = CheckCh1_Text
            Else    '1b - יום חול ליל חג שבת
                ' Before the cutoff 30 minutes ahead of sunset the ordinary day still holds; once
                ' it has passed, the next day's holiday or Shabbat label is returned.
                If (NextNightSunSet > SelJD) Then
                    Chag_Shabat_By_CivilDate_Time_TP = CheckCh1_Text  'Hol
                Else
                    Chag_Shabat_By_CivilDate_Time_TP = CheckCh2_Text  'Hag
                End If
            End If
        Else    '2 - יום חג שבת
            ' A holiday or Shabbat day keeps its label until the 8.5° nightfall; after that the
            ' next day's label is returned, whatever it is.
            If (NextNightFor_8Deg_5 > SelJD) Then
                Chag_Shabat_By_CivilDate_Time_TP = CheckCh1_Text  'Hag
            Else
                Chag_Shabat_By_CivilDate_Time_TP = CheckCh2_Text
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns one of the four pair constants for the civil date, built from the labels of the date
    ''' and the next date; the time of day has no effect on which pair is chosen.
    ''' </summary>
    Public Function Chag_Shabat_By_CivilDate(SelJD As Double, TP As PlaceProperties) As String
        Dim NextNightSunSet As Double
        NextNightSunSet = Set_Rise_JD(SelJD, TP, "Sun", -0.833, "Setting", "Nearest")
        Dim HDate1 As Hebrew_Date
        Dim HDate2 As Hebrew_Date
        Dim CheckCh1_Text As String
        Dim CheckCh2_Text As String

        HDate1 = JdToHebDate(SelJD, TP.nSummer + TP.nTimeZone)
        HDate2 = JdToHebDate(SelJD + 1, TP.nSummer + TP.nTimeZone)

        CheckCh1_Text = Chag_Shabat(HDate1, TP)
        CheckCh2_Text = Chag_Shabat(HDate2, TP)

        If (CheckCh1_Text = "חול" Or CheckCh1_Text = "חוה^מ") Then  'Day
            If (CheckCh2_Text = "חול" Or CheckCh2_Text = "חוה^מ") Then  'Night
                'Day First_Name = Nothing, Night First_Name = Nothing
                Chag_Shabat_By_CivilDate = Ch_Chol_Chol
            Else
                'Day First_Name = Nothing, Night First_Name = "חג-שבת"
                Chag_Shabat_By_CivilDate = Ch_Chol_Chag_Shabat
            End If
        ElseIf (CheckCh2_Text = "חול" Or CheckCh2_Text = "חוה^מ") Then
            '-----
            Chag_Shabat_By_CivilDate = Ch_Chag_Shabat_Chol
            '-----
            'Day First_Name = "חג-שבת", Night First_Name = Nothing
        Else
            '-----
            Chag_Shabat_By_CivilDate = Ch_Chag_Shabat_Chag_Shabat
            '-----
            'Day First_Name = "חג-שבת", Night First_Name = "חג-שבת"
        End If

    End Function

    ''' <summary>
    ''' Adds Shabbat to the label from Chag: an ordinary or intermediate day that falls on weekday 7
    ''' becomes שבת, while a holiday keeps its holiday label even on Shabbat.
    ''' </summary>
    Public Function Chag_Shabat(SelHebDate As Hebrew_Date, TP As PlaceProperties) As String

        Dim Hd As Int16

        ' HebDateToDay gives the weekday number; 7 is Saturday.
        Hd = HebDateToDay(SelHebDate, TP.nSummer + TP.nTimeZone)
        Dim First_Name As String

        ' IsChool(TP) tells Chag whether the second festival days are kept at this place.
        First_Name = Chag(SelHebDate.Year, SelHebDate.Month, SelHebDate.Day, IsChool(TP))

        Select Case First_Name
            Case "חג"
                Return First_Name
            Case "חוה^מ", "חול"
                If Hd = 7 Then 'Saturday
                    Chag_Shabat = "שבת"
                Else
                    Chag_Shabat = First_Name
                End If
            Case Else
                Chag_Shabat = First_Name
        End Select

    End Function

    ''' <summary>
    ''' Converts a Julian day to a Hebrew date with the given offset and then labels it.
    ''' </summary>
    Public Function Chag(JD As Double, TimeZone As Single, Chool As Boolean) As String
        Dim HDate As Hebrew_Date

        HDate = JdToHebDate(JD, TimeZone)
        Chag = Chag(HDate.Year, HDate.Month, HDate.Day, Chool)

    End Function

    Public Function Chag(selHebrew_Date As Hebrew_Date,
                         Chool As Boolean) As String

        Return Chag(selHebrew_Date.Year, selHebrew_Date.Month, selHebrew_Date.Day,
                    Chool)

    End Function
    ' ---------------------------------------
    ' ---------------------------------------
    Public Function Chag(Hy As Int16, Hm As Int16, Hd As Int16,
                         Chool As Boolean) As String
        Dim mon As String

        Chag = "חול"
        mon = HebMonthNameHeb(Hy, Hm, False)

        ' The month is matched by its Hebrew name, so Adar in leap or ordinary years needs no
        ' special case and falls through as ordinary.
        Select Case mon
            Case "תשרי"
                'כבר קבעתי שבדיקה רק לחוה"מ סוכות - הכוונה בשביל חוץ בלאו
                Select Case Hd

                    Case 1
                        Chag = "חג"
                    Case 2
                        Chag = "חג"
                    Case 9
                        Chag = "חול"
                    Case 10
                        Chag = "חג"
                    Case 14
                        Chag = "חול"
                    Case 15
                        Chag = "חג"
                    Case 16
                        If Chool Then
                            Chag = "חג"
                        Else
                            Chag = "חוה^מ"
                        End If
                    ' 17–21 Tishrei are intermediate days whichever way Chool is set; only day 16
                    ' depends on it.
                    Case 17 To 21
                        Chag = "חוה^מ"
                    Case 22
                        Chag = "חג"
                    Case 23
                        If Chool Then
                            Chag = "חג"
                        End If
                End Select
            Case "ניסן"
                Select Case Hd
                    Case 14
                        Chag = "חול"
                    Case 15
                        Chag = "חג"
                    Case 16
                        If Chool Then
                            Chag = "חג"
                        Else
                            Chag = "חוה^מ"
                        End If
                    Case 17 To 20
                        Chag = "חוה^מ"
                    Case 21
                        Chag = "חג"
                    Case 22
                        If Chool Then
                            Chag = "חג"
                        End If
                End Select
            ' Both spellings of Sivan are accepted, since either may come back as the month name.
            Case "סיון", "סיוון"
                Select Case Hd
                    Case 6
                        Chag = "חג"
                    Case 5
                        Chag = "חול"
                    Case 7
                        If Chool Then
                            Chag = "חג"
                        End If
                End Select
            Case "אלול"
                Select Case Hd
                    Case 29
                        Chag = "חול"
                End Select

        End Select

    End Function
    ' ---------------------------------------
    Public Function AddDaysToHebrewDate(MyDate As Hebrew_Date, AddDays As Single) As Hebrew_Date

        Dim JD As Double
        Dim TimeZone As Integer

        TimeZone = 0

        HDTNJD(JD, TimeZone, 0, MyDate.Year, MyDate.Month, MyDate.Day, MyDate.Hours)

        JD = JD + AddDays

        AddDaysToHebrewDate = JdToHebDate(JD, TimeZone)

    End Function

    ''' <summary>
    ''' Same as the overload above, but converts Hebrew_Date_1 to Hebrew_Date first and back again
    ''' at the end.
    ''' </summary>
    Public Function AddDaysToHebrewDate(MyDate As Hebrew_Date_1, AddDays As Single) As Hebrew_Date_1

        Dim CusMyDate As Hebrew_Date
        Dim JD As Double
        Dim TimeZone As Integer

        CusMyDate = New_Heb_Date_To_Old_HebDate(MyDate)
        TimeZone = 0

        HDTNJD(JD, TimeZone, 0, CusMyDate.Year, CusMyDate.Month, CusMyDate.Day, CusMyDate.Hours)

        JD = JD + AddDays

        AddDaysToHebrewDate = Old_Heb_Date_To_New_HebDate(JdToHebDate(JD, TimeZone))

    End Function

    ''' <summary>
    ''' Returns Hd2 minus Hd1 in days. Hours count in both Julian days, and CInt rounds to the
    ''' nearest integer with halves going to the even one, so a 1.5-day gap gives 2 and a 2.5-day
    ''' gap also gives 2.
    ''' </summary>
    Public Function Diff_HebrewDate1(Hd2 As CSS.Hebrew_Date_1, Hd1 As CSS.Hebrew_Date_1) As Integer

        Dim jd1 As Double
        Dim jd2 As Double
        Dim TimeZone As Int32
        Dim Hdo1 As Hebrew_Date
        Dim Hdo2 As Hebrew_Date

        Hdo2 = New_Heb_Date_To_Old_HebDate(Hd2)
        Hdo1 = New_Heb_Date_To_Old_HebDate(Hd1)
        TimeZone = 0

        HDTNJD(jd2, TimeZone, 0, Hdo2.Year, Hdo2.Month, Hdo2.Day, Hdo2.Hours)
        HDTNJD(jd1, TimeZone, 0, Hdo1.Year, Hdo1.Month, Hdo1.Day, Hdo1.Hours)
        Diff_HebrewDate1 = CInt(jd2 - jd1)

    End Function

    ''' <summary>
    ''' Returns the name of the holiday or fast on the date, "אין" when there is none, or "-" when
    ''' Password_Is_True is false.
    ''' </summary>
    Public Function HagNameByDate(ByVal MyHebDate As Hebrew_Date, ByVal Chool As Boolean) As String
        Dim WeekHagName As Int16, HagName As String

        HagName = "אין"

        If Password_Is_True = False Then
            HagNameByDate = "-"
        Else

            With MyHebDate
                ' Weekday number is computed before the month is adjusted, from the date as given.
                WeekHagName = HebDateToDay(MyHebDate, 2)
                ' In a leap year months after 6 move down by one, so Nisan is always 7, Sivan 9
                ' and Av 11. Example: Nisan in a leap year is month 8 and becomes 7.
                If IsLeap(.Year) And .Month > 6 Then .Month -= 1

                Select Case .Month
                    Case 1
                        If .Day = 1 Then HagName = "א׳ דר״ה"
                        If .Day = 2 Then HagName = "ב׳ דר״ה"
                        If .Day = 10 Then HagName = "יום כיפור"
                        If .Day = 15 Then HagName = "א׳ דסוכות"
                        If .Day = 16 And Chool = True Then HagName = "ב׳ דסוכות"
                        If Chool = True Then
                            ' With Chool, day 22 and day 23 get different names; without it, day
                            ' 22 alone takes the name that day 23 gets with Chool.
                            If .Day = 22 Then HagName = "שמ״ע"
                            If .Day = 23 Then HagName = "שמ״ת"
                        Else
                            If .Day = 22 Then HagName = "שמ״ת"
                        End If
                    Case 7 'ניסן
                        If .Day = 15 Then HagName = "א׳ דפסח"
                        If .Day = 16 And Chool = True Then HagName = "ב׳ דפסח"
                        If .Day = 21 Then HagName = "ז׳ דפסח"
                        If .Day = 22 And Chool = True Then HagName = "ח׳ דפסח"
                    Case 9 'סיוון
                        If .Day = 6 Then HagName = "א׳ דשבועות"
                        If .Day = 7 And Chool = True Then HagName = "ב׳ דשבועות"
                    Case 11 'אב
                        ' The fast on 9 Av is skipped when that day is weekday 7; in that case 10
                        ' Av falls on weekday 1 and takes the fast name.
                        If .Day = 9 And WeekHagName <> 7 Then HagName = "צום תשעה באב"
                        If .Day = 10 And WeekHagName = 1 Then HagName = "צום תשעה באב"
                    Case 8
                    Case 10
                End Select

                HagNameByDate = HagName

            End With
        End If
    End Function

    ''' <summary>
    ''' Picks the Torah book name for row index of DV; Oleh chooses which column holds the book
    ''' number, from 1 to 5, and Eng chooses Hebrew or English names.
    ''' </summary>
    Public Function GetChumash(ByVal DV As DataView,
                               ByVal index As Int16,
                               ByVal Oleh As String, ByVal Eng As Boolean) As String
        Dim Chumash(5) As String
        Dim ChumashEng(5) As String
        Dim ChumshIndex As Int16

        Chumash(0) = ""
        Chumash(1) = "בראשית"
        Chumash(2) = "שמות"
        Chumash(3) = "ויקרא"
        Chumash(4) = "במדבר"
        Chumash(5) = "דברים"

        ChumashEng(0) = ""
        ChumashEng(1) = "Bereshit"
        ChumashEng(2) = "Shemot"
        ChumashEng(3) = "Vayikra"
        ChumashEng(4) = "Bamidbar"
        ChumashEng(5) = "Devarim"

        Select Case Oleh
            Case "7"
                ChumshIndex = Val(DV(index).Item("7book").ToString)
            Case "4"
                ChumshIndex = Val(DV(index).Item("4book").ToString)
            Case "Maftir"
                ChumshIndex = Val(DV(index).Item("MafBook").ToString)
            Case "ByNum"
                ' "ByNum" treats index itself as the book number and reads no column.
                ChumshIndex = index
            Case Else
                ChumshIndex = Val(DV(index).Item("Book").ToString)
        End Select
        ' A book number of 0 falls back to the general "Book" column of the same row, also in the
        ' "ByNum" case.
        If ChumshIndex = 0 Then
            ChumshIndex = Val(DV(index).Item("Book").ToString)
        End If

        If Eng Then
            GetChumash = ChumashEng(ChumshIndex)
        Else
            GetChumash = Chumash(ChumshIndex)
        End If

    End Function

    ''' <summary>
    ''' Maps a Hebrew ordinal for an aliyah to a text; every branch returns the same "aaa" value.
    ''' </summary>
    Public Function Translate_Oleh(ByVal Str As String) As String

        Select Case Str
            Case "ראשון"
                Translate_Oleh = "aaa"
            Case "שני"
                Translate_Oleh = "aaa"
            Case Else
                Translate_Oleh = "aaa"
        End Select
    End Function

End Module
