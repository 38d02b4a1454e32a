' Produces Hebrew-calendar texts and times: weekly portion names, a Chanukah reading layout, molad
' instants, Omer-count phrases, start and end times for blessing the moon, and civil month titles
' for a Hebrew month. JdMolad turns a Hebrew year and month into a Julian day by counting months
' and multiplying by a fixed month length. Molad_0 and the Begin_Kiddush and End_Kiddush functions
' correct that day with MoladotTimeHef and compare it with sun and moon rise and set times for the
' place. MoladLuah repeats the month count to split the molad into weekday, hour and parts for
' MoladString. CivilMonthTitleOfHebCalendar joins month names through Compare2Dates.
Partial Public Module ModHebDate

    Private Class cText1
        Public Const Fixed As Byte = 0
        Public Const Daily As Byte = 1
        Public Const Weekly As Byte = 7
        Public Const Next_24H As Byte = 24
        Public Const Next_Weekday As Byte = 25
        Public Const Next_Shabbat_Chag As Byte = 71
        Public Const PerParasha As Byte = 52
        Public Const Sefer1 As Byte = 61
        Public Const Sefer2 As Byte = 62
        Public Const Sefer3 As Byte = 63
        Public Const Sefer4 As Byte = 64
        Public Const Sefer5 As Byte = 65
    End Class

    Private Function ParashaPereqToEnglish(ByVal str As String) As String
        Dim chIndex As Short
        Dim enIndex As Short
        chIndex = str.IndexOf("(")
        enIndex = str.IndexOf(")")
        Return ""
    End Function

    ''' <summary>
    ''' Returns a single portion name. It removes the special-Shabbat words and reduces combined
    ''' portions to their first name, then passes the result through ChangeParashaName for TextLang
    ''' 0 or 1. Any other TextLang returns the Hebrew text.
    ''' </summary>
    Public Function OnlyOneParasha(ByVal Hdate As CSS.Hebrew_Date, ByVal Chool As Boolean,
                                   ByVal TextLang As Byte) As String
        Dim tempStr As String
        tempStr = Parasha(Hdate, Chool, False)
        ' Each removed word has a leading space in the search text, so only a word that follows
        ' another word is removed, together with that space.
        tempStr = tempStr.Replace(" זכור", "")
        tempStr = tempStr.Replace(" שקלים", "")
        tempStr = tempStr.Replace(" פרה", "")
        tempStr = tempStr.Replace(" החודש", "")
        tempStr = tempStr.Replace(" הגדול", "")
        ' Abbreviations and paired portions are rewritten after the suffixes are gone. A pair such
        ' as "מטות מסעי" becomes "מטות".
        tempStr = tempStr.Replace("בה״ב", "בהר")
        tempStr = tempStr.Replace("ויקהל פקודי", "ויקהל")
        tempStr = tempStr.Replace("חוקת בלק", "חוקת")
        tempStr = tempStr.Replace("מטות מסעי", "מטות")
        tempStr = tempStr.Replace("נצבים וילך", "נצבים")
        tempStr = tempStr.Replace("תז״מ", "תזריע")
        tempStr = tempStr.Replace("אח״ק", "אח״מ")
        tempStr = tempStr.Replace(" שובה", "")
        ' The second argument of ChangeParashaName differs between TextLang 0 and 1. Any other
        ' value leaves the Hebrew string unchanged.
        Select Case TextLang
            Case 0
                tempStr = ChangeParashaName(tempStr, True)
            Case 1
                tempStr = ChangeParashaName(tempStr, False)
            Case Else
        End Select

        Return tempStr

    End Function

    ''' <summary>
    ''' Like OnlyOneParasha, but paired portions stay whole and only the special-Shabbat suffixes
    ''' are removed. Only TextLang 0 is translated. TextLang 1 and any other value return the Hebrew
    ''' text.
    ''' </summary>
    Public Function ParashaNoAddition(ByVal Hdate As CSS.Hebrew_Date, ByVal Chool As Boolean,
                                      ByVal TextLang As Byte) As String
        Dim tempStr As String
        tempStr = Parasha(Hdate, Chool, False)

        tempStr = tempStr.Replace(" זכור", "")
        tempStr = tempStr.Replace(" שקלים", "")
        tempStr = tempStr.Replace(" פרה", "")
        tempStr = tempStr.Replace(" החודש", "")
        tempStr = tempStr.Replace(" הגדול", "")
        tempStr = tempStr.Replace(" שובה", "")
        Select Case TextLang
            Case 0
                tempStr = ChangeParashaName(tempStr, True)
                ' The Hebrew " שובה" was already removed, but any "/Shuvah" left in the translated
                ' name is stripped here.
                tempStr = tempStr.Replace("/Shuvah", "")
            Case 1
            Case Else
        End Select

        Return tempStr

    End Function

    ''' <summary>
    ''' Builds the reading text from CholKriaa. Wd 7 and Hebrew day 30 or 1 change the layout. With
    ''' any other Wd and day, CholKriaa is returned unchanged. The month is not checked here, so the
    ''' caller decides that the date is in Chanukah.
    ''' </summary>
    Private Function ChanukaKriaa(ByVal CholKriaa As String, ByVal Wd As Short, ByVal Hdate As CSS.Hebrew_Date,
                                  ByVal Chool As Boolean, ByVal EngState As Boolean) As String
        ChanukaKriaa = CholKriaa
        ' With Wd 7 there are two books: the weekly portion without " חנוכה" first, then
        ' CholKriaa.
        If Wd = 7 Then
            ChanukaKriaa = "ספר א' - " & Parasha(Hdate, Chool, False).Replace(" חנוכה", "")
            ChanukaKriaa = ChanukaKriaa & vbCrLf & "ספר ב' - " & CholKriaa
            ' In English the Hebrew text built just above is replaced completely.
            If EngState Then
                ChanukaKriaa = "Sefer A - " & ParashaEng(Hdate, Chool)
                ChanukaKriaa = ChanukaKriaa & vbCrLf & "Sefer B - " & CholKriaa
            End If
        End If
        ' A day of 30 or 1 overrides what the Wd 7 step built. For example, Wd 3 with Day 30 in
        ' Hebrew gives "ספר א' - צו את בני ישראל(במדבר כח,א)", a line break, then "ספר ב' - " and
        ' CholKriaa. With Wd 7 there are three books.
        If Hdate.Day = 30 Or Hdate.Day = 1 Then
            If Wd = 7 Then
                If EngState Then
                    ChanukaKriaa = "Sefer A - " & ParashaEng(Hdate, Chool)
                    ChanukaKriaa = ChanukaKriaa & vbCrLf & "Sefer B - Beyom Hashabat"
                    ChanukaKriaa = ChanukaKriaa & "(Bamidbar 28,9)"
                    ChanukaKriaa = ChanukaKriaa & vbCrLf & "Sefer C - " & CholKriaa
                Else
                    ChanukaKriaa = "ספר א' - " & Parasha(Hdate, Chool, False).Replace(" חנוכה", "")
                    ChanukaKriaa = ChanukaKriaa & vbCrLf & "ספר ב' - וביום השבת"
                    ChanukaKriaa = ChanukaKriaa & "(במדבר כח,ט)"
                    ChanukaKriaa = ChanukaKriaa & vbCrLf & "ספר ג' - " & CholKriaa
                End If
            Else
                If EngState Then
                    ChanukaKriaa = "Sefer A - Tzav Et Bne Israel"
                    ChanukaKriaa = ChanukaKriaa & "(Bamidbar 28,1)"
                    ChanukaKriaa = ChanukaKriaa & vbCrLf & "Sefer B - " & CholKriaa
                Else
                    ChanukaKriaa = "ספר א' - צו את בני ישראל"
                    ChanukaKriaa = ChanukaKriaa & "(במדבר כח,א)"
                    ChanukaKriaa = ChanukaKriaa & vbCrLf & "ספר ב' - " & CholKriaa
                End If

            End If
        End If

    End Function

    ''' <summary>
    ''' Returns the Julian day of the molad. It adds whole 19-year cycles of 235 months, the months
    ''' of the earlier years in the current cycle, and Hm − 1, then multiplies the total by the
    ''' month length held in Parts.
    ''' </summary>
    Public Function JdMolad(ByVal Hy As Short, ByVal Hm As Short) As Double

        '*********************************************************
        '*  Calculate JD of Molad of Hebrew Month Hm of Year Hy  *
        '*********************************************************
        Dim Y As Short
        Dim nMonthIter As Short
        Dim i As Short
        Dim M As Short
        Dim Parts As Double
        Dim Months As Integer

        Dim BaseJD As Double

        BaseJD = 347997.38287037
        ' Y counts complete cycles before year Hy, and M counts the years already passed in the
        ' current cycle. For Hy = 20, Y = 1 and M = 0, so the months come to 235 + Hm − 1.
        Y = Int((Hy - 1) / 19)
        M = Hy - 1 - Y * 19
        nMonthIter = 0
        ' IsLeap gets the position i inside the cycle, from 1 to M, not the absolute year. For M =
        ' 4 the result is 48 plus one for each i that IsLeap accepts.
        For i = 1 To M
            nMonthIter = nMonthIter + 12
            If IsLeap(i * 1) Then
                nMonthIter = nMonthIter + 1
            End If
        Next
        ' Hm is a 1-based month number inside year Hy, so month 1 adds nothing.
        Months = Y * 235 + nMonthIter + Hm - 1
        Parts = 29.53059413580247
        ' The result is a fractional Julian day. Callers convert it to local time with the place's
        ' time zone.
        Return BaseJD + Months * Parts

    End Function


    '************************************************************************************************
    '* Calculte Molad and delay for Hebrew Month HM in the year HY and update ref variables          *
    '************************************************************************************************

    Public Sub MoladLuah(ByRef Hy As Short, ByRef Hm As Short, ByRef DayMol As Short,
                         ByRef HoursMol As Short, ByRef HelekMol As Short,
                         ByRef DaysF1 As Double)
        Dim Y As Short
        Dim j As Short
        Dim M As Short
        Dim Parts As Double
        Dim Months As Integer
        Dim HefDHelek As Double

        Dim Lp As CSS.PlaceProperties
        Dim i As Short
        ' Counts months exactly as JdMolad does. Only Hy and Hm are read; DayMol, HoursMol,
        ' HelekMol and DaysF1 are written for the caller.
        Y = Int((Hy - 1) / 19)
        M = Hy - 1 - (Y * 19)
        j = 0
        For i = 1 To M
            j = j + 12
            If IsLeap(i) Then j = j + 1
        Next i
        Months = (Y * 235) + j + Hm - 1
        Parts = 29.53059413580247
        ' DaysF1 is the day count since the cycle start plus two fixed fractions of a day. BaseJD
        ' is not added here, unlike in JdMolad.
        DaysF1 = Months * Parts + 0.20833333333333334 + 0.00787037037037037
        ' Lp is a local with a fixed time zone of 2 and no summer shift, so the weekday does not
        ' depend on the user's place.
        Lp.nTimeZone = 2
        Lp.nSummer = 0
        ' DayMol is the weekday that JdToDay returns for the shifted day count. It is later kept
        ' in the range 1 to 7.
        DayMol = ModCivilDate.JdToDay(DaysF1 + 1.41666666 - 2, (Lp.nSummer + Lp.nTimeZone))
        HefDHelek = modMathematics.Fnw1(DaysF1)
        ' The fraction from Fnw1 becomes whole hours, and the rest of the hour becomes parts at
        ' 1080 per hour. For a fraction of 0.5, the hours are 12 and the parts 0.
        HoursMol = Int(HefDHelek * 24)
        HelekMol = CShort((HefDHelek - (HoursMol / 24)) * 24 * 1080)
        ' CShort rounds, so a remainder just under an hour can give 1080 parts. That carries to
        ' the next hour, and hour 24 carries to the next day.
        If HelekMol = 1080 Then
            HelekMol = 0
            HoursMol = HoursMol + 1
        End If
        If HoursMol = 24 Then
            HoursMol = 0
            DayMol = DayMol + 1
        End If
        ' A carry from weekday 7 gives 8, which wraps to 1.
        If DayMol = 8 Then
            DayMol = 1
        End If

    End Sub


    ''' <summary>
    ''' Returns the sefira pair for Omer day Num. Num 0 or above 49 gives an empty string.
    ''' </summary>
    Public Function Sphirot(ByVal Num As Short) As String

        'Check if argument ok     'Bad arg? Then exit
        If Num = 0 Or Num > 49 Then Return ""

        Dim Sphira() As String = New String() {"", "חסד", "גבורה", "תפארת", "נצח", "הוד", "יסוד", "מלכות"}
        Dim Sheva As Short
        Dim Yom As Short

        ' The week number runs 1 to 7, and the day in the week runs 1 to 7, with 0 mapped to 7.
        ' For Num 10 the week is 2 and the day 3, so the result is "תפארת שבגבורה".
        Sheva = Int((Num - 1) / 7) + 1
        Yom = Num Mod 7
        If Yom = 0 Then
            Yom = 7
        End If

        Return Sphira(Yom) & " שב" & Sphira(Sheva)

    End Function

    ''' <summary>
    ''' Builds the Hebrew sentence for Omer day Num in the wording of נוסח. Num 0 or above 49, or an
    ''' unknown נוסח, returns an empty string. For Nusach_Ashkanz, BaomerStr replaces the closing
    ''' word when it is not empty.
    ''' </summary>
    Public Function SphiratHaomer(ByVal Num As Short, ByVal נוסח As String, Optional BaomerStr As String = "") As String
        Dim Sheva As Short
        Dim Yom As Short
        Dim i As Short
        Dim ShevaStr, ShevaStr1, YomStr, YomStrTemp As String

        SphiratHaomer = ""
        If Num = 0 Or Num > 49 Then Exit Function

        Dim Shavua() As String = New String() _
            {"", "שבוע אחד", "שני שבועות", "שלשה שבועות", "ארבעה שבועות",
            "חמשה שבועות", "ששה שבועות", "שבעה שבועות"}
        Dim Eser() As String = New String() _
            {"", "יום אחד", "שני ימים", "שלשה ימים", "ארבעה ימים", "חמשה ימים", "ששה ימים",
             "שבעה ימים", "שמנה ימים", "תשעה ימים", "עשרה ימים", "אחד עשר יום",
             "שנים עשר יום",
             "שלשה עשר יום", "ארבעה עשר יום", "חמשה עשר יום", "ששה עשר יום",
             "שבעה עשר יום",
             "שמונה עשר יום", "תשעה עשר יום"}
        Dim Eser1() As String = New String() {"", "עשר", "עשרים", "שלושים", "ארבעים"}
        Dim Yomimiim() As String = New String() {"", "אחד", "שנים", "שלושה", "ארבעה", "חמשה", "ששה",
                                                 "שבעה", "שמונה", "תשעה"}

        YomStr = ""
        ShevaStr1 = ""
        ShevaStr = ""
        YomStrTemp = " "
        ' Sheva holds whole weeks and Yom holds leftover days. For Num 23 these are 3 and 2.
        Sheva = Int(Num / 7)
        Yom = Num Mod 7
        ' Below 20 the day phrase comes whole from Eser. From 20 up it is built from units and
        ' tens, so 23 gives "היום שלושה ועשרים יום" and 20 gives "היום עשרים יום".
        If Num < 20 Then
            YomStr = "היום " & Eser(Num)
        Else
            YomStr = "היום " & Eser1(Int(Num / 10))
            i = Num Mod 10
            If i > 0 Then
                YomStr = "היום " & Yomimiim(i) & YomStrTemp & "ו" & Eser1(Int(Num / 10))
            End If

            YomStr = YomStr & YomStrTemp & "יום"
        End If

        ' The week clause appears only from day 7 on. Day 7 gives "שהם שבוע אחד", and day 23 gives
        ' "שהם שלשה שבועות ושני ימים".
        If Num > 6 Then
            ShevaStr1 = "שהם" & YomStrTemp
            ShevaStr = Shavua(Sheva) & YomStrTemp
            If Yom > 0 Then ShevaStr = ShevaStr & "ו" & Eser(Yom) & YomStrTemp
        End If

        ' The Sefaradi wording puts the closing word before the week clause. The other wordings
        ' put it at the end.
        Select Case נוסח
            Case Nusach_Chabad, Nusach_Sefarad
                SphiratHaomer = YomStr & YomStrTemp & ShevaStr1 & ShevaStr & YomStrTemp & "לעומר"
            Case Nusach_Ashkanz
                If BaomerStr = "" Then
                    SphiratHaomer = YomStr & YomStrTemp & ShevaStr1 & ShevaStr & YomStrTemp & "בעומר"
                Else
                    SphiratHaomer = YomStr & YomStrTemp & ShevaStr1 & ShevaStr & YomStrTemp & BaomerStr
                End If
            Case Nusach_Sefaradi
                SphiratHaomer = YomStr & YomStrTemp & "לעומר" & YomStrTemp & ShevaStr1 & YomStrTemp &
                                ShevaStr
            Case Else

        End Select
        ' Empty parts joined with single-space separators leave runs of two or three spaces. Day
        ' 5, for example, has no week clause. These two passes reduce the runs to one space.
        SphiratHaomer = SphiratHaomer.Replace("   ", " ")
        SphiratHaomer = SphiratHaomer.Replace("  ", " ")

    End Function

    ''' <summary>
    ''' Formats the molad of month Hm in year Hy as weekday, clock time and remaining parts. The
    ''' wording depends on MyLanguage and ucDaily.
    ''' </summary>
    Public Function MoladString _
        (ByVal Hy As Short, ByVal Hm As Short, ByVal MyLanguage As Byte, Optional _
                                                                           ByVal ucDaily As Boolean =
                                                                               False) As String

        Dim GregMolad As DateTime
        '
        '===Var for GerMolad
        Dim JalosD, JalosH, JalosHelek, GregMin As Short
        Dim daysJulian As Double
        '===
        Dim tempCalc As Double
        Dim DayNightStr As String
        '
        '===
        MoladLuah(Hy, Hm, JalosD, JalosH, JalosHelek, daysJulian)
        ' At 18 parts per minute, 500 parts become 27 minutes, with 14 parts left over for
        ' display.
        GregMin = Int(JalosHelek / 18)
        tempCalc = JalosHelek - (GregMin * 18)
        JalosHelek = tempCalc
        tempCalc = JalosH
        ' The hour is shifted for display: hours up to 6 gain 18 and later hours lose 6. For
        ' example, 3 becomes 21 and 10 becomes 4.
        If JalosH <= 6 Then
            tempCalc = JalosH + 18
        Else
            tempCalc = JalosH - 6
        End If
        ' DayNightStr depends on the hour before that shift. JalosH from 12 up gives "יום", and
        ' below 12 gives "ליל".
        If JalosH >= 12 Then
            DayNightStr = "יום"
        Else
            DayNightStr = "ליל"
        End If

        ' The ucDaily form puts the time on its own line in Hebrew and uses "o'clock" and
        ' "chalakim" in other languages.
        If Not ucDaily Then
            MoladString = "המולד "
            Select Case MyLanguage
                Case 1, 5    'Hebrew/yiddish
                    MoladString = MoladString & DayNightStr & " " & ModCivilDate.WeekDayNameLang(Int(JalosD), MyLanguage)
                Case Else
                    MoladString = MoladString & (ModCivilDate.WeekDayNameLang(Int(JalosD), MyLanguage)) & vbCrLf
            End Select
            ' A fixed date only carries the hours and minutes into Format. The format shows the
            ' time alone, so a shifted hour of 24 appears as 0:00.
            GregMolad = New DateTime(2000, 1, 1)
            GregMolad = GregMolad.AddHours(tempCalc)
            GregMolad = GregMolad.AddMinutes(GregMin)
            MoladString = MoladString & Format(GregMolad, " H:mm")
            MoladString = MoladString & "  " & JalosHelek & " חלק'"
        Else
            MoladString = "המולד "
            Select Case MyLanguage
                Case 1, 5    'Hebrew/yiddish
                    MoladString = MoladString & DayNightStr & " " & ModCivilDate.WeekDayNameLang(Int(JalosD), MyLanguage) & " "
                Case Else
                    MoladString = MoladString & "will be on " & ModCivilDate.WeekDayNameLang(Int(JalosD), MyLanguage) & " "
            End Select
            GregMolad = New DateTime(2000, 1, 1)
            GregMolad = GregMolad.AddHours(tempCalc)
            GregMolad = GregMolad.AddMinutes(GregMin)
            ' Only MyLanguage 1 and 5 get the Hebrew wording. Every other value gets the English
            ' one.
            Select Case MyLanguage
                Case 1, 5    'Hebrew/yiddish
                    MoladString = MoladString & vbCrLf & "בשעה" & Format(GregMolad, " H:mm") & " "
                    MoladString = MoladString & "ו - " & JalosHelek & " חלקים"
                Case Else
                    MoladString = MoladString & Format(GregMolad, "H:mm") & "o'clock "
                    MoladString = MoladString & JalosHelek & " chalakim"
            End Select
        End If
    End Function

    ''' <summary>
    ''' Returns the molad as a local civil date, with its time in the message.
    ''' </summary>
    Public Function Molad_0 _
        (ByVal Hy As Short, ByVal Hm As Short, ByVal TP As CSS.PlaceProperties, ByVal MyLanguage As Byte) _
        As CSS.Date_And_Message

        Dim hefmolad As Double
        Dim NSo As Short
        Dim NMo As Short
        Dim NDa As Short
        Dim HBe As Single

        hefmolad = JdMolad(Hy, Hm)
        ' The JdMolad value is corrected by MoladotTimeHef in the selected mode before conversion.
        hefmolad = hefmolad - ModAstroFunction.MoladotTimeHef(hefmolad, ModAstroFunction.SelMoladotTimeMode)
        ' NJDTLD applies the place's zone and summer shift. HBe receives the local hour used by
        ' both dDate and the text.
        Call ModCivilDate.NJDTLD(hefmolad, TP.nTimeZone, TP.nSummer, NDa, NMo, NSo, HBe)
        Molad_0.dDate = ModCivilDate.CivilDate(NDa, NMo, NSo, HBe)
        Molad_0.tText = "שעת מולד הלבנה" & Format(ModCivilDate.HoursToDate(HBe), " H:mm:ss")
    End Function

    ''' <summary>
    ''' Finds the start for blessing the moon, beginning 3 days after the corrected molad. Each pass
    ''' tests a candidate instant, and the function leaves the loop only when a message is set.
    ''' </summary>
    Public Function Begin_Kiddush_3 _
        (ByVal Hy As Short, ByVal Hm As Short, ByVal TP As CSS.PlaceProperties, ByVal MyLanguage As Byte) _
        As CSS.Date_And_Message
        Dim hefmolad As Double
        Dim GrDa As Short
        Dim GrMo As Short
        Dim GrSo As Short
        Dim GrHBe As Single
        Dim ShkiaH As Single
        Dim Guf As Double
        Dim NSo2 As Short
        Dim NMo2 As Short
        Dim NDa2 As Short
        Dim NDa As Short
        Dim NMo As Short
        Dim NSo As Short
        Dim WeekDay As Short
        Dim AddChag As Boolean

        hefmolad = JdMolad(Hy, Hm)
        hefmolad = hefmolad - ModAstroFunction.MoladotTimeHef(hefmolad, ModAstroFunction.SelMoladotTimeMode)
        ' Every later pass in the loop starts from this candidate, advanced half a day each time.
        hefmolad = hefmolad + 3
CheckLoop:
        ' AddChag is reset on each pass. Weekday value 6, or a following day that Chag marks as
        ' "חג", each push the candidate one day later and set it.
        WeekDay = ModCivilDate.JdToDay(hefmolad, TP.nSummer + TP.nTimeZone)
        AddChag = False
        If WeekDay = 6 Then
            hefmolad = hefmolad + 1
            AddChag = True
        End If
        ' NJDTHD also writes GrHBe here, but NJDTLD overwrites it before GrHBe is read.
        Call NJDTHD(hefmolad + 1, TP.nTimeZone, TP.nSummer, NDa, NMo, NSo, GrHBe)
        If ModHebDate.Chag(NDa, NMo, NSo, ModCivilDate.IsChool(TP)) = "חג" Then
            hefmolad = hefmolad + 1
            AddChag = True
        End If
        ' dDate is rewritten on every pass, so the last pass decides the date returned.
        Call ModCivilDate.NJDTLD(hefmolad, TP.nTimeZone, TP.nSummer, GrDa, GrMo, GrSo, GrHBe)
        Begin_Kiddush_3.dDate = ModCivilDate.CivilDate(GrDa, GrMo, GrSo, GrHBe)
        Call ModAstroFunction.Set_Rise_JD(hefmolad, TP, "Sun", -0.833, "Rising", "Nearest")
        ' The rising call's result is discarded. The setting time's local hour goes into ShkiaH,
        ' the last argument of NJDTLD.
        Guf = ModAstroFunction.Set_Rise_JD(hefmolad, TP, "Sun", -0.833, "Setting", "Nearest")
        Call ModCivilDate.NJDTLD(Guf, TP.nTimeZone, TP.nSummer, NSo2, NMo2, NDa2, ShkiaH)

        ' A candidate hour before sunset, or a postponed candidate, gives the text without a time
        ' and returns.
        If GrHBe < ShkiaH Or AddChag Then
            Begin_Kiddush_3.tText = "מברכין הלבנה בערב"
            Exit Function
        End If

        ' The moon's setting is searched with an altitude built from its parallax at the
        ' candidate.
        Guf = ModAstroFunction.Set_Rise_JD(hefmolad, TP, "Moon", 0.7275 * modKiddush.MoonParallax(hefmolad, TP) - 0.5667, "Setting", "Nearest")

        ' If the moon sets after the candidate, the message includes the candidate's clock time.
        ' Otherwise the candidate moves half a day and is tested again.
        If Guf > hefmolad Then

            If AddChag Then
                Begin_Kiddush_3.tText = "מברכין הלבנה בערב"
                Exit Function
            End If
            Begin_Kiddush_3.tText = "מברכין הלבנה בערב" _
                                    & " החל מ-" & Format(ModCivilDate.HoursToDate(GrHBe), "H:mm")
            Exit Function
        End If
        hefmolad = hefmolad + 0.5
        GoTo CheckLoop

    End Function

    ''' <summary>
    ''' The same start rule from 7 days after the corrected molad, with one pass and no moon check.
    ''' </summary>
    Public Function Begin_Kiddush_7 _
        (ByVal Hy As Short, ByVal Hm As Short, ByVal TP As CSS.PlaceProperties, ByVal MyLanguage As Byte) _
        As CSS.Date_And_Message
        Dim hefmolad As Double
        Dim GrDa As Short
        Dim GrMo As Short
        Dim GrSo As Short
        Dim GrHBe As Single
        Dim nHbe As Single
        Dim Guf As Double
        Dim Guf1 As Double
        Dim NSo2 As Short
        Dim NMo2 As Short
        Dim NDa2 As Short
        Dim NSo As Short
        Dim NMo As Short
        Dim NDa As Short
        Dim WeekDay As Short
        Dim AddChag As Boolean

        hefmolad = JdMolad(Hy, Hm)
        hefmolad = hefmolad - ModAstroFunction.MoladotTimeHef(hefmolad, ModAstroFunction.SelMoladotTimeMode)
        ' Weekday value 6, or a following day that Chag marks as "חג", still move the candidate by
        ' one day each.
        hefmolad = hefmolad + 7
        WeekDay = ModCivilDate.JdToDay(hefmolad, TP.nSummer + TP.nTimeZone)

        AddChag = False
        If WeekDay = 6 Then
            hefmolad = hefmolad + 1
            AddChag = True
        End If

        Call NJDTHD(hefmolad + 1, TP.nTimeZone, TP.nSummer, NDa, NMo, NSo, GrHBe)
        If ModHebDate.Chag(NDa, NMo, NSo, ModCivilDate.IsChool(TP)) = "חג" Then
            hefmolad = hefmolad + 1
            AddChag = True
        End If
        Call ModCivilDate.NJDTLD(hefmolad, TP.nTimeZone, TP.nSummer, GrDa, GrMo, GrSo, GrHBe)
        Begin_Kiddush_7.dDate = ModCivilDate.CivilDate(GrDa, GrMo, GrSo, GrHBe)
        Guf1 = ModAstroFunction.Set_Rise_JD(hefmolad, TP, "Sun", -0.833, "Rising", "Nearest")
        Guf = ModAstroFunction.Set_Rise_JD(hefmolad, TP, "Sun", -0.833, "Setting", "Nearest")
        Call ModCivilDate.NJDTLD(Guf, TP.nTimeZone, TP.nSummer, NSo2, NMo2, NDa2, nHbe)
        ' For the month named "מנחם אב" the text is empty, while dDate is still set.
        If HebMonthNameHeb(Hy, Hm, False) = "מנחם אב" Then
            Begin_Kiddush_7.tText = ""
        Else
            ' An hour before sunset, or a postponed candidate, gives no time in the text.
            ' Otherwise the candidate's time is appended.
            If GrHBe < nHbe Then
                Begin_Kiddush_7.tText = "מברכין הלבנה בערב"
            Else
                If AddChag Then
                    Begin_Kiddush_7.tText = "מברכין הלבנה בערב"
                Else
                    Begin_Kiddush_7.tText = "מברכין הלבנה בערב" _
                                            & " החל מ-" & Format(ModCivilDate.HoursToDate(GrHBe), "H:mm")
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Finds the end of the period for blessing the moon at half a month after the molad. Depending
    ''' on the hour and weekday, the date stays the same or moves back 1 or 2 days.
    ''' </summary>
    Public Function End_Kiddush _
        (ByVal Hy As Short, ByVal Hm As Short, ByVal TP As CSS.PlaceProperties, ByVal MyLanguage As Byte) _
        As CSS.Date_And_Message

        Dim hefDay As Short
        Dim hefmolad As Double
        Dim NSo As Short
        Dim NMo As Short
        Dim NDa As Short
        Dim HBe As Single
        Dim NSo1 As Short
        Dim NMo1 As Short
        Dim NDa1 As Short
        Dim NSo2 As Short
        Dim NMo2 As Short
        Dim NDa2 As Short
        Dim SheMh As Single
        Dim Guf As Double
        Dim Guf1 As Double
        Dim ShkiaH As Single

        hefmolad = JdMolad(Hy, Hm)
        ' Half of the same month length used in JdMolad is added before the MoladotTimeHef
        ' correction, so the correction is evaluated at mid-month.
        hefmolad = hefmolad + 29.53059413580247 / 2
        hefmolad = hefmolad - ModAstroFunction.MoladotTimeHef(hefmolad, ModAstroFunction.SelMoladotTimeMode)
        hefDay = ModCivilDate.JdToDay(hefmolad, TP.nSummer + TP.nTimeZone)

        ' HBe is the local hour of the mid-month instant. It is compared below with the sunrise
        ' hour SheMh and the sunset hour ShkiaH, which are found nearest that instant.
        Call ModCivilDate.NJDTLD(hefmolad, TP.nTimeZone, TP.nSummer, NDa, NMo, NSo, HBe)

        Guf = ModAstroFunction.Set_Rise_JD(hefmolad, TP, "Sun", -0.833, "Rising", "Nearest")
        Guf1 = ModAstroFunction.Set_Rise_JD(hefmolad, TP, "Sun", -0.833, "Setting", "Nearest")
        Call ModCivilDate.NJDTLD(Guf1, TP.nTimeZone, TP.nSummer, NSo2, NMo2, NDa2, ShkiaH)
        Call ModCivilDate.NJDTLD(Guf, TP.nTimeZone, TP.nSummer, NSo1, NMo1, NDa1, SheMh)

        ' After sunset the end time is shown, except on weekday value 6. In that case the date
        ' moves back a day and the text says the whole night.
        If HBe > ShkiaH Then
            If hefDay = 6 Then
                End_Kiddush.tText = "ס^ז קידוש לבנה כל הלילה"
                hefmolad = hefmolad - 1
            Else
                End_Kiddush.tText = Format(ModCivilDate.HoursToDate(HBe), "H:mm") _
                                    & " ס^ז קידוש לבנה"
            End If
        Else
            ' Between sunrise and sunset the text says the whole night, and the date moves back 2
            ' days on weekday value 7 or 1 day otherwise.
            If HBe > SheMh Then
                If hefDay = 2 Then hefDay = hefDay
                End_Kiddush.tText = "ס^ז קידוש לבנה כל הלילה"
                If hefDay = 7 Then
                    hefmolad = hefmolad - 2
                Else
                    hefmolad = hefmolad - 1
                End If

            Else
                ' Before sunrise the date stays and the text gives the time with "לפנות בוקר".
                ' Weekday value 7 instead moves back 2 days with the whole-night text.
                If hefDay = 7 Then
                    hefmolad = hefmolad - 2
                    End_Kiddush.tText = "ס^ז קידוש לבנה כל הלילה"
                Else
                    hefmolad = hefmolad 'important!!
                    End_Kiddush.tText = Format(ModCivilDate.HoursToDate(HBe), "H:mm") _
                                        & " לפנות בוקר ס^ז קידוש לבנה"
                End If
            End If
        End If

        ' The date is taken from the adjusted day, while the time in the text is the hour from
        ' before the adjustment.
        Call ModCivilDate.NJDTLD(hefmolad, TP.nTimeZone, TP.nSummer, NDa, NMo, NSo, HBe)
        End_Kiddush.dDate = ModCivilDate.CivilDate(NDa, NMo, NSo, HBe)
        ' Each "^" in the text is turned into "״" here.
        End_Kiddush.tText = End_Kiddush.tText.Replace("^", "״")
    End Function

    ''' <summary>
    ''' End_Kiddush's rules applied to a point 15 days after the molad.
    ''' </summary>
    Public Function End_Kiddush_15 _
        (ByVal Hy As Short, ByVal Hm As Short, ByVal TP As CSS.PlaceProperties, ByVal MyLanguage As Byte) _
        As CSS.Date_And_Message

        Dim hefmolad As Double
        Dim NSo As Short
        Dim NMo As Short
        Dim NDa As Short
        Dim HBe As Single
        Dim NSo1 As Short
        Dim NMo1 As Short
        Dim NDa1 As Short
        Dim NSo2 As Short
        Dim NMo2 As Short
        Dim NDa2 As Short
        Dim SheMh As Single
        Dim Guf As Double
        Dim Guf1 As Double
        Dim ShkiaH As Single
        Dim WeekDay As Short

        hefmolad = JdMolad(Hy, Hm)
        hefmolad = hefmolad - ModAstroFunction.MoladotTimeHef(hefmolad, ModAstroFunction.SelMoladotTimeMode)
        ' The correction is applied first and then 15 days are added, which is the reverse of
        ' End_Kiddush's order.
        hefmolad = hefmolad + 15
        WeekDay = ModCivilDate.JdToDay(hefmolad, TP.nSummer + TP.nTimeZone)

        Call ModCivilDate.NJDTLD(hefmolad, TP.nTimeZone, TP.nSummer, NDa, NMo, NSo, HBe)

        Guf = ModAstroFunction.Set_Rise_JD(hefmolad, TP, "Sun", -0.833, "Rising", "Nearest")
        Guf1 = ModAstroFunction.Set_Rise_JD(hefmolad, TP, "Sun", -0.833, "Setting", "Nearest")
        Call ModCivilDate.NJDTLD(Guf1, TP.nTimeZone, TP.nSummer, NSo2, NMo2, NDa2, ShkiaH)
        Call ModCivilDate.NJDTLD(Guf, TP.nTimeZone, TP.nSummer, NSo1, NMo1, NDa1, SheMh)

        ' Same three cases as End_Kiddush: after sunset, between sunrise and sunset, and before
        ' sunrise.
        If HBe > ShkiaH Then
            If WeekDay = 6 Then
                End_Kiddush_15.tText = "ס^ז קידוש לבנה כל הלילה"
                hefmolad = hefmolad - 1
            Else
                End_Kiddush_15.tText = Format(ModCivilDate.HoursToDate(HBe), "H:mm") _
                                       & " ס^ז קידוש לבנה"
            End If
        Else
            If HBe > SheMh Then
                If WeekDay = 2 Then WeekDay = WeekDay
                End_Kiddush_15.tText = "ס^ז קידוש לבנה כל הלילה"
                If WeekDay = 7 Then
                    hefmolad = hefmolad - 2
                Else
                    hefmolad = hefmolad - 1
                End If

            Else
                If WeekDay = 7 Then
                    hefmolad = hefmolad - 2
                    End_Kiddush_15.tText = "ס^ז קידוש לבנה כל הלילה"
                Else
                    hefmolad = hefmolad 'important!!
                    End_Kiddush_15.tText = Format(ModCivilDate.HoursToDate(HBe), "H:mm") _
                                           & " לפנות בוקר ס^ז קידוש לבנה"
                End If
            End If
        End If

        Call ModCivilDate.NJDTLD(hefmolad, TP.nTimeZone, TP.nSummer, NDa, NMo, NSo, HBe)
        End_Kiddush_15.dDate = ModCivilDate.CivilDate(NDa, NMo, NSo, HBe)
        End_Kiddush_15.tText = End_Kiddush_15.tText.Replace("^", "״")
    End Function


    ''' <summary>
    ''' Titles a Hebrew month by the civil months it covers. For the "Hebrew" type the title spans
    ''' from the first civil month to the last. Any other type gives only the first civil month,
    ''' with its year if withYear is set.
    ''' </summary>
    Public Function CivilMonthTitleOfHebCalendar _
        (ByVal selHebDate As CSS.Hebrew_Date, ByVal MonthType As String, ByVal selLanguage As Byte,
         ByVal withYear As Boolean) As String

        Dim firstDay As CSS.Hebrew_Date
        Dim lastDay As CSS.Hebrew_Date
        Dim firstMonthDate As CSS.Civil_Date
        Dim lastMonthDate As CSS.Civil_Date
        Dim FirstMonthName As String
        Dim FirstYear As String
        Dim LastMonthName As String
        Dim LastYear As String

        'first day of hebrew month (day = 1)
        firstDay = selHebDate
        ' The first day is day 1 of the selected month and the last day is its day count, both at
        ' hour 12, before conversion to civil dates.
        firstDay.Day = 1
        firstDay.Hours = 12
        firstMonthDate = HebDateToCivilDate(firstDay, 0)
        '************************************
        lastDay = selHebDate
        lastDay.Hours = 12
        lastDay.Day = HebMonthDaysCount(selHebDate.Year, selHebDate.Month)
        lastMonthDate = HebDateToCivilDate(lastDay, 0)

        FirstMonthName = ModCivilDate.LangLoaziMonthName(firstMonthDate.Month, selLanguage)
        FirstYear = firstMonthDate.Year.ToString
        LastMonthName = ModCivilDate.LangLoaziMonthName(lastMonthDate.Month, selLanguage)
        LastYear = lastMonthDate.Year.ToString

        ' Only the exact string "Hebrew" gives the range.
        Select Case MonthType
            Case "Hebrew"
                Return Compare2Dates(FirstMonthName, LastMonthName, FirstYear, LastYear, withYear)
            Case Else
                If withYear Then
                    Return FirstMonthName & " " & FirstYear
                Else
                    Return FirstMonthName
                End If
        End Select

    End Function

    ''' <summary>
    ''' Joins two month names, and two years when AddYear is set. The same month gives one name, and
    ''' different months give "First-Last".
    ''' </summary>
    Private Function Compare2Dates _
        (ByVal FirstMonth As String, ByVal LastMonth As String, ByVal FirstYear As String,
                                                                                  ByVal LastYear As String,
         ByVal AddYear As Boolean) As String

        If FirstMonth = LastMonth Then
            Compare2Dates = FirstMonth
        Else
            Compare2Dates = FirstMonth & "-" & LastMonth
        End If 'FirstMonth = LastMonth

        If AddYear Then
            If FirstYear = LastYear Then
                Compare2Dates = Compare2Dates & " " & FirstYear
            Else
                ' When the years differ, a four-character last year loses its first two
                ' characters. "2016" and "2017" become "2016-17". Any "״" in the kept part is
                ' removed.
                If LastYear.Length = 2 Then
                    Compare2Dates = Compare2Dates & " " & FirstYear & "-" & LastYear.Substring(0, 2)
                Else
                    Compare2Dates = Compare2Dates & " " & FirstYear & "-" &
                                    LastYear.Substring(2, LastYear.Length - 2).Replace("״", "")
                End If 'LastYear.Length = 2
            End If 'FirstYear = LastYear
        End If 'AddYear
    End Function

End Module

''' <summary>
''' Holds text constants for hilulot data and reads that data from a spreadsheet file.
''' </summary>
Friend Module modHilulot
    Public Const Hl_HebDay As String = "יום עברי"
    Public Const Hl_HebMonth As String = "חודש עברי"
    Public Const Hl_TzadikName As String = "שם הצדיק"
    Public Const Hl_Litaee As String = "ליטאי"
    Public Const Hl_Chasidi As String = "חסידי"
    Public Const Hl_Sefaradi As String = "ספרדי"
    Public Const Hl_Temani As String = "תימני"
    Public Const Hl_Tziyoni As String = "ציוני"

    ''' <summary>
    ''' The whole read is delegated to ModFiles.ImportFromExcel, and its table is returned as is.
    ''' </summary>
    Public Function OpenHilulotFile(ByVal filename As String) As DataTable
        Return ModFiles.ImportFromExcel(filename, "")

    End Function
End Module
