' Computes, for a given date, the day's or week's portion of several study cycles and returns it
' as display text. Most functions turn the date into a day count from a fixed starting date,
' reduce it modulo the cycle length, and use the remainder to index a table. Each table is either
' written into a Static array or parsed once from an embedded text resource and kept in a module
' field or Static local; nothing in this module clears these caches. Many functions first return
' "" when Password_Is_True is false, and return "לא נהג" for dates before a cycle's start. Weekly
' variants call the daily logic for the first and last day of the week and join the two results:
' MishnaYomitStrings feeds both mishna formatters, DafYomi feeds WeeklyDafYomi, and TargumMasechet
' translates tractate names for languages 0 and 3.
Imports CSS
Public Module ModLimudim

    ''' <summary>
    ''' Line caches for the one-chapter and three-chapter Rambam cycles, split from their resources
    ''' on first use. Rambam1 is also rewritten in place: heading prefixes are added and trailing
    ''' periods removed.
    ''' </summary>
    Dim Rambam1() As String, Rambam3() As String
    ''' <summary>
    ''' Pirke Avot table, parsed once by PirkeAvot_Heb_Res. Rows are indexed by week count and
    ''' columns by year type.
    ''' </summary>
    Dim dtPirke_Avot As DataTable
    ''' <summary>
    ''' MishnaYomitStrings builds SumAllAishnayot as the total of all mishnayot and uses half of it
    ''' as the cycle length. dtMishnayot is the per-mishna table for the yearly lists. AmoodYomi
    ''' builds both amud tables: dtAmoodBably per tractate and dtAmoodBablyAll per side.
    ''' </summary>
    Dim SumAllAishnayot As Int16, dtMishnayot As DataTable, dtAmoodBably, dtAmoodBablyAll As DataTable
    ''' <summary>
    ''' Cached table for Dirshu_Daf_Yomi_BaHalacha. Column 2 of each row is the text returned for
    ''' one day.
    ''' </summary>
    Dim dtDirshu_Daf_Yomi_BaHalacha As DataTable

    ''' <summary>
    ''' Returns the entry for one day of a cycle whose length is the table's row count. Tp shifts JD
    ''' into local time before the day is taken. Details is not read.
    ''' </summary>
    Public Function Dirshu_Daf_Yomi_BaHalacha(JD As Double, Tp As PlaceProperties, Details As String) As String
        If Not Password_Is_True Then Return ""
        Dim Y As Int16, M As Int16, D As Int16, SH As Single
        Dim JDStart As Double
        Dim JDNow As Double
        NJDTLD(JD, Tp.nTimeZone, Tp.nSummer, Y, M, D, SH)
        ' JDNow is rebuilt from the Y, M, D that NJDTLD filled in, with hour 12. This way every
        ' moment of one local day maps to the same day number.
        LDTNJD(JDNow, 0, 0, Y, M, D, 12)
        ' Packs the date into one comparable integer. For example, 2022, 2, 19 gives 20220219,
        ' which is below the limit, so "לא נהג" is returned.
        If (Y * 10000 + M * 100 + D) < 20220220 Then Return "לא נהג"
        If dtDirshu_Daf_Yomi_BaHalacha Is Nothing Then
            dtDirshu_Daf_Yomi_BaHalacha = ConvertStringToDataTable_WithTab(My.Resources.res_Fixed_Texts_Dll.Dirshu_Daf_Yomi_Bahalcha)
        End If
        Dim TotalNumbers As Integer = dtDirshu_Daf_Yomi_BaHalacha.Rows.Count
        ' The day before the start date is position zero, so the start date itself gives n = 1,
        ' the first row.
        JDStart = HebDateToJd(HebrewDate(5782, 6, 19, 12), 0.0F) - 1
        ' Mod keeps the sign of the difference and can give zero. Worked example with 100 rows: a
        ' difference of 100 gives 0, which the next line turns into 100, the last row; 101 gives
        ' 1, row 0.
        Dim n As Double = (JDNow - JDStart) Mod TotalNumbers
        If n <= 0 Then n += TotalNumbers
        Return CStr(dtDirshu_Daf_Yomi_BaHalacha.Rows(CInt(n - 1))(2))

    End Function
    ''' <summary>
    ''' Returns one side (amud) per day, cycling through every side of the tractates listed in the
    ''' resource. Longly or TextLanguage 0 expands abbreviated names.
    ''' </summary>
    Function AmoodYomi(JD As Double, Tp As PlaceProperties, Longly As Boolean, Optional TextLanguage As Byte = 1) As String
        If Not Password_Is_True Then Return ""
        Dim Y As Int16, M As Int16, D As Int16, SH As Single, JDNow As Double
        Dim TotalNumbers As Integer
        Dim JDStart, n As Double
        Dim SS As String = ""
        NJDTLD(JD, Tp.nTimeZone, Tp.nSummer, Y, M, D, SH)
        LDTNJD(JDNow, 0, 0, Y, M, D, 0)
        If (Y * 1000 + M * 100 + D) < 2016710 Then Return "לא נהג"
        ' Any exception while building or reading the tables is caught and ignored, so the caller
        ' receives SS, still "" at that point.
        Try
            ' The first call builds both tables. The running total of the "עמודים" column is
            ' written into "סיכום".
            If dtAmoodBably Is Nothing Then
                dtAmoodBably = ConvertStringToDataTable_WithTab(My.Resources.res_Fixed_Texts_Dll.AmoodYomiBably)
                Dim Cnt As Integer = 0
                For I As Int16 = 0 To dtAmoodBably.Rows.Count - 1
                    Cnt += Val(dtAmoodBably.Rows(I).Item("עמודים"))
                    dtAmoodBably.Rows(I).Item("סיכום") = Cnt.ToString
                Next
                ' One row per side: Cnt holds the sequence number J counted from 0, and Str holds
                ' the display label.
                dtAmoodBablyAll = New DataTable
                dtAmoodBablyAll.Columns.Add("Cnt")
                dtAmoodBablyAll.Columns.Add("Str")
                Dim J As Integer = 0
                For I As Int16 = 0 To dtAmoodBably.Rows.Count - 1
                    Dim NumberOfPages As Integer, ActName As String, NewNameMasechet As String = "", NewLine As DataRow, R As Integer, OOO As String
                    NumberOfPages = CInt(Val(dtAmoodBably.Rows(I).Item("עמודים")))
                    ActName = CStr(dtAmoodBably.Rows(I).Item("גמרא"))
                    For K As Int16 = 1 To NumberOfPages
                        NewLine = dtAmoodBablyAll.NewRow
                        ' K = 1 and 2 both give R = 2, and K = 3 and 4 both give 3. Page numbers
                        ' therefore start at 2, with each odd K the first side of its page.
                        R = CInt(1 + ((K) + (K Mod 2)) / 2)
                        ' This combined resource row is split by side number: sides 1–41, 42–47,
                        ' 48–64 and 65–72 get four separate names, while R keeps counting across
                        ' them.
                        If ActName = "מעילה - מידות" Then
                            Select Case K
                                Case 1 To 41
                                    NewNameMasechet = "מעילה"
                                Case 42 To 47
                                    NewNameMasechet = "קינים"
                                Case 48 To 64
                                    NewNameMasechet = "תמיד"
                                Case 65 To 72
                                    NewNameMasechet = "מידות"
                            End Select
                        Else
                            NewNameMasechet = ActName
                        End If
                        ' Odd side numbers get the first-side suffix and even ones the second-side
                        ' suffix.
                        Select Case (K Mod 2)
                            Case 1 : OOO = " ע""א"
                            Case Else : OOO = " ע""ב"
                        End Select
                        NewLine(0) = J.ToString
                        NewLine(1) = NewNameMasechet & " " & Gim(CShort(R), True) & OOO
                        dtAmoodBablyAll.Rows.Add(NewLine)
                        J += 1
                    Next K
                Next I
            End If
            TotalNumbers = dtAmoodBablyAll.Rows.Count
            ' Same position-zero convention as Dirshu_Daf_Yomi_BaHalacha: the start date maps to
            ' row 0 of dtAmoodBablyAll.
            JDStart = HebDateToJd(HebrewDate(5776, 11, 4, 0), 0.0F) - 1
            n = (JDNow - JDStart) Mod TotalNumbers
            If n <= 0 Then n += TotalNumbers
            SS = CStr(dtAmoodBablyAll.Rows(CInt(n - 1))(1))
            ' Abbreviated tractate names are expanded when long output or language 0 is requested.
            If Longly Or TextLanguage = 0 Then
                SS = SS.Replace("ב״מ", "בבא מציעא")
                SS = SS.Replace("ב״ק", "בבא קמא")
                SS = SS.Replace("ב״ב", "בבא בתרא")
                SS = SS.Replace("סנה'", "סנהדרין")
            End If
        Catch ex As Exception

        End Try
        Return SS

    End Function

    ''' <summary>
    ''' Returns a weekly portion from a tab-separated resource; every day of one week maps to the
    ''' same line.
    ''' </summary>
    Function Zohar_Yomi(selHebdate As Hebrew_Date, TimeZone As Single) As String

        ' Static, so the start date is built only on the first call.
        Static StartDate As Hebrew_Date = HebrewDate(5777, 7, 10, 12)
        Static ZoharLines() As String, ZoharMax As Int32
        If ZoharLines Is Nothing Then
            ZoharLines = My.Resources.Zohar_Yomi_text.Split(Chr(13))
            ZoharMax = ZoharLines.Length - 1
        End If
        Dim rJd As Integer
        Dim SJD As Integer = CInt(HebDateToJd(StartDate, 0))
        Dim NJD As Integer = CInt(HebDateToJd(selHebdate, 0))
        ' Dates before the start are moved forward by whole cycles so the difference is not
        ' negative.
        While NJD < SJD
            NJD += ZoharMax
        End While


        rJd = (NJD - SJD)
        Dim DayOofWeek As Int16
        DayOofWeek = HebDateToDay(selHebdate, TimeZone)
        ' Subtracting DayOofWeek − 1 moves back to the day of the same week for which HebDateToDay
        ' returns 1, so all seven days read one line. Example: 10 days after the start with
        ' DayOofWeek 4 gives 7.
        rJd = rJd - DayOofWeek + 1

        ' A date in the partial week before the start day gives a negative offset and returns "".
        If rJd < 0 Then Return ""
        Dim rJd1 As Int32 = rJd Mod ZoharMax
        Dim Rdr() As String = ZoharLines(rJd1).Split(Chr(9))
        If Rdr.Length < 2 Then Return ""
        ' Columns 6, 7 and 8 supply the name and the two numbers shown.
        Dim Mas1 As String = Rdr(6), P1 As String = Rdr(7), P2 As String = Rdr(8)
        ' A name cell holding a lone double quote repeats the name above it. The loop walks back
        ' to the nearest line that has a real name, while P1 and P2 stay from the current line.
        If Mas1 = """" Then
            Do
                rJd1 -= 1
                Rdr = ZoharLines(rJd1).Split(Chr(9))
                Mas1 = Rdr(6)
            Loop Until Mas1 <> """" Or rJd1 < 0
        End If

        Zohar_Yomi = Mas1 & " " & P1 & " סעיפים " & P2
        ' Removes the line feed left by the split and collapses doubled spaces.
        Zohar_Yomi = Zohar_Yomi.Replace(Chr(10), "").Replace("  ", " ")


    End Function

    ''' <summary>
    ''' Uses the same table and start date as Halacha_Yomit, with its own Static cache. It joins the
    ''' line for the week's first day with the line six days later.
    ''' </summary>
    Function Halacha_Yomit_Weekly(selHebdate As Hebrew_Date, TimeZone As Single, Details As String) As String

        Static StartDate As Hebrew_Date = HebrewDate(5772, 4, 18, 12)
        Static HalachaLines() As String, HalachaMax As Int32
        If HalachaLines Is Nothing Then
            HalachaLines = My.Resources.res_Fixed_Texts_Dll.Halacha_Yomit1.Split(Chr(13))
            HalachaMax = HalachaLines.Length - 1
        End If
        Dim rJd As Integer
        Dim SJD As Integer = CInt(HebDateToJd(StartDate, 0))
        Dim NJD As Integer = CInt(HebDateToJd(selHebdate, 0))
        While NJD < SJD
            NJD += HalachaMax
        End While


        rJd = (NJD - SJD)
        Dim DayOofWeek As Int16
        DayOofWeek = HebDateToDay(selHebdate, TimeZone)
        ' Same week alignment as Zohar_Yomi: every day of a week gets the first day's offset.
        rJd -= DayOofWeek - 1

        If rJd < 0 Then Return ""
        Dim rJd1 As Int32 = rJd Mod HalachaMax
        Dim Rdr() As String = HalachaLines(rJd1).Split(Chr(9))
        ' The end-of-week line is six positions on, wrapped by Mod, so a week that crosses the end
        ' of the table continues from its start.
        rJd += 6
        rJd1 = rJd Mod HalachaMax
        Dim Rdr1() As String = HalachaLines(rJd1).Split(Chr(9))
        If Rdr.Length < 2 Then Return ""

        ' "ספר" returns only the book column: one name when both lines share it, otherwise the end
        ' line's book, a dash, then the start line's book.
        If Details.Trim = "ספר" Then
            If Rdr1(2) = Rdr(2) Then Return Rdr1(2) Else Return Rdr1(2) & "-" & Rdr(2)

        End If
        ' Blanks the end line's book when it matches, so the combined text names the book once.
        If Rdr1(2) = Rdr(2) Then Rdr1(2) = ""
        Dim ss, ss1, tt, tt2 As String
        ss = Rdr(0) : ss1 = Rdr1(0)
        ' Siman and seif cells may be ranges "a-b". The week's span uses the first part of the
        ' start line's ranges and the last part of the end line's ranges. Example: start "10-11"
        ' and end "14-15" give 10 … 15.
        Dim AA() = Split(ss, "-")
        Dim AA1() = Split(ss1, "-")
        tt = Rdr(1) : tt2 = Rdr1(1)
        Dim BB() = Split(tt, "-")
        Dim BB1() = Split(tt2, "-")
        ' A value without a dash is used whole.
        If AA1.Length = 2 Then ss = AA1(1) Else ss = AA1(0)
        If BB1.Length = 2 Then ss1 = BB1(1) Else ss1 = BB1(0)
        Halacha_Yomit_Weekly = Rdr(2) & " " & AA(0) & "," & BB(0) & " - " & Rdr1(2) & " " & ss & "," & ss1
        Halacha_Yomit_Weekly = Halacha_Yomit_Weekly.Replace(Chr(10), "").Replace("  ", " ")


    End Function

    ''' <summary>
    ''' Returns the day's line of the halacha table. Details picks a single column; any other value
    ''' gives a full reference.
    ''' </summary>
    Function Halacha_Yomit(selHebdate As Hebrew_Date, Details As String) As String
        Static StartDate As Hebrew_Date = HebrewDate(5772, 4, 18, 12)
        Static halachaLines() As String, halachaMax As Int32
        If halachaLines Is Nothing Then
            halachaLines = My.Resources.res_Fixed_Texts_Dll.Halacha_Yomit1.Split(Chr(13))
            halachaMax = halachaLines.Length - 1
        End If
        Dim rJd As Integer
        Dim SJD As Integer = CInt(HebDateToJd(StartDate, 0))
        Dim NJD As Integer = CInt(HebDateToJd(selHebdate, 0))
        While NJD < SJD
            NJD += halachaMax
        End While
        ' The day offset modulo the cycle length picks the line. There is no weekday alignment
        ' here.
        rJd = (NJD - SJD) Mod halachaMax
        Dim HL() As String = halachaLines(rJd).Split(Chr(9))
        If HL.Length < 2 Then Return ""
        ' "סימן", "סעיף" and "ספר" return columns 0, 1 and 2 respectively.
        Select Case Details
            Case "סימן"
                Return HL(0).Trim
            Case "סעיף"
                Return HL(1)
            Case "ספר"
                Return HL(2)
            Case Else
                Dim S1, S2, S3 As String
                S1 = HL(0).Trim : S2 = HL(1).Trim : S3 = HL(2).Trim
                Dim AA() = Split(S1, "-")
                Dim BB() = Split(S2, "-")
                Dim SS As String
                ' A single siman gives "book siman seif". A range pairs each siman half with the
                ' matching seif half, as "book a,x - b,y". More than one dash gives "?-?".
                Select Case AA.Length
                    Case 1 : SS = S3 & " " & S1 & " " & S2
                    Case 2 : SS = S3 & " " & AA(0) & "," & BB(0) & " - " & AA(1) & "," & BB(1)
                    Case Else : SS = "?-?"
                End Select
                Return (SS.Replace(Chr(10), ""))

        End Select

    End Function

    ''' <summary>
    ''' Gives the year's place in the seven-year cycle from the remainder mod 7. Example: 5782 Mod 7
    ''' = 0 gives "שנת השמיטה", and 5783 gives remainder 1, the first year.
    ''' </summary>
    Function SevenYears(Hyear As Int16) As String
        Select Case Hyear Mod 7
            Case 1 : Return "שנת מע״ש - ראשונה לשמיטה"
            Case 2 : Return "שנת מע״ש - שניה לשמיטה"
            Case 3 : Return "שנת מ״ע - שלישית לשמיטה"
            Case 4 : Return "שנת מע״ש - רביעית לשמיטה"
            Case 5 : Return "שנת מע״ש - חמישית לשמיטה"
            Case 6 : Return "שנת מ״ע - שישית לשמיטה"
            Case Else : Return "שנת השמיטה"
        End Select

    End Function
    ''' <summary>
    ''' Builds seven lines: one from the weekday, one from the week of the month, one from the month
    ''' and year type, then one each from the units, tens, hundreds and thousands digits of the
    ''' year.
    ''' </summary>
    Function TikunBirurim(JD As Double, TP As PlaceProperties) As String
        If Not Password_Is_True Then Return ""
        Dim hd As Hebrew_Date = JdToHebDate(JD, TP.nTimeZone + TP.nSummer)
        Dim chesod() As String = {"חסד", "גבורה", "תפארת", "נצח", "הוד", "יסוד"}
        Dim Chesod2() As String = {"כתר", "חכמה", "בינה", "חסד", "גבורה", "תפארת", "נצח", "הוד", "יסוד", "מלכות"}
        Dim Possuk() As String = {"חסד", "גבורה", "ת״ת", "נצח", "הוד", "יסוד", "חסד", "גבורה", "תפארת", "נצח", "הוד", "יסוד"}
        Dim Possuk2() As String = {"חסד", "גבורה", "ת״ת", "נצח", "הוד", "יסוד", "יסוד", "חסד", "גבורה", "תפארת", "נצח", "הוד", "יסוד"}
        Dim Possukie2() As String = {"חכמה", "בינה", "ת״ת", "מלכות"}
        Dim DayPossuk() As String = {"חסד", "גבורה", "תפארת", "נצח", "הוד", "יסוד", "מלכות"}
        Dim RocChodesh, RocChodeshPossukie2 As String
        ' Splits the year into digits. Example: 5784 gives Alafim 5, Meot 7, Esrot 8, Yehidot 4.
        Dim Alafim As Int16 = CShort(Int(hd.Year / 1000))
        Dim Meot As Int16 = CShort(Int((hd.Year - Alafim * 1000) / 100))
        Dim Esrot As Int16 = CShort(Int((hd.Year - Alafim * 1000 - Meot * 100) / 10))
        Dim Yehidot = hd.Year - Alafim * 1000 - Meot * 100 - Esrot * 10
        ' A units digit of zero moves the tens down by one. Example: 5780 uses tens 7; 5700 gives
        ' tens 0, then −1, which wraps to 9.
        If Yehidot = 0 Then Esrot -= 1
        If Esrot = -1 Then Esrot = 9
        Dim SS(6) As String, TT, tt1, tt2 As Int16
        tt1 = CShort(JdToDay(JD, TP.nTimeZone + TP.nSummer))
        ' tt1 is used as a 1-based index into the seven DayPossuk names.
        SS(0) = DayPossuk(tt1 - 1)
        ' Days 1 and 30 give "כתר". Other days are grouped by seven from day 2: days 2–8 give
        ' index 0, 9–15 give 1, 16–22 give 2 and 23–29 give 3, matching the four Possukie2
        ' entries.
        If hd.Day <> 1 And hd.Day <> 30 Then
            tt2 = CShort(Int((hd.Day - 2) / 7))
            SS(1) = Possukie2(tt2)
        Else
            SS(1) = "כתר"
        End If
        ' The SignYear result picks the twelve-name Possuk list or the thirteen-name Possuk2 list
        ' by month index. The first and second half of the year's months get different suffix
        ' lines. Any other SignYear result leaves SS(2) unset.
        Select Case SignYear(hd.Year)
            Case "פשוטה"
                SS(2) = Possuk(hd.Month - 1) & vbCrLf
                Select Case hd.Month
                    Case 1 To 6 : SS(2) &= "דמ״ה דמ״ה" & vbCrLf & "ומ״ה דב״ן"
                    Case 7 To 12 : SS(2) &= "דב״ן דמ״ה" & vbCrLf & "ודב״ן דב״ן"
                End Select
            Case "מעוברת"
                SS(2) = Possuk2(hd.Month - 1) & vbCrLf
                Select Case hd.Month
                    Case 1 To 7 : SS(2) &= "דמ״ה דמ״ה" & vbCrLf & "ומ״ה דב״ן"
                    Case 8 To 13 : SS(2) &= "דב״ן דמ״ה" & vbCrLf & "ודב״ן דב״ן"
                End Select
        End Select
        ' Chesod2 has ten names, one per digit 0–9. chesod has six, so only thousands digits 0–5
        ' have a name.
        SS(3) = Chesod2(Yehidot)
        SS(4) = Chesod2(Esrot)
        SS(5) = Chesod2(Meot)
        SS(6) = chesod(Alafim)
        RocChodesh = ""
        ' Every line after the first is prefixed with a line break and "ד".
        For K = 0 To 6
            If K > 0 Then RocChodesh &= vbCrLf & "ד"
            RocChodesh &= SS(K)
        Next
        Return RocChodesh

    End Function

    ''' <summary>
    ''' Formats the MishnaYomitData of the day. Details "פרק" or "משנה" return only that part;
    ''' bShort abbreviates long tractate names.
    ''' </summary>
    Function DailyMishnaYomit(JD As Double, TimeZone As Single, Details As String, Optional bShort As Boolean = True) As String
        If Not Password_Is_True Then Return ""

        ' Computed before the date check, so MishnaYomitStrings runs even for dates that will
        ' return "לא נהג".
        Dim tmp As MishnaYomitData = MishnaYomitStrings(JD, TimeZone)

        ' The same JD threshold is used by WeeklyMishnaYomit and DafYomi.
        If JD < 2423673.4169 Then Return "לא נהג"
        Dim RoShort As String = ""
        Select Case Details
            Case "פרק"
                If tmp.Pereq1 = tmp.Pereq2 Then Return tmp.Pereq1 Else Return tmp.Pereq1 & "-" & tmp.Pereq2
            Case "משנה"
                Return tmp.Mishna1 & "-" & tmp.Mishna2
        End Select
        ' The full reference avoids repeating parts. Same tractate and chapter gives "name
        ' chapter, m1-m2". Same tractate only gives "name p1,m1 - p2,m2". Otherwise both names
        ' appear.
        If tmp.Name1 = tmp.Name2 Then

            If tmp.Pereq1 = tmp.Pereq2 Then
                RoShort = tmp.Name1 & " " & tmp.Pereq1 & ", " & tmp.Mishna1 & "-" & tmp.Mishna2
            Else
                RoShort = tmp.Name1 & " " & tmp.Pereq1 & "," & tmp.Mishna1 & " - " & tmp.Pereq2 & "," & tmp.Mishna2
            End If
        Else
            RoShort = tmp.Name1 & " " & tmp.Pereq1 & "," & tmp.Mishna1 & " - " & tmp.Name2 & " " & tmp.Pereq2 & "," & tmp.Mishna2
        End If
        ' Short form first strips ASCII apostrophes and quotes, then abbreviates long names. The
        ' abbreviations contain ASCII marks, which survive because the stripping already ran.
        ' Hebrew gershayim and geresh are removed last.
        If bShort Then
            RoShort = Replace(RoShort, "'", "")
            RoShort = Replace(RoShort, """", "")
            RoShort = Replace(RoShort, "טבול יום", "טבו""י")
            RoShort = Replace(RoShort, "מקוואות", "מקווא'")
            RoShort = Replace(RoShort, "מכשירין", "מכשיר'")
            RoShort = Replace(RoShort, "סנהדרין", "סנה'")
            RoShort = Replace(RoShort, "בבא בתרא", "ב""ב")
            RoShort = Replace(RoShort, "בבא מציעא", "ב""מ")
            RoShort = Replace(RoShort, "בבא קמא", "ב""ק")
            RoShort = RoShort.Replace("״", "")
            RoShort = RoShort.Replace("׳", "")
        End If

        Return RoShort


    End Function

    ''' <summary>
    ''' Wraps PirkeAvot_Heb_Res. Language 0 swaps the Hebrew title for PirkeEngStr and the chapter
    ''' letters 1–6 for digits; other languages get the Hebrew text unchanged.
    ''' </summary>
    Function PirkeAvotLang(JD As Double, TimeZone As Single, Ashkenzi As Boolean, Lang As Byte, IsChool As Boolean, Optional PirkeEngStr As String = "Pirke Avoth", Optional From8PesachOnShabbat As Boolean = False) As String
        ' The Pesach-on-Shabbat option is honoured only for Ashkenazi results.
        If Not Ashkenzi Then From8PesachOnShabbat = False
        Dim SS As String = PirkeAvot_Heb_Res(JD, TimeZone, IsChool, Ashkenzi, From8PesachOnShabbat)
        Select Case Lang
            Case 0
                SS = SS.Replace("פרקי אבות", PirkeEngStr)
                For J = 1 To 6 : SS = SS.Replace(Gim(CShort(J), True), J.ToString) : Next J
                Return SS
            Case Else
                Return SS
        End Select


    End Function

    ''' <summary>
    ''' Counts weeks from a start day in month 7 of the cycle year (month 8 in a leap year) and maps
    ''' the week count to a chapter text.
    ''' </summary>
    Public Function PirkeAvot_Heb_Res(JD As Double, TimeZone As Single, IsChool As Boolean, Optional Ashkenzi As Boolean = True, Optional From8PesachOnShabbat As Boolean = False) As String
        If Not Password_Is_True Then Return ""
        Dim YEAR As Int16, MONTH As Int16, DAY As Int16, SH As Single, tkufaText As String
        If dtPirke_Avot Is Nothing Then
            dtPirke_Avot = ConvertSimpleTextToDataTable(My.Resources.res_Fixed_Texts_Dll.Pirke_Avot)
        End If
        ' M is the largest week count that yields a chapter. It is raised to 23 in one case below.
        Dim M As Short = 22
        NJDTHD(JD, TimeZone, 0, YEAR, MONTH, DAY, SH)
        ' Dates in month 1 are counted from the previous year's start day.
        If MONTH = 1 Then YEAR -= 1
        tkufaText = YearSimanString(YEAR)
        Dim Tkufa As Int16, Start As Double, ChurpanZero As Int16, Diff As Integer
        ' The third character of YearSimanString sets the start day: 28, 26, 24, otherwise 29. The
        ' exception is 22 with M = 23, used when From8PesachOnShabbat is set and IsChool is false.
        Select Case tkufaText(2)
            Case "א"c : Tkufa = 28
            Case "ג"c : Tkufa = 26
            Case "ה"c : Tkufa = 24
            Case Else
                If From8PesachOnShabbat And (Not IsChool) Then
                    Tkufa = 22 : M = 23
                Else
                    Tkufa = 29
                End If
        End Select
        Dim Leap As Boolean = IsLeap(YEAR)
        If Leap = False Then
            HDTNJD(Start, TimeZone, 0, YEAR, 7, Tkufa, 0)
        ElseIf Leap = True Then
            HDTNJD(Start, TimeZone, 0, YEAR, 8, Tkufa, 0)
        End If
        ChurpanZero = JdToDay(JD, TimeZone)
        ' JD + 7 − ChurpanZero moves JD to the last day of its week as JdToDay numbers it. Whole
        ' weeks after Start, plus one, give Diff. Example: JD = Start with ChurpanZero 7 gives 1;
        ' seven days later gives 2.
        Diff = CInt(Int((JD + 7 - ChurpanZero - Start) / 7) + 1)
        ' Non-Ashkenazi results cover only the first six weeks, one chapter each.
        If Ashkenzi = False Then
            If Diff > 0 And Diff <= 6 Then Return "פרקי אבות " & Gim(CShort(Diff), True) Else Return ""
        End If
        Try
            Dim FieldName As String
            ' The column name comes from the year type. For the "ה" type and the default type,
            ' IsChool chooses between columns; the default type also consults
            ' From8PesachOnShabbat.
            Select Case tkufaText(2)
                Case "א"c : FieldName = "א"
                Case "ג"c : FieldName = "ג"
                Case "ה"c : FieldName = If(IsChool, "ה חו^ל", "ה א^י")
                Case Else : FieldName = If(IsChool, "ז חו^ל", If(From8PesachOnShabbat, "ז א^י", "ז חו^ל"))
            End Select
            ' Week counts below 1 or above M give "".
            Select Case Diff
                Case Is < 1
                    Return ""
                Case Is > M
                    Return ""
            End Select
            ' Reads row Diff of the chosen column. An empty cell gives the "א""א" text, and any
            ' exception (for example a missing column or row) returns its message instead.
            Dim tmp = CStr(dtPirke_Avot.Rows(Diff)(FieldName))
            If tmp <> "" Then Return "פרקי אבות " & tmp
            Return "א""א פרקי אבות"
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Six-chapter rotation by week number. Example: week 7 gives chapter 1 and week 12 gives
    ''' chapter 6.
    ''' </summary>
    Private Function NormalPirqeAvot(WeekCount) As String
        Dim J As Integer = CInt(WeekCount Mod 6)
        If J = 0 Then J = 6
        Return "פרקי אבות " & Gim(CShort(J), True)

    End Function


    ''' <summary>
    ''' Reports the week's range: the first mishna of the week's first day through the second mishna
    ''' of its last day.
    ''' </summary>
    Function WeeklyMishnaYomit(JD As Double, שתי_שורות As Boolean, TimeZone As Single, Details As String) As String
        If Not Password_Is_True Then Return ""

        If JD < 2423673.4169 Then Return "לא נהג"
        ' Start is the day before weekday 1, so Start + 1 and Start + 7 are weekdays 1 and 7 of
        ' JD's week.
        Dim Start = JD - JdToDay(JD, TimeZone)
        Dim TmpStartWeek = MishnaYomitStrings(Start + 1, TimeZone)
        Dim TmpEndWeek = MishnaYomitStrings(Start + 7, TimeZone)

        ' Two-line mode always keeps the end tractate. One-line mode drops it when it equals the
        ' first day's tractate; otherwise a trailing space separates the name from the chapter.
        If שתי_שורות Then
            TmpEndWeek.Name2 &= " "
        Else
            If TmpStartWeek.Name1 = TmpEndWeek.Name2 Then
                TmpEndWeek.Name2 = ""
            Else
                TmpEndWeek.Name2 &= " "
            End If
        End If
        Dim RoShort As String

        ' "מסכת" returns tractate names only, joined by a dash when they differ.
        Select Case Details
            Case "מסכת"
                RoShort = TmpStartWeek.Name1
                If TmpEndWeek.Name2.Trim <> "" And TmpStartWeek.Name1 <> TmpEndWeek.Name2.Trim Then RoShort &= "-" & TmpEndWeek.Name2.Trim
            Case Else
                RoShort = TmpStartWeek.Name1 & " " & TmpStartWeek.Pereq1 & "," & TmpStartWeek.Mishna1
                If Not שתי_שורות Then
                    RoShort &= " - " & TmpEndWeek.Name2 & TmpEndWeek.Pereq2 & "," & TmpEndWeek.Mishna2
                Else
                    RoShort &= vbCrLf & TmpEndWeek.Name2 & TmpEndWeek.Pereq2 & "," & TmpEndWeek.Mishna2
                End If
        End Select

        ' Same abbreviation pass as DailyMishnaYomit, except that these abbreviations use
        ' gershayim, which the last two replacements remove.
        RoShort = Replace(RoShort, "'", "")
        RoShort = Replace(RoShort, """", "")
        RoShort = Replace(RoShort, "טבול יום", "טבו״י")
        RoShort = Replace(RoShort, "מקוואות", "מקווא'")
        RoShort = Replace(RoShort, "מכשירין", "מכשיר'")
        RoShort = Replace(RoShort, "סנהדרין", "סנה'")
        RoShort = Replace(RoShort, "בבא בתרא", "ב״ב")
        RoShort = Replace(RoShort, "בבא מציעא", "ב״מ")
        RoShort = Replace(RoShort, "בבא קמא", "ב״ק")
        RoShort = RoShort.Replace("״", "")
        Return RoShort.Replace("׳", "")

    End Function



    ''' <summary>
    ''' Lists a whole year from HebDate as tab-separated text: a header row, then one row per day
    ''' with number, date, first mishna and last mishna.
    ''' </summary>
    Public Function MishnaYomitYearlyTab(HebDate As Hebrew_Date, Mishna_Format As String, bShort As Boolean) As String
        If dtMishnayot Is Nothing Then
            dtMishnayot = ConvertStringToDataTable_WithTab(My.Resources.res_Fixed_Texts_Dll.Mishnayot_4192)
        End If

        Dim I, StartMonth, NumOfDaysInYear As Int16, SS, RoShort As String
        Dim Mesechta, Mesechta1 As Int16
        Dim ThirteenInShabat As Boolean
        RoShort = ""
        Dim StartHebDate As Hebrew_Date = HebDate
        ' Matching is done after spaces become underscores. StartMonth is the number of table rows
        ' per study day, ThirteenInShabat drops every seventh day, and NumOfDaysInYear sets the
        ' row count. An unknown format returns "MishnaYomitYearly".
        Select Case Mishna_Format.Replace(" ", "_")
            Case MY_יד_משניות_ביום_שישה_ימים_בשבוע : StartMonth = 14 : ThirteenInShabat = True : NumOfDaysInYear = 350
            Case MY_יב_משניות_ביום_שבעה_ימים_בשבוע : StartMonth = 12 : ThirteenInShabat = False : NumOfDaysInYear = 350
            Case MY_יג_משניות_ביום_שישה_ימים_בשבוע : StartMonth = 13 : ThirteenInShabat = True : NumOfDaysInYear = 377
            Case MY_יא_משניות_ביום_שבעה_ימים_בשבוע : StartMonth = 11 : ThirteenInShabat = False : NumOfDaysInYear = 382
            Case Else : Return "MishnaYomitYearly"
        End Select
        RoShort = "מספר" & vbTab & "תאריך" & vbTab & "ממסכת" & vbTab & "פרק" & vbTab &
                 "משנה" & vbTab & "עד מסכת" & vbTab & "פרק" & vbTab & "משנה" & vbCrLf
        For I = 1 To NumOfDaysInYear

            SS = Gim(StartHebDate.Day, False) & " " & HebMonthNameHeb(StartHebDate.Year, StartHebDate.Month, False) & " " & Gim(CShort(StartHebDate.Year - 5000), False)
            RoShort &= I.ToString & vbTab & SS & vbTab

            Mesechta1 = Mesechta
            Dim DoMishna As Boolean = False
            ' (I + 1) Mod 7 = 0 on days 6, 13, 20 and so on. In the six-day formats these days get
            ' no mishnayot and Mesechta does not advance.
            If (I + 1) Mod 7 = 0 Then
                If Not ThirteenInShabat Then DoMishna = True
            Else
                DoMishna = True
            End If
            ' Pass 0 prints the day's first row. Pass 1 prints row Mesechta + StartMonth − 1,
            ' clamped to the table's last row. Example with 14 per day: day 1 prints rows 0 and
            ' 13, day 2 rows 14 and 27.
            For JJ As Int32 = 0 To 1
                Select Case JJ
                    Case 0 : Mesechta1 = Mesechta
                    Case 1 : Mesechta1 = CShort(Mesechta + StartMonth - 1)
                        If Mesechta1 > dtMishnayot.Rows.Count - 1 Then Mesechta1 = CShort(dtMishnayot.Rows.Count - 1)
                End Select
                If DoMishna = True Then
                    Dim D As DataRow = dtMishnayot.Rows(Mesechta1)
                    If Not bShort Then
                        RoShort += "מסכת " + D("מסכת") + vbTab + " פרק " + D("פרק") + vbTab + " משנה " + D("משנה")
                    Else
                        RoShort += D("מסכת") + vbTab + D("פרק") + vbTab + D("משנה")
                    End If
                    D = Nothing
                    If JJ = 0 Then RoShort &= vbTab
                End If
            Next JJ

            ' Mesechta starts at 0 and advances by StartMonth only on study days.
            If DoMishna = True Then Mesechta += StartMonth

            RoShort &= vbCrLf

            ' Advances the date shown on the next row by one day.
            StartHebDate = AddDaysToHebrewDate(StartHebDate, 1)
        Next I

        Return RoShort
    End Function
    ''' <summary>
    ''' Same day-by-day walk as MishnaYomitYearlyTab, producing plain lines "n. date : from - to"
    ''' without a header. Short mode writes "name  chapter,mishna".
    ''' </summary>
    Function MishnaYomitYearly(HebDate As Hebrew_Date, Mishna_Format As String, bShort As Boolean) As String
        If dtMishnayot Is Nothing Then
            dtMishnayot = ConvertStringToDataTable_WithTab(My.Resources.res_Fixed_Texts_Dll.Mishnayot_4192)
        End If

        Dim I, StartMonth, NumOfDaysInYear As Int16, SS, RoShort As String
        Dim Mesechta, Mesechta1 As Int16
        Dim ThirteenInShabat As Boolean
        RoShort = ""
        Dim StartHebDate As Hebrew_Date = HebDate
        Select Case Mishna_Format.Replace(" ", "_")
            Case MY_יד_משניות_ביום_שישה_ימים_בשבוע : StartMonth = 14 : ThirteenInShabat = True : NumOfDaysInYear = 350
            Case MY_יב_משניות_ביום_שבעה_ימים_בשבוע : StartMonth = 12 : ThirteenInShabat = False : NumOfDaysInYear = 350
            Case MY_יג_משניות_ביום_שישה_ימים_בשבוע : StartMonth = 13 : ThirteenInShabat = True : NumOfDaysInYear = 377
            Case MY_יא_משניות_ביום_שבעה_ימים_בשבוע : StartMonth = 11 : ThirteenInShabat = False : NumOfDaysInYear = 382
            Case Else : Return "MishnaYomitYearly"
        End Select

        For I = 1 To NumOfDaysInYear

            SS = Gim(StartHebDate.Day, False) & " " & HebMonthNameHeb(StartHebDate.Year, StartHebDate.Month, False) & " " & Gim(CShort(StartHebDate.Year - 5000), False)
            RoShort &= I.ToString & ". " & SS & " : "

            Mesechta1 = Mesechta
            Dim DoMishna As Boolean = False
            If (I + 1) Mod 7 = 0 Then
                If Not ThirteenInShabat Then DoMishna = True
            Else
                DoMishna = True
            End If
            For JJ As Int32 = 0 To 1
                Select Case JJ
                    Case 0 : Mesechta1 = Mesechta
                    Case 1 : Mesechta1 = CShort(Mesechta + StartMonth - 1)
                        If Mesechta1 > dtMishnayot.Rows.Count - 1 Then Mesechta1 = CShort(dtMishnayot.Rows.Count - 1)
                End Select
                If DoMishna = True Then
                    Dim D As DataRow = dtMishnayot.Rows(Mesechta1)
                    If Not bShort Then
                        RoShort += "מסכת " + D("מסכת") + " פרק " + D("פרק") + " משנה " + D("משנה")
                    Else
                        RoShort += D("מסכת") + "  " + D("פרק") + "," + D("משנה")
                    End If
                    D = Nothing
                    If JJ = 0 Then RoShort &= " - "
                End If
            Next JJ

            If DoMishna = True Then Mesechta += StartMonth

            RoShort &= vbCrLf

            StartHebDate = AddDaysToHebrewDate(StartHebDate, 1)
        Next I
        Return RoShort
    End Function

    ''' <summary>
    ''' One chapter: tractate name, chapter label, mishna count, and SumMishnayot, the total of all
    ''' earlier chapters, i.e. where the chapter starts in the cycle.
    ''' </summary>
    Structure MishnaData
        Dim Name As String
        Dim Pereq As String
        Dim NumMishnayot As Integer
        Dim SumMishnayot As Integer
    End Structure
    ''' <summary>
    ''' A day's first and second mishna, each as name, chapter and number. Weekly callers take part
    ''' 1 from the first day and part 2 from the last.
    ''' </summary>
    Structure MishnaYomitData
        Dim Name1, Name2, Pereq1, Pereq2, Mishna1, Mishna2 As String
    End Structure

    ''' <summary>
    ''' Format keys compared with Mishna_Format after its spaces become underscores.
    ''' </summary>
    Public Const MY_יד_משניות_ביום_שישה_ימים_בשבוע As String = "פשוטה_14_משניות_6_ימים_בשבוע"
    Public Const MY_יב_משניות_ביום_שבעה_ימים_בשבוע As String = "פשוטה_12_משניות_7_ימים_בשבוע"
    Public Const MY_יג_משניות_ביום_שישה_ימים_בשבוע As String = "מעוברת_13_משניות_6_ימים_בשבוע"
    Public Const MY_יא_משניות_ביום_שבעה_ימים_בשבוע As String = "מעוברת_11_משניות_7_ימים_בשבוע"

    Dim P As String = "٠١٢٣٤٥٦٧٨٩"
    ''' <summary>
    ''' Chapter table filled by MishnaYomitStrings. An empty Name in element 0 means it is not
    ''' loaded yet.
    ''' </summary>
    Dim MishnaData1(600) As MishnaData
    ''' <summary>
    ''' Finds the day's two consecutive mishnayot in a cycle of two per day over the whole chapter
    ''' table.
    ''' </summary>
    Function MishnaYomitStrings(JD As Double, TimeZone As Single) As MishnaYomitData

        If Not Password_Is_True Then Return New MishnaYomitData With {.Mishna1 = "", .Mishna2 = ""}

        ' Kept across calls. NumMishnayot counts tractates, SumAllMishnayot records the running
        ' total at each tractate's start, and LastMasechet is the number of chapter rows.
        Static SumAllMishnayot(80) As Int16, NumMishnayot As Int16, LastMasechet As Int16

        Dim Arr1() As String
        Dim I As Int16, JDNow, JD0 As Double, Diff As Integer, C As Int16, A As Int16
        Dim YY, MM, DD As Int16, SH As Single
        Dim SS() As String

        If MishnaData1(0).Name = "" Then
            NumMishnayot = 0
            SumAllAishnayot = 0
            SS = Split(My.Resources.res_Fixed_Texts_Dll.Mishnayot_Num, vbCrLf)

            ' Stops at "<END>". A blank name cell inherits the previous row's name; a new name
            ' increments the tractate count.
            For I = 0 To SS.Length - 1
                If SS(I).Trim = "<END>" Then Exit For

                Arr1 = Split(SS(I), vbTab)
                If Arr1(0) = "" Then
                    Arr1(0) = MishnaData1(I - 1).Name
                Else
                    NumMishnayot += 1
                    SumAllMishnayot(NumMishnayot) = SumAllAishnayot
                End If
                MishnaData1(I).Name = Arr1(0)
                MishnaData1(I).Pereq = Arr1(1)
                MishnaData1(I).NumMishnayot = CInt(Val(Arr1(2)))
                MishnaData1(I).SumMishnayot = SumAllAishnayot
                SumAllAishnayot += MishnaData1(I).NumMishnayot
            Next I
            LastMasechet = I
        End If

        NJDTLD(JD, TimeZone, 0, YY, MM, DD, SH)
        ' Takes the local date at noon, so the whole day maps to one day number.
        LDTNJD(JDNow, 0, 0, YY, MM, DD, 12)
        JD0 = HebDateToJd(HebrewDate(5765, 1, 21))
        ' Days since JD0, modulo half the total, give the cycle day. Zero or negative wraps to the
        ' last cycle day.
        Diff = CInt(CInt(JDNow - JD0) Mod (SumAllAishnayot / 2))
        If Diff <= 0 Then Diff = CInt(Diff + SumAllAishnayot / 2)
        ' Picks the first chapter C whose following chapter starts at or after mishna Diff × 2,
        ' i.e. the chapter holding the day's second mishna. If none is found, C is clamped to the
        ' last chapter.
        For C = 0 To LastMasechet - 1
            If (Diff * 2 <= MishnaData1(C + 1).SumMishnayot) Then
                Exit For
            End If
        Next C
        If C = LastMasechet Then C = CShort(LastMasechet - 1)
        ' A is the first mishna's number inside chapter C. Example: chapter 0 has 5 mishnayot;
        ' Diff 1 gives C 0 and A 1, so mishnayot 1–2. Diff 3 gives C 1 and A 0.
        A = CShort(Diff * 2 - MishnaData1(C).SumMishnayot)
        A -= 1
        ' A = 0 means the first mishna is the last one of the previous chapter, numbered by that
        ' chapter's count. Example: chapter 0 mishna 5 and chapter 1 mishna 1.
        If A = 0 Then
            MishnaYomitStrings.Name1 = MishnaData1(C - 1).Name.Trim.Replace(Chr(34), "״")
            MishnaYomitStrings.Pereq1 = MishnaData1(C - 1).Pereq.Trim
            MishnaYomitStrings.Mishna1 = Gim(CShort(MishnaData1(C - 1).NumMishnayot), False)
        Else
            MishnaYomitStrings.Name1 = MishnaData1(C).Name.Trim.Replace(Chr(34), "״")
            MishnaYomitStrings.Pereq1 = MishnaData1(C).Pereq.Trim
            MishnaYomitStrings.Mishna1 = Gim(A, False)
        End If
        MishnaYomitStrings.Name2 = MishnaData1(C).Name.Trim.Replace(Chr(34), "״")
        MishnaYomitStrings.Pereq2 = MishnaData1(C).Pereq.Trim
        MishnaYomitStrings.Mishna2 = Gim(CShort(A + 1), False)
    End Function

    ''' <summary>
    ''' Steps a fifteen-entry rotation one entry per week from JD0, skipping weeks whose day is
    ''' marked festival or intermediate day.
    ''' </summary>
    Function TehilimOnShabbath_Maquve(jd As Double, tp As PlaceProperties) As String
        Dim Maquve1() As String = Split(My.Resources.res_Fixed_Texts_Dll.Maquve, vbCrLf)
        Dim JD0 As Double = 2457803.5
        Dim yy, mm, dd As Int16, sh As Single
        NJDTLD(jd, tp.nTimeZone, tp.nSummer, yy, mm, dd, sh)
        ' Replaces jd by the local date at noon before comparing with the weekly steps.
        LDTNJD(jd, 0, 0, yy, mm, dd, 12)
        Dim Shabat_jd As Double = JD0
        If jd < JD0 Then Return "לא חושב"
        Dim I As Int32, OK As Boolean
        I = -1
        Do
            Shabat_jd += 7
            ' Steps where Chag returns "חג" or "חוה^מ" do not advance the rotation. Other steps
            ' advance I, wrapping after 14.
            Select Case Chag(Shabat_jd, 2, False)
                Case "חג", "חוה^מ"
                    OK = False
                Case Else
                    OK = True
                    I += 1
                    If I = 15 Then I = 0
            End Select

        Loop Until jd < Shabat_jd
        ' The loop stops at the first weekly step after jd. If that step was a skipped one, "- -
        ' -" is returned.
        If OK = True Then Return Maquve1(I)
        Return "- - -"

    End Function

    ''' <summary>
    ''' Splits the book over the days of the month by returning the day's range from a Static list.
    ''' </summary>
    Public Function Tehilim(myHebDate As Hebrew_Date) As String
        If Not Password_Is_True Then Return ""

        Static Tehils(29) As String, X As Boolean
        If X = False Then
            X = True
            Tehils(0) = "א-ט"
            Tehils(1) = "י-יז"
            Tehils(2) = "יח-כב"
            Tehils(3) = "כג-כח"
            Tehils(4) = "כט-לד"
            Tehils(5) = "לה-לח"
            Tehils(6) = "לט-מג"
            Tehils(7) = "מד-מח"
            Tehils(8) = "מט-נד"
            Tehils(9) = "נה-נט"
            Tehils(10) = "ס-סה"
            Tehils(11) = "סו-סח"
            Tehils(12) = "סט-עא"
            Tehils(13) = "עב-עו"
            Tehils(14) = "עז-עח"
            Tehils(15) = "עט-פב"
            Tehils(16) = "פג-פז"
            Tehils(17) = "פח-פט"
            Tehils(18) = "צ-צו"
            Tehils(19) = "צז-קג"
            Tehils(20) = "קד-קה"
            Tehils(21) = "קו-קז"
            Tehils(22) = "קח-קיב"
            Tehils(23) = "קיג-קיח"
            Tehils(24) = "קיט, אשרי...מצותך מאוד"
            Tehils(25) = "קיט, מה ... לא שכחתי"
            Tehils(26) = "קכ-קלד"
            Tehils(27) = "קלה-קלט"
            Tehils(28) = "קמ-קמד"
            Tehils(29) = "קמה-קנ"
        End If

        ' Days 1–28 read the list directly. Day 29 returns its own part in a 30-day month, or
        ' merges the last two parts in a 29-day month. Day 30 gets the last part, and any other
        ' day gives "".
        Select Case myHebDate.Day
            Case Is < 29
                Return Tehils(myHebDate.Day - 1)
            Case 29
                If HebMonthDaysCount(myHebDate.Year, myHebDate.Month) = 30 Then
                    Return "קמ-קמד"
                Else
                    Return "קמ-קנ"
                End If
            Case 30
                Return "קמה-קנ"
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Covers the book twice a month, ten chapters per day starting on days 1 and 16. lang is not
    ''' read.
    ''' </summary>
    Function Tehilim_2_Per_Month(Hy As Short, Hm As Short, Hd As Short, lang As Byte) As String
        If Not Password_Is_True Then Return ""

        ' Day 29 of a 29-day month, and days 15 and 30, return a fixed chapter through the end.
        Select Case Hd
            Case 29
                If HebMonthDaysCount(Hy, Hm) = 29 Then Return "קל״א - סוף"
            Case 15, 30
                Return "קמ״א - סוף"
        End Select
        ' Example: Hd 17 gives Ss 2, chapters 11–20. Day 29 of a 30-day month falls through to Ss
        ' 14, chapters 131–140.
        Dim Ss As Integer = Hd Mod 15
        If Ss = 0 Then Ss = 15
        Return Gim(CShort(10 * (Ss - 1) + 1), True) & " - " & Gim(CShort(10 * (Ss - 1) + 10), True)

    End Function
    ''' <summary>
    ''' Five chapters a day through Elul, then counting back over Tishrei days 3–8. Days for which
    ''' HebDateToDay returns 7 get no portion and are not counted.
    ''' </summary>
    Public Function Tehilim_Elul(myHebDate As Hebrew_Date, TimeZone As Single, lang As Byte) As String
        If Not Password_Is_True Then Return ""

        Dim HD As Hebrew_Date = myHebDate
        Dim TempMonth As Int16 = myHebDate.Month
        ' In a leap year, months after 6 shift down by one so that the same month is numbered 12
        ' either way.
        If IsLeap(myHebDate.Year) And TempMonth > 6 Then TempMonth -= 1

        Dim HowMuch As Int16
        HowMuch = 1

        Select Case TempMonth
            Case 1
                Select Case myHebDate.Day
                    Case 1, 2 : Return ""
                    Case 9 : Return ""
                    Case 10 : Return ""
                    Case 11 To 30 : Return ""
                End Select
                If HebDateToDay(myHebDate, TimeZone) = 7 Then Return ""
                HowMuch = 146
                ' Tishrei starts at 146 and drops 5 for each day from 8 down to the day after the
                ' current one whose weekday is not 7. Example: day 8 gives 146–150; day 7, with
                ' day 8 not weekday 7, gives 141–145.
                For I As Int16 = 8 To 2 Step -1
                    HD.Day = I
                    If I = myHebDate.Day Then Exit For
                    If HebDateToDay(HD, TimeZone) = 7 Then
                    Else
                        HowMuch -= 5
                    End If
                    If I = myHebDate.Day Then Exit For
                Next I
            Case 12
                If HebDateToDay(myHebDate, TimeZone) = 7 Then Return ""
                ' Elul starts at 1 and adds 5 for each earlier day of the month whose weekday is
                ' not 7. Example: day 3, with days 1–2 not weekday 7, gives 11–15.
                For I As Int16 = 1 To 29
                    HD.Day = I
                    If I = myHebDate.Day Then Exit For
                    If HebDateToDay(HD, TimeZone) = 7 Then
                    Else
                        HowMuch += 5
                    End If
                Next I
            Case Else : Return ""
        End Select
        ' lang 1 writes Hebrew letters; any other value writes English digits.
        Select Case lang
            Case 1 : Return "תהילים " & Gim(HowMuch, False) & "-" & Gim(CShort(HowMuch + 4), False)
            Case Else
                Return "Psalms " & HowMuch.ToString & "-" & (HowMuch + 4).ToString
        End Select
    End Function
    ''' <summary>
    ''' Three chapters a day: Elul from 1, Tishrei days 1–9 from 88, and day 10 a fixed remainder.
    ''' Example: Elul 5 gives 13–15, and Tishrei 9 gives 112–114.
    ''' </summary>
    Public Function Tehilim_Elul_Chabad(myHebDate As Hebrew_Date, TimeZone As Single, lang As Byte) As String
        If Not Password_Is_True Then Return ""

        Dim TempMonth As Int16 = myHebDate.Month
        If IsLeap(myHebDate.Year) And TempMonth > 6 Then TempMonth -= 1

        Dim HowMuch As Int16
        HowMuch = 1

        Select Case TempMonth
            Case 1
                Select Case myHebDate.Day
                    Case 1 To 9
                        HowMuch = CShort(3 * (myHebDate.Day - 1) + 88)
                    Case 10
                        Select Case lang
                            Case 1 : Return "תהילים ג״פ: קט״ו - סוף"
                            Case Else : Return "Psalms 3 Cap: 115-150"
                        End Select
                    Case 11 To 30
                        Return ""
                End Select
            Case 12 : HowMuch = CShort(3 * (myHebDate.Day - 1) + 1)
            Case Else : Return ""
        End Select
        Select Case lang
            Case 1 : Return "תהילים ג״פ:" & Gim(HowMuch, False) & " - " & Gim(CShort(HowMuch + 2), False)
            Case Else
                Return "Psalms 3 Cap: " & HowMuch.ToString & " - " & (HowMuch + 2).ToString
        End Select
    End Function

    ''' <summary>
    ''' Same daily split as Tehilim, written with digits.
    ''' </summary>
    Function TehilimEnglish(myHebDate As Hebrew_Date) As String
        If Not Password_Is_True Then Return ""

        Static Tehils(29) As String, X As Boolean
        If X = False Then
            X = True
            Tehils(0) = "1-9"
            Tehils(1) = "10-17"
            Tehils(2) = "18-22"
            Tehils(3) = "23-28"
            Tehils(4) = "29-34"
            Tehils(5) = "35-38"
            Tehils(6) = "39-43"
            Tehils(7) = "44-48"
            Tehils(8) = "49-54"
            Tehils(9) = "55-59"
            Tehils(10) = "60-65"
            Tehils(11) = "66-68"
            Tehils(12) = "69-71"
            Tehils(13) = "72-76"
            Tehils(14) = "77-78"
            Tehils(15) = "79-82"
            Tehils(16) = "83-87"
            Tehils(17) = "88-89"
            Tehils(18) = "90-96"
            Tehils(19) = "97-103"
            Tehils(20) = "104-105"
            Tehils(21) = "106-107"
            Tehils(22) = "108-112"
            Tehils(23) = "113-118"
            Tehils(24) = "119 (1-96)"
            Tehils(25) = "119 (97-176)"
            Tehils(26) = "120-134"
            Tehils(27) = "135-139"
            Tehils(28) = "140-144"
            Tehils(29) = "145-150"
        End If

        Select Case myHebDate.Day
            Case Is < 29
                Return Tehils(myHebDate.Day - 1)
            Case 29
                If HebMonthDaysCount(myHebDate.Year, myHebDate.Month) = 30 Then
                    Return "140-144"
                Else
                    Return "140-150"
                End If
            Case 30
                Return "145-150"
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Returns "חומש, " with a day label from the weekday and the Rashi suffix. The weekday is
    ''' taken in local time via Tp.
    ''' </summary>
    Function Chumash(MyDate As Date, TP As PlaceProperties, Lang As Byte) As String

        If Not Password_Is_True Then Return ""
        Dim JD As Double = DateToJD(MyDate, TP.nTimeZone + TP.nSummer)
        Dim SS As String = ""
        Dim DD, Yy, MM As Int16, SH As Single
        Dim HD As Hebrew_Date
        DD = JdToDay(JD, TP.nSummer + TP.nTimeZone)
        ' NJDTHD fills the Hebrew date of the week's weekday-7 day into Yy, MM and HD.Day.
        NJDTHD(JD + 7 - DD, TP.nTimeZone, TP.nSummer, Yy, MM, HD.Day, SH)
        If Chag(Yy, MM, HD.Day, IsChool(TP)) = "חג" Then JD += 7
        ' Weekdays 2–6 use WeekDayNameLang names; weekdays 1 and 7 have fixed labels.
        Select Case DD
            Case 2 To 6
                SS = WeekDayNameLang(DD, 1)
            Case 1
                SS = "פרשה ראשונה"
            Case 7
                SS = "שביעי"
        End Select
        HD = New Hebrew_Date With {.Year = Yy, .Month = MM, .Day = HD.Day, .Hours = 0}
        Dim S As String = Parasha(HD, IsChool(TP))
        Dim I As Int16 = CShort(InStr(S, "שבת"))
        If I > 0 And I > 2 Then
            S = Left(S, I - 2)
        End If
        ' The "^" is replaced by an ASCII double quote to form the abbreviation.
        Chumash = "חומש, " & SS & " עם פרש^י".Replace("^", Chr(34))


    End Function
    Function Chumash(MyDate As Date, Chool As Boolean, Lang As Byte) As String

        If Not Password_Is_True Then Return ""
        ' Moves MyDate to noon. Example: 08:00 gets four hours added.
        MyDate = MyDate.AddHours(12 - MyDate.TimeOfDay.TotalHours)
        Dim JD As Double = DateToJD(MyDate, 0)
        Dim SS As String = ""
        Dim DD, Yy, MM As Int16, SH As Single
        Dim HD As Hebrew_Date
        DD = JdToDay(JD)
        NJDTHD(JD + 7 - DD, 0, 0, Yy, MM, HD.Day, SH)
        If Chag(Yy, MM, HD.Day, Chool) = "חג" Then JD += 7
        Select Case DD
            Case 2 To 6
                SS = WeekDayNameLang(DD, 1)
            Case 1
                SS = "פרשה ראשונה"
            Case 7
                SS = "שביעי"
        End Select
        HD = New Hebrew_Date With {.Year = Yy, .Month = MM, .Day = HD.Day, .Hours = 0}
        Dim S As String = Parasha(HD, Chool)
        Dim I As Int16 = CShort(InStr(S, "שבת"))
        If I > 0 And I > 2 Then
            S = Left(S, I - 2)
        End If
        Chumash = "חומש, " & SS & " עם פרש^י".Replace("^", Chr(34))

    End Function
    ''' <summary>
    ''' Returns the day label and suffix without the "חומש, " prefix, using JD with no time-zone
    ''' offset.
    ''' </summary>
    Public Function Chumash(JD As Double, Chool As Boolean, Lang As Byte) As String

        If Not Password_Is_True Then Return ""

        Dim SS As String = ""
        Dim DD, Yy, MM As Int16, SH As Single
        Dim HD As Hebrew_Date
        DD = JdToDay(JD)
        NJDTHD(JD + 7 - DD, 0, 0, Yy, MM, HD.Day, SH)
        If Chag(Yy, MM, HD.Day, Chool) = "חג" Then JD += 7
        Select Case DD
            Case 2 To 6
                SS = WeekDayNameLang(DD, 1)
            Case 1
                SS = "פרשה ראשונה"
            Case 7
                SS = "שביעי"
        End Select
        HD = New Hebrew_Date With {
            .Year = Yy, .Month = MM, .Day = HD.Day, .Hours = 0}
        Dim S As String = Parasha(HD, Chool)
        Dim I As Int16 = CShort(InStr(S, "שבת"))
        If I > 0 And I > 2 Then
            S = Left(S, I - 2)
        End If
        Chumash = SS & " עם פרש^י".Replace("^", Chr(34))

    End Function

    ''' <summary>
    ''' Joins the daf of weekday 1 and weekday 7 of JD's week. Example: same tractate gives "name a
    ''' - b". "מסכת בלבד" returns names only.
    ''' </summary>
    Public Function WeeklyDafYomi(JD As Double, TP As PlaceProperties, Optional Details As String = "") As String
        If Not Password_Is_True Then Return ""

        Dim Dd As Int16 = JdToDay(JD, TP.nTimeZone + TP.nSummer)
        Dim Start As StringAndNumber = DafYomi(JD + 1 - Dd, TP, True)
        Dim Last As StringAndNumber = DafYomi(JD + 7 - Dd, TP, True)

        Select Case Details
            Case "מסכת בלבד"
                If Start.Str = Last.Str Then Return (Start.Str) Else Return Start.Str & " - " & Last.Str
            Case Else
                If Start.Str = Last.Str Then Return Start.Str & " " & Gim(Start.Num, True) & " - " & Gim(Last.Num, True)
                Return Start.Str & " " & Gim(Start.Num, True) & " - " & Last.Str & " " & Gim(Last.Num, True)
        End Select
    End Function

    Dim dtTargum As DataTable, dtWeekDays As DataView
    ''' <summary>
    ''' Looks the name up in a view of Shas_Names sorted by "Object Name" and returns column 1 +
    ''' Lang. A name that is not found is returned unchanged.
    ''' </summary>
    Friend Function TargumMasechet(Masechet_Name As String, Lang As Byte) As String
        If dtTargum Is Nothing Then
            dtTargum = ConvertTextToDataTable(My.Resources.res_Fixed_Texts_Dll.Shas_Names)
            dtWeekDays = dtTargum.DefaultView
            dtWeekDays.Sort = "Object Name"
        End If
        Dim z As Int16 = CShort(dtWeekDays.Find(Masechet_Name))
        If z <> -1 Then Return dtWeekDays(z).Item(1 + Lang) Else Return Masechet_Name
    End Function
    ''' <summary>
    ''' Babylonian daf: each tractate contributes one day per page from page 2 through its last
    ''' page. The table is Static, and Shas(0).NumberPages holds the count 37 used as the loop
    ''' bound.
    ''' </summary>
    Function DafYomi(JD As Double, Tp As PlaceProperties, Longly As Boolean, Optional TextLanguage As Byte = 1) As StringAndNumber
        Static Shas(37) As Book, TotalPagesOfShas As Integer
        If Not Password_Is_True Then Return (New StringAndNumber With {.Num = 0, .Str = ""})

        If JD < 2423673.4169 Then Return New StringAndNumber With {.Str = "לא נהג"}

        Dim Y As Int16, M As Int16, D As Int16, SH As Single, JDNow As Double
        NJDTLD(JD, Tp.nTimeZone, Tp.nSummer, Y, M, D, SH)
        LDTNJD(JDNow, 0, 0, Y, M, D, 12)

        Static FirstTime As Boolean
        Dim Daf As Integer
        If FirstTime = False Then
            FirstTime = True
            ' Clears PageNum1 on each entry of the shared table.
            For Daf = 1 To 37 : Shas(Daf).PageNum1 = False : Next Daf
            Shas(0).Name = "תלמוד בבלי"
            Shas(0).NumberPages = 37

            Shas(1).Name = "ברכות"
            Shas(1).NumberPages = 64

            Shas(2).Name = "שבת"
            Shas(2).NumberPages = 157

            Shas(3).Name = "עירובין"
            Shas(3).NumberPages = 105

            Shas(4).Name = "פסחים"
            Shas(4).NumberPages = 121

            Shas(5).Name = "שקלים"
            Shas(5).NumberPages = 22

            Shas(6).Name = "יומא"
            Shas(6).NumberPages = 88

            Shas(7).Name = "סוכה"
            Shas(7).NumberPages = 56

            Shas(8).Name = "ביצה"
            Shas(8).NumberPages = 40

            Shas(9).Name = "ראש השנה"
            Shas(9).NumberPages = 35

            Shas(10).Name = "תענית"
            Shas(10).NumberPages = 31

            Shas(11).Name = "מגילה"
            Shas(11).NumberPages = 32

            Shas(12).Name = "מועד קטן"
            Shas(12).NumberPages = 29

            Shas(13).Name = "חגיגה"
            Shas(13).NumberPages = 27

            Shas(14).Name = "יבמות"
            Shas(14).NumberPages = 122

            Shas(15).Name = "כתובות"
            Shas(15).NumberPages = 112

            Shas(16).Name = "נדרים"
            Shas(16).NumberPages = 91

            Shas(17).Name = "נזיר"
            Shas(17).NumberPages = 66

            Shas(18).Name = "סוטה"
            Shas(18).NumberPages = 49

            Shas(19).Name = "גיטין"
            Shas(19).NumberPages = 90

            Shas(20).Name = "קידושין"
            Shas(20).NumberPages = 82

            Shas(21).Name = "ב״ק"
            Shas(21).NumberPages = 119

            Shas(22).Name = "ב״מ"
            Shas(22).NumberPages = 119

            Shas(23).Name = "ב״ב"
            Shas(23).NumberPages = 176

            Shas(24).Name = "סנה'"
            Shas(24).NumberPages = 113

            Shas(25).Name = "מכות"
            Shas(25).NumberPages = 24

            Shas(26).Name = "שבועות"
            Shas(26).NumberPages = 49

            Shas(27).Name = "ע״ז"
            Shas(27).NumberPages = 76

            Shas(28).Name = "הוריות"
            Shas(28).NumberPages = 14

            Shas(29).Name = "זבחים"
            Shas(29).NumberPages = 120

            Shas(30).Name = "מנחות"
            Shas(30).NumberPages = 110

            Shas(31).Name = "חולין"
            Shas(31).NumberPages = 142

            Shas(32).Name = "בכורות"
            Shas(32).NumberPages = 61

            Shas(33).Name = "ערכין"
            Shas(33).NumberPages = 34

            Shas(34).Name = "תמורה"
            Shas(34).NumberPages = 34

            Shas(35).Name = "כריתות"
            Shas(35).NumberPages = 28

            Shas(36).Name = "מעילה"
            Shas(36).NumberPages = 37

            Shas(37).Name = "נדה"
            Shas(37).NumberPages = 73
        End If

        Dim ActJd As Double, m0 As Double
        ' Before this JD, one tractate has 13 pages instead of 22 and the cycle starts on a
        ' different date. Both values are set on every call because the Static table is shared.
        If JD > 2442587.4167 Then
            Shas(5).NumberPages = 22
        Else
            Shas(5).NumberPages = 13
        End If
        ' Each tractate adds NumberPages − 1 days, since its pages are numbered from 2.
        TotalPagesOfShas = 0
        For Daf = 1 To Shas(0).NumberPages
            TotalPagesOfShas += (Shas(Daf).NumberPages - 1)
        Next Daf
        If JD > 2442587.4167 Then
            ActJd = HebDateToJd(HebrewDate(5735, 10, 15)) - 1
        Else
            ActJd = HebDateToJd(HebrewDate(5684, 1, 1)) - 1
        End If
        ' Example: m0 = 1 gives Berachot page 2, m0 = 63 gives Berachot 64, and m0 = 64 gives
        ' Shabbat page 2.
        m0 = (JDNow - ActJd) Mod TotalPagesOfShas
        If m0 <= 0 Then m0 += TotalPagesOfShas
        Dim z As Integer = 0, K As Integer
        Dim M2 As String
        For Daf = 1 To Shas(0).NumberPages
            If (z + Shas(Daf).NumberPages - 1) >= m0 Then
                K = CInt(m0 - z + 1)
                M2 = Shas(Daf).Name
                ' The combined entry is split by page: below 23 keeps its name, 23–25 gives
                ' "קינים", 26–33 "תמיד", and 34 or more "מידות".
                If M2 = "מעילה" Then
                    Select Case K
                        Case Is < 23
                        Case Else
                            If K < 26 Then M2 = "קינים"
                            If K < 34 And K >= 26 Then M2 = "תמיד"
                            If K >= 34 Then M2 = "מידות"
                    End Select

                End If

                Exit For
            Else
                z += (Shas(Daf).NumberPages - 1)
            End If
        Next Daf
        ' Abbreviated names are expanded for long output or language 0.
        If Longly Or TextLanguage = 0 Then
            M2 = M2.Replace("ב״מ", "בבא מציעא")
            M2 = M2.Replace("ב״ק", "בבא קמא")
            M2 = M2.Replace("ב״ב", "בבא בתרא")
            M2 = M2.Replace("סנה'", "סנהדרין")
            M2 = M2.Replace("ע״ז", "עבודה זרה")
        End If

        ' Num carries the page number K.
        If TextLanguage = 0 Or TextLanguage = 3 Then M2 = TargumMasechet(M2, TextLanguage)
        Return (New StringAndNumber With {.Str = M2, .Num = CShort(K)})
    End Function
    ''' <summary>
    ''' Jerusalem daf: one page per day from page 1, with two days a year that have no page. Bool is
    ''' set when the page is the tractate's last.
    ''' </summary>
    Function DafYomiJerusalme(JD As Double, Tp As PlaceProperties, Optional TextLanguage As Byte = 1) As StringAndNumberAndBoolean

        Static Jeru(39) As Book, daf2 As Integer
        Dim daf1 As Int16
        Dim y, m, d As Int16, sh As Single
        If Not Password_Is_True Then Return (New StringAndNumberAndBoolean With {.Num = 0, .Str = "", .Bool = False})

        Dim M2 As String = ""
        Static FirstTime As Boolean
        If FirstTime = False Then
            FirstTime = True
            For daf1 = 1 To 39
                Jeru(daf1).PageNum1 = False
            Next daf1
            Jeru(0).Name = "תלמוד ירושלמי"
            Jeru(0).NumberPages = 39

            Jeru(1).Name = "ברכות"
            Jeru(1).NumberPages = 68

            Jeru(2).Name = "פאה"
            Jeru(2).NumberPages = 37

            Jeru(3).Name = "דמאי"
            Jeru(3).NumberPages = 34

            Jeru(4).Name = "כלאים"
            Jeru(4).NumberPages = 44

            Jeru(5).Name = "שביעית"
            Jeru(5).NumberPages = 31

            Jeru(6).Name = "תרומות"
            Jeru(6).NumberPages = 59

            Jeru(7).Name = "מעשרות"
            Jeru(7).NumberPages = 26

            Jeru(8).Name = "מעשר שני"
            Jeru(8).NumberPages = 33

            Jeru(9).Name = "חלה"
            Jeru(9).NumberPages = 28

            Jeru(10).Name = "ערלה"
            Jeru(10).NumberPages = 20

            Jeru(11).Name = "ביכורים"
            Jeru(11).NumberPages = 13

            Jeru(12).Name = "שבת"
            Jeru(12).NumberPages = 92

            Jeru(13).Name = "עירובין"
            Jeru(13).NumberPages = 65

            Jeru(14).Name = "פסחים"
            Jeru(14).NumberPages = 71

            Jeru(15).Name = "ביצה"
            Jeru(15).NumberPages = 22

            Jeru(16).Name = "ראש השנה"
            Jeru(16).NumberPages = 22

            Jeru(17).Name = "יומא"
            Jeru(17).NumberPages = 42

            Jeru(18).Name = "סוכה"
            Jeru(18).NumberPages = 26

            Jeru(19).Name = "תענית"
            Jeru(19).NumberPages = 26

            Jeru(20).Name = "שקלים"
            Jeru(20).NumberPages = 33

            Jeru(21).Name = "מגילה"
            Jeru(21).NumberPages = 34

            Jeru(22).Name = "חגיגה"
            Jeru(22).NumberPages = 22

            Jeru(23).Name = "מועד קטן"
            Jeru(23).NumberPages = 19

            Jeru(24).Name = "יבמות"
            Jeru(24).NumberPages = 85

            Jeru(25).Name = "כתובות"
            Jeru(25).NumberPages = 72

            Jeru(26).Name = "סוטה"
            Jeru(26).NumberPages = 47

            Jeru(27).Name = "נדרים"
            Jeru(27).NumberPages = 40

            Jeru(28).Name = "נזיר"
            Jeru(28).NumberPages = 47

            Jeru(29).Name = "גיטין"
            Jeru(29).NumberPages = 54

            Jeru(30).Name = "קידושין"
            Jeru(30).NumberPages = 48

            Jeru(31).Name = "בבא קמא"
            Jeru(31).NumberPages = 44

            Jeru(32).Name = "בבא מציעא"
            Jeru(32).NumberPages = 37

            Jeru(33).Name = "בבא בתרא"
            Jeru(33).NumberPages = 34

            Jeru(34).Name = "שבועות"
            Jeru(34).NumberPages = 44

            Jeru(35).Name = "מכות"
            Jeru(35).NumberPages = 9

            Jeru(36).Name = "סנהדרין"
            Jeru(36).NumberPages = 57

            Jeru(37).Name = "עבודה זרה"
            Jeru(37).NumberPages = 37

            Jeru(38).Name = "הוריות"
            Jeru(38).NumberPages = 19

            Jeru(39).Name = "נדה"
            Jeru(39).NumberPages = 13
            daf2 = 0
            ' daf2, the total page count of all 39 tractates, is the cycle length.
            For daf1 = 1 To 39
                daf2 += Jeru(daf1).NumberPages
            Next daf1
        End If

        NJDTHD(JD, Tp.nTimeZone, Tp.nSummer, y, m, d, sh)
        ' JD is reduced by sh/24 before the day difference is taken.
        JD -= sh / 24
        Dim JdSeven As Double, diff As Double, D4 As Integer
        JdSeven = HebDateToJd(HebrewDate(5740, 5, 15), Tp.nTimeZone + Tp.nSummer)
        ' Counts days with the start date as day 1.
        diff = JD - JdSeven + 1
        Dim Year1, MoneYear1, MoneYear2 As Int16
        DafYomiJerusalme.Bool = False : DafYomiJerusalme.Str = "" : DafYomiJerusalme.Num = 0
        If diff <= 0 Then
            DafYomiJerusalme.Str = "לא נהג"
            Exit Function
        Else
            ' Year1 allows two skipped days for every full year since 5740, plus one. Example:
            ' 5741 gives 1 and 5742 gives 3.
            Year1 = CShort((y - 5740 - 1) * 2 + 1)
            ' MoneYear1 packs a month (11, or 12 in a leap year) and a day (10 when
            ' YearSimanString ends in "ז", else 9) as 100 × month + day. MoneYear2 packs today the
            ' same way; for example, month 1 day 10 is 110.
            If IsLeap(y) = False Then MoneYear1 = 11 Else MoneYear1 = 12
            If (Right(YearSimanString(y), 1)) = "ז" Then MoneYear2 = 10 Else MoneYear2 = 9
            MoneYear1 = CShort((100 * MoneYear1) + MoneYear2)
            MoneYear2 = CShort((100 * m) + d)
            ' These two days of the year have no page and return "-".
            If (MoneYear2 = 110) Or (MoneYear2 = MoneYear1) Then
                DafYomiJerusalme.Str = "-"
                Exit Function
            End If
            ' Days after 110 skip one more day, and days after the second date skip two.
            If MoneYear2 > 110 And MoneYear2 < MoneYear1 Then Year1 += 1
            If MoneYear2 > MoneYear1 Then Year1 += 2
            diff -= Year1
        End If
        ' Zero wraps to daf2, the last page of the cycle. Example: D4 = 1 gives Berachot 1, and D4
        ' = 69 gives Peah 1.
        D4 = CInt(diff Mod daf2)
        If D4 = 0 Then D4 = daf2
        Dim z As Integer = 0, K As Int16
        For daf1 = 1 To 39
            If (z + Jeru(daf1).NumberPages) >= D4 Then
                K = CShort(D4 - z)
                M2 = Jeru(daf1).Name
                Exit For
            Else
                z += Jeru(daf1).NumberPages
            End If
        Next daf1
        If TextLanguage = 0 Or TextLanguage = 3 Then M2 = TargumMasechet(M2, TextLanguage)
        DafYomiJerusalme.Str = M2 : DafYomiJerusalme.Num = K
        ' Bool marks the last page of the tractate.
        If K = Jeru(daf1).NumberPages Then DafYomiJerusalme.Bool = True

    End Function

    Function Rambam3pereq(HebDate As Hebrew_Date) As String
        If Not Password_Is_True Then Return ""

        HebDate.Hours = 12
        Dim JD As Double = HebDateToJd(HebDate)
        Dim JD0 As Double = HebDateToJd(HebrewDate(5766, 11, 13, 12))
        ' Example: JD0 + 1 gives 0; JD0 itself gives −1, corrected to 338; JD0 + 340 gives 0
        ' again.
        Dim R1 As Int16 = CShort(CInt(JD - JD0 - 1) Mod 339)
        If R1 < 0 Then R1 += 339
        If Rambam3 Is Nothing Then
            Rambam3 = Split(My.Resources.res_Fixed_Texts_Dll.Rambam_3_Pereq, vbCrLf)
        End If
        Return Rambam3(R1)
    End Function
    ''' <summary>
    ''' The same cycle, with JD0 built using the given day's sh. This overload keeps its own Static
    ''' copy of the lines rather than the module field.
    ''' </summary>
    Function Rambam3pereq(JD As Double, TP As PlaceProperties) As String
        If Not Password_Is_True Then Return ""

        Dim y, m, d As Int16, sh As Single
        NJDTHD(JD, TP.nTimeZone, TP.nSummer, y, m, d, sh)
        Dim JD0 As Double = HebDateToJd(HebrewDate(5766, 11, 13, sh), TP.nSummer + TP.nTimeZone)
        Dim R1 As Int16 = CShort(CInt(JD - JD0 - 1) Mod 339)
        If R1 < 0 Then R1 += 339
        Static FirstTime As Boolean
        Static Rambam3Lines() As String
        If FirstTime = False Then
            FirstTime = True
            Rambam3Lines = Split(My.Resources.res_Fixed_Texts_Dll.Rambam_3_Pereq, vbCrLf)
        End If
        Return Rambam3Lines(R1)

    End Function
    ''' <summary>
    ''' Same 339-day cycle and start date as Rambam3pereq. "^" becomes a double quote, and " " is
    ''' returned when Password_Is_True is false.
    ''' </summary>
    Function Rambam613(JD As Double, TP As PlaceProperties) As String
        If Not Password_Is_True Then Return " "

        Dim y, m, d As Int16, sh As Single
        NJDTHD(JD, TP.nTimeZone, TP.nSummer, y, m, d, sh)
        Dim JD0 As Double = HebDateToJd(HebrewDate(5766, 11, 13, sh), TP.nSummer + TP.nTimeZone)
        Dim R1 As Int16 = CShort(CInt(JD - JD0 - 1) Mod 339)
        If R1 < 0 Then R1 += 339
        If Ram613 Is Nothing Then
            Ram613 = Split(My.Resources.res_Fixed_Texts_Dll.Rambam_613, vbCrLf)
        End If
        Return Ram613(R1).Replace("^", Chr(34))

    End Function
    Function Rambam613(HebDate As Hebrew_Date) As String
        If Not Password_Is_True Then Return " "

        HebDate.Hours = 12
        Dim JD As Double = HebDateToJd(HebDate)
        Dim JD0 As Double = HebDateToJd(HebrewDate(5766, 11, 13, 12))
        Dim R1 As Int16 = CShort(CInt(JD - JD0 - 1) Mod 339)
        If R1 < 0 Then R1 += 339
        If Ram613 Is Nothing Then
            Ram613 = Split(My.Resources.res_Fixed_Texts_Dll.Rambam_613, vbCrLf)
        End If
        Return Ram613(R1).Replace("^", Chr(34))

    End Function
    ''' <summary>
    ''' Line cache shared by both Rambam613 overloads.
    ''' </summary>
    Private Ram613() As String

    ''' <summary>
    ''' A 1017-day cycle with the same start date.
    ''' </summary>
    Function Rambam1pereq(JD As Double, TP As PlaceProperties) As String
        If Not Password_Is_True Then Return ""

        Dim y, m, d As Int16, sh As Single
        Dim Masechet As String = ""
        NJDTHD(JD, TP.nTimeZone, TP.nSummer, y, m, d, sh)
        Dim JD0 As Double = HebDateToJd(HebrewDate(5766, 11, 13, sh), TP.nSummer + TP.nTimeZone)
        Dim R1 As Int16 = CShort(CInt(JD - JD0 - 1) Mod 1017)
        If R1 < 0 Then R1 += 1017
        If Rambam1 Is Nothing Then
            Rambam1 = Split(My.Resources.res_Fixed_Texts_Dll.Rambam_1_Pereq, vbCrLf)
            ' On first load, a line containing "~" sets the current heading (the text before "~")
            ' and loses its "~". Other lines get that heading prepended. Example: "A~ B" becomes
            ' "A B", and the next line "C" becomes "A C".
            For Z As Int16 = 0 To 1016
                If Rambam1(Z).Contains("~") Then
                    Masechet = Rambam1(Z).Split("~"c)(0)
                    Rambam1(Z) = Rambam1(Z).Replace("~", "")
                Else
                    Rambam1(Z) = Masechet.Trim & " " & Rambam1(Z)
                End If
            Next Z
        End If
        ' A trailing period is cut from the cached line itself, so later calls find it already
        ' trimmed.
        If CStr(Rambam1(R1)(Rambam1(R1).Length - 1)) = "." Then Rambam1(R1) = Rambam1(R1).Substring(0, Rambam1(R1).Length - 1)
        Return Rambam1(R1)

    End Function
    ''' <summary>
    ''' Same as the JD overload but taken at noon of HebDate. Both overloads share the Rambam1
    ''' cache.
    ''' </summary>
    Function Rambam1pereq(HebDate As Hebrew_Date) As String
        If Not Password_Is_True Then Return ""

        Dim R1 As Int16, Masechet As String = ""
        HebDate.Hours = 12
        Dim JD As Double = HebDateToJd(HebDate)
        Dim JD0 As Double = HebDateToJd(HebrewDate(5766, 11, 13, 12))
        R1 = CShort(CInt(JD - JD0 - 1) Mod 1017)
        If R1 < 0 Then R1 += 1017
        If Rambam1 Is Nothing Then
            Rambam1 = Split(My.Resources.res_Fixed_Texts_Dll.Rambam_1_Pereq, vbCrLf)
            For Z As Int16 = 0 To 1016
                If Rambam1(Z).Contains("~") Then
                    Masechet = Rambam1(Z).Split("~"c)(0)
                    Rambam1(Z) = Rambam1(Z).Replace("~", "")
                Else
                    Rambam1(Z) = Masechet.Trim & " " & Rambam1(Z)
                End If
            Next Z
        End If
        If CStr(Rambam1(R1)(Rambam1(R1).Length - 1)) = "." Then Rambam1(R1) = Rambam1(R1).Substring(0, Rambam1(R1).Length - 1)
        Return Rambam1(R1)
    End Function
    ''' <summary>
    ''' Indexed (month, day). Month index 0 is never filled, so TanyaPshuta(0, 0) being Nothing
    ''' marks the tables as not loaded.
    ''' </summary>
    Dim TanyaPshuta(12, 32), TanyaMeuberet(13, 32) As String
    ''' <summary>
    ''' Returns the day's portion from the ordinary or the leap-year table, chosen by where the date
    ''' falls relative to month 3 day 19.
    ''' </summary>
    Public Function Tanya(Hy As Int16, Hm As Int16, Hd As Int16) As String
        Dim LeapFirst As Boolean = True
        If Not Password_Is_True Then Return ""

        If TanyaPshuta(0, 0) Is Nothing Then
            Dim SS(), RR() As String, F1 As Int16, F2 As Int16

            RR = Split(My.Resources.res_Fixed_Texts_Dll.TanyaPshuta, vbCrLf)
            ' Resource rows are days 0–32 and tab columns are months 1–12. The leap table reads
            ' rows 0–31 with 13 columns.
            For F1 = 0 To 32
                SS = Split(RR(F1), vbTab)
                For F2 = 1 To 12
                    TanyaPshuta(F2, F1) = SS(F2 - 1)
                Next F2
            Next F1

            RR = Split(My.Resources.res_Fixed_Texts_Dll.TanyaMeuberet, vbCrLf)
            For F1 = 0 To 31
                SS = Split(RR(F1), vbTab)
                For F2 = 1 To 13
                    TanyaMeuberet(F2, F1) = SS(F2 - 1)

                Next F2
            Next F1
        End If


        Dim LeapHebrewCalendar As Boolean = False
        ' LeapFirst is always True. The leap table applies from month 3 day 19 (packed 319) of a
        ' leap year until before 319 of the following year. Example: 318 in a year after a leap
        ' year uses the leap table.
        If IsLeap(Hy) = LeapFirst Then
            If ((Hm * 100 + Hd) >= 319) Then LeapHebrewCalendar = True
        ElseIf IsLeap(CShort(Hy - 1)) Then
            If ((Hm * 100 + Hd) < 319) Then LeapHebrewCalendar = True
        End If
        If Not LeapHebrewCalendar Then
            ' שנה פשוטה
            Tanya = "" & TanyaPshuta(Hm, Hd)
            ' Day 29 of month 2 or 3, when that month has 29 days, also appends day 30's entry.
            If (Hm = 2 Or Hm = 3) And (Hd = 29) And (HebMonthDaysCount(Hy, Hm) = 29) Then
                Tanya &= ", " & TanyaPshuta(Hm, 30)
            End If

        ElseIf LeapHebrewCalendar = True Then
            Tanya = "" & TanyaMeuberet(Hm, Hd)
            If (Hm = 2 Or Hm = 3) And (Hd = 29) And (HebMonthDaysCount(Hy, Hm) = 29) Then
                Tanya &= ", " & TanyaMeuberet(Hm, 30)

            End If

        End If

    End Function
End Module
