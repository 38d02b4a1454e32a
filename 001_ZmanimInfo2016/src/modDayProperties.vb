' Classifies a civil date and hour into Jewish-calendar day categories and tests them against a
' user's three-state filter to decide whether the day is shown. DayProprties converts the date to
' a Hebrew_Date, reads start, sunset and end times from a cShabatTimes object, and runs each Is*
' predicate to fill a Day_Properties record. IsVisible builds that record, turns each Day_Request
' CheckState into a ThreeBoolean through isLike, adds a day-description check, and combines them:
' Checked items are OR-ed and Unchecked items must all hold. Day_Request_To_String and
' String_To_Day_Request store a request as one character per field and pad older, shorter strings
' to the current layout.
Imports CSS

Public Module modDayProperties
    ''' <summary>
    ''' These three values are the results of Chag for a single day that the predicates below branch
    ''' on; Hg_Chag alone counts as a holiday, so Chol Hamoed is neither a chag nor excluded from
    ''' chol.
    ''' </summary>
    Friend Const Hg_Chag = "חג"
    Friend Const Hg_Chol = "חול"
    Friend Const Hg_CholHamoed = "חוה^מ"

    ''' <summary>
    ''' Values for Day_Request.DayDescriptionCode, converted to Byte where assigned; DD_Ignore is
    ''' the starting code in IsVisible, so a request with code "0" matches any day on which none of
    ''' the other descriptions is found.
    ''' </summary>
    Friend Const DD_Ignore = "0"
    Friend Const DD_Purim = "1"
    Friend Const DD_TishaaBaav = "2"
    Friend Const DD_YomHazikaron = "3"
    Friend Const DD_YomAtzmaut = "4"

    Private P As String = ChrW(1632) & ChrW(1633) & ChrW(1634) & ChrW(1635) & ChrW(1636) & ChrW(1637) & ChrW(1638) & ChrW(1639) & ChrW(1640) & ChrW(1641)
    Dim myHebCal As New Globalization.HebrewCalendar

    ''' <summary>
    ''' Writes each field as one character in a fixed order that String_To_Day_Request reads back by
    ''' index: the CheckState fields give their numeric digit (0 Unchecked, 1 Checked, 2
    ''' Indeterminate), ErevShabbat_Start_Time is written as its letter, and each Byte field is
    ''' written with ToString. The layout of 18 characters holds only while each Byte field is a
    ''' single digit from 0 to 9.
    ''' </summary>
    Public Function Day_Request_To_String(ByVal Sel_Day_Request As Day_Request) As String
        'version 1.2
        Return "" & CStr(Sel_Day_Request.CholHaMoed) & CStr(Sel_Day_Request.ErevChag) & CStr(Sel_Day_Request.ErevPesach) & CStr(Sel_Day_Request.ErevShabat) & CStr(Sel_Day_Request.RoshChodesh) & CStr(Sel_Day_Request.Shabbath) & CStr(Sel_Day_Request.Tzom) & CStr(Sel_Day_Request.YomChol) & CStr(Sel_Day_Request.YomTov) & CStr(Sel_Day_Request.Chanuka) & CStr(Sel_Day_Request.Bahab) & CStr(Sel_Day_Request.ErevShabbat_Start_Time) & CStr(Sel_Day_Request.YomKipurK) & Sel_Day_Request.Chanuka_Days.ToString & CStr(Sel_Day_Request.DayDescription) & Sel_Day_Request.DayDescriptionCode.ToString & Sel_Day_Request.DaysBefore.ToString & Sel_Day_Request.IsRt.ToString

    End Function
    ''' <summary>
    ''' Pads strings written by earlier layouts up to 18 characters and then reads each field from
    ''' its fixed index; characters beyond index 17 are ignored.
    ''' </summary>
    Public Function String_To_Day_Request(ByVal str As String) As Day_Request
        'version 1.2
        Dim Sel_Day_Request As New Day_Request
        ' A string shorter than 9 characters is discarded and replaced by eleven "2" characters,
        ' so all of the first eleven fields become Indeterminate.
        If str.Length < 9 Then
            str = "22222222222"

        ElseIf str.Length = 9 Then
            str = str & "2"
            'Chanuka
        End If
        ' These If blocks run in sequence, each adding the default for one field, so a string of
        ' any length from 9 to 17 grows one step at a time to 18. For example a 9-character string
        ' gains "2", "2", "M", "2", "0", "2", "0", "0", "0".
        If str.Length = 10 Then
            str = str & "2" 'Bahab
        End If

        ' By this point the string has at least 11 characters, so this only fires at exactly 11;
        ' HoursToChar(12) is Chr(65 + 12) = "M", a default start hour of 12.
        If str.Length < 12 Then
            str = str & HoursToChar(12)
        End If
        If str.Length = 12 Then
            str = str & "2" 'YomKipurK
        End If
        If str.Length = 13 Then
            str = str & "0" 'Chanuka_Days
        End If
        If str.Length = 14 Then
            str = str & "2" 'DayDescription
        End If
        If str.Length = 15 Then
            str = str & "0" 'DayDescriptionCode
        End If

        If str.Length = 16 Then
            str = str & "0" 'DaysBefore
        End If
        If str.Length = 17 Then
            str = str & "0" 'IsRt
        End If

        ' Val turns a digit character into its number, which is stored in the CheckState field; a
        ' non-digit character gives 0, which is Unchecked.
        Sel_Day_Request.CholHaMoed = Val(str.Chars(0))
        Sel_Day_Request.ErevChag = Val(str.Chars(1))
        Sel_Day_Request.ErevPesach = Val(str.Chars(2))
        Sel_Day_Request.ErevShabat = Val(str.Chars(3))
        Sel_Day_Request.RoshChodesh = Val(str.Chars(4))
        Sel_Day_Request.Shabbath = Val(str.Chars(5))
        Sel_Day_Request.Tzom = Val(str.Chars(6))
        Sel_Day_Request.YomChol = Val(str.Chars(7))
        Sel_Day_Request.YomTov = Val(str.Chars(8))
        Sel_Day_Request.Chanuka = Val(str.Chars(9))
        Sel_Day_Request.Bahab = Val(str.Chars(10))
        ' Kept as the raw character; IsVisible turns it back into hours with CharToHours.
        Sel_Day_Request.ErevShabbat_Start_Time = str.Chars(11)
        Sel_Day_Request.YomKipurK = Val(str.Chars(12))
        Sel_Day_Request.Chanuka_Days = Val(str.Chars(13))
        Sel_Day_Request.DayDescription = Val(str.Chars(14))
        Sel_Day_Request.DayDescriptionCode = Val(str.Chars(15))
        Sel_Day_Request.DaysBefore = Val(str.Chars(16))
        Sel_Day_Request.IsRt = Val(str.Chars(17))

        Return Sel_Day_Request
    End Function

    ''' <summary>
    ''' Encodes an hour count as a letter offset from "A": 0 gives "A", 12 gives "M", 20 gives "U";
    ''' CharToHours below is its inverse.
    ''' </summary>
    Public Function HoursToChar(ByVal Hours As Short) As Char
        'version 1.2
        Return Chr(Asc("A") + Hours)
    End Function
    Public Function CharToHours(ByVal letter As Char) As Short
        'version 1.2
        Return Asc(letter) - Asc("A")
    End Function

    ''' <summary>
    ''' With ConsiderTime a holiday runs from StartHour on the day before it until EndHour on its
    ''' last day: if today and tomorrow are both chag the whole day counts, if only today is then
    ''' hours before EndHour count, and if only tomorrow is then hours after StartHour count.
    ''' Example: StartHour 16:30 gives 16.5, so hour 17 on the day before a chag returns True.
    ''' </summary>
    Private Function IsChag(ByVal SelHebDate As Hebrew_Date, ByVal IsChool As Boolean, ByVal StartHour As TimeSpan, ByVal EndHour As TimeSpan, ByVal ConsiderTime As Boolean) As Boolean
        'version 1.0
        'Purpose: Is It Chag?

        Dim TmpHebDate As Hebrew_Date = AddDaysToHebrewDate(SelHebDate, 1)
        Dim Today_Is_Chag As String = Chag(SelHebDate.Year, SelHebDate.Month, SelHebDate.Day, IsChool)
        Dim Tommorow_Is_Chag As String = Chag(TmpHebDate.Year, TmpHebDate.Month, TmpHebDate.Day, IsChool)
        If ConsiderTime Then
            If Today_Is_Chag = Hg_Chag Then
                If Tommorow_Is_Chag = Hg_Chag Then
                    Return True
                Else
                    Return SelHebDate.Hours < EndHour.TotalHours
                End If
            ElseIf Tommorow_Is_Chag = Hg_Chag Then
                Return SelHebDate.Hours > StartHour.TotalHours
            Else
                Return False
            End If
        Else
            Return Today_Is_Chag = Hg_Chag
        End If
    End Function
    ''' <summary>
    ''' Same time window as IsChag, except that when today is Chol Hamoed only the EndHour test is
    ''' applied, whatever tomorrow is. DayProprties calls this with ConsiderTime False, so only the
    ''' plain day test is used there.
    ''' </summary>
    Private Function IsCholHamoed(ByVal SelHebDate As Hebrew_Date, ByVal IsChool As Boolean, ByVal StartHour As TimeSpan, ByVal EndHour As TimeSpan, ByVal ConsiderTime As Boolean) As Boolean
        'version 1.0
        'Purpose: Is It Hol Hamoed?

        Dim TmpHebDate As Hebrew_Date = AddDaysToHebrewDate(SelHebDate, 1)
        Dim Today_Is_Chag As String = Chag(SelHebDate.Year, SelHebDate.Month, SelHebDate.Day, IsChool)
        Dim Tommorow_Is_Chag As String = Chag(TmpHebDate.Year, TmpHebDate.Month, TmpHebDate.Day, IsChool)
        If ConsiderTime Then
            If Today_Is_Chag = Hg_CholHamoed Then
                Return SelHebDate.Hours < EndHour.TotalHours
            ElseIf Tommorow_Is_Chag = Hg_CholHamoed Then
                Return SelHebDate.Hours > StartHour.TotalHours
            Else
                Return False
            End If


        Else
            Return Today_Is_Chag = Hg_CholHamoed
        End If
    End Function

    ''' <summary>
    ''' DayOfWeek runs 1 to 7 with 7 for Shabbath; with ConsiderTime, day 6 counts after StartHour
    ''' and day 7 before EndHour, so Friday hour 17 with a start of 16.5 returns True.
    ''' </summary>
    Private Function IsShabat(ByVal SelHebDate As Hebrew_Date, ByVal StartHour As TimeSpan, ByVal EndHour As TimeSpan, ByVal ConsiderTime As Boolean) As Boolean
        'Version 1.0
        'Puropse: Is it Shabbath?
        If ConsiderTime Then
            Select Case SelHebDate.DayOfWeek
                Case 6
                    Return SelHebDate.Hours > StartHour.TotalHours
                Case 7
                    Return SelHebDate.Hours < EndHour.TotalHours
                Case Else
                    Return False
            End Select
        Else
            Return SelHebDate.DayOfWeek = 7
        End If
    End Function
    ''' <summary>
    ''' A day is chol when it is neither Shabbath nor chag under the same time rule; Chol Hamoed
    ''' therefore counts as chol here.
    ''' </summary>
    Public Function IsChol(ByVal SelHebDate As Hebrew_Date, ByVal IsChool As Boolean, ByVal StartHour As TimeSpan, ByVal EndHour As TimeSpan, ByVal ConsiderTime As Boolean) As Boolean
        'version 1.0
        'Purpose: Is it Hol?
        Dim IsShabat_ = IsShabat(SelHebDate, StartHour, EndHour, ConsiderTime)
        Dim IsChag_ = IsChag(SelHebDate, IsChool, StartHour, EndHour, ConsiderTime)

        Return Not IsShabat_ And Not IsChag_
    End Function

    ''' <summary>
    ''' True when today is a weekday or Chol Hamoed and tomorrow is a chag; with ConsiderTime only
    ''' hours before StartHour count, because from StartHour on IsChag already treats the evening as
    ''' the holiday itself.
    ''' </summary>
    Public Function IsErevChag(ByVal SelHebDate As Hebrew_Date, ByVal IsChool As Boolean, ByVal StartHour As TimeSpan, ByVal EndHour As TimeSpan, ByVal ConsiderTime As Boolean) As Boolean
        'version 1.0
        'Purpose: Is it Erev Chag?
        Dim Today_Is_Chag As String = Chag(SelHebDate.Year, SelHebDate.Month, SelHebDate.Day, IsChool)
        Dim TmpHebDate As Hebrew_Date = AddDaysToHebrewDate(SelHebDate, 1)
        Dim Tommorow_Is_Chag As String = Chag(TmpHebDate.Year, TmpHebDate.Month, TmpHebDate.Day, IsChool)
        If ConsiderTime Then
            Return (Today_Is_Chag = Hg_Chol Or Today_Is_Chag = Hg_CholHamoed) And Tommorow_Is_Chag = Hg_Chag And SelHebDate.Hours < StartHour.TotalHours

        Else
            Return (Today_Is_Chag = Hg_Chol Or Today_Is_Chag = Hg_CholHamoed) And Tommorow_Is_Chag = Hg_Chag

        End If
    End Function

    ''' <summary>
    ''' Same window as IsChag, built on IsRoshChodesh_Not_Consider_Time: the day itself counts
    ''' before EndHour, and the day before it counts after StartHour.
    ''' </summary>
    Private Function IsRoshChodesh(ByVal SelHebDate As Hebrew_Date, ByVal StartHour As TimeSpan, ByVal EndHour As TimeSpan, ByVal ConsiderTime As Boolean) As Boolean
        'version 1.0
        'Purpose: Is it RoshChodesh?
        If ConsiderTime Then
            If IsRoshChodesh_Not_Consider_Time(SelHebDate) Then
                Return SelHebDate.Hours < EndHour.TotalHours
            ElseIf IsRoshChodesh_Not_Consider_Time(AddDaysToHebrewDate(SelHebDate, 1)) Then
                Return SelHebDate.Hours > StartHour.TotalHours
            Else
                Return False
            End If
        Else
            Return IsRoshChodesh_Not_Consider_Time(SelHebDate)

        End If
    End Function
    ''' <summary>
    ''' Works on the date returned by Old_Heb_Date_To_New_HebDate: months 1, 3, 7 and 12 never
    ''' match; day 27 or 28 matches only on DayOfWeek 5, and day 29 matches on DayOfWeek 1 to 5. For
    ''' example day 29 with DayOfWeek 6 returns False.
    ''' </summary>
    Public Function IsYomKipurK(ByVal SelHebDate As Hebrew_Date) As Boolean
        'Version 1.0
        'Purpose: Is it YomKipurK?
        Dim selHebDate_Old_Heb_Date = Old_Heb_Date_To_New_HebDate(SelHebDate)
        Select Case selHebDate_Old_Heb_Date.Month
            Case 1, 3, 7, 12
                Return False
            Case Else
                Select Case selHebDate_Old_Heb_Date.Day
                    Case 1 To 26
                        Return False
                    Case 27, 28
                        Return selHebDate_Old_Heb_Date.DayOfWeek = 5
                    Case 29
                        Return selHebDate_Old_Heb_Date.DayOfWeek < 6

                    Case Else
                        Return False
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Matches only months 2 and 8, where each weekday has its own list of days; CheckBahabHour
    ''' with False requires an hour after 20 and with True an hour before 14. Example: month 2,
    ''' DayOfWeek 2, day 5 at hour 10 gives 10 &lt; 14, so True; DayOfWeek 1, day 4 at hour 21 gives
    ''' 21 &gt; 20, so True.
    ''' </summary>
    Private Function IsBahab_Not_Consider_Time(ByVal SelHebDate As Hebrew_Date) As Boolean
        'Version 1.0
        'Purpose: Is it Bahab?
        Dim Day As Short = SelHebDate.Day
        Dim Month As Short = SelHebDate.Month
        Dim Year As Short = SelHebDate.Year
        Dim DOW As Short = SelHebDate.DayOfWeek
        Dim Hrs As Single = SelHebDate.Hours

        ' In a year IsLeap reports as leap, months 6 and above move down by one so the month
        ' numbers below serve both kinds of year.
        If IsLeap(Year) And Month >= 6 Then Month -= 1
        Select Case Month
            Case 2
                Select Case DOW
                    Case 1
                        Select Case Day
                            Case 4, 5, 7, 9
                                Return CheckBahabHour(Hrs, False)
                            Case 11, 12, 14, 16
                                Return CheckBahabHour(Hrs, False)
                            Case Else
                                Return False
                        End Select

                    Case 2
                        Select Case Day
                            Case 5, 6, 8, 10
                                Return CheckBahabHour(Hrs, True)
                            Case 12, 13, 15, 17
                                Return CheckBahabHour(Hrs, True)
                            Case Else
                                Return False
                        End Select
                    Case 4
                        Select Case Day
                            Case 7, 8, 10, 12
                                Return CheckBahabHour(Hrs, False)
                            Case Else
                                Return False
                        End Select

                    Case 5
                        Select Case Day
                            Case 8, 9, 11, 13
                                Return CheckBahabHour(Hrs, True)
                            Case Else
                                Return False
                        End Select

                End Select

            Case 8
                Select Case DOW
                    Case 1
                        Select Case Day
                            Case 4, 6, 7, 9
                                Return CheckBahabHour(Hrs, False)
                            Case 11, 13, 14, 16
                                Return CheckBahabHour(Hrs, False)
                            Case Else
                                Return False
                        End Select

                    Case 2
                        Select Case Day
                            Case 5, 7, 8, 10
                                Return CheckBahabHour(Hrs, True)
                            Case 12, 14, 15, 17
                                Return CheckBahabHour(Hrs, True)
                            Case Else
                                Return False
                        End Select
                    Case 4
                        Select Case Day
                            Case 7, 9, 10, 12
                                Return CheckBahabHour(Hrs, False)
                            Case Else
                                Return False
                        End Select

                    Case 5
                        Select Case Day
                            Case 8, 10, 11, 13
                                Return CheckBahabHour(Hrs, True)
                            Case Else
                                Return False
                        End Select

                End Select
            Case Else
                Return False
        End Select
        ' Reached only for months 2 and 8 on weekdays 3, 6 and 7, since weekdays 1, 2, 4 and 5
        ' return inside the block above, so it yields False.
        Select Case DOW
            Case 2
                Select Case Day
                    Case 5, 6, 8, 10
                        Return True
                    Case 12, 13, 15, 17
                        Return True
                    Case Else
                        Return False
                End Select
            Case 5
                Select Case Day
                    Case 8, 9, 11, 13
                        Return True
                    Case Else
                        Return False
                End Select
            Case Else
                Return False
        End Select

    End Function
    ''' <summary>
    ''' Today True tests the morning side (hour before 14); False tests the evening side (hour after
    ''' 20).
    ''' </summary>
    Private Function CheckBahabHour(ByVal hrs As Single, Today As Boolean) As Boolean
        If Today Then
            Return hrs < 14
        Else
            Return hrs > 20
        End If
    End Function

    ''' <summary>
    ''' Day 30 always counts, and day 1 counts in every month except month 1.
    ''' </summary>
    Private Function IsRoshChodesh_Not_Consider_Time(ByVal SelHebDate As Hebrew_Date) As Boolean
        'version 1.0
        'Purpose: Is it RoshChodesh?

        Select Case SelHebDate.Day
            Case 1
                If SelHebDate.Month > 1 Then
                    Return True
                Else
                    Return False
                End If
            Case 30
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' ChanukaDays 0 accepts any day of the festival; any other value accepts only that day number.
    ''' Month 3 day 25 is day 1 and day 30 is day 6; in month 4 the offset is 5 when Siman_Year
    ''' returns -1 (day 3 is day 8) and 6 otherwise (day 2 is day 8), which matches the 0 case
    ''' ending at day 3 or day 2.
    ''' </summary>
    Private Function IsChanuka_Not_Consider_Time(SelHebDate As Hebrew_Date, ChanukaDays As Byte) As Boolean
        'version 1.0
        Dim sy As Short
        Select Case ChanukaDays
            Case 0
                Select Case SelHebDate.Month
                    Case 3
                        Return SelHebDate.Day >= 25
                    Case 4
                        sy = Siman_Year(SelHebDate.Year)
                        If sy = -1 Then
                            Return SelHebDate.Day <= 3
                        Else
                            Return SelHebDate.Day <= 2
                        End If
                    Case Else
                        Return False
                End Select
            Case Else
                Select Case SelHebDate.Month
                    Case 3
                        Return (SelHebDate.Day - 25 + 1) = ChanukaDays
                    Case 4
                        sy = Siman_Year(SelHebDate.Year)
                        If sy = -1 Then

                            Return (SelHebDate.Day + 5) = ChanukaDays
                        Else

                            Return (SelHebDate.Day + 6) = ChanukaDays
                        End If
                    Case Else
                        Return False
                End Select
        End Select

    End Function
    ''' <summary>
    ''' After sunset the next Hebrew date is tested, because the evening already belongs to the
    ''' following day; tsSunset receives the sunset time from DayProprties.
    ''' </summary>
    Private Function IsChanuka(ByVal SelHebDate As Hebrew_Date, ByVal tsSunset As TimeSpan, ByVal ConsiderTime As Boolean, ChanukaDays As Byte) As Boolean
        'Version 1.1
        'Purpose: Return True is selected day is Chanuka 

        If ConsiderTime Then
            If SelHebDate.Hours > tsSunset.TotalHours Then

                SelHebDate = AddDaysToHebrewDate(SelHebDate, 1)
            End If
        End If
        Return IsChanuka_Not_Consider_Time(SelHebDate, ChanukaDays)

    End Function

    ''' <summary>
    ''' Same window as IsRoshChodesh: the fast day counts before EndHour and the day before it after
    ''' StartHour; DayProprties passes ConsiderTime False.
    ''' </summary>
    Private Function Is_Tzom(ByVal SelHebDate As Hebrew_Date, ByVal StartHour As TimeSpan, ByVal EndHour As TimeSpan, ByVal ConsiderTime As Boolean) As Boolean
        'version 1.0
        'Purpose: Return True if selHebDate is Tzom
        If ConsiderTime Then
            If Is_Tzom_Not_Consider_Time(SelHebDate) Then

                Return SelHebDate.Hours < EndHour.TotalHours
            ElseIf Is_Tzom_Not_Consider_Time(AddDaysToHebrewDate(SelHebDate, 1)) Then
                Return SelHebDate.Hours > StartHour.TotalHours
            Else
                Return False
            End If

        Else
            Return Is_Tzom_Not_Consider_Time(SelHebDate)

        End If
    End Function
    ''' <summary>
    ''' Each fast has a normal day that is skipped when it falls on DayOfWeek 7, plus a moved day:
    ''' month 1 day 3 moves to day 4 on DayOfWeek 1, and month 6 day 13 moves back to day 11 on
    ''' DayOfWeek 5. Month 4 day 10 has no weekday rule. Any other month returns False.
    ''' </summary>
    Friend Function Is_Tzom_Not_Consider_Time(ByVal SelHebDate As Hebrew_Date) As Boolean
        'Version 1.0.1
        'Purpose: Return True if selHebDate is Tzom

        Dim temHebDay As Int16 = SelHebDate.Day
        Dim temHebMonth As Int16 = SelHebDate.Month
        Dim temHebYear As Int16 = SelHebDate.Year
        Dim temHebDayOfWeek As Int16 = SelHebDate.DayOfWeek

        If IsLeap(temHebYear) And temHebMonth >= 6 Then temHebMonth = temHebMonth - 1

        Dim Tzom_Feast As Boolean = False
        Select Case temHebMonth
            Case 1
                'Tevet
                If Not temHebDayOfWeek = 7 And temHebDay = 3 Then Tzom_Feast = True
                If temHebDayOfWeek = 1 And temHebDay = 4 Then Tzom_Feast = True
            Case 4
                'Tammuz
                If temHebDay = 10 Then Tzom_Feast = True
            Case 6
                'Av
                If Not temHebDayOfWeek = 7 And temHebDay = 13 Then Tzom_Feast = True
                If temHebDayOfWeek = 5 And temHebDay = 11 Then Tzom_Feast = True
            Case 10
                'Tishre:
                If Not temHebDayOfWeek = 7 And temHebDay = 17 Then Tzom_Feast = True
                If temHebDayOfWeek = 1 And temHebDay = 18 Then Tzom_Feast = True
            Case 11
                'Shevat:
                If Not temHebDayOfWeek = 7 And temHebDay = 9 Then Tzom_Feast = True
                If temHebDayOfWeek = 1 And temHebDay = 10 Then Tzom_Feast = True
        End Select
        Return Tzom_Feast
    End Function

    ''' <summary>
    ''' Returns False at once unless Password_Is_True holds; the weekday comes from wd rather than
    ''' from SelHebDate, with 6 always True, 7 always False, and other days True only when today is
    ''' not chag and tomorrow is.
    ''' </summary>
    Private Function Is_Candle_Light_Day(ByVal SelHebDate As Hebrew_Date, ByVal IsChool As Boolean, ByVal wd As Short, ByVal StartHour As TimeSpan, ByVal EndHour As TimeSpan, ByVal ConsiderTime As Boolean) As Boolean
        'Version 1.3
        'Purpose: Return true if Is Shabath or erev Chag

        If Not Password_Is_True Then Return False


        Dim TmpHebDate As Hebrew_Date
        Dim Tommorow_DayName As String
        Select Case wd
            Case 6
                Return True
            Case 7
                Return False


            Case Else

                TmpHebDate = AddDaysToHebrewDate(SelHebDate, 1)
                Dim Today_DayName As String = Chag(SelHebDate.Year, SelHebDate.Month, SelHebDate.Day, IsChool)
                Tommorow_DayName = Chag(TmpHebDate.Year, TmpHebDate.Month, TmpHebDate.Day, IsChool)

                Return (Today_DayName <> Hg_Chag And Tommorow_DayName = Hg_Chag)

        End Select
    End Function
    ''' <summary>
    ''' Subtracts one from every month of a leap year, so month 7 day 14 of a common year and month
    ''' 8 day 14 of a leap year both match (8 - 1 = 7).
    ''' </summary>
    Private Function IsErevPeshach(ByVal SelHebDate As Hebrew_Date, ByVal StartHour As TimeSpan, ByVal EndHour As TimeSpan, ByVal ConsiderTime As Boolean) As Boolean
        'version 1.0
        'Purpose: Return True if selHebDate is Erev Pesach
        Dim isLeapStr As Short
        If IsLeap(SelHebDate.Year) Then
            isLeapStr = 1
        Else
            isLeapStr = 0
        End If

        Return ((SelHebDate.Month - isLeapStr) = 7 And SelHebDate.Day = 14)

    End Function


    ''' <summary>
    ''' Decides visibility by comparing the day's properties with the request.
    ''' ErevShabbat_Start_Time is decoded with CharToHours and passed as the hour after which erev
    ''' Shabbath and erev chag begin. Then thirteen ThreeBoolean values are built, twelve from
    ''' Day_Properties and one from the day-description search, and combined below.
    ''' </summary>
    Public Function IsVisible(ByVal sel_Day_Request As Day_Request, ByVal SelDate As Civil_Date, ByVal selShabatTimes As cShabatTimes, ByVal TP As PlaceProperties, ConsiderTime As Boolean) As Boolean
        'version 1.1
        'Purpose: return True if selDate is yomTov according to day requests
        'Return True if Is Visible

        Dim lastValue As Boolean = True
        '.    מגמת היום  
        Dim dp As Day_Properties = DayProprties(SelDate, selShabatTimes, TP, ConsiderTime, CharToHours(sel_Day_Request.ErevShabbat_Start_Time), sel_Day_Request.Chanuka_Days, sel_Day_Request.IsRt)

        ' מגמת  הבקשה
        Dim ThreeVal(12) As ThreeBoolean
        'Checked     = yes positive
        'Unchecked   = no negative
        'Indeterminate  = ?
        ThreeVal(0) = isLike(sel_Day_Request.CholHaMoed, dp.CholHaMoed)
        ThreeVal(1) = isLike(sel_Day_Request.ErevChag, dp.ErevChag)
        ThreeVal(2) = isLike(sel_Day_Request.ErevPesach, dp.ErevPesach)
        ThreeVal(3) = isLike(sel_Day_Request.ErevShabat, dp.ErevShabbat)
        ThreeVal(4) = isLike(sel_Day_Request.RoshChodesh, dp.RoshChodesh)
        ThreeVal(5) = isLike(sel_Day_Request.Shabbath, dp.Shabbath)
        ThreeVal(6) = isLike(sel_Day_Request.Tzom, dp.Tzom)
        ThreeVal(7) = isLike(sel_Day_Request.YomChol, dp.YomChol)
        ThreeVal(8) = isLike(sel_Day_Request.YomTov, dp.YomTov)
        ThreeVal(9) = isLike(sel_Day_Request.Chanuka, dp.Chanuka)
        ThreeVal(10) = isLike(sel_Day_Request.Bahab, dp.Bahab)
        ThreeVal(11) = isLike(sel_Day_Request.YomKipurK, dp.YomKipurK)

        Dim dayDescriptionCode_ As Byte = DD_Ignore
        Dim dayDescription As DayNamePro
        ' The DayNamePro flags are serialised by DayNameProToString and passed as the option
        ' string to HebDayDescription for every day checked.
        dayDescription.DayDescription = True
        dayDescription.Zioni = True
        Dim DayNameProString As String = DayNameProToString(dayDescription)
        Dim dayDescriptionIsOk As Boolean = False
        ' Uses the same time zone plus summer offset as DayProprties so the description search
        ' starts on the same Hebrew date.
        Dim hebdate As Hebrew_Date = CivilDateToHebrew_Date(SelDate, TP.nTimeZone + TP.nSummer)
        Dim hDayDescription As String = ""

        ' Checks the selected day and the DaysBefore days after it, inclusive, stopping at the
        ' first whose code equals the requested one; with DaysBefore 0 only the selected day is
        ' checked.
        For i = 0 To sel_Day_Request.DaysBefore
            Dim ttpHDate = AddDaysToHebrewDate(hebdate, i)

            hDayDescription = HebDayDescription(ttpHDate, ttpHDate.DayOfWeek, IsChool(TP), "אשכנז", DayNameProString, "")

            ' When one description contains several of these texts the later test wins, so Purim
            ' overrides the others; the code is not reset between days, so a match found on an
            ' earlier day carries into later iterations.
            If hDayDescription.Contains("עצמאות") Then dayDescriptionCode_ = DD_YomAtzmaut
            If hDayDescription.Contains("יום הזכרון") Then dayDescriptionCode_ = DD_YomHazikaron
            If hDayDescription.Contains("תשעה באב") Then dayDescriptionCode_ = DD_TishaaBaav
            If hDayDescription = "פורים" Or hDayDescription = "שושן פורים" Then dayDescriptionCode_ = DD_Purim
            If dayDescriptionCode_ = sel_Day_Request.DayDescriptionCode Then
                dayDescriptionIsOk = True
                Exit For
            End If
        Next

        ThreeVal(12) = isLike(sel_Day_Request.DayDescription, dayDescriptionIsOk)

        ' lastValue is always True, so every relevant Checked item is OR-ed into result while
        ' every relevant Unchecked item is AND-ed into notNegative. With no Checked item result
        ' becomes True, so only the exclusions apply.
        Dim result As Boolean = False
        Dim notNegative As Boolean = True

        Dim foundReq As Boolean = False
        For i As Int16 = 0 To ThreeVal.Length - 1
            If ThreeVal(i).Relevant = True Then
                Select Case ThreeVal(i).Expected
                    Case True
                        If ThreeVal(i).Expected = lastValue Then
                            result = result Or ThreeVal(i).Val
                            foundReq = True
                        End If
                    Case False
                        notNegative = notNegative And ThreeVal(i).Val
                End Select
            End If
        Next
        ' Example: Shabbath Checked, Tzom Unchecked, the rest Indeterminate. On a Shabbath that is
        ' also a fast, result is True but notNegative is False, so the day is hidden; on a
        ' Shabbath without a fast it is shown.
        If Not foundReq Then
            result = True
        End If
        Return result And notNegative


    End Function
    ''' <summary>
    ''' Maps a CheckState to a ThreeBoolean: Checked gives Expected True with Val equal to the
    ''' property, Unchecked gives Expected False with Val equal to its negation, and Indeterminate
    ''' gives Relevant False, so IsVisible skips it whatever Val holds.
    ''' </summary>
    Private Function isLike(ByVal Request3 As CheckState, ByVal Bool As Boolean) As ThreeBoolean

        'Checked    increase
        'Unchecked    prevent
        'Indeterminate  = not relevant
        isLike.Relevant = True
        isLike.Val = True
        Select Case Request3
            Case CheckState.Indeterminate
                'Not Required
                isLike.Relevant = False
                isLike.Expected = False
            Case CheckState.Checked
                'Required
                isLike.Relevant = True
                isLike.Expected = True
                isLike.Val = Bool
            Case CheckState.Unchecked
                'Unrequired
                isLike.Relevant = True
                isLike.Expected = False
                isLike.Val = Not Bool
        End Select



    End Function
    ''' <summary>
    ''' True for Unchecked and for any value other than the three named states; Checked and
    ''' Indeterminate give False.
    ''' </summary>
    Private Function isNegative(ByVal Request3 As CheckState) As Boolean
        Select Case Request3
            Case CheckState.Indeterminate
                'Not Required
                Return False
            Case CheckState.Checked
                'Required

                Return False
            Case CheckState.Unchecked
                'Unrequired
                Return True
            Case Else
                Return True

        End Select


    End Function

    ''' <summary>
    ''' One filter request; the field order here differs from the order of the serialised string,
    ''' which follows Day_Request_To_String.
    ''' </summary>
    Public Structure Day_Request

        Dim YomChol As CheckState
        Dim CholHaMoed As CheckState
        Dim Shabbath As CheckState
        Dim YomTov As CheckState
        Dim Tzom As CheckState
        Dim RoshChodesh As CheckState
        Dim ErevPesach As CheckState
        Dim ErevShabat As CheckState
        Dim ErevChag As CheckState
        Dim Chanuka As CheckState
        Dim Bahab As CheckState
        Dim YomKipurK As CheckState
        Dim DayDescription As CheckState


        ''' <summary>
        ''' A letter holding an hour count, encoded with HoursToChar and decoded with CharToHours.
        ''' </summary>
        Dim ErevShabbat_Start_Time As Char
        'Added in version 1.3
        Dim IsRt As Byte

        Dim Chanuka_Days As Byte
        Dim DayDescriptionCode As Byte
        Dim DaysBefore As Byte


    End Structure


    ''' <summary>
    ''' Filled by DayProprties; each field is compared in IsVisible with the Day_Request field of
    ''' the same meaning.
    ''' </summary>
    Public Structure Day_Properties
        Dim CholHaMoed As Boolean
        Dim ErevChag As Boolean
        Dim ErevPesach As Boolean
        Dim ErevShabbat As Boolean
        Dim RoshChodesh As Boolean
        Dim Shabbath As Boolean
        Dim Tzom As Boolean
        Dim YomTov As Boolean
        Dim YomChol As Boolean
        Dim Chanuka As Boolean
        Dim Bahab As Boolean
        Dim YomKipurK As Boolean

    End Structure

    ''' <summary>
    ''' Relevant says whether the item takes part at all, Expected is True for a required item and
    ''' False for an excluded one, and Val says whether the day meets that item.
    ''' </summary>
    Public Structure ThreeBoolean
        Dim Relevant As Boolean
        Dim Val As Boolean
        Dim Expected As Boolean
    End Structure

    ''' <summary>
    ''' Returns an all-False record when selShabatTimes is Nothing. Shabbath, YomTov, Chanuka and
    ''' YomChol follow the caller's ConsiderTime; CholHaMoed, ErevPesach, RoshChodesh and Tzom
    ''' always use the plain day; ErevShabbat and ErevChag always use the time window.
    ''' </summary>
    Public Function DayProprties(ByVal SelDate As Civil_Date, ByVal selShabatTimes As cShabatTimes, ByVal TP As PlaceProperties, ByVal ConsiderTime As Boolean, ByVal ErevShabbatHours As Short, ByVal ChanukaDays As Byte, ByVal IsRT As Byte) As Day_Properties

        'version 1.0

        If selShabatTimes Is Nothing Then Return New Day_Properties

        ' The Hebrew date depends on the place's time zone plus its summer offset.
        Dim SelHebDate As Hebrew_Date = CivilDateToHebrew_Date(SelDate, TP.nTimeZone + TP.nSummer)
        Dim tmpHebDate As Hebrew_Date = SelHebDate

        Dim DayProperties As New Day_Properties

        ' shabatStart is the start time and tsShabatStart holds the sunset time, which IsChanuka
        ' uses to roll over to the next day.
        Dim shabatStart As TimeSpan = selShabatTimes.ShabatStartTime(SelDate, TP)
        Dim tsShabatStart As TimeSpan = selShabatTimes.SunSetTime(SelDate, TP)
        Dim tsShabatEnd As TimeSpan = selShabatTimes.ShabatEndTime(SelDate, TP, IsRT)

        Dim tmpConsiderTime As Boolean = False
        Dim considerTimeShabat As Boolean = True
        DayProperties.CholHaMoed = IsCholHamoed(tmpHebDate, IsChool(TP), shabatStart, tsShabatEnd, tmpConsiderTime)
        DayProperties.ErevPesach = IsErevPeshach(tmpHebDate, shabatStart, tsShabatEnd, tmpConsiderTime)
        ' Example with ErevShabbatHours 12 from "M" and a start of 16.5 on DayOfWeek 6: hour 14
        ' gives True; hour 17 fails because IsShabat makes IsChol False; hour 11 fails the
        ' ErevShabbatHours test.
        DayProperties.ErevShabbat = tmpHebDate.DayOfWeek = 6 And IsChol(tmpHebDate, IsChool(TP), shabatStart, tsShabatEnd, considerTimeShabat) And SelDate.Hours > ErevShabbatHours 'shabath end is night
        DayProperties.ErevChag = IsErevChag(tmpHebDate, IsChool(TP), shabatStart, tsShabatEnd, considerTimeShabat) And SelDate.Hours > ErevShabbatHours
        DayProperties.RoshChodesh = IsRoshChodesh(tmpHebDate, shabatStart, tsShabatEnd, tmpConsiderTime)
        DayProperties.Shabbath = IsShabat(SelHebDate, shabatStart, tsShabatEnd, ConsiderTime)
        DayProperties.Tzom = Is_Tzom(tmpHebDate, shabatStart, tsShabatEnd, tmpConsiderTime)
        DayProperties.YomTov = IsChag(SelHebDate, IsChool(TP), shabatStart, tsShabatEnd, ConsiderTime)
        DayProperties.Chanuka = IsChanuka(tmpHebDate, tsShabatStart, ConsiderTime, ChanukaDays)
        DayProperties.Bahab = IsBahab_Not_Consider_Time(tmpHebDate)
        DayProperties.YomKipurK = IsYomKipurK(tmpHebDate)


        ' YomChol uses the caller's ConsiderTime, so with time considered the evening before
        ' Shabbath or a chag is no longer chol.
        DayProperties.YomChol = IsChol(tmpHebDate, IsChool(TP), shabatStart, tsShabatEnd, ConsiderTime)

        Return DayProperties

    End Function
End Module
