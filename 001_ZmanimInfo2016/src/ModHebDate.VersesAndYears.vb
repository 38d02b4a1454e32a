' Builds the table of Torah readings for a Hebrew date and supplies the Hebrew year arithmetic
' that the date code relies on. Keriah_Pereq_Pasuq loads the readings data once into a shared
' DataView sorted by name. It then picks a reading name from the weekday and the day's
' description, looks that row up with Find, and copies its book and chapter/verse columns into a
' six-column DataTable, one row per reader. DayOfTishrei1 gives the day number of 1 Tishrei, and
' Siman_Year turns the gap between two of them into a year type. YearDaysCount, SetNumDaysMonth,
' YearSimanString and the cached HebMonthDaysCount are built on that year type.
' SetJdFirstDayOfYear fills a shared array year by year, so it must run before that array is read.
Option Explicit On

Imports System.IO
Imports CSS, Microsoft.Office.Interop

Partial Public Module ModHebDate
    ' This module convert between a civil date to a hebrew date

    ' this table is a simple text copy of the Torah readings data file
    Private dtParashot_Data1 As DataTable
    ''' <summary>
    ''' The view is sorted on "Parasha" so that Find can locate a row by its reading name; Find
    ''' returns -1 when the name is absent. Both fields are shared by every call and are filled only
    ''' on the first call.
    ''' </summary>
    Private dvParashot_Data1 As DataView

    ''' <summary>
    ''' Passed as the rite argument to HebDayDescription when the day's description is built.
    ''' </summary>
    Public Const Nusach_Ashkanz As String = "אשכנז"

    ''' <summary>
    ''' Indexed directly by Hebrew year from 1 to 7000, with index 0 left unused; it holds nothing
    ''' until SetJdFirstDayOfYear runs.
    ''' </summary>
    Private JdFirstDayOfYear(7000) As Int32

    ''' <summary>
    ''' Chooses a reading name, finds its row, and fills rows 1..Num_Shabbat from the row's numbered
    ''' columns ("1Fc" means from chapter, "Fp" from verse, "Tc" to chapter, "Tp" to verse). A
    ''' maftir row may be added, empty chapter cells are then filled down, and numerals are
    ''' converted when Eng is set.
    ''' </summary>
    Friend Function Keriah_Pereq_Pasuq(MyHebDate As Hebrew_Date, Chool As Boolean, TimeZone As Single, Eng As Boolean, selMookafin As Boolean) As DataTable
        ' MyHebDate is the given date, Chool is True if Outside Of Israel, TimeZone is the given location's timezone
        ' And selMookafin is true for a walled city (Purim is read on Shushan Purim)
        'returns  לכל הקוראים בתורה
        ' (the DataTable is sorted by קורא,חומש.פרק ופסוק)

        If dtParashot_Data1 Is Nothing Then
            ' The Sort must be set before any Find call below; without it Find cannot search by
            ' name.
            dtParashot_Data1 = ConvertSimpleTextToDataTable(My.Resources.res_Fixed_Texts_Dll.Parashot_Data1)
            dvParashot_Data1 = dtParashot_Data1.DefaultView
            dvParashot_Data1.Sort = "Parasha"
        End If

        ' Num_Shabbat is the number of readers, not counting maftir. rowIdx is reused by every
        ' loop in this method.
        Dim Num_Shabbat As Int16 = 0, rowIdx As Int16, IsTaanit As Boolean = False, ParIdx As Int16
        ' HebDate is the weekday number, where 7 is Shabbat and 2 and 5 are the Monday/Thursday
        ' reading days tested below.
        Dim Dt As New DataTable, HebDate As Int16 = HebDateToDay(MyHebDate, TimeZone)
        ' Day, month name and year, used alone as the table name when no reading is found.
        Dim Tname As String = Gim(MyHebDate.Day, True) & " " & HebMonthNameHeb(MyHebDate.Year, MyHebDate.Month, False) & " " & Gim(MyHebDate.Year, True)
        Dim ParashaName As String = "", Shanim As Boolean = False, Hag As String
        Dim NoSpecialReading As Boolean = False
        ' This description decides which reading is chosen on days that are not Shabbat.
        Hag = HebDayDescription(MyHebDate, HebDate, Chool, Nusach_Ashkanz, "", "")

        With Dt
            .TableName = Tname
            .Columns.Add("הקורא")
            .Columns.Add("חומש")
            .Columns.Add("מפרק")
            .Columns.Add("מפסוק")
            .Columns.Add("עד פרק")
            .Columns.Add("עד פסוק")
        End With

        If HebDate = 7 Then ' Shabbat - the weekly parasha
            ParashaName = Parasha(MyHebDate, Chool, False)
            ' The special-Shabbat suffixes are removed so the name matches a weekly row; the
            ' special maftir is applied separately further down.
            ParashaName = ParashaName.Replace(" שקלים", "")
            ParashaName = ParashaName.Replace(" זכור", "")
            ParashaName = ParashaName.Replace(" פרה", "")
            ParashaName = ParashaName.Replace(" החודש", "")
            Num_Shabbat = 7
            ParIdx = CType(dvParashot_Data1.Find(ParashaName), Int16)
            ' An unknown name returns the table with columns and date name but no rows.
            If ParIdx = -1 Then Return Dt
            For rowIdx = 1 To Num_Shabbat
                Dt.Rows.Add()
                With Dt.Rows(rowIdx - 1)
                    ' The reader label comes from the weekday name, with Shabbat renamed to
                    ' "seventh" for the seventh reader.
                    .Item("הקורא") = WeekDayNameLang(rowIdx, 1).Replace("שבת", "שביעי")
                    .Item("חומש") = GetChumash(dvParashot_Data1, ParIdx, rowIdx.ToString, Eng)
                    .Item("מפרק") = dvParashot_Data1.Item(ParIdx).Item(rowIdx.ToString & "Fc")
                    .Item("מפסוק") = dvParashot_Data1.Item(ParIdx).Item(rowIdx.ToString & "Fp")
                    .Item("עד פרק") = dvParashot_Data1.Item(ParIdx).Item(rowIdx.ToString & "Tc")
                    .Item("עד פסוק") = dvParashot_Data1.Item(ParIdx).Item(rowIdx.ToString & "Tp")
                End With
            Next
            ' Maftir occupies row index 7, right after the seven readers.
            Dt.Rows.Add()
            Dt.Rows(Num_Shabbat)("הקורא") = "מפטיר"
            ' On Shabbat of Chol Hamoed Sukkot, maftir is taken from the weekday Chol Hamoed row
            ' for the same day of the month, using its fourth reader's columns. For example, day
            ' 17 abroad looks up "ב׳ דחוה״מ סוכות בחו״ל".
            If ParashaName = "שבת חוה״מ סוכות" Then
                Dim HagChm As String = ""
                Select Case MyHebDate.Day
                    Case 16
                        HagChm = "א׳ דחוה״מ סוכות"
                    Case 17
                        HagChm = "ב׳ דחוה״מ סוכות"
                    Case 18
                        HagChm = "ג׳ דחוה״מ סוכות"
                    Case 19
                        HagChm = "ד׳ דחוה״מ סוכות"
                    Case 20
                        HagChm = "ה׳ דחוה״מ סוכות"
                End Select
                If Chool Then HagChm = HagChm & " בחו״ל"
                Dim rowIdxhg As Int16 = CType(dvParashot_Data1.Find(HagChm), Int16)
                Dt.Rows(Num_Shabbat)("חומש") = GetChumash(dvParashot_Data1, rowIdxhg, "Maftir", Eng)
                Dt.Rows(Num_Shabbat)("מפרק") = dvParashot_Data1.Item(rowIdxhg).Item("4Fc")
                Dt.Rows(Num_Shabbat)("מפסוק") = dvParashot_Data1.Item(rowIdxhg).Item("4Fp")
                Dt.Rows(Num_Shabbat)("עד פרק") = dvParashot_Data1.Item(rowIdxhg).Item("4Tc")
                Dt.Rows(Num_Shabbat)("עד פסוק") = dvParashot_Data1.Item(rowIdxhg).Item("4Tp")
            Else
                Dt.Rows(Num_Shabbat)("חומש") = GetChumash(dvParashot_Data1, ParIdx, "Maftir", Eng)
                Dt.Rows(Num_Shabbat)("מפרק") = dvParashot_Data1.Item(ParIdx).Item("MafFc")
                Dt.Rows(Num_Shabbat)("מפסוק") = dvParashot_Data1.Item(ParIdx).Item("MafFp")
                Dt.Rows(Num_Shabbat)("עד פרק") = dvParashot_Data1.Item(ParIdx).Item("MafTc")
                Dt.Rows(Num_Shabbat)("עד פסוק") = dvParashot_Data1.Item(ParIdx).Item("MafTp")
            End If
            ' When a special maftir name is returned and found, the reader label names it. If that
            ' row has its own maftir range, the label is reset and the range replaces the weekly
            ' one; otherwise the weekly range stays under the new label.
            Dim special_Maftir As String = SpecialHaftaraOrMaftir(MyHebDate, Chool, "מפטיר", selMookafin)
            Dim rowIdx_sp As Int16 = -1
            If special_Maftir <> "" Then rowIdx_sp = CType(dvParashot_Data1.Find(special_Maftir), Int16)
            If rowIdx_sp >= 0 Then
                Dt.Rows(Num_Shabbat)("הקורא") = "מפטיר " & special_Maftir
                If dvParashot_Data1.Item(rowIdx_sp).Item("MafFc").ToString <> "" Then
                    Dt.Rows(Num_Shabbat)("הקורא") = "מפטיר "
                    Dt.Rows(Num_Shabbat)("חומש") = GetChumash(dvParashot_Data1, rowIdx_sp, "Maftir", Eng)
                    Dt.Rows(Num_Shabbat)("מפרק") = dvParashot_Data1.Item(rowIdx_sp).Item("MafFc")
                    Dt.Rows(Num_Shabbat)("מפסוק") = dvParashot_Data1.Item(rowIdx_sp).Item("MafFp")
                    Dt.Rows(Num_Shabbat)("עד פרק") = dvParashot_Data1.Item(rowIdx_sp).Item("MafTc")
                    Dt.Rows(Num_Shabbat)("עד פסוק") = dvParashot_Data1.Item(rowIdx_sp).Item("MafTp")
                End If
            End If

        Else
            ' On a day Chag reports as a holiday, IsTaanit is set so that the maftir row is added
            ' further down. Yom Kippur has 6 readers, Simchat Torah 7 and any other holiday 5.
            If Chag(MyHebDate.Year, MyHebDate.Month, MyHebDate.Day, Chool) = "חג" Then
                ParashaName = Hag
                IsTaanit = True
                Select Case Hag
                    Case "יום כיפור"
                        Num_Shabbat = 6
                    Case "שמ״ת"
                        Num_Shabbat = 7
                    Case Else
                        Num_Shabbat = 5
                End Select
            Else
                IsTaanit = False
                Select Case Hag
                    Case "פורים"
                        ' Purim is read on the 14th unless selMookafin is set. The day not used
                        ' gets no special reading and may fall through to the Monday/Thursday
                        ' reading.
                        If Not selMookafin Then
                            ParashaName = "פורים"
                            Num_Shabbat = 3
                        Else
                            ParashaName = ""
                            NoSpecialReading = True
                        End If

                    Case "שושן פורים"
                        If selMookafin Then
                            ParashaName = "פורים"
                            Num_Shabbat = 3
                        Else
                            ParashaName = ""
                            NoSpecialReading = True
                        End If
                    Case "צום תשעה באב", "צום תשעה באב (נדחה)"
                        ParashaName = "צום תשעה באב"
                        Num_Shabbat = 3
                        IsTaanit = True
                    ' Rosh Chodesh has 4 readers, and IsTaanit stays False, so no maftir row is
                    ' added.
                    Case "א׳ דר״ח", "ב׳ דר״ח", "ר״ח"
                        ParashaName = "ר״ח"
                        Num_Shabbat = 4
                    ' All the listed fasts share a single data row.
                    Case "צום גדליה", "צום גדליה נדחה", "צום עשרה בטבת", "תענית אסתר מוקדם", "תענית אסתר", "צום י״ז בתמוז", "צום י״ז בתמוז (נדחה)"
                        ParashaName = "תענית ציבור"
                        Num_Shabbat = 3
                    Case "הושענא רבה"
                        ParashaName = "הושענא רבא"
                        If Chool Then ParashaName = ParashaName & " בחו״ל"
                        Num_Shabbat = 4
                    ' The row is chosen by day of month, not by the description, and the abroad
                    ' rows carry a suffix.
                    Case "א׳ דחוה״מ סוכות", "ב׳ דחוה״מ סוכות", "ג׳ דחוה״מ סוכות", "ד׳ דחוה״מ סוכות", "ה׳ דחוה״מ סוכות"
                        Num_Shabbat = 4
                        Select Case MyHebDate.Day
                            Case 16
                                ParashaName = "א׳ דחוה״מ סוכות"
                            Case 17
                                ParashaName = "ב׳ דחוה״מ סוכות"
                            Case 18
                                ParashaName = "ג׳ דחוה״מ סוכות"
                            Case 19
                                ParashaName = "ד׳ דחוה״מ סוכות"
                            Case 20
                                ParashaName = "ה׳ דחוה״מ סוכות"
                        End Select
                        If Chool Then ParashaName = ParashaName & " בחו״ל"
                    Case "א׳ דחנוכה", "ב׳ דחנוכה", "ג׳ דחנוכה", "ד׳ דחנוכה", "זאת חנוכה"
                        Num_Shabbat = 3
                        ParashaName = Hag
                    Case "ה׳ דחנוכה ערב ראש חודש"
                        Num_Shabbat = 3
                        ParashaName = "ה׳ דחנוכה"
                    Case "ו׳ דחנוכה", "ו׳ דחנוכה ראש חודש"
                        Num_Shabbat = 4
                        ParashaName = "ו׳ דחנוכה"
                    Case "ז׳ דחנוכה ראש חודש", "ז׳ דחנוכה"
                        ' The seventh day of Hanukkah on day 1 of a month uses the Rosh Chodesh
                        ' row with 4 readers; otherwise the plain row with 3.
                        If MyHebDate.Day = 1 Then
                            Num_Shabbat = 4
                            ParashaName = "ז׳ דחנוכה ר״ח"
                        Else
                            Num_Shabbat = 3
                            ParashaName = Hag
                        End If
                    Case "א׳ דחוה״מ פסח", "ב׳ דחוה״מ פסח", "ג׳ דחוה״מ פסח", "ד׳ דחוה״מ פסח", "ה׳ דחוה״מ פסח"
                        Num_Shabbat = 4
                        ' The third letter of the year type is the weekday of 15 Nissan. When it
                        ' is ה, the middle days follow a different order; for example, day 17
                        ' reads "פסל" instead of "קדש".
                        Select Case YearSimanString(MyHebDate.Year).Chars(2)
                            Case "ה"c
                                Select Case MyHebDate.Day
                                    Case 16
                                        ParashaName = "תורא"
                                    Case 17
                                        ParashaName = "פסל"
                                    Case 18
                                        ParashaName = "קדש"
                                    Case 19
                                        ParashaName = "בכספא"
                                    Case 20
                                        ParashaName = "במדברא"
                                End Select
                            Case Else
                                Select Case MyHebDate.Day
                                    Case 16
                                        ParashaName = "תורא"
                                    Case 17
                                        ParashaName = "קדש"
                                    Case 18
                                        ParashaName = "בכספא"
                                    Case 19
                                        ParashaName = "פסל"
                                    Case 20
                                        ParashaName = "במדברא"
                                End Select
                        End Select
                    Case Else
                        NoSpecialReading = True
                End Select
                ' Plain Mondays and Thursdays read the first part of the coming Shabbat's portion
                ' from the "H" columns.
                If NoSpecialReading And (HebDate = 2 Or HebDate = 5) Then
                    Shanim = True
                    Num_Shabbat = 3
                    ' Adding 7 - HebDate lands on the coming Shabbat. For a Monday (2) that is 5
                    ' days ahead, and for a Thursday (5) it is 2 days ahead.
                    Dim BracheSunday As Double = HebDateToJd(MyHebDate, TimeZone) + 7 - HebDate
                    Dim TempName As String
                    ' At most two weeks are tried. If that Shabbat is a holiday or Chol Hamoed,
                    ' the next Shabbat is used. Between Yom Kippur and Sukkot (11–14 of month 1)
                    ' the reading is set directly to זאת הברכה.
                    For rowIdx = 1 To 2
                        Dim Hy, Hm, Hd As Int16, Ht As Single
                        NJDTHD(BracheSunday, TimeZone, 0, Hy, Hm, Hd, Ht)
                        If MyHebDate.Month = 1 And (MyHebDate.Day >= 11 And MyHebDate.Day < 15) Then
                            ParashaName = "זאת הברכה"
                            Exit For
                        End If
                        TempName = Chag(Hy, Hm, Hd, Chool)
                        ' If the second Shabbat tried is also a holiday, the loop still adds 7, so
                        ' a date 14 days ahead is used without another check.
                        If TempName = "חג" Or TempName = "חוה^מ" Then
                            BracheSunday = BracheSunday + 7
                        Else
                            Exit For
                        End If
                    Next
                    ' ParashaName is still empty here unless it was set to Zot Habracha just
                    ' above. Names for Shemini Atzeret and Simchat Torah are mapped to Zot
                    ' Habracha so that a weekday row exists for them.
                    If ParashaName = "" Then
                        ParashaName = ParashaNoAddition(JdToHebDate(BracheSunday, TimeZone), Chool, 1)
                        ParashaName = ParashaName.Replace("שמ״ת בשבת", "זאת הברכה")
                        ParashaName = ParashaName.Replace("שמ״ת", "זאת הברכה")
                        ParashaName = ParashaName.Replace("שמ״ע בשבת", "זאת הברכה")
                        ParashaName = ParashaName.Replace("שמ״ע", "זאת הברכה")
                    End If
                End If
            End If

            ' The same name lookup serves every weekday path; a miss returns the table without
            ' rows.
            ParIdx = CType(dvParashot_Data1.Find(ParashaName), Int16)
            If ParIdx = -1 Then Return Dt

            ' Three readers, labelled with the first three weekday names without renaming, with
            ' ranges from the "H1".."H3" columns.
            If Shanim Then
                For rowIdx = 1 To Num_Shabbat
                    Dt.Rows.Add()
                    Dt.Rows(rowIdx - 1)("חומש") = GetChumash(dvParashot_Data1, ParIdx, rowIdx.ToString, Eng)
                    Dt.Rows(rowIdx - 1)("הקורא") = WeekDayNameLang(rowIdx, 1)
                    Dt.Rows(rowIdx - 1)("מפרק") = dvParashot_Data1.Item(ParIdx).Item("H" & rowIdx.ToString & "Fc").ToString
                    Dt.Rows(rowIdx - 1)("מפסוק") = dvParashot_Data1.Item(ParIdx).Item("H" & rowIdx.ToString & "Fp").ToString
                    Dt.Rows(rowIdx - 1)("עד פרק") = dvParashot_Data1.Item(ParIdx).Item("H" & rowIdx.ToString & "Tc").ToString
                    Dt.Rows(rowIdx - 1)("עד פסוק") = dvParashot_Data1.Item(ParIdx).Item("H" & rowIdx.ToString & "Tp").ToString
                Next
            Else
                For rowIdx = 1 To Num_Shabbat
                    Dt.Rows.Add()

                    Dt.Rows(rowIdx - 1)("הקורא") = WeekDayNameLang(rowIdx, 1).Replace("שבת", "שביעי")
                    Dt.Rows(rowIdx - 1)("חומש") = GetChumash(dvParashot_Data1, ParIdx, rowIdx.ToString, Eng)
                    Dt.Rows(rowIdx - 1)("מפרק") = dvParashot_Data1.Item(ParIdx).Item(rowIdx.ToString & "Fc")
                    Dt.Rows(rowIdx - 1)("מפסוק") = dvParashot_Data1.Item(ParIdx).Item(rowIdx.ToString & "Fp")
                    Dt.Rows(rowIdx - 1)("עד פרק") = dvParashot_Data1.Item(ParIdx).Item(rowIdx.ToString & "Tc")
                    Dt.Rows(rowIdx - 1)("עד פסוק") = dvParashot_Data1.Item(ParIdx).Item(rowIdx.ToString & "Tp")
                Next
                ' Only holidays get maftir here, because Tisha B'Av sets IsTaanit with only 3
                ' readers and so gets no maftir row.
                If IsTaanit And Num_Shabbat > 3 Then
                    Dt.Rows.Add()
                    Dt.Rows(Num_Shabbat)("הקורא") = "מפטיר"
                    Dt.Rows(Num_Shabbat)("חומש") = GetChumash(dvParashot_Data1, ParIdx, "Maftir", Eng)
                    Dt.Rows(Num_Shabbat)("מפרק") = dvParashot_Data1.Item(ParIdx).Item("MafFc")
                    Dt.Rows(Num_Shabbat)("מפסוק") = dvParashot_Data1.Item(ParIdx).Item("MafFp")
                    Dt.Rows(Num_Shabbat)("עד פרק") = dvParashot_Data1.Item(ParIdx).Item("MafTc")
                    Dt.Rows(Num_Shabbat)("עד פסוק") = dvParashot_Data1.Item(ParIdx).Item("MafTp")
                End If
            End If
        End If

        With Dt
            ' The name becomes date \ day description \ reading title \ portion name. The title
            ' comes from the "קריאה" column and is built from the portion name when that column is
            ' blank.
            If ParIdx >= 0 Then
                Dim sPar As String = ChangeParashaName(ParashaName, Eng)
                Dim sKriya As String = dvParashot_Data1.Item(ParIdx).Item("קריאה").ToString.Trim
                If sKriya = "" Then
                    If Shanim Then
                        sKriya = sPar & " לשני וחמישי"
                    Else
                        sKriya = "פרשת " & sPar
                    End If
                End If
                .TableName = ""
                .TableName &= Tname & " \ " & Hag & " \ " & sKriya & " \ " & sPar
            Else
                .TableName = Tname
            End If


            ' Columns 2 and 4 hold the from and to chapters. A blank one takes the last chapter
            ' seen, carried across columns and rows. For example, a blank to-chapter in row 0
            ' copies that row's from-chapter, and a blank from-chapter in row 1 copies row 0's
            ' to-chapter.
            If .Rows.Count > 0 Then
                ' Seeds the carry with row 0's from-chapter, so a blank first cell stays blank.
                Dim PrevPereq As String = .Rows(0)(2).ToString
                For rowIdx = 0 To CShort(.Rows.Count - 1)
                    For ColIdx As Int16 = 2 To 4 Step 2
                        If .Rows(rowIdx)(ColIdx).ToString.Trim = "" Then
                            .Rows(rowIdx)(ColIdx) = PrevPereq
                        Else
                            PrevPereq = CStr(.Rows(rowIdx)(ColIdx))
                        End If
                    Next
                Next

                ' The conversion runs after the fill-down, because the fill-down compares the
                ' Hebrew text. It converts all four chapter and verse columns.
                If Eng Then
                    For rowIdx = 0 To CShort(.Rows.Count - 1)
                        For ColIdx As Int16 = 2 To 5
                            Dim HebNum As String = .Rows(rowIdx)(ColIdx).ToString
                            .Rows(rowIdx)(ColIdx) = ArcGimNoElef(HebNum)
                        Next
                    Next
                End If

            End If
        End With
        Return Dt

    End Function

    ''' <summary>
    ''' For example, a leap year with Siman_Year = -1 has 384 - 1 = 383 days.
    ''' </summary>
    Public Function YearDaysCount(Hyear As Int16) As Int16
        ' this function returns The Number Of Days In Selected Hebrew_Year (353/354/355 Or 383/384/385)
        ' It returns "354+YearSimanNumber" for no-leap years and "384+YearSimanNumber" for leap-years.

        Dim vIsLeap As Boolean = IsLeap(Hyear)
        If Not vIsLeap Then
            YearDaysCount = 354 + Siman_Year(Hyear)
        Else
            YearDaysCount = 384 + Siman_Year(Hyear)
        End If
    End Function

    ''' <summary>
    ''' Worked example: year 3 gives (21 + 1) Mod 19 = 3, which is below 7, so it is leap; year 1
    ''' gives 8, so it is not.
    ''' </summary>
    Public Function IsLeap(ByVal Hy As Short) As Boolean
        ' Years 3, 6, 8, 11, 14, 17 and 19 of the 19-year cycle have 13 months.
        Return ((7 * Hy + 1) Mod 19) < 7
    End Function

    ''' <summary>
    ''' Each call computes two Tishrei dates, so the result is -1, 0 or +1 only when the
    ''' postponements keep the year length in range.
    ''' </summary>
    Public Function Siman_Year(ByVal Hy As Short) As Short
        ' -1 deficient, 0 regular, +1 complete: the year's length from its own 1 Tishrei to the next,
        ' less 354 (384 in a leap year).
        If IsLeap(Hy) Then Return DayOfTishrei1(Hy + 1) - DayOfTishrei1(Hy) - 384
        Return DayOfTishrei1(Hy + 1) - DayOfTishrei1(Hy) - 354
    End Function

    Private Function DayOfTishrei1(ByVal Hy As Integer) As Long
        ' The molad of Tishrei in parts (1080 an hour, 25920 a day), counted from BaHaRaD (day 2, 5 h 204 p),
        ' a month being 29 d 12 h 793 p; then the postponements. Day Mod 7: 0 Sunday ... 6 Saturday.
        Dim Parts As Long = 31524 + CLng((235 * Hy - 234) \ 19) * 765433
        Dim Day As Long = Parts \ 25920
        Dim P As Long = Parts Mod 25920
        ' A molad at or after 18 hours moves to the next day. A Tuesday molad at 9 h 204 p or
        ' later in a common year moves to Thursday. A Monday molad at 15 h 589 p or later right
        ' after a leap year moves to Tuesday.
        If P >= 18 * 1080 Then
            Day += 1
        ElseIf Day Mod 7 = 2 And P >= 9 * 1080 + 204 And Not IsLeap(Hy) Then
            Day += 2
        ElseIf Day Mod 7 = 1 And P >= 15 * 1080 + 589 And IsLeap(Hy - 1) Then
            Day += 1
        End If
        ' 1 Tishrei never stays on Sunday, Wednesday or Friday. A day moved by the rules above can
        ' still land on one of these and be pushed once more. For year 1, Day is 1 (Monday) and is
        ' returned unchanged.
        If Day Mod 7 = 0 Or Day Mod 7 = 3 Or Day Mod 7 = 5 Then Day += 1
        Return Day
    End Function

    Public Function HebMonthDaysCount(Hyear As Int16, Hmonth As Int16) As Int16
        ' this function returns The Number Of Days in the selected Hebrew_Year and Currnet Month
        ' because elul is always 29 days and cheshvan/kislev in some years is 29 - not fixed number of days
        Static LastHebYear As Int16 = -9999
        Static MonNumDay(13) As Int16
        If LastHebYear <> Hyear Then
            SetNumDaysMonth(Hyear, MonNumDay) 'get the MonNumDay for calculated new years data
            LastHebYear = Hyear 'only when year changed
        End If
        Return MonNumDay(Hmonth)
    End Function

    ''' <summary>
    ''' The array is filled by index 1..13 and must have at least 14 slots. In a common year, odd
    ''' months get 30 days and even months 29, and month 13 is set to 0, giving 354 days before
    ''' adjustment.
    ''' </summary>
    Public Sub SetNumDaysMonth(Hy As Int16, ByRef MonthDaysNum As Int16())
        ' This sub is for calculating The Number Of Days In a Hebrew Year MonNumDay 12/13 months
        'in calendar mode (leap does not mater)to each month in his MonthDaysNum() array
        Dim PrimeNumber As Boolean = True
        Dim CurrentHebMonth As Int16
        Dim IsLeapX As Boolean = IsLeap(Hy)
        If Not IsLeapX Then
            For CurrentHebMonth = 1 To 12
                If CurrentHebMonth Mod 2 = 0 Then MonthDaysNum(CurrentHebMonth) = 29
                If CurrentHebMonth Mod 2 = 1 Then MonthDaysNum(CurrentHebMonth) = 30
            Next
            MonthDaysNum(13) = 0
        ElseIf IsLeapX = PrimeNumber Then
            For CurrentHebMonth = 1 To 13
                Dim i As Int16 = 0
                If CurrentHebMonth < 6 Then i = 0 Else i = 1
                If (CurrentHebMonth + i) Mod 2 = 0 Then MonthDaysNum(CurrentHebMonth) = 29
                If (CurrentHebMonth + i) Mod 2 = 1 Then MonthDaysNum(CurrentHebMonth) = 30
            Next
        End If

        ' Deficient years shorten month 3 and full years lengthen month 2, so the sum matches
        ' YearDaysCount.
        Select Case Siman_Year(Hy)
            Case -1
                MonthDaysNum(2) = 29 : MonthDaysNum(3) = 29
            Case 1
                MonthDaysNum(2) = 30 : MonthDaysNum(3) = 30
        End Select

    End Sub

    ''' <summary>
    ''' Each year's start is the previous start plus that year's length, from a fixed Julian day for
    ''' year 1. Every step calls DayOfTishrei1 twice through YearDaysCount.
    ''' </summary>
    Private Sub SetJdFirstDayOfYear()
        ' this subroutine stores in the JdFirstDayOfYear(Hy) array the values of Julian_Date of first day of
        ' year from beginning year 1 to year 7000

        JdFirstDayOfYear(1) = 347998
        For i As Int16 = 1 To 6999
            JdFirstDayOfYear(i + 1) = JdFirstDayOfYear(i) + YearDaysCount(i)
        Next

    End Sub

    ''' <summary>
    ''' For example, Rosh Hashanah on weekday 2, a regular year, and 15 Nissan on weekday 3 give the
    ''' letters of 2, "כ" and 3 joined together.
    ''' </summary>
    Public Function YearSimanString(Hy As Int16) As String
        ' This function returns a 3 letters string of the year's type:
        ' weekday of 1 Tishre; ח/כ/ש for a deficient/regular/full year; weekday of 15 Nissan

        Dim isLeapYear As Boolean = True
        Dim RoshHashanaDayNum, Siman, ThirdDayChol As Int16
        Dim HebYear As Int16 = Hy

        Siman = Siman_Year(HebYear)

        Select Case Siman
            Case -1
                YearSimanString = "ח"
            Case 0
                YearSimanString = "כ"
            Case 1
                YearSimanString = "ש"
        End Select

        ' Both weekdays are taken at noon of the day with time zone 0.
        RoshHashanaDayNum = JdToDay(HebDateToJd(HebrewDate(HebYear, 1, 1, 12), 0), 0)

        ' 15 Nissan is month 8 in a leap year, because the extra Adar shifts every later month up
        ' by one; otherwise it is month 7.
        If IsLeap(HebYear) = isLeapYear Then
            ThirdDayChol = JdToDay(HebDateToJd(HebrewDate(HebYear, 8, 15, 12), 0), 0)
        Else
            ThirdDayChol = JdToDay(HebDateToJd(HebrewDate(HebYear, 7, 15, 12), 0), 0)
        End If

        ' Removing the geresh marks keeps the string at three letters, so callers can index
        ' Chars(2) as the Nissan weekday.
        Return (Gim(RoshHashanaDayNum, True) & YearSimanString & Gim(ThirdDayChol, True)).Replace("׳", "")
    End Function

End Module
