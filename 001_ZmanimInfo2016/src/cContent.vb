''' <summary>
''' Builds the DataTables that the program shows as zmanim tables: a single day for one place, a
''' week, a Hebrew or civil month or year, a run of days, Shabbat and festival lists, tables of
''' several cities, tkufot, moladot, year facts and solar data. Most table builders follow one path.
''' They convert NJD to a Hebrew or civil date and create a caption column plus one column per
''' displayed dtZmanim row through SetColumnsTable. Then, for each day, they set the place's nSummer
''' from myDllClock, call CalculateZmanim, and let DataLineCaption or DataColumnCaption format the
''' times into one table line. That order matters because the formatters read UTtimeArr at the
''' dtZmanim row index, so it must first be filled for the same date and place. Long loops raise
''' ProgressStage with Visible True and end with one raise with Visible False, and many builders
''' return Nothing unless the caller passes one fixed Password value.
''' </summary>
Public Class cContent

    Private ArabicDigits As String = "٠١٢٣٤٥٦٧٨٩"

    ''' <summary>
    ''' Reports loop progress: value and Max give the position, and Visible is True while a long
    ''' table is being built and False in the single raise sent when it ends.
    ''' </summary>
    Public Event ProgressStage(value As Integer, Max As Integer, Visible As Boolean)

    ''' <summary>
    ''' Exposes myDllClock, which every builder here reads before computing times: 2 makes
    ''' AutoSummerTime choose the summer offset per date, any other value is copied into nSummer
    ''' unchanged, and sSummerClockName names 0 as winter and 1 as summer time.
    ''' </summary>
    Public Property prDllClock() As Byte
        Get
            prDllClock = myDllClock
        End Get
        Set(value As Byte)
            ' Writes only when the value changes; setting the same value again does nothing.
            If myDllClock <> value Then myDllClock = value
        End Set
    End Property

    ''' <summary>
    ''' Adds the caption column first, then one column per dtZmanim row whose ZmanDisplay is true,
    ''' in row order, so column k (k ≥ 1) matches the k-th displayed zman that DataLineCaption later
    ''' writes. Only the Columns collection of DT is changed.
    ''' </summary>
    Private Sub SetColumnsTable(ByRef DT As DataTable, dtZmanim As DataTable, Column_0_Name As String)
        With DT
            .Columns.Add(Column_0_Name)
            ' With no zmanim rows the table keeps only the caption column.
            If dtZmanim.Rows.Count = 0 Then Exit Sub
            For Dii As Byte = 0 To dtZmanim.Rows.Count - 1
                ' ZmanDisplay is used directly as a Boolean; hidden rows get no column.
                If dtZmanim.Rows(Dii).Item("ZmanDisplay") Then
                    Dim Eng1 As String = "", Eng2 As String = "", MyEng As String = ""
                    ' LongTo3Advance splits the zman name into three parts, which become the three
                    ' lines of the header in the order Eng1, Eng2, MyEng.
                    LongTo3Advance(dtZmanim.Rows(Dii).Item("ZmanName").ToString, MyEng, Eng2, Eng1)
                    ' ASCII apostrophes become the Hebrew geresh (׳) in every part, so headers
                    ' match the names written into rows elsewhere in this class.
                    Eng1 = Eng1.Replace("'", "׳") : Eng2 = Eng2.Replace("'", "׳") : MyEng = MyEng.Replace("'", "׳")
                    Dim New_Zman_Name As String = Trim(Eng1) & vbNewLine & Trim(Eng2) & vbNewLine & Trim(MyEng)
' Duplicate headers are resolved by appending asterisks until Add succeeds. Three zmanim whose
' headers are all X become X, X* and X**. For the third one, Contains(X) gives X*; Add(X*) throws
' because X* already exists; the Catch appends another * and jumps back; and X** is then added.
CheckSameName:
                    Try
                        If DT.Columns.Contains(New_Zman_Name) Then
                            New_Zman_Name = New_Zman_Name & "*"
                        End If
                        .Columns.Add(New_Zman_Name)
                    Catch ex As Exception
                        New_Zman_Name = New_Zman_Name & "*"
                        GoTo CheckSameName
                    End Try
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Builds a two-column name/time table for one day and one place, with English headers unless
    ''' TextLanguage is 1. Returns Nothing when Password is not 2^40 or dtZmanim is Nothing; any
    ''' other failure is rethrown as a new Exception whose message starts with the method name.
    ''' Unlike Content_DailyTimes, it keeps each ZmanName whole and always rounds with the rule
    ''' "Closest".
    ''' </summary>
    Public Function Content_DailyTimes_For_Website(NJD As Double, TP As PlaceProperties, dtZmanim As DataTable, TextLanguage As Byte, dtLocations As DataTable, Password As Int64) As DataTable
        If Password <> 2 ^ 40 Then Return Nothing
        If dtZmanim Is Nothing Then Return Nothing
        Dim DT As New DataTable
        Try
            If TextLanguage <> 1 Then
                DT.TableName = " for " & TP.EngName
            Else
                DT.TableName = " ל" & TP.HebName
            End If
            ' Must run before the loop: the times read below come from UTtimeArr at the same index
            ' as the dtZmanim row.
            CalculateZmanim(NJD, dtZmanim, TP, dtLocations, -1)
            With DT
                If TextLanguage <> 1 Then
                    .Columns.Add("Name")
                    .Columns.Add("Time")
                Else
                    .Columns.Add("שם")
                    .Columns.Add("זמן")
                End If
                ' nyi counts only the rows actually added, so table rows stay dense when zmanim
                ' are hidden or produce blank text.
                Dim nyi As Integer = -1
                For i As Int16 = 0 To dtZmanim.Rows.Count - 1
                    Dim MyLocation As PlaceProperties = TP
                    ' SpecialLoaction is compared as the text "True"; such a row computes its time
                    ' for the place named in its Hebrew and Region columns instead of TP.
                    If dtZmanim.Rows(i).Item("SpecialLoaction").ToString = "True" Then
                        MyLocation = NameToLocationProperties(dtZmanim.Rows(i).Item("Hebrew"), dtZmanim.Rows(i).Item("Region").ToString, False, dtLocations, False, False, "")
                    End If
                    ' The summer offset here is chosen from NJD, the requested day, not from each
                    ' zman's own time.
                    If myDllClock = 2 Then
                        MyLocation.nSummer = AutoSummerTime(NJD, MyLocation)
                    Else
                        MyLocation.nSummer = myDllClock
                    End If
                    If dtZmanim.Rows(i).Item("ZmanDisplay") Then
                        Dim Details As String = dtZmanim.Rows(i).Item("Details").ToString
                        Dim S As String = JdToZman(UTtimeArr(i), MyLocation, dtZmanim.Rows(i).Item("ViewOption"), dtZmanim.Rows(i).Item("Lang"), "אשכנז", Details, "Closest")
                        ' A zman whose formatted text is blank adds no row.
                        If S.Trim <> "" Then
                            nyi += 1
                            .Rows.Add()
                            .Rows(nyi).Item(0) = dtZmanim.Rows(i).Item("ZmanName").Replace("'", "׳"c)
                            .Rows(nyi).Item(1) = S
                        End If
                    End If
                Next
            End With
        Catch ex As Exception
            ' The caller receives only a new Exception whose text is the method name, a line break
            ' and the original message.
            Throw New Exception("Content_DailyTimes_For_Website" & vbNewLine & ex.Message)
        End Try
        Return DT
    End Function

    ''' <summary>
    ''' Builds the day table for one place with columns Name/Time (or their Hebrew forms), ID, and
    ''' optionally Add24H holding the same time in 24-hour form. Stage is set to the step being run,
    ''' so a caller holding it ByRef can tell how far the method got if it throws; every exception
    ''' is rethrown with the method name in front. AddDay appends the weekday to the name, and names
    ''' containing commas pick a variant by weekday.
    ''' </summary>
    Public Function Content_DailyTimes(NJD As Double, TP As PlaceProperties, dtZmanim As DataTable, TextLanguage As Byte,
                                       dtLocations As DataTable, Password As Int64, Optional Add24H As Boolean = False, Optional AddDay As Boolean = False,
                                       Optional ByRef Stage As String = "") As DataTable
        Stage = "Start"
        Dim DT As New DataTable
        Try
            ' A missing dtZmanim is raised as an error here rather than returning Nothing as the
            ' website variant does; the Catch below rewraps it.
            If dtZmanim Is Nothing Then Throw New Exception("Content_DailyTimes" & vbNewLine & "dtZmanim Is Nothing")

            If TextLanguage <> 1 Then
                DT.TableName = TP.EngName
            Else
                DT.TableName = TP.HebName
            End If
            Stage = "CalculateZmanim"
            CalculateZmanim(NJD, dtZmanim, TP, dtLocations, -1)
            With DT
                If TextLanguage <> 1 Then
                    .Columns.Add("Name")
                    .Columns.Add("Time")
                Else
                    .Columns.Add("שם")
                    .Columns.Add("זמן")
                End If
                ' ID records i, the source row in dtZmanim, so callers can map table rows back
                ' even though hidden and blank zmanim are skipped.
                .Columns.Add("ID")
                If Add24H Then .Columns.Add("Add24H")
                Dim nyi As Integer = -1
                For i As Int16 = 0 To dtZmanim.Rows.Count - 1
                    With dtZmanim.Rows(i)

                        ' MyLocation is reset to TP for every row, so one row's special location
                        ' does not carry into the next.
                        Dim MyLocation As PlaceProperties = TP
                        If .Item("SpecialLoaction").ToString = "True" Then
                            MyLocation = NameToLocationProperties(.Item("Hebrew").ToString, .Item("Region").ToString, False, dtLocations, False, False, "")
                        End If

                        ' Rows whose computed time is exactly 0 or the tiny negative value are
                        ' treated as not computed and are skipped, along with hidden rows.
                        If .Item("ZmanDisplay") AndAlso Not UTtimeArr(i) = 0 And Not UTtimeArr(i) = -0.000000000000000001 Then
                            Dim myDetails As String = .Item("Details").ToString, myRoundRule As String = .Item("RoundRule").ToString

                            ' Here the summer offset is decided from the zman's own time, so two
                            ' zmanim on either side of a clock change can get different offsets.
                            If myDllClock = 2 Then
                                MyLocation.nSummer = AutoSummerTime(UTtimeArr(i), MyLocation)
                            Else
                                MyLocation.nSummer = myDllClock
                            End If
                            ' The row's Text becomes a prefix separated by one space; an empty
                            ' Text adds nothing.
                            Dim Str As String = .Item("Text").ToString
                            If Str <> "" Then Str = Str & " "

                            Dim ZmanName As String = .Item("ZmanName").ToString

                            Dim S As String = Str & JdToZman(UTtimeArr(i), MyLocation, .Item("ViewOption"), .Item("Lang"), "אשכנז", myDetails, myRoundRule)
                            Dim Day As String = ""
                            Dim DayOfWeek As Int16 = 0
                            ' A time of 1.0E+89 is not converted to a weekday: DayOfWeek stays 0
                            ' and Day is set to the literal "No Setting". Otherwise the weekday is
                            ' taken in local time (time zone plus summer offset), and Day gets the
                            ' Hebrew weekday only when AddDay is set.
                            If UTtimeArr(i) <> 1.0E+89 Then
                                DayOfWeek = JdToDay(UTtimeArr(i), MyLocation.nTimeZone + MyLocation.nSummer)
                                If AddDay Then Day = " " & "יום " & Gim(DayOfWeek, False)
                            Else
                                Day = "No Setting"
                            End If

                            Dim S24H As String = ""
                            If Add24H Then
                                Dim ViewOption As String = CStr(dtZmanim.Rows(i).Item("ViewOption"))
                                ' Turns a 12-hour view option into the matching 24-hour one by
                                ' text replacement. A ViewOption without "12" is used unchanged,
                                ' so S24H then equals S.
                                ViewOption = ViewOption.Replace("12", "24")
                                S24H = Str & JdToZman(UTtimeArr(i), MyLocation, ViewOption, .Item("Lang"), "אשכנז", myDetails, myRoundRule)
                            End If

                            If S.Trim <> "" Then
                                nyi += 1
                                DT.Rows.Add()
                                DT.Rows(nyi).Item("ID") = i
                                ' ZmanName may hold one to three comma-separated variants, chosen
                                ' by weekday after apostrophes become geresh. For "A,B,C":
                                ' weekdays 1 to 5 give "A" plus Day, day 6 gives "B" and day 7
                                ' gives "C". For "A,B": every day gives "A", with Day appended
                                ' except on days 6 and 7.
                                Dim Ei As String() = Split(.Item("ZmanName").Replace("'", "׳"c), ",")
                                Select Case Ei.Length
                                    Case 1
                                        DT.Rows(nyi).Item(0) = Ei(0)
                                    Case 2
                                        If DayOfWeek = 6 Or DayOfWeek = 7 Then
                                            DT.Rows(nyi).Item(0) = Ei(0).Trim()
                                        Else
                                            DT.Rows(nyi).Item(0) = Ei(0).Trim() & Day
                                        End If
                                    ' With three parts and DayOfWeek 0 (the "No Setting" case), no
                                    ' case matches and the name cell stays empty; four or more
                                    ' parts also leave it empty.
                                    Case 3
                                        Select Case DayOfWeek
                                            Case 1 To 5 : DT.Rows(nyi).Item(0) = Ei(0).Trim() & Day
                                            Case 6 : DT.Rows(nyi).Item(0) = Ei(1).Trim()
                                            Case 7 : DT.Rows(nyi).Item(0) = Ei(2).Trim()
                                        End Select
                                End Select


                                DT.Rows(nyi).Item(1) = S
                                If Add24H Then DT.Rows(nyi).Item("Add24H") = S24H
                                ' When the global flag tested here is set, a row whose time and
                                ' name equal those of the previous dtZmanim row gets an asterisk
                                ' after its time, marking the repeat.
                                If דוד_סופר AndAlso i > 0 AndAlso UTtimeArr(i) = UTtimeArr(i - 1) AndAlso
                                    dtZmanim.Rows(i).Item("ZmanName") = dtZmanim.Rows(i - 1).Item("ZmanName") Then
                                    DT.Rows(nyi).Item(1) += "*"
                                End If
                            End If
                        End If
                    End With
                Next
            End With
        Catch ex As Exception
            Throw New Exception("Content_DailyTimes" & vbNewLine & ex.Message)
        End Try
        Return DT
    End Function

    ''' <summary>
    ''' Builds a Hebrew-month table: one row per day of the month NJD falls in, with a day column
    ''' and one column per displayed zman. Returns Nothing unless Password is 2^50. The table name
    ''' gets the month, year and place, plus the first day's clock name, or both names joined by "
    ''' &amp;&amp; " when the last day's setting differs.
    ''' </summary>
    Public Function Content_HebrewMonth(NJD As Double, TP As PlaceProperties, TextLanguage As Byte, dtZmanim As DataTable,
                                        dtLocations As DataTable, Password As Int64) As DataTable

        Dim SummerClockName As String = ""
        If Password <> 2 ^ 50 Then Return Nothing
        Dim DT As New DataTable
        Dim Yom As Int16, NJD_Temp As Double
        Dim Hyear As Int16, hMonth As Int16, hDay As Int16, HF As Single
        ' NJDTHD returns the Hebrew year, month and day of NJD in the place's local time; only the
        ' year and month are used to pick the month.
        NJDTHD(NJD, TP.nTimeZone, TP.nSummer, Hyear, hMonth, hDay, HF)

        If TextLanguage <> 1 Then
            DT.TableName = HebMonthNameFrench(Hyear, hMonth) & Str(Hyear) & " " & TP.EngName
        Else
            DT.TableName = HebMonthNameHeb(Hyear, hMonth, False) & " " & Gim(Hyear, False) & " " & TP.HebName
        End If

        Dim Yom_Iry As String, MonthColumnCount As Int16
        ' TextLanguage 1 and 5 get the Hebrew caption header; all other values get the English
        ' one.
        If TextLanguage = 1 Or TextLanguage = 5 Then
            Yom_Iry = "י ו ם"
        Else
            Yom_Iry = "D a y"
        End If
        SetColumnsTable(DT, dtZmanim, Yom_Iry)
        ' The month length (29 or 30 days) sets the number of rows and is also the Max reported by
        ' ProgressStage.
        MonthColumnCount = HebMonthDaysCount(Hyear, hMonth)
        For Yom = 1 To MonthColumnCount

            ' Progress is raised only on every fifth day: days 5, 10, 15, 20, 25 and 30 of a
            ' 30-day month.
            If Yom Mod 5 = 0 Then RaiseEvent ProgressStage(Yom, MonthColumnCount, True)

            DT.Rows.Add()
            If TextLanguage <> 1 Then
                DT.Rows(Yom - 1).Item(0) = Yom
            Else
                ' In Hebrew mode the day number is written as Hebrew letters from Gim, with the
                ' geresh removed.
                DT.Rows(Yom - 1).Item(0) = Replace(Gim(Yom, True), "׳", "")
            End If
            ' Each day is taken at hour 12 and converted with the offset currently in TP.nSummer.
            ' At this point that is still the previous day's value (or the caller's value on day
            ' 1); the new offset is set just after.
            NJD_Temp = HebDateToJd(HebrewDate(Hyear, hMonth, Yom, 12), TP.nTimeZone + TP.nSummer)
            If myDllClock = 2 Then
                TP.nSummer = AutoSummerTime(NJD_Temp, TP)
            Else
                TP.nSummer = myDllClock
            End If
            ' The clock name of day 1 is remembered and compared with the last day's, so a month
            ' that crosses a clock change is labelled with both names.
            If Yom = 1 Then SummerClockName = sSummerClockName(TP.nSummer, TextLanguage)
            If Yom = MonthColumnCount Then
                If SummerClockName <> sSummerClockName(TP.nSummer, TextLanguage) Then
                    SummerClockName = SummerClockName & " && " & sSummerClockName(TP.nSummer, TextLanguage)
                End If
                With DT : .TableName = .TableName & " " & SummerClockName : End With
            End If
            ' CalculateZmanim must come before DataLineCaption, which formats UTtimeArr into row
            ' Yom − 1; DataLineCaption takes a 1-based line number.
            CalculateZmanim(NJD_Temp, dtZmanim, TP, dtLocations, -1)
            Call DataLineCaption(Yom, dtZmanim, TP, DT, TextLanguage, dtLocations, NJD_Temp, ShortTimeString)
        Next
        ' The final raise hides the progress indicator.
        RaiseEvent ProgressStage(0, MonthColumnCount, False)

        Return DT
    End Function

    ''' <summary>
    ''' Returns Nothing unless Password is 2^54. Stacks the mode-3 city table of
    ''' Content_Daily_Privolia for every day of the Hebrew year. Num1 is 2^50 because that method
    ''' checks for that value.
    ''' </summary>
    Public Function Content_HebrewYear_French(NJD As Double, TP As PlaceProperties, dtZmanim As DataTable,
    dtLocations As DataTable, Password As Int64) As DataTable
        Dim Yom As Int16, NJD_Temp As Double
        If Password <> 2 ^ 54 Then Return Nothing
        Dim DT As New DataTable
        Dim Hyear As Int16, hMonth As Int16, hDay As Int16, HF As Single
        NJDTHD(NJD, TP.nTimeZone, TP.nSummer, Hyear, hMonth, hDay, HF)
        ' MonthsCount is the number of months in Hyear. EnglishMonth runs over the Hebrew month
        ' numbers 1 to MonthsCount, and progress is raised once per month.
        Dim MonthsCount As Int32 = GetMonthsInYear(Hyear), Num1 As Long = 2 ^ 50, Temp_Str As String() = {""}
        For EnglishMonth = 1 To MonthsCount
            RaiseEvent ProgressStage(EnglishMonth, MonthsCount, True)
            ' Each day is converted at hour 12 with the caller's TP.nTimeZone + TP.nSummer; TP is
            ' never changed in this method.
            For Yom = 1 To HebMonthDaysCount(Hyear, EnglishMonth)
                NJD_Temp = HebDateToJd(HebrewDate(Hyear, EnglishMonth, Yom, 12), TP.nTimeZone + TP.nSummer)
                Dim dtDay As DataTable = Content_Daily_Privolia(NJD_Temp, dtZmanim, dtLocations, Num1, 3)
                ' Only the very first day defines the table columns. Its column names are copied
                ' both into DT and into Temp_Str, which later serves as a repeated header row.
                If EnglishMonth = 1 And Yom = 1 Then
                    ReDim Temp_Str(dtDay.Columns.Count - 1)
                    For i As Int16 = 0 To dtDay.Columns.Count - 1
                        DT.Columns.Add(dtDay.Columns(i).ColumnName)
                        Temp_Str(i) = dtDay.Columns(i).ColumnName
                    Next
                End If
                ' Every later day starts with a header row built from Temp_Str, whose first cell
                ' is replaced by that day's first column name, the day caption. The first day
                ' needs no such row because its names are already the table's column headers.
                If Not (EnglishMonth = 1 And Yom = 1) Then
                    Temp_Str(0) = dtDay.Columns(0).ColumnName
                    DT.Rows.Add(Temp_Str)
                End If
                ' The day's rows are copied cell by cell as strings, one DT row per city row.
                For i As Int16 = 0 To dtDay.Rows.Count - 1
                    Dim Row_Str(dtDay.Columns.Count - 1) As String
                    For col As Int16 = 0 To Row_Str.Length - 1
                        Row_Str(col) = dtDay.Rows(i).Item(col)
                    Next
                    DT.Rows.Add(Row_Str)
                Next
            Next
        Next
        RaiseEvent ProgressStage(0, MonthsCount, False)
        Return DT
    End Function

    ''' <summary>
    ''' Builds a table covering the Hebrew year of NJD plus 30 days before and after it, one row per
    ''' day, for one place. Returns Nothing unless Password is 2^54. The table name states the year
    ''' and the place, followed by a combined summer-and-winter label when myDllClock is 2, or else
    ''' the single clock name of TP.nSummer.
    ''' </summary>
    Public Function Content_HebrewYear(NJD As Double, TP As PlaceProperties, TextLanguage As Byte, dtZmanim As DataTable,
                                       dtLocations As DataTable, Password As Int64) As DataTable
        Dim NJD_Temp As Double
        If Password <> 2 ^ 54 Then Return Nothing
        Dim DT As New DataTable
        Dim Hyear As Int16, hMonth As Int16, hDay As Int16, HF As Single
        NJDTHD(NJD, TP.nTimeZone, TP.nSummer, Hyear, hMonth, hDay, HF)
        If TextLanguage <> 1 Then
            DT.TableName = Str(Hyear) & " "
            DT.TableName &= TP.EngName
        Else
            DT.TableName = Gim(Hyear, True) & " "
            DT.TableName &= TP.HebName
        End If
        If myDllClock = 2 Then
            If TextLanguage <> 1 Then
                DT.TableName &= " Summer & Winter Time"
            Else
                DT.TableName &= " שעון קיץ וחורף"
            End If
        Else
            DT.TableName &= " " & sSummerClockName(TP.nSummer, TextLanguage)
        End If



        Dim Yom_BeSenah As String
        If TextLanguage = 1 Or TextLanguage = 5 Then
            Yom_BeSenah = "יום בשנה"
        Else
            Yom_BeSenah = "day of Year"
        End If
        SetColumnsTable(DT, dtZmanim, Yom_BeSenah)
        Dim counte As Int32 = 0
        ' AllDaysCount is the length of the Hebrew year; the loop produces AllDaysCount + 61 rows.
        Dim AllDaysCount As Int16 = YearDaysCount(Hyear)
        ' Day 0 of the loop is month 1, day 1 of Hyear at hour 12; each row is that day plus the
        ' loop offset.
        Dim Start_NJD As Double = HebDateToJd(HebrewDate(Hyear, 1, 1, 12), TP.nTimeZone + TP.nSummer)

        ' Progress fires when Yom is a multiple of 50 (0, 50, 100, …), with Max set to
        ' AllDaysCount + 70.
        For Yom As Int16 = -30 To AllDaysCount + 30
            If Yom Mod 50 = 0 Then RaiseEvent ProgressStage(Yom, AllDaysCount + 70, True)
            DT.Rows.Add()
            counte += 1

            ' Labels skip zero: Yom −30 to −1 keep their value and Yom ≥ 0 get one added. So Yom
            ' −1 shows −1, Yom 0 shows 1, and the last row of a 354-day year (Yom 384) shows 385.
            Dim BaalFor0 As Int16
            If Yom >= 0 Then
                BaalFor0 = 1
            Else
                BaalFor0 = 0
            End If
            DT.Rows(counte - 1).Item(0) = CShort(Yom + BaalFor0)

            ' Days are added to the start JD directly as whole days, and the summer setting is
            ' then decided for each day.
            NJD_Temp = Start_NJD + Yom
            If myDllClock = 2 Then
                TP.nSummer = AutoSummerTime(NJD_Temp, TP)
            Else
                TP.nSummer = myDllClock
            End If
            CalculateZmanim(NJD_Temp, dtZmanim, TP, dtLocations, -1)
            ' counte is the 1-based number of the row just added, which is what DataLineCaption
            ' expects.
            Call DataLineCaption(counte, dtZmanim, TP, DT, TextLanguage, dtLocations, NJD_Temp, ShortTimeString)
        Next
        RaiseEvent ProgressStage(0, AllDaysCount + 70, False)
        Return DT
    End Function

    ''' <summary>
    ''' Returns Nothing unless Pass matches the fixed text; otherwise delegates to DataNewViews for
    ''' the Hebrew year of NJD in the place's time zone, without the summer offset.
    ''' </summary>
    Public Function Content_NewViews(NJD As Double, TP As PlaceProperties, TextLanguage As Byte, Pass As String) As DataTable
        If Pass <> "NewViews987763234567zxcdfgds" Then Return Nothing
        Return DataNewViews(JdToHebDate(NJD, TP.nTimeZone).Year, TP, TextLanguage)
    End Function

    ''' <summary>
    ''' Uses the same text check as Content_NewViews, then passes the Hebrew year and month of NJD
    ''' to DataBetterView.
    ''' </summary>
    Public Function Content_BetterViewData(NJD As Double, TP As PlaceProperties, TextLanguage As Byte, Pass As String) As DataTable
        If Pass <> "NewViews987763234567zxcdfgds" Then Return Nothing
        Dim HebDate As Hebrew_Date = JdToHebDate(NJD, TP.nTimeZone)
        Return DataBetterView(HebDate.Year, HebDate.Month, TP, TextLanguage)
    End Function

    ''' <summary>
    ''' Builds one row per day for SomeDays consecutive days starting at NJD. It can keep only
    ''' weekday-7 days, and can drop rows that carry no time. Returns Nothing unless Password is
    ''' 2^49. A failed special-location lookup shows a message box with the names and stops the
    ''' loop, returning the rows built so far.
    ''' </summary>
    Public Function Content_SomeDays(NJD As Double, TP As PlaceProperties, TextLanguage As Byte, dtZmanim As DataTable,
                                     dtLocations As DataTable, Password As Int64, SomeDays As Integer,
                                     Optional onlyShabatot As Boolean = False, Optional ShowLinesWithoutTimes As Boolean = True) As DataTable
        Dim WEEKDAY(13) As Int16
        If Password <> 2 ^ 49 Then Return Nothing
        Dim DT As New DataTable, SD_NJD As Double
        Dim HebDate1 As Hebrew_Date
        Dim YearHeb As Int16, MonthHeb As Int16, DayHeb As Int16, HF As Single
        NJDTHD(NJD, TP.nTimeZone, TP.nSummer, YearHeb, MonthHeb, DayHeb, HF)

        ' The end year in the table name comes from NJD + SomeDays, computed before SomeDays is
        ' raised to its minimum of 2 below.
        Dim HebDate2 As Hebrew_Date = JdToHebDate(NJD + SomeDays, TP.nTimeZone), ColumnBeBeit As String
        HebDate1.Year = YearHeb
        HebDate1.Month = MonthHeb
        HebDate1.Day = DayHeb

        If TextLanguage <> 1 Then
            DT.TableName = Str(YearHeb) & "-" & Str(HebDate2.Year) & "_"
            DT.TableName &= TP.EngName
        Else
            DT.TableName = Gim(YearHeb, False) & "-" & Gim(HebDate2.Year, False) & "_"
            DT.TableName &= TP.HebName
        End If
        If myDllClock = 2 Then
            If TextLanguage <> 1 Then
                DT.TableName &= " Summer_Winter"
            Else
                DT.TableName &= " קיץ_וחורף"
            End If
        Else
            DT.TableName &= " " & sSummerClockName(TP.nSummer, TextLanguage)
        End If

        ' At least two days are produced: a SomeDays of 0 or 1 becomes 2.
        If SomeDays <= 1 Then SomeDays = 2
        If TextLanguage = 1 Or TextLanguage = 5 Then
            ColumnBeBeit = "מס'"
        Else
            ColumnBeBeit = "Num"
        End If

        SetColumnsTable(DT, dtZmanim, ColumnBeBeit)
        Dim counte As Int32 = 0, IsDoubleColumn As Boolean = False
        ' If any header contains a backslash, an extra first row is added. Each header keeps the
        ' text before the backslash, the row holds the text after it, and line breaks in both
        ' become spaces. For example, "Sunrise\Earliest" becomes header "Sunrise" with "Earliest"
        ' below it. Headers without a backslash repeat their own text in that row, and headers
        ' with two or more backslashes are left untouched.
        For col As Int16 = 0 To DT.Columns.Count - 1
            If Split(DT.Columns(col).ColumnName, "\").Length >= 2 Then IsDoubleColumn = True
        Next
        If IsDoubleColumn Then
            DT.Rows.Add()
            counte += 1
            For col As Int16 = 0 To DT.Columns.Count - 1
                Dim Ei As String() = Split(DT.Columns(col).ColumnName, "\")
                Select Case Ei.Length
                    Case 1 : DT.Columns(col).ColumnName = Ei(0).Trim.Replace(vbNewLine, " ") : DT.Rows(counte - 1).Item(col) = Ei(0).Trim.Replace(vbNewLine, " ")
                    Case 2 : DT.Columns(col).ColumnName = Ei(0).Trim.Replace(vbNewLine, " ") : DT.Rows(counte - 1).Item(col) = Ei(1).Trim.Replace(vbNewLine, " ")
                    Case Else : Continue For
                End Select
            Next
        End If

        Dim BaalForCount As Int16
        BaalForCount = HebDate1.Day
        ' DayOfWeek starts as the weekday of NJD in local time.
        BaalForCount = JdToDay(NJD, TP.nTimeZone + TP.nSummer)
        Dim DayOfWeek As Int16 = BaalForCount, ThrowAlreadyMakat As Boolean = False, LocationErrNames As String = ""
        ' SD_NJD is the i-th day, so i = 1 is NJD itself. Progress is raised every 30 days.
        For i = 1 To SomeDays
            SD_NJD = NJD + i - 1
            If i Mod 30 = 0 Then RaiseEvent ProgressStage(i, SomeDays, True)
            ' With onlyShabatot set, only weekday-7 days get a row; skipped days do not advance
            ' counte.
            If onlyShabatot = False Or JdToDay(SD_NJD, TP.nTimeZone + TP.nSummer) = 7 Then
                DT.Rows.Add()
                counte += 1
                If myDllClock = 2 Then
                    ' The offset is chosen from NJD, the first day, and reused for every row.
                    TP.nSummer = AutoSummerTime(NJD, TP)
                Else
                    TP.nSummer = myDllClock
                End If
                CalculateZmanim(SD_NJD, dtZmanim, TP, dtLocations, -1)

                ' Column 0 gets counte, the row's 1-based position in DT, so when the backslash
                ' header row exists the first day is numbered 2.
                DT.Rows(counte - 1).Item(0) = counte

                ' ThrowAlreadyMakat and LocationErrNames come back ByRef and accumulate across
                ' calls. Once any lookup has failed, the message box is shown and the loop stops.
                DataLineCaption(counte, dtZmanim, TP, DT, TextLanguage, dtLocations, SD_NJD, ShortTimeString, ThrowAlreadyMakat, LocationErrNames)
                If ThrowAlreadyMakat Then MsgBox(LocationErrNames, MsgBoxStyle.Critical, "LocationNameErr") : Exit For
                ' A row with no time, as judged by HasTimeInDataRow, is removed and counte is
                ' stepped back, so the next day reuses that row index and number.
                If Not ShowLinesWithoutTimes AndAlso Not HasTimeInDataRow(DT.Rows(counte - 1)) Then
                    DT.Rows.RemoveAt(counte - 1) : counte -= 1
                End If
            End If
        Next
        RaiseEvent ProgressStage(0, 1, False)
        Return DT
    End Function

    ''' <summary>
    ''' Builds a civil-year table with one row per day, from 1 January to 31 December of the year
    ''' NJD falls in, labelled "dd/Month". Returns Nothing unless Password is 2^53.
    ''' </summary>
    Public Function Content_GregorianYear(NJD As Double, TP As PlaceProperties, TextLanguage As Byte, dtZmanim As DataTable,
                                          dtLocations As DataTable, Password As Int64) As DataTable
        If Password <> 2 ^ 53 Then Return Nothing
        Dim DT As New DataTable
        Dim Lmonth As Int16, year As Int16, Day As Int16, DSec As Single, NJD_Temp As Double
        ' NJDTLD gives the civil year, month and day of NJD in local time; only the year is used.
        NJDTLD(NJD, TP.nTimeZone, TP.nSummer, year, Lmonth, Day, DSec)
        With DT
            If TextLanguage <> 1 Then
                .TableName = Str(year) & " "
                .TableName &= TP.EngName
            Else
                .TableName = "שנת " & year.ToString & " "
                .TableName &= TP.HebName
            End If
            If myDllClock = 2 Then
                If TextLanguage <> 1 Then
                    .TableName &= " Summer & Winter Time"
                Else
                    .TableName &= " שעון קיץ וחורף"
                End If
            Else
                .TableName &= " " & sSummerClockName(TP.nSummer, TextLanguage)
            End If


            Dim Name As String
            If TextLanguage = 1 Or TextLanguage = 5 Then
                Name = "יום" & vbNewLine & "וחודש" & vbNewLine
            Else
                Name = "Day" & vbNewLine & "and" & vbNewLine & "Month"
            End If
            SetColumnsTable(DT, dtZmanim, Name)
            ' Months run from 1 to 12 and MonthDays gives each month's length for the year, so a
            ' leap year yields 366 rows. Progress is raised once per month.
            Dim MonthCount As Int32 = 12, counte As Int32 = 0
            For IndLMonth = 1 To MonthCount
                RaiseEvent ProgressStage(IndLMonth, MonthCount, True)
                For Day = 1 To MonthDays(year, CShort(IndLMonth))
                    .Rows.Add()
                    counte += 1
                    ' Day 5 of month 3, for example, gives "05/" followed by LmonthNameEng(3).
                    Dim Day_Temp As String = Format(Day, "00") & "/" & LmonthNameEng(CShort(IndLMonth))
                    .Rows(counte - 1).Item(0) = Day_Temp
                    ' Converts the civil date at hour 12 back to a JD with the current offset,
                    ' which is still the previous day's value until it is reset below.
                    LDTNJD(NJD_Temp, TP.nTimeZone, TP.nSummer, year, CShort(IndLMonth), Day, 12)

                    If myDllClock = 2 Then
                        TP.nSummer = AutoSummerTime(NJD_Temp, TP)
                    Else
                        TP.nSummer = myDllClock
                    End If
                    CalculateZmanim(NJD_Temp, dtZmanim, TP, dtLocations, -1)
                    Call DataLineCaption(counte, dtZmanim, TP, DT, TextLanguage, dtLocations, NJD_Temp, ShortTimeString)
                Next
            Next
            RaiseEvent ProgressStage(0, MonthCount, False)
        End With
        Return DT
    End Function

    ''' <summary>
    ''' Stacks the per-city Chabad day table for one day of every week of the Hebrew year. Each
    ''' block is headed by a row of its column names and followed by an empty row. Returns Nothing
    ''' unless Password equals the 2^50 that Content_Daily_Chabad also checks. The DT columns are
    ''' unnamed, and their count comes from a first call for month 1, day 1.
    ''' </summary>
    Public Function Content_Yearly_Chabad(NJD As Double, dtZmanim As DataTable, dtLocations As DataTable, Password As Int64) As DataTable
        Dim DT As New DataTable
        ' Place number 0 supplies the time zone and offset used to find the Hebrew year and its
        ' first day.
        Dim m As PlaceProperties = PlaceDataByNumber(0)
        Dim Hyear As Int16, hMonth As Int16, hDay As Int16, HF As Single
        NJDTHD(NJD, m.nTimeZone, m.nSummer, Hyear, hMonth, hDay, HF)

        ' Static keeps one value for the lifetime of this instance; it is never reassigned.
        Static PasswordChabad As Int64 = 2 ^ 50
        If Password <> PasswordChabad Then Return Nothing

        Dim YearHeb As Int16 = YearDaysCount(Hyear)
        Dim HebDateJd1 As Double = HebDateToJd(HebrewDate(Hyear, 1, 1, 12), m.nTimeZone + m.nSummer)
        Dim HebDateJd As Double = HebDateJd1

        ' This first call only learns how many columns a day table has; its rows are not used.
        Dim ChabadBaseDT As DataTable = Content_Daily_Chabad(HebDateJd, dtZmanim, dtLocations, Password)
        For i As Int16 = 0 To ChabadBaseDT.Columns.Count - 1
            DT.Columns.Add()
        Next

        Dim counte As Int32 = 0

        ' Steps in 7-day offsets from month 1, day 1 up to YearHeb + 7. For a 354-day year, the
        ' offsets 0, 7, …, 357 give 52 blocks.
        For BaseDayJd As Int16 = 0 To YearHeb + 7 Step 7
            HebDateJd = HebDateJd1 + BaseDayJd
            ChabadBaseDT = Content_Daily_Chabad(HebDateJd, dtZmanim, dtLocations, Password)

            ' The header row copies the day table's column names; the first of them is the day
            ' caption produced by Content_Daily_Chabad.
            DT.Rows.Add()
            For col As Int16 = 0 To ChabadBaseDT.Columns.Count - 1
                DT.Rows(counte).Item(col) = ChabadBaseDT.Columns(col).ColumnName
            Next
            counte += 1

            For Line As Int16 = 0 To ChabadBaseDT.Rows.Count - 1
                DT.Rows.Add()
                For col As Int16 = 0 To ChabadBaseDT.Columns.Count - 1
                    DT.Rows(counte).Item(col) = ChabadBaseDT.Rows(Line).Item(col)
                Next
                counte += 1
            Next
            ' An empty row separates the weekly blocks.
            DT.Rows.Add()
            counte += 1
        Next

        Return DT
    End Function

    ''' <summary>
    ''' Builds one row per location marked "*" in the Chabad column of dtLocations, sorted by Hebrew
    ''' name, with the zmanim of NJD's day. Returns Nothing unless Password is 2^50. The first
    ''' column header is the parasha, extended when the two Parasha calls disagree. Each city name
    ''' gets the marker (ח) for offset 0 or (ק) for offset 1.
    ''' </summary>
    Public Function Content_Daily_Chabad(NJD As Double, dtZmanim As DataTable, dtLocations As DataTable, Password As Int64) As DataTable
        Dim DT As New DataTable

        Static Password_Chabad As Int64 = 2 ^ 50 + 0
        If Password <> Password_Chabad Then Return Nothing

        ' Place number 17 is used only to convert NJD into the Hebrew date and the weekday.
        Dim m As PlaceProperties = PlaceDataByNumber(17)
        ' A view of its own: the caller's DefaultView keeps its sort and filter.
        Dim DV As New DataView(dtLocations)
        DV.Sort = "Hebrew"
        DV.RowFilter = "Chabad = '*'"

        Dim Hdate As Hebrew_Date, HebSec As Single = 0
        Dim Hyear As Int16, hMonth As Int16, hDay As Int16
        ' HebSec receives the time-of-day part that NJDTHD returns alongside the Hebrew date.
        NJDTHD(NJD, m.nTimeZone, m.nSummer, Hyear, hMonth, hDay, HebSec)
        Hdate.Year = Hyear
        Hdate.Month = hMonth
        Hdate.Day = hDay

        ' Moves NJD by 0.5 − HebSec/24 days. HebSec = 18 moves it back by 0.25 day, and HebSec =
        ' 12 leaves it unchanged.
        NJD -= HebSec / 24 - 0.5

        Dim DateGr As Date = JdToDate(NJD, 0)
        DT.TableName = DateToHebDateStr(DateGr, 1, True)

        Dim CurrentParasha As String = "", ParashaChutz As String, ParashaHutz As String
        Dim DayOfWeek As Int16 = JdToDay(NJD, m.nTimeZone)
        ' Parasha is asked twice, differing only in its second argument. When both answers agree
        ' the caption shows one name; otherwise the second is appended after ", בחו"ל ".
        ParashaHutz = Parasha(HebrewDate(Hyear, hMonth, hDay, 12), False, False)
        ParashaChutz = Parasha(HebrewDate(Hyear, hMonth, hDay, 12), True, False)
        CurrentParasha = ParashaHutz
        If ParashaChutz <> ParashaHutz Then
            CurrentParasha = CurrentParasha & ", בחו""ל " & ParashaChutz
        End If
        ' An empty caption becomes "---", so SetColumnsTable never receives an empty first column
        ' name.
        If CurrentParasha = "" Then CurrentParasha = "---"

        SetColumnsTable(DT, dtZmanim, CurrentParasha)

        DayOfWeek = JdToDay(NJD, m.nSummer + m.nTimeZone)
        Dim dr As DataRowView, LBC As PlaceProperties, Row As Int16

        ' Rows follow the view's order; DT row Row matches DataLineCaption line Row + 1.
        For Row = 0 To DV.Count - 1
            DT.Rows.Add()
            dr = DV(Row)
            ' LocationByRowView does not fill nSummer; it is set just below.
            LBC = LocationByRowView(dr)
            If myDllClock = 2 Then
                LBC.nSummer = AutoSummerTime(NJD, LBC)
            Else
                LBC.nSummer = myDllClock
            End If
            Dim ChutzaLaAretz As String = ""
            ' Offsets other than 0 and 1 add no marker.
            Select Case LBC.nSummer
                Case 0 : ChutzaLaAretz = "(ח)"
                Case 1 : ChutzaLaAretz = "(ק)"
            End Select

            ' The prefix "Aישראל, " is removed from the Hebrew name before the marker is appended.
            DT.Rows(Row).Item(0) = LBC.HebName.Replace("Aישראל, ", "") & " " & ChutzaLaAretz
            CalculateZmanim(NJD, dtZmanim, LBC, dtLocations, -1)
            ' TextLanguage is fixed at 1 here, so all cells use Hebrew formatting.
            Call DataLineCaption(Row + 1, dtZmanim, LBC, DT, 1, dtLocations, NJD, ShortTimeString)
        Next
        Return DT

    End Function

    ''' <summary>
    ''' Builds a PlaceProperties from one dtLocations view row. Numeric fields go through Val, so
    ''' unparsable text becomes 0. Consider_Height_On_Sunset goes through CBool, which throws on
    ''' DBNull or on text that is not Boolean. nSummer is left at its default, so callers must set
    ''' it.
    ''' </summary>
    Public Function LocationByRowView(DRV As DataRowView) As PlaceProperties
        Return New PlaceProperties With {
               .EngName = DRV.Item("English").ToString,
               .HebName = DRV.Item("Hebrew").ToString,
                .iHeight = Val(DRV.Item("PlaceHeight").ToString),
                .ConsiderHeightOnSunset = CBool(DRV.Item("Consider_Height_On_Sunset")),
                .Candle_Light_Time = Val(DRV.Item("Candle_Light_Time").ToString),
                .nLatitude = Val(DRV.Item("Latitude")),
                .nLongitude = Val(DRV.Item("Longitude")),
                .nTimeZone = Val(DRV.Item("TimeZone")),
                .sRegion = DRV.Item("Region")
               }
    End Function

    ''' <summary>
    ''' Builds a table of fixed cities for NJD's day: Mode 0 uses a long international list and Mode
    ''' 3 a shorter one, each as name/region pairs looked up in dtLocations. Returns Nothing unless
    ''' Password is 2^50. Mode also chooses the first header. Mode 0 uses the parasha on weekday 7
    ''' and the day description otherwise; Mode 3 uses a weekday/Hebrew date/civil date text.
    ''' </summary>
    Public Function Content_Daily_Privolia(NJD As Double, dtZmanim As DataTable, dtLocations As DataTable, Password As Int64, Mode As Byte) As DataTable
        Dim DT As New DataTable

        Static Password_Chabad As Int64 = 2 ^ 50 + 0
        If Password <> Password_Chabad Then Return Nothing

        Dim m As PlaceProperties = PlaceDataByNumber(17)
        Dim Hdate As Hebrew_Date, HebSec As Single = 0

        Dim Hyear As Int16, hMonth As Int16, hDay As Int16

        ' Flat array of pairs: each even index holds a place name and the next odd index its
        ' region. Any Mode other than 0 or 3 keeps the single empty pair, and so yields one row
        ' with an empty lookup.
        Dim Lplaces = {"", ""}
        Select Case Mode
            Case 0 'Privolia
                Lplaces = {"Antwerp", "Europe", "Arosa", "Europe", "Baltimore", "US", "Berlin", "Europe", "Boston", "US", "Bournemouth", "Europe", "Chicago", "US",
                    "Cincinnati", "US", "Cleveland", "US", "Davos", "Europe", "Detroit", "US", "Glasgow", "Europe", "Haifa", "Israel", "Jerusalem", "Israel",
                    "Johannesburg", "Else", "Lakewood", "US", "Leeds", "Europe", "London", "Europe", "Los Angeles", "US", "Manchester", "Europe", "Marseille", "Europe",
                    "Melbourne", "Australasia", "Miami", "US", "Montreal", "Canada", "New York", "US", "Paris", "Europe", "Philadelphia", "US", "Pittsburgh", "US",
                    "St. Louis", "US", "Sydney", "Australasia", "Tel Aviv", "Israel", "Toronto", "Canada", "Tyneside", "Europe", "Zurich", "Europe"}
            Case 3
                Lplaces = {"Jerusalem", "Israel", "Tel Aviv", "Israel", "Ashdod", "Israel", "Haifa", "Israel", "Paris", "Europe", "Lyon", "Europe", "Marseille", "Europe", "London", "Europe", "Manchester", "Europe", "Gateshead", "Europe", "Antwerp", "Europe"}
        End Select
        NJDTHD(NJD, m.nTimeZone, m.nSummer, Hyear, hMonth, hDay, HebSec)

        Hdate.Year = Hyear
        Hdate.Month = hMonth
        Hdate.Day = hDay

        ' Same shift as in Content_Daily_Chabad: NJD moves by 0.5 − HebSec/24 days before the
        ' civil date and weekday are taken.
        NJD -= HebSec / 24 - 0.5

        Dim DateGr As Date = JdToDate(NJD, 0)
        DT.TableName = DateToHebDateStr(DateGr, 1, True)

        Dim CurrentParasha As String = ""
        Dim DayOfWeek As Int16 = JdToDay(NJD, m.nTimeZone)
        Select Case Mode
            Case 0 : If DayOfWeek = 7 Then CurrentParasha = Parasha(HebrewDate(Hyear, hMonth, hDay, 12), True, False) Else CurrentParasha = HebDayDescription(HebrewDate(Hyear, hMonth, hDay, 12), DayOfWeek, True, "אשכנז", "", "")
            ' Produces weekday name, "/", Hebrew day with month name, "/", civil day with month
            ' name, the names in language 3.
            Case 3 : CurrentParasha = WeekDayNameLang(DayOfWeek, 3) & "/"
                CurrentParasha &= hDay.ToString & " " & HebMonthNameFrench(Hyear, hMonth) & "/"
                Dim Dat As Date = JdToDate(NJD, m.nTimeZone)
                CurrentParasha &= Dat.Day.ToString & " " & LangLoaziMonthName(Dat.Month, 3)
            Case Else
        End Select
        If CurrentParasha = "" Then CurrentParasha = "---"

        SetColumnsTable(DT, dtZmanim, CurrentParasha)

        DayOfWeek = JdToDay(NJD, m.nSummer + m.nTimeZone)
        Dim Row As Int16, LBC As PlaceProperties

        ' Row runs to (Length − 2) / 2, one row per pair: the 68 items of Mode 0 give rows 0 to
        ' 33, and the 22 items of Mode 3 give rows 0 to 10.
        For Row = 0 To CShort((Lplaces.Length - 2) / 2)
            DT.Rows.Add()
            Dim f1 As String = Lplaces(2 * Row), f2 As String = Lplaces(2 * Row + 1)
            ' The fifth argument is True here, unlike the special-location lookups elsewhere in
            ' this class.
            LBC = NameToLocationProperties(f1, f2, False, dtLocations, True, False, "")

            ' Column 0 shows the English name returned by the lookup, not the name written in the
            ' list.
            DT.Rows(Row).Item(0) = LBC.EngName
            If myDllClock = 2 Then
                LBC.nSummer = AutoSummerTime(NJD, LBC)
            Else
                LBC.nSummer = myDllClock
            End If
            CalculateZmanim(NJD, dtZmanim, LBC, dtLocations, -1)
            Call DataLineCaption(Row + 1, dtZmanim, LBC, DT, 1, dtLocations, NJD, ShortTimeString)
        Next
        Return DT

    End Function

    ''' <summary>
    ''' Builds a seven-row table, from the week's first day to its seventh, for the week containing
    ''' NJD, with the parasha and the place in the table name. Returns Nothing unless Password is
    ''' 2^53.
    ''' </summary>
    Public Function Content_Weekly(NJD As Double, TP As PlaceProperties, TextLanguage As Byte,
          dtZmanim As DataTable, dtLocations As DataTable, Password As Int64) As DataTable
        If Password <> 2 ^ 53 Then Return Nothing
        Dim DT As New DataTable
        Dim WeekDay As Int16 = 0, NJD_Temp As Double
        Dim HebDate As Hebrew_Date, HebSec As Single = 0
        Dim Hyear As Int16, hMonth As Int16, hDay As Int16
        NJDTHD(NJD, TP.nTimeZone, TP.nSummer, Hyear, hMonth, hDay, HebSec)
        HebDate.Year = Hyear
        HebDate.Month = hMonth
        HebDate.Day = hDay
        ' The place's IsChool result decides which parasha variant is looked up for the title.
        Dim CurrentParasha As String = Parasha(HebDate, ModCivilDate.IsChool(TP), False)
        With DT
            If TextLanguage <> 1 Then
                .TableName = " Parasha " & CurrentParasha & " - by "
                .TableName = .TableName & " for " & TP.EngName
            Else
                .TableName = " פרשת " & CurrentParasha & " - לפי לוח  ל" & TP.HebName
            End If

            Dim Yom_BeMaarche As String
            If TextLanguage = 1 Or TextLanguage = 5 Then
                Yom_BeMaarche = "י ו ם"
            Else
                Yom_BeMaarche = "D a y"
            End If
            SetColumnsTable(DT, dtZmanim, Yom_BeMaarche)

            Dim DayOfWeek As Int16 = JdToDay(NJD, TP.nSummer + TP.nTimeZone)
            ' Goes back to the first day of the week: with DayOfWeek 4, Sunday_JD is NJD − 3, and
            ' the rows then run from Sunday_JD to Sunday_JD + 6.
            Dim Sunday_JD As Double = NJD - DayOfWeek + 1

            For WeekDay = 1 To 7
                .Rows.Add()
                DT.Rows(WeekDay - 1).Item(0) = WeekDayNameLang(CShort(WeekDay), TextLanguage)
                NJD_Temp = Sunday_JD + WeekDay - 1
                ' The offset is chosen from NJD for every day of the week.
                If myDllClock = 2 Then
                    TP.nSummer = AutoSummerTime(NJD, TP)
                Else
                    TP.nSummer = myDllClock
                End If
                CalculateZmanim(NJD_Temp, dtZmanim, TP, dtLocations, -1)
                ' Row WeekDay receives that day's times; CalculateZmanim must run first for
                ' NJD_Temp.
                Call DataLineCaption(WeekDay, dtZmanim, TP, DT, TextLanguage, dtLocations, NJD_Temp, ShortTimeString)
            Next
        End With
        Return DT
    End Function

    ''' <summary>
    ''' Builds a week table turned sideways: one row per displayed zman and one column per day of
    ''' the week containing NJD. Returns Nothing unless Password is 2^53. Day headers combine the
    ''' Hebrew weekday name with the Hebrew day and month of that date.
    ''' </summary>
    Public Function Content_Weekly_Privolia(NJD As Double, TP As PlaceProperties, TextLanguage As Byte,
                dtZmanim As DataTable, dtLocations As DataTable, Password As Int64) As DataTable
        If Password <> 2 ^ 53 Then Return Nothing
        Dim DT As New DataTable
        Dim WeekDay As Int16 = 0, NJD_Temp As Double
        Dim HebDate As Hebrew_Date, HebSec As Single = 0
        Dim Hyear As Int16, hMonth As Int16, hDay As Int16
        NJDTHD(NJD, TP.nTimeZone, TP.nSummer, Hyear, hMonth, hDay, HebSec)
        HebDate.Year = Hyear
        HebDate.Month = hMonth
        HebDate.Day = hDay
        Dim CurrentParasha As String = Parasha(HebDate, ModCivilDate.IsChool(TP), False)
        With DT
            If TextLanguage <> 1 Then
                .TableName = " Parasha " & CurrentParasha & " for " & TP.EngName
            Else
                .TableName = " פרשת " & CurrentParasha & " ל" & TP.HebName
            End If
            ' Column 0 is named with a single space and holds the zman names.
            Dim iFirstCol As String = " "
            .Columns.Add(iFirstCol)
            Dim DayOfWeek As Int16 = JdToDay(NJD, TP.nSummer + TP.nTimeZone)
            Dim Sunday_JD As Double = NJD - DayOfWeek + 1
            Dim HebDateTemp As Hebrew_Date, TempStr As String
            For WeekDay = 1 To 7
                NJD_Temp = Sunday_JD + WeekDay - 1
                HebDateTemp = JdToHebDate(NJD_Temp, TP.nSummer + TP.nTimeZone)
                TempStr = Gim(HebDateTemp.Day, True) & " " & HebMonthNameHeb(HebDateTemp.Year, HebDateTemp.Month, False)
                .Columns.Add(WeekDayNameLang(CShort(WeekDay), 1) & " " & TempStr)
            Next
            ' Rows are added in dtZmanim order for displayed zmanim only, the same filter
            ' DataColumnCaption uses, so its array index k matches table row k.
            Dim ZmanimCount As Int16 = -1
            For i As Int16 = 0 To dtZmanim.Rows.Count - 1
                If dtZmanim.Rows(i).Item("ZmanDisplay") Then
                    .Rows.Add()
                    ZmanimCount += 1
                    .Rows(ZmanimCount).Item(0) = dtZmanim.Rows(i).Item("ZmanName")

                End If
            Next

            ' Unlike Content_Weekly, the offset here is chosen per day from NJD_Temp.
            For WeekDay = 1 To 7
                NJD_Temp = Sunday_JD + WeekDay - 1
                If myDllClock = 2 Then
                    TP.nSummer = AutoSummerTime(NJD_Temp, TP)
                Else
                    TP.nSummer = myDllClock
                End If
                CalculateZmanim(NJD_Temp, dtZmanim, TP, dtLocations, -1)
                ' Column WeekDay (1 to 7) receives the day's strings, while column 0 keeps the
                ' names.
                Dim StrColumn() As String = DataColumnCaption(dtZmanim, TP, TextLanguage, dtLocations, NJD_Temp, .Rows.Count, False)
                For IndL As Int16 = 0 To .Rows.Count - 1
                    .Rows(IndL).Item(WeekDay) = StrColumn(IndL)
                Next
            Next
        End With
        Return DT
    End Function

    ''' <summary>
    ''' Formats one day's zmanim as an array of Count strings, one per displayed dtZmanim row in
    ''' order, for a column of a sideways table. It reads UTtimeArr at the dtZmanim row index, so
    ''' CalculateZmanim must already have run for JD. Rows marked From_1_to_7 show a weekly range
    ''' from From_1_to_7_Fun, but only when CheckTodayTomorrow accepts the date.
    ''' </summary>
    Private Function DataColumnCaption(dtZmanim As DataTable, SP As PlaceProperties, TextLanguage As Byte,
                dtLocations As DataTable, JD As Double, Count As Int16, Optional ShortString As Boolean = False) As String()

        Dim StrColumn(Count - 1) As String
        Dim TP As PlaceProperties, ZmanimCount As Int16 = -1
        TP = SP
        ' With no zmanim rows, every entry of the array stays Nothing.
        If dtZmanim.Rows.Count = 0 Then Return StrColumn
        For i As Int16 = 0 To dtZmanim.Rows.Count - 1
            With dtZmanim.Rows(i)
                ' A special-location row computes for the place named by its Hebrew and Region
                ' columns; TP returns to SP for ordinary rows.
                If .Item("SpecialLoaction") Then
                    TP = NameToLocationProperties(CStr(dtZmanim.Rows(i).Item("Hebrew")), dtZmanim.Rows(i).Item("Region").ToString, False, dtLocations, False, False, "")
                Else
                    TP = SP
                End If
                ' The offset comes from each zman's own time, and is set even for hidden rows.
                If myDllClock = 2 Then
                    TP.nSummer = AutoSummerTime(UTtimeArr(i), TP)
                Else
                    TP.nSummer = myDllClock
                End If
                If .Item("ZmanDisplay") Then
                    ZmanimCount += 1
                    Dim Details As String = .Item("Details").ToString
                    Dim myRoundRule As String = .Item("RoundRule").ToString
                    Dim S As String
                    If Not .Item("From_1_to_7") Then
                        S = JdToZman(UTtimeArr(i), TP, .Item("ViewOption"), .Item("Lang"), "אשכנז", Details, myRoundRule)
                    ElseIf CheckTodayTomorrow(.Item("Today_Is"), .Item("Tommorow_Is"), JdToCivilDate(JD, TP.nSummer + TP.nTimeZone), TP, JD, False) Then
                        S = From_1_to_7_Fun(JD, i, TP, Details, dtZmanim, dtLocations, 1, ShortString, myRoundRule)
                    Else
                        S = ""
                    End If
                    Dim Str As String = ""
                    ' Text is prefixed only when the time is not blank, so a blank cell stays
                    ' fully blank.
                    If S <> "" Then Str = .Item("Text").ToString
                    If Str <> "" Then Str = Str & " "
                    StrColumn(ZmanimCount) = Str & S
                End If
            End With 'dtZmanim.Rows(i)
        Next
        Return StrColumn

    End Function

    ''' <summary>
    ''' Fills row LineNum − 1 of DT, from column 1 onward, with one formatted string per displayed
    ''' dtZmanim row, in order. It reads UTtimeArr at each row index, so every caller first runs
    ''' CalculateZmanim for the same day and place. Err and LocationErrNames are ByRef and only
    ''' accumulate: Err turns True after any failed special-location lookup, and the failed names
    ''' are appended, each followed by a space.
    ''' </summary>
    Private Sub DataLineCaption(LineNum As Integer, dtZmanim As DataTable, SP As PlaceProperties, ByRef DT As DataTable, TextLanguage As Byte,
                                dtLocations As DataTable, JD As Double, ShortTimeString As Boolean, Optional ByRef Err As Boolean = False, Optional ByRef LocationErrNames As String = "")
        ' ZmanimCount starts at 0 and is raised before each write, so the first displayed zman
        ' goes to column 1, after the caption column.
        Dim TP As PlaceProperties, ZmanimCount As Int16 = 0
        TP = SP
        If dtZmanim.Rows.Count = 0 Then Exit Sub
        For i As Int16 = 0 To dtZmanim.Rows.Count - 1
            Dim dr As DataRow = dtZmanim.Rows(i)
            Dim Erti As Boolean = False, LocationErrNamesTemp As String = ""
            ' After a special-location row sets TP, the next ordinary row restores SP.
            If dr.Item("SpecialLoaction") Then
                TP = NameToLocationProperties(dtZmanim.Rows(i).Item("Hebrew").ToString, dtZmanim.Rows(i).Item("Region").ToString, False, dtLocations, False, Erti, LocationErrNamesTemp)
                ' Or keeps an earlier failure, so one failed lookup leaves Err True for the rest
                ' of the caller's run.
                Err = Err Or Erti
                If Erti Then LocationErrNames &= LocationErrNamesTemp & " "
            Else
                TP = SP
            End If
            If myDllClock = 2 Then
                TP.nSummer = AutoSummerTime(UTtimeArr(i), TP)
            Else
                TP.nSummer = myDllClock
            End If
            If dr.Item("ZmanDisplay") Then
                ZmanimCount += 1
                Dim Details As String = dr.Item("Details").ToString
                Dim myRoundRule As String = dr.Item("RoundRule").ToString
                Dim S As String
                If Not dr.Item("From_1_to_7") Then
                    Dim ZmanName As String = dr.Item("ZmanName")

                    S = JdToZman(UTtimeArr(i), TP, dr.Item("ViewOption"), dr.Item("Lang"), "אשכנז", Details, myRoundRule)
                ElseIf CheckTodayTomorrow(dr.Item("Today_Is"), dr.Item("Tommorow_Is"), JdToCivilDate(UTtimeArr(i), TP.nSummer + TP.nTimeZone), TP, UTtimeArr(i), False) Then
                    S = From_1_to_7_Fun(JD, i, TP, Details, dtZmanim, dtLocations, 1, ShortTimeString, myRoundRule)
                Else
                    S = ""
                End If
                Dim Str As String = ""
                If S <> "" Then Str = dr.Item("Text").ToString
                If Str <> "" Then Str = Str & " "
                ' Text goes first, followed by one space and then the time; a blank time leaves
                ' the cell as an empty string.
                DT.Rows(LineNum - 1).Item(ZmanimCount) = Str & S
                ' When the global flag tested here is set, an asterisk marks a time and name equal
                ' to those of the previous dtZmanim row.
                If דוד_סופר AndAlso i > 0 AndAlso UTtimeArr(i) = UTtimeArr(i - 1) AndAlso
                    dtZmanim.Rows(i).Item("ZmanName") = dtZmanim.Rows(i - 1).Item("ZmanName") Then
                    DT.Rows(LineNum - 1).Item(ZmanimCount) = Str & S & "*"
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the clock name for i in English, or in Hebrew when TextLanguage is 1. Only 0
    ''' (winter) and 1 (summer) have names; any other value gives an empty string.
    ''' </summary>
    Public Function sSummerClockName(i As Byte, TextLanguage As Byte) As String
        Dim S As String = ""
        If TextLanguage <> 1 Then
            If i = 0 Then S = "Winter Time"
            If i = 1 Then S = "Summer Time"
        Else
            If i = 0 Then S = "שעון חורף"
            If i = 1 Then S = "שעון קיץ"
        End If
        Return S
    End Function

    ''' <summary>
    ''' Builds four rows for the seasons that TkufaReal computes for Hebrew year Hyear at place TP:
    ''' month label, weekday, Hebrew date, civil date, and local time with seconds. The offset is
    ''' always chosen by AutoSummerTime, whatever myDllClock holds.
    ''' </summary>
    Public Function Content_RealTkufut(Hyear As Int16, TP As PlaceProperties, TextLanguage As Byte) As DataTable
        Dim DT As New DataTable
        Dim cols As DataColumnCollection = DT.Columns
        With cols
            .Clear()
            .Add("תקופת")
            .Add("יום")
            .Add("תאריך עברי")
            .Add("תאריך לועזי")
            .Add("שעה")
        End With
        DT.TableName = "תקופות אמיתיות לשנת " & Gim(Hyear, True)
        Dim I_Tkufot As Int16 = 0, TkufaJD As Double
        Do
            DT.Rows.Add()
            ' Rows 0 and 1 use Hyear − 3761 with season indexes 2 and 3; rows 2 and 3 use Hyear −
            ' 3760 with indexes 0 and 1. For Hyear 5784, TkufaReal receives (2023, 2), (2023, 3),
            ' (2024, 0) and (2024, 1).
            Select Case I_Tkufot
                Case 0, 1
                    TkufaJD = TkufaReal(Hyear - 3760 - 1, I_Tkufot + 2, TP)
                Case 2, 3
                    TkufaJD = TkufaReal(Hyear - 3760, I_Tkufot - 2, TP)
            End Select
            TP.nSummer = AutoSummerTime(TkufaJD, TP)

            Dim DayOfWeek As Int16 = JdToDay(TkufaJD, TP.nTimeZone + TP.nSummer)
            Dim DayOfWeekStr As String = "יום " & WeekDayNameLang(DayOfWeek, 1)
            Dim HDateStr As String = JdToZman(TkufaJD, TP, "Hebrew/Day && Month && Year", 0, "אשכנז", "", "Closest")
            Dim CDateStr As String = JdToZman(TkufaJD, TP, "Civil/Day && Month && Year", 0, "אשכנז", "", "Closest")
            Dim HourtStr As String = JdToTime(TkufaJD, TP.nTimeZone + TP.nSummer, "HH:mm:ss")
            ' Month labels come from months 1, 4, 7 and 10 (I_Tkufot × 3 + 1) of year 1, used only
            ' for their names.
            Dim MonthAsHebStr As String = HebMonthNameHeb(1, I_Tkufot * 3 + 1, False)
            DT.Rows(I_Tkufot).Item(0) = MonthAsHebStr
            DT.Rows(I_Tkufot).Item(1) = DayOfWeekStr
            DT.Rows(I_Tkufot).Item(2) = HDateStr
            DT.Rows(I_Tkufot).Item(3) = CDateStr
            DT.Rows(I_Tkufot).Item(4) = HourtStr
            I_Tkufot += 1
        Loop Until I_Tkufot = 4
        Return DT
    End Function

    ''' <summary>
    ''' Builds four rows for the tkufot of Hebrew year Hyear from TkufatShemuel: month label,
    ''' weekday, Hebrew date, the moment in hours and chalakim, and a local clock time corrected by
    ''' MoladotTimeHef.
    ''' </summary>
    Public Function Content_Shemuel_Tkufut(Hyear As Int16, TP As PlaceProperties, TextLanguage As Byte) As DataTable
        Dim DT As New DataTable
        Dim cols As DataColumnCollection = DT.Columns
        With cols
            .Clear()
            .Add("תקופת")
            .Add("יום")
            .Add("תאריך עברי")
            .Add("הזמן")
            .Add("שעה")
        End With
        DT.TableName = "תקופות שמואל לשנת " & Gim(Hyear, True)

        Dim TkufaJD As Double, HF As Single, Hours As Int16, Chalakim As Int16, RechTkufa As Int16
        Dim I_Tkufot As Int16 = 0
        Do
            DT.Rows.Add()
            TkufaJD = TkufatShemuel(Hyear, I_Tkufot)
            ' HF is what Fnw1 returns for the moment moved back by 1/6 day, four hours; the hour
            ' and part counts are read from it.
            HF = Fnw1(TkufaJD - 1 / 6)
            Hours = Int(24 * HF)
            ' With 1080 chalakim per hour, HF = 0.3 gives 24 × 0.3 = 7.2, so Hours = 7. The part
            ' count is 24 × 0.3 × 1080 = 7776, and 7776 Mod 1080 = 216 chalakim. CLng rounds to
            ' nearest before the Mod.
            Chalakim = CLng(24 * HF * 1080) Mod 1080

            RechTkufa = CLng(24 * HF * 1080 * 76) Mod 76

            Dim Chalakim_From_TkufaStr As String = Format$(Hours, "00 שעות") & " " & Format$(Chalakim, "0000 חלקים")
            ' The weekday and Hebrew date are taken at the moment plus 0.25 day (6 hours), using a
            ' fixed offset of 2 for the weekday.
            Dim DayOfWeekStr As String = WeekDayNameLang(JdToDay(TkufaJD + 0.25, 2), 1)
            Dim HDateStr As String = JdToZman(TkufaJD + 0.25, TP, "Hebrew/Day && Month && Year", 0, "אשכנז", "", "Closest")
            Dim MonthAsHebStr As String = HebMonthNameHeb(1, I_Tkufot * 3 + 1, False)
            DT.Rows(I_Tkufot).Item(0) = MonthAsHebStr
            DT.Rows(I_Tkufot).Item(1) = DayOfWeekStr
            DT.Rows(I_Tkufot).Item(2) = HDateStr
            DT.Rows(I_Tkufot).Item(3) = Chalakim_From_TkufaStr
            If myDllClock = 2 Then
                TP.nSummer = AutoSummerTime(TkufaJD, TP)
            Else
                TP.nSummer = myDllClock
            End If
            ' The clock time subtracts the MoladotTimeHef correction for the selected
            ' SelMoladotTimeMode before it is formatted in local time.
            DT.Rows(I_Tkufot).Item(4) = JdToZman(TkufaJD - MoladotTimeHef(TkufaJD, SelMoladotTimeMode), TP, "Time/24h Closest minute", 0, "אשכנז", "", "Closest")
            I_Tkufot += 1
        Loop Until I_Tkufot = 4
        Return DT
    End Function

    ''' <summary>
    ''' Same four-row layout as Content_Shemuel_Tkufut, but using TkufaRavAda, and the moment is
    ''' given down to regaim (76 per chelek) with carries between the units.
    ''' </summary>
    Public Function Content_RavAda_Tkufut(Hyear As Int16, TP As PlaceProperties, TextLanguage As Byte) As DataTable
        Dim DT As New DataTable
        Dim cols As DataColumnCollection = DT.Columns
        With cols
            .Clear()
            .Add("תקופת")
            .Add("יום")
            .Add("תאריך עברי")
            .Add("הזמן")
            .Add("השעה")
        End With
        DT.TableName = "תקופות רב אדא לשנת " & Gim(Hyear, True)

        Dim I_Tkufot As Int16 = 0
        Dim TkufaJD As Double, HF As Single, Hours, Chalakim As Int16, RechTkufa As Int32
        Do
            DT.Rows.Add()
            TkufaJD = TkufaRavAda(CShort(Hyear), I_Tkufot)
            HF = Fnw1(TkufaJD - 1 / 6)
            Hours = Int(24 * HF)
            ' Int truncates here, where Content_Shemuel_Tkufut rounds with CLng.
            Chalakim = Int(24 * HF * 1080) Mod 1080
            ' Assigning the Double to Int32 rounds to the nearest integer; the count is in regaim,
            ' 1080 × 76 per hour.
            Dim RechTkufa14 As Int32 = 24 * HF * 1080 * 76
            ' A manual remainder by 76: RechTkufa14 = 1000 gives 1000 − 76 × Int(13.16) = 1000 −
            ' 988 = 12 regaim.
            RechTkufa = RechTkufa14 - 76 * Int(RechTkufa14 / 76)
            ' Carries ripple upward: 76 regaim add one chelek, 1080 chalakim add one hour, and
            ' hour 24 wraps to 0.
            If RechTkufa = 76 Then
                RechTkufa = 0 : Chalakim += 1
            End If
            If Chalakim = 1080 Then
                Chalakim = 0 : Hours += 1
            End If
            If Hours = 24 Then Hours = 0
            Dim Chalakim_From_TkufaStr As String = Format$(Hours, "00 שעות") & " " & Format$(Chalakim, "0000 חלקים") & " " & Format$(RechTkufa, "00 רגעים")
            ' The weekday uses a fixed offset of 2 at the moment plus 6 hours, as in the Shemuel
            ' table.
            Dim DayOfWeekStr As String = WeekDayNameLang(JdToDay(TkufaJD + 0.25, 2), 1)
            Dim HDateStr As String
            If myDllClock = 2 Then
                TP.nSummer = AutoSummerTime(TkufaJD, TP)
            Else
                TP.nSummer = myDllClock
            End If
            HDateStr = JdToZman(TkufaJD + 0.25, TP, "Hebrew/Day && Month && Year", 0, "אשכנז", "", "Closest")
            Dim MonthAsHebStr As String = HebMonthNameHeb(1, I_Tkufot * 3 + 1, False)
            DT.Rows(I_Tkufot).Item(0) = MonthAsHebStr
            DT.Rows(I_Tkufot).Item(1) = DayOfWeekStr
            DT.Rows(I_Tkufot).Item(2) = HDateStr
            DT.Rows(I_Tkufot).Item(3) = Chalakim_From_TkufaStr
            DT.Rows(I_Tkufot).Item(4) = JdToZman(TkufaJD - MoladotTimeHef(TkufaJD, SelMoladotTimeMode), TP, "Time/24h Closest minute", 0, "אשכנז", "", "Closest")
            I_Tkufot += 1
        Loop Until I_Tkufot = 4
        Return DT
    End Function

    ''' <summary>
    ''' Lists the moladot of the Hebrew year of NJD as MoladLuah gives them: one row per month, 13
    ''' in a leap year, with number, name, weekday, hours and chalakim.
    ''' </summary>
    Public Function Content_Moladot_Classic(NJD As Double, TP As PlaceProperties, TextLanguage As Byte) As DataTable
        Dim Hyear, Hmonth, Hday As Int16, Hsec As Single
        Dim i As Int32
        Dim MoladRest As Double
        NJDTHD(NJD, TP.nTimeZone, TP.nSummer, Hyear, Hmonth, Hday, Hsec)
        Dim DT As New DataTable
        With DT
            If TextLanguage <> 1 Then
                .TableName = " Moladot Year - " & CStr(Hyear)
                .Columns.Add(" ")
                .Columns.Add(" Month")
                .Columns.Add(" Week day")
                .Columns.Add(" Hours")
                .Columns.Add(" Chalakim")
            Else
                .TableName = " מולדות שנת " & Gim(Hyear, True)
                .Columns.Add(" ")
                .Columns.Add(" חודש")
                .Columns.Add(" יום")
                .Columns.Add(" שעה")
                .Columns.Add(" חלקים")
            End If
            Dim Ni As Int16 = 12
            If IsLeap(Hyear) Then Ni = 13
            For i = 1 To Ni

                .Rows.Add()
                Dim DOW As Int32, H As Int32, Cht As Int32, CurrentMonthName As String
                ' MoladLuah returns the weekday, hour and chalakim through ByRef arguments;
                ' MoladRest is not shown in the table.
                Call MoladLuah(Hyear, i, DOW, H, Cht, MoladRest)
                If TextLanguage <> 1 Then
                    WeekDayNameLang(Int(DOW), TextLanguage)
                    CurrentMonthName = HebMonthNameFrench(Hyear, i)
                Else
                    WeekDayNameLang(Int(DOW), 1)
                    CurrentMonthName = HebMonthNameHeb(Hyear, i, False)
                End If
                ' Two long month names are shortened for display.
                If CurrentMonthName = "מרחשוון" Then CurrentMonthName = "חשוון"
                If CurrentMonthName = "מנחם אב" Then CurrentMonthName = "אב"
                .Rows(i - 1).Item(0) = i
                .Rows(i - 1).Item(1) = CurrentMonthName
                .Rows(i - 1).Item(2) = WeekDayNameLang(Int(DOW), TextLanguage)
                .Rows(i - 1).Item(3) = H
                .Rows(i - 1).Item(4) = Cht
            Next
        End With
        Return DT

    End Function

    ''' <summary>
    ''' Extends the classic molad list with minutes, a day/night label, and the "Molad" and "Nigud"
    ''' results of Molad, each shown in local time with weekday and date. In English mode with
    ''' MidnightChangeDay, a molad whose shifted hour is 18 or later is listed on the previous
    ''' weekday.
    ''' </summary>
    Public Function Content_Moladot(NJD As Double, TP As PlaceProperties, TextLanguage As Byte, MidnightChangeDay As Boolean) As DataTable
        Dim Hyear, Hmonth, Hday As Int16, Hsec As Single
        Dim i As Int32
        NJDTHD(NJD, TP.nTimeZone, TP.nSummer, Hyear, Hmonth, Hday, Hsec)
        Dim DT As New DataTable
        Dim H As Int32, Hc As Int32, hS As Int32, Hcs As Int32, HourWeird As Int32, MoladRest As Double
        Dim CurrentMonthName, Day_Night As String
        With DT
            If TextLanguage <> 1 Then
                .TableName = " Moladot Year - " & CStr(Hyear)
                .Columns.Add(" ")
                .Columns.Add(" Month")
                .Columns.Add(" D/N")
                .Columns.Add(" Week day")
                .Columns.Add(" Hours")
                .Columns.Add(" Mintues")
                .Columns.Add(" Chalakim")
                .Columns.Add(" New Moon")
                .Columns.Add(" Real Nigud")
            Else
                .TableName = " מולדות שנת " & Gim(Hyear, True)
                .Columns.Add(" ")
                .Columns.Add(" חודש")
                .Columns.Add(" עונה")
                .Columns.Add(" יום")
                .Columns.Add(" שעה")
                .Columns.Add(" דקות")
                .Columns.Add(" חלקים")
                .Columns.Add(" מולד אמיתי")
                .Columns.Add(" ניגוד אמיתי")
            End If
            Dim Ni As Int16 = 12
            If IsLeap(Hyear) Then Ni = 13
            For i = 1 To Ni
                Dim Dow As Int32
                .Rows.Add()

                ' MoladLuah returns the weekday in Dow, the hour in Hcs and the chalakim within
                ' the hour in hS.
                Call MoladLuah(Hyear, i, Dow, Hcs, hS, MoladRest)
                ' 18 chalakim make a minute, so hS = 500 gives H = 27 minutes and Hc = 500 − 486 =
                ' 14 chalakim.
                H = Int(hS / 18)
                Hc = hS - H * 18
                HourWeird = Hcs
                ' HourWeird shifts Hcs by six hours with wrap-around: Hcs 3 gives 21, Hcs 10 gives
                ' 4, and Hcs 6 gives 0.
                If Hcs < 6 Then
                    HourWeird = Hcs + 18
                Else
                    HourWeird = Hcs - 6
                End If
                If TextLanguage <> 1 Then
                    ' Only English mode with MidnightChangeDay moves the weekday: HourWeird ≥ 18
                    ' steps Dow back by one, with 0 wrapping to 7. Day_Night is then always "Day".
                    If MidnightChangeDay Then
                        Day_Night = "Day"
                        If HourWeird >= 18 Then
                            Dow -= 1
                            If Dow = 0 Then Dow = 7
                        End If
                    Else
                        ' Otherwise Hcs of 12 or more is "Day" and below 12 is "Night"; the Hebrew
                        ' branch always uses this rule.
                        If Hcs >= 12 Then
                            Day_Night = "Day"
                        Else
                            Day_Night = "Night"
                        End If
                    End If
                    WeekDayNameLang(Int(Dow), TextLanguage)
                    CurrentMonthName = HebMonthNameEng(Hyear, i)
                Else
                    If Hcs >= 12 Then
                        Day_Night = "יום"
                    Else
                        Day_Night = "ליל"
                    End If
                    WeekDayNameLang(Int(Dow), 1)
                    CurrentMonthName = HebMonthNameHeb(Hyear, i, False)
                End If
                If CurrentMonthName = "מרחשוון" Then CurrentMonthName = "חשוון"
                If CurrentMonthName = "מנחם אב" Then CurrentMonthName = "אב"
                ' The computed molad is searched from day 3 of month i, at hour 12 in the place's
                ' standard time zone.
                Dim MuladHebDate As Double = HebDateToJd(HebrewDate(Hyear, i, 3, 12), TP.nTimeZone)
                ' DeltaT is in seconds; dividing by 86400 converts it to days before it is
                ' subtracted.
                Dim MoladTime As Double = Molad(MuladHebDate, "Molad") - DeltaT(MuladHebDate) / 86400!

                If myDllClock = 2 Then
                    TP.nSummer = AutoSummerTime(MoladTime, TP)
                Else
                    TP.nSummer = myDllClock
                End If
                Dim MoladTimeStr As String = JdToZman(MoladTime, TP, "Time/24h Closest minute", 0, "אשכנז", "", "Closest")
                MoladTimeStr = WeekDayNameLang(JdToDay(MoladTime, TP.nSummer + TP.nTimeZone), TextLanguage) & " " & MoladTimeStr & " " & Ldate(MoladTime, TP.nTimeZone, TP.nSummer, "dd/mmm")


                ' The Nigud search starts 15 days later, from day 18 of the month.
                MuladHebDate += 15
                Dim MolNigud As Double = Molad(MuladHebDate, "Nigud") - DeltaT(MuladHebDate) / 86400!
                If myDllClock = 2 Then
                    TP.nSummer = AutoSummerTime(MolNigud, TP)
                Else
                    TP.nSummer = myDllClock
                End If
                Dim MolNigudTimeStr As String = JdToZman(MolNigud, TP, "Time/24h Closest minute", 0, "אשכנז", "", "Closest")
                MolNigudTimeStr = WeekDayNameLang(JdToDay(MolNigud, TP.nSummer + TP.nTimeZone), TextLanguage) & " " & MolNigudTimeStr & " " & Ldate(MolNigud, TP.nTimeZone, TP.nSummer, "dd/mmm")


                .Rows(i - 1).Item(0) = i
                .Rows(i - 1).Item(1) = CurrentMonthName
                .Rows(i - 1).Item(2) = Day_Night
                .Rows(i - 1).Item(3) = WeekDayNameLang(Int(Dow), TextLanguage)
                .Rows(i - 1).Item(4) = HourWeird
                .Rows(i - 1).Item(5) = H
                .Rows(i - 1).Item(6) = Hc
                .Rows(i - 1).Item(7) = MoladTimeStr
                .Rows(i - 1).Item(8) = MolNigudTimeStr
            Next
        End With
        Return DT
    End Function

    ''' <summary>
    ''' Returns an 11-row, one-column table of facts about the Hebrew year of NJD. The facts are its
    ''' name and sign, years since creation, place in the 19-year cycle, siman and number of days.
    ''' They also include shmita position, place in the 28-year cycle, number of Shabbatot, and
    ''' three counts obtained by subtracting fixed offsets from Hyear.
    ''' </summary>
    Public Function Content_YearData(NJD As Double, TP As PlaceProperties) As DataTable
        Dim DT As New DataTable
        Dim Hyear, Hmonth, Hday As Int16, Hsec As Single
        NJDTHD(NJD, TP.nTimeZone, TP.nSummer, Hyear, Hmonth, Hday, Hsec)
        Dim NisanFirst, TishrieLast As Double
        ' The span runs from month 1, day 1 to day 29 of month 12 (13 in a leap year), both taken
        ' at the time-of-day HF returned for NJD.
        NisanFirst = HebDateToJd(HebrewDate(Hyear, 1, 1, Hsec), TP.nTimeZone + TP.nSummer)
        If IsLeap(Hyear) Then
            TishrieLast = HebDateToJd(HebrewDate(Hyear, 13, 29, Hsec), TP.nTimeZone + TP.nSummer)
        Else
            TishrieLast = HebDateToJd(HebrewDate(Hyear, 12, 29, Hsec), TP.nTimeZone + TP.nSummer)
        End If

        Dim YearSimanStr As String = YearSimanString(Hyear), YearInRoundStr As String = ""
        ' Position in the 19-year cycle, with 0 turned into 19. For 5784: 5784 Mod 19 = 8, and the
        ' cycle number is Int(5783 / 19) + 1 = 305.
        Dim YearInRound As Int16 = Hyear Mod 19
        If YearInRound = 0 Then YearInRound = 19
        YearInRoundStr = "שנה " & Gim(Str(YearInRound), True) & " במחזור " & Gim(Str(Int((Hyear - 1) / 19) + 1), True)
        Dim DayFromNewYear As Int32 = NJD - NisanFirst + 1
        Dim TFD_TFD As Int16 = JdToDay(NisanFirst, TP.nTimeZone + TP.nSummer)
        Dim TFD_LFD As Int16 = JdToDay(TishrieLast, TP.nTimeZone + TP.nSummer)

        ' SH = 0 marks the shmita year; otherwise SH is the year's position, e.g. 5784 Mod 7 = 2.
        Dim SH As Int16 = Hyear Mod 7
        Dim YearShmita As String
        If SH = 0 Then
            YearShmita = "שנת השמיטה"
        Else
            YearShmita = "שנה " & Gim(SH, True) & " לשמיטה"
        End If

        ' 5784 Mod 28 = 16; a remainder of 0 becomes 28.
        Dim Yom28 As Int16 = Hyear Mod 28
        If Yom28 = 0 Then Yom28 = 28
        ' Counts weeks as the span in days, plus the start weekday, minus the end weekday, divided
        ' by 7; the Int16 assignment rounds the quotient.
        Dim ShabatotCount As Int16 = ((TishrieLast - NisanFirst) + TFD_TFD - TFD_LFD) / 7
        With DT
            .TableName = "  "
            .Columns.Add("תכונות השנה")

            ' Eleven placeholder rows, each starting with 10 in column 0, are overwritten below.
            For i As Int16 = 0 To 10 : .Rows.Add(10) : Next

            .Rows(0).Item(0) = " שנת " & Gim(Hyear, True) & " " & SignYear(Hyear) & " "
            .Rows(1).Item(0) = " " & CStr(Hyear) & " שנים מבריאת העולם "
            .Rows(2).Item(0) = " " & YearInRoundStr & " "
            .Rows(3).Item(0) = " סימנה - " & YearSimanStr & " "
            ' The day count includes both the start and the end day.
            .Rows(4).Item(0) = " מספר ימיה - " & Str(TishrieLast - NisanFirst + 1) & " "
            .Rows(5).Item(0) = " השנה " & YearShmita & " "
            .Rows(6).Item(0) = " השנה ה-" & Str(Yom28) & Replace(" במחזור כ^ח שנים", "^", """")
            .Rows(7).Item(0) = " מספר שבתותיה -" & Str(ShabatotCount)
            .Rows(8).Item(0) = " שנים מהחורבן הראשון -" & Gim(Hyear - 3339, True)
            .Rows(9).Item(0) = " שנים מהחורבן השני -" & Gim(Hyear - 3829, True)
            .Rows(10).Item(0) = " מנין השטרות -" & Gim(Hyear - 3449, True)

        End With
        Return DT
    End Function

    ''' <summary>
    ''' Builds a civil-month table for the month of NJD, one row per day numbered from 1 to the
    ''' month's length, for one place. Returns Nothing unless Password is 2^52. As in
    ''' Content_HebrewMonth, the table name gets one clock name, or two joined by " &amp;&amp; "
    ''' when the first and last days differ.
    ''' </summary>
    Public Function Content_GregorianMonth(NJD As Double, TP As PlaceProperties, TextLanguage As Byte, dtZmanim As DataTable,
                                           dtLocations As DataTable, Password As Int64) As DataTable
        Dim DT As New DataTable
        If Password <> 2 ^ 52 Then Return Nothing

        Dim ColumnCount As Int16, NJD_Temp As Double
        Dim year As Int16, Lmonth As Int16, Lday As Int16
        Dim DSec As Single
        NJDTLD(NJD, TP.nTimeZone, TP.nSummer, year, Lmonth, Lday, DSec)
        CivilDate(year, Lmonth, Lday, DSec)
        With DT
            If TextLanguage <> 1 Then
                DT.TableName = LangLoaziMonthName(Lmonth, TextLanguage) & " " & year.ToString & " "
                DT.TableName &= " for " & TP.EngName
            Else
                DT.TableName = "חודש " & LangLoaziMonthName(Lmonth, TextLanguage) & " " & year.ToString & " "
                DT.TableName &= " ל" & TP.HebName
            End If

            Dim Yom_BeMaarche As String
            If TextLanguage = 1 Or TextLanguage = 5 Then
                Yom_BeMaarche = "י ו ם"
            Else
                Yom_BeMaarche = "D a y"
            End If
            SetColumnsTable(DT, dtZmanim, Yom_BeMaarche)

            ColumnCount = MonthDays(year, Lmonth)
            Dim SummerClockName As String = ""
            For i = 1 To ColumnCount
                RaiseEvent ProgressStage(i, ColumnCount, True)
                .Rows.Add()
                .Rows(i - 1).Item(0) = i
                ' Day i at hour 12 is converted to a JD with the previous day's offset; the offset
                ' is then recomputed for that JD.
                LDTNJD(NJD_Temp, TP.nTimeZone, TP.nSummer, year, Lmonth, i, 12)
                If myDllClock = 2 Then
                    TP.nSummer = AutoSummerTime(NJD_Temp, TP)
                Else
                    TP.nSummer = myDllClock
                End If
                If i = 1 Then SummerClockName = sSummerClockName(TP.nSummer, TextLanguage)
                If i = ColumnCount Then
                    If SummerClockName <> sSummerClockName(TP.nSummer, TextLanguage) Then
                        SummerClockName = SummerClockName & " && " & sSummerClockName(TP.nSummer, TextLanguage)
                    End If
                    With DT : .TableName = .TableName & " " & SummerClockName : End With
                End If
                CalculateZmanim(NJD_Temp, dtZmanim, TP, dtLocations, -1)
                Call DataLineCaption(i, dtZmanim, TP, DT, TextLanguage, dtLocations, NJD_Temp, ShortTimeString)
            Next
        End With
        ' The final raise with Visible False ends the progress display.
        RaiseEvent ProgressStage(1, ColumnCount, False)
        Return DT
    End Function

    ''' <summary>
    ''' Builds a row for every weekday-7 day and, when DisplayYomTov is set, for the listed festival
    ''' days of the Hebrew year of NJD. Returns Nothing unless Password is 2^52. Column 0 holds the
    ''' parasha or festival name, and the other columns hold the day's zmanim. Second-day festival
    ''' names appear only where IsChool(TP) is true.
    ''' </summary>
    Public Function Content_Shabatot_Chagim(NJD As Double, TP As PlaceProperties, TextLanguage As Byte, dtZmanim As DataTable,
             dtLocations As DataTable, Password As Int64, DisplayYomTov As Boolean) As DataTable
        Dim GroupShabat As Boolean = Not ModCivilDate.IsChool(TP)
        Dim HD As Hebrew_Date
        If Password <> 2 ^ 52 Then Return Nothing
        Dim DT As New DataTable
        Dim mm As Int32, dd As Int32, NJD_Temp As Double, WeekDay As Int32, ChagOrZman As Object, Year As Int16, Manyana As Boolean, Mosaei As Boolean
        Dim day As Int16, month As Int16, HF As Single
        NJDTHD(NJD, TP.nTimeZone, TP.nSummer, Year, month, day, HF)

        With DT
            Try
                If TextLanguage <> 1 Then
                    .TableName = "Jewish Times for Year: " & Year.ToString & " "
                    .TableName &= " for " & TP.EngName
                Else
                    .TableName = "זמני היום בהלכה לשבתות וחגים לשנת " & Gim(Year, True) & " "
                    .TableName &= " ל" & TP.HebName
                End If
            Catch ex As Exception
            End Try

            Dim ParashaTitle As String
            If TextLanguage = 1 Then
                ParashaTitle = "פרשה"
            Else
                ParashaTitle = "Parasha"
            End If
            SetColumnsTable(DT, dtZmanim, ParashaTitle)

            If myDllClock = 2 Then
                If TextLanguage <> 1 Then
                    .TableName = .TableName & " Summer & Winter Time"
                Else
                    .TableName = .TableName & " שעון קיץ וחורף"
                End If
            Else
                .TableName = .TableName & " " & sSummerClockName(TP.nSummer, TextLanguage)
            End If
            ' 13 months when SignYear names the year "מעוברת", otherwise 12.
            Dim ColumnCount As Int16 = 12
            If SignYear(Year) = "מעוברת" Then ColumnCount = 13
            Dim iRow As Int16 = 0

            For mm = 1 To ColumnCount
                For dd = 1 To HebMonthDaysCount(Year, mm)
                    HD.Year = Year
                    HD.Month = CType(mm, Int16)
                    HD.Day = CType(dd, Int16)
                    Manyana = True
                    Mosaei = True
                    Dim Erev_Yom_Tov As Boolean = True, Motzeai_Yom_Tov As Boolean = True
                    ' JD at hour 12 of the day, using the caller's offset; this method never
                    ' changes TP.nSummer.
                    NJD_Temp = HebDateToJd(HebrewDate(Year, CType(mm, Int16), CType(dd, Int16), 12), TP.nTimeZone + TP.nSummer)
                    WeekDay = JdToDay(NJD_Temp, TP.nSummer + TP.nTimeZone)
                    ChagOrZman = ""
                    ' Weekday 7 starts with the parasha as its caption; a festival name set below
                    ' replaces it.
                    If WeekDay = 7 Then
                        ChagOrZman = Parasha(HD, ModCivilDate.IsChool(TP), False)
                    End If
                    If WeekDay = 1 Then
                        Motzeai_Yom_Tov = False : Erev_Yom_Tov = False
                    End If
                    If WeekDay = 6 Then
                        Mosaei = False : Manyana = False
                    End If
                    ' Festivals are chosen by Hebrew month name and day number, so both spellings
                    ' of "סיוון" are matched.
                    If DisplayYomTov Then
                        Select Case HebMonthNameHeb(Year, CType(mm, Int16), False)
                            Case "תשרי"
                                Select Case dd
                                    Case 1 : ChagOrZman = "ראש השנה"
                                    Case 2
                                        ChagOrZman = "ב' דראש השנה"
                                        ' On weekday 6, Exit Select leaves the day-number Select
                                        ' before the two flags are cleared.
                                        If WeekDay = 6 Then Exit Select
                                        Erev_Yom_Tov = False : Motzeai_Yom_Tov = False
                                    Case 10 : ChagOrZman = "יום הכיפורים"
                                    Case 15 : ChagOrZman = "חג הסוכות"
                                    ' Only the name assignment depends on IsChool; the flag line
                                    ' after it always runs for day 16. The same holds for day 23
                                    ' here and for days 16, 22 and 7 below.
                                    Case 16 : If ModCivilDate.IsChool(TP) Then ChagOrZman = "ב' דסוכות"
                                        Erev_Yom_Tov = False : Motzeai_Yom_Tov = False
                                    Case 22 : ChagOrZman = "שמיני עצרת"
                                    Case 23 : If ModCivilDate.IsChool(TP) Then ChagOrZman = "שמחת תורה"
                                        Erev_Yom_Tov = False : Motzeai_Yom_Tov = False
                                End Select
                            Case "ניסן"
                                Select Case dd
                                    Case 14 : Mosaei = False : Manyana = False
                                    Case 15 : ChagOrZman = "חג הפסח" : Manyana = False
                                    Case 16
                                        If ModCivilDate.IsChool(TP) Then ChagOrZman = "ב' דפסח"
                                        Erev_Yom_Tov = False : Motzeai_Yom_Tov = False
                                    Case 21 : ChagOrZman = "שביעי של פסח" : Manyana = False
                                    Case 22
                                        If ModCivilDate.IsChool(TP) Then ChagOrZman = "שמיני של פסח"
                                        Erev_Yom_Tov = False : Motzeai_Yom_Tov = False
                                End Select
                            Case "סיוון", "סיון"
                                Select Case dd
                                    Case 5 : Mosaei = False : Manyana = False
                                    Case 6 : ChagOrZman = "חג שבועות" : Manyana = False
                                    Case 7
                                        If ModCivilDate.IsChool(TP) Then ChagOrZman = "ב' דשבועות"
                                        Erev_Yom_Tov = False : Motzeai_Yom_Tov = False
                                End Select
                        End Select
                    End If

                    ' On weekday 7 all four flags are set back to True, whatever the festival
                    ' cases set.
                    If WeekDay = 7 Then Motzeai_Yom_Tov = True : Manyana = True : Mosaei = True : Erev_Yom_Tov = True
                    ' Days with neither a parasha nor a festival name get no row.
                    If ChagOrZman <> "" Then


                        iRow = iRow + 1
                        .Rows.Add()
                        .Rows(iRow - 1).Item(0) = ChagOrZman.Replace("^", """"c)

                        ' Times are computed only for days that get a row, and are written into
                        ' row iRow.
                        CalculateZmanim(NJD_Temp, dtZmanim, TP, dtLocations, -1)
                        DataLineCaption(iRow, dtZmanim, TP, DT, TextLanguage, dtLocations, NJD_Temp, ShortTimeString)
                    End If
                Next 'dd

            Next 'mm
        End With
        Return DT
    End Function

    ''' <summary>
    ''' Builds a Shabbat and festival table for the Hebrew year of NJD, plus the last month of the
    ''' previous year and the first four months of the next. Each row holds a number, the day
    ''' description, the Hebrew and civil day and month, then entry and exit times for four fixed
    ''' places. TextLang affects only the description column.
    ''' </summary>
    Public Function Content_Shabatot_Chagim_CandlesLight_4_Cities(NJD As Double, Password As Int64, TextLang As Byte) As DataTable
        Dim sView As String = ""

        Dim SP As PlaceProperties
        Dim NJD_Temp As Double, Day As Int16, Month As Int16, Year As Int16, HF As Single
        Dim dMonth As Int16, dm As Int16, dy As Int16
        ' The Hebrew year is found with a fixed time zone of 2 and no summer offset.
        NJDTHD(NJD, 2, 0, Year, Month, Day, HF)

        Dim DT As New DataTable
        DT.TableName = "שבתות וחגים " & Gim(Year, False) & " "
        DT.TableName = DT.TableName & "ע״פ לוח ״חזון שמים״"
        With DT
            .Columns.Add("Num")
            .Columns.Add("שבת\חג")
            .Columns.Add("יום " & vbNewLine & "עברי")
            .Columns.Add("חודש " & vbNewLine & "עברי")
            .Columns.Add("יום " & vbNewLine & "לועזי")
            .Columns.Add("חודש " & vbNewLine & "לועזי")
            .Columns.Add("י-ם" & vbNewLine & "כניסה")
            .Columns.Add("י-ם" & vbNewLine & "יציאה")
            .Columns.Add("ת״א" & vbNewLine & "כניסה")
            .Columns.Add("ת״א" & vbNewLine & "יציאה")
            .Columns.Add("חיפה" & vbNewLine & "כניסה")
            .Columns.Add("חיפה" & vbNewLine & "יציאה")
            .Columns.Add("ב״ש" & vbNewLine & "כניסה")
            .Columns.Add("ב״ש" & vbNewLine & "יציאה")
            Dim M As Int16 = GetMonthsInYear(Year)
            Dim iRow As Int32 = 0
            Dim mFrom As Int32, mUntil As Int32

            ' The nightfall base time is used for every exit time and for the special entry cases
            ' below; its type text is passed to CalcBaseTime as it stands.
            Dim BaseNightfall As New BaseTime With {.Type = "Nightfall 8.5"}

            ' ym covers three years: only the last month of Year − 1, all months of Year, and
            ' months 1 to 4 of Year + 1.
            For ym = Year - 1 To Year + 1
                Select Case ym
                    Case Year - 1 : mFrom = GetMonthsInYear(Year - 1) : mUntil = GetMonthsInYear(Year - 1)
                    Case Year : mFrom = 1 : mUntil = GetMonthsInYear(Year)
                    Case Year + 1 : mFrom = 1 : mUntil = 4
                End Select
                For mm = mFrom To mUntil
                    Dim DayMax As Int16 = HebMonthDaysCount(ym, mm)
                    For dd = 1 To DayMax
                        ' Place 0 is reloaded for every day because the city loop below leaves SP
                        ' at place 25.
                        SP = PlaceDataByNumber(0)
                        NJD_Temp = HebDateToJd(HebrewDate(ym, mm, dd, 12), SP.nTimeZone + SP.nSummer)
                        NJDTLD(NJD_Temp, SP.nTimeZone, SP.nSummer, dy, dMonth, dm, HF)
                        Dim D_Of_Week As Int16 = JdToDay(NJD_Temp, 2)
                        Dim ChagFelag As String = Chag(ym, mm, dd, ModCivilDate.IsChool(SP))
                        ' A row is made for weekday 7, or when Chag classifies the day as "חג".
                        If D_Of_Week = 7 Or ChagFelag = "חג" Then

                            iRow += 1
                            .Rows.Add()
                            .Rows(iRow - 1).Item(0) = Format(iRow, "00")
                            .Rows(iRow - 1).Item(1) = JdToZman(NJD_Temp, SP, "Hebrew/Description && Parasha", TextLang, "אשכנז", "", "Closest")
                            .Rows(iRow - 1).Item(2) = Gim(dd, True)
                            .Rows(iRow - 1).Item(3) = HebMonthNameHeb(ym, mm, False)
                            .Rows(iRow - 1).Item(4) = dm.ToString
                            .Rows(iRow - 1).Item(5) = LangLoaziMonthName(dMonth, 1)

                            Dim BaseHourSunset As New CSS.BaseTime
                            ' −0.833° is the usual altitude of the sun's centre at apparent
                            ' sunset, allowing for refraction and the sun's radius.
                            BaseHourSunset.SetOrRiseAltitude = -0.833
                            BaseHourSunset.Type = "Sunset"
                            ' Index k fills entry column 6 + 2k and exit column 7 + 2k, so k = 2
                            ' writes columns 10 and 11. Only place 0 has ConsiderLocationAlt
                            ' checked.
                            For ComboSunsetTypeSelIndex As Byte = 0 To 3
                                Select Case ComboSunsetTypeSelIndex
                                    Case 0 : SP = PlaceDataByNumber(0) : BaseHourSunset.ConsiderLocationAlt = CheckState.Checked
                                    Case 1 : SP = PlaceDataByNumber(27) : BaseHourSunset.ConsiderLocationAlt = CheckState.Unchecked
                                    Case 2 : SP = PlaceDataByNumber(6) : BaseHourSunset.ConsiderLocationAlt = CheckState.Unchecked
                                    Case 3 : SP = PlaceDataByNumber(25) : BaseHourSunset.ConsiderLocationAlt = CheckState.Unchecked
                                End Select
                                If myDllClock = 2 Then
                                    SP.nSummer = AutoSummerTime(NJD_Temp, SP)
                                Else
                                    SP.nSummer = myDllClock
                                End If
                                ' On weekday 1, or on month 1, day 2, entry is the previous day's
                                ' nightfall instead of candle lighting.
                                If D_Of_Week = 1 Or (dd = 2 And mm = 1) Then
                                    .Rows(iRow - 1).Item(6 + ComboSunsetTypeSelIndex * 2) =
                          JdToZman(ModCalculateZmanim.CalcBaseTime(NJD_Temp - 1, BaseNightfall, SP, ""), SP, "Time/24h Closest minute", 0, "אשכנז", "", "Closest")
                                Else
                                    ' Otherwise entry is the previous day's sunset minus
                                    ' Candle_Light_Time minutes; 40 minutes is 40 / 60 / 24 ≈
                                    ' 0.0278 day.
                                    .Rows(iRow - 1).Item(6 + ComboSunsetTypeSelIndex * 2) =
                       JdToZman(ModCalculateZmanim.CalcBaseTime(NJD_Temp - 1, BaseHourSunset, SP, "") - SP.Candle_Light_Time / 60 / 24, SP, "Time/24h Closest minute", 0, "אשכנז", "", "Closest")
                                End If

                                ' No exit time on weekday 6 or on month 1, day 1; the cell shows
                                ' "---" instead.
                                If D_Of_Week = 6 Or (dd = 1 And mm = 1) Then
                                    .Rows(iRow - 1).Item(7 + ComboSunsetTypeSelIndex * 2) = "---"
                                Else
                                    .Rows(iRow - 1).Item(7 + ComboSunsetTypeSelIndex * 2) =
                        JdToZman(ModCalculateZmanim.CalcBaseTime(NJD_Temp, BaseNightfall, SP, ""), SP, "Time/24h Closest minute", 0, "אשכנז", "", "Closest")
                                End If
                            Next
                        End If
                    Next
                Next
            Next

        End With

        Return DT

    End Function

    ''' <summary>
    ''' Writes yearly text of zmanim for civil years 2008 to 2011, one line per day from 1 January.
    ''' Each line holds every displayed zman of Sp, each preceded by three spaces, with colons
    ''' removed. After each year the user is asked whether to save ZMANIM&lt;n&gt;.DAT under
    ''' MainPath, where n is the year minus 2008.
    ''' </summary>
    Friend Sub TsmiEVTENEXFiles_Click(Sp As PlaceProperties, dtZmanim As DataTable, dtLocations As DataTable, MainPath As String)
        Dim Lamedh, Lamed As Int16
        Dim Tosefet As String = ""

        For BimperNum As Int16 = 2008 To 2011
            Dim Bimper As String = ""
            Dim Z_Brates As Int16
            Dim NJD_j As Double
            ' Day offsets run from 0 to Z_Brates, giving 366 lines for 2008 and 365 for the other
            ' years.
            If BimperNum = 2008 Then
                Z_Brates = 366 - 1
            Else
                Z_Brates = 365 - 1
            End If
            With Sp
                Call LDTNJD(NJD_j, .nTimeZone, .nSummer, BimperNum, 1, 1, 12)
                For Lamedh = 0 To Z_Brates
                    ' The offset is forced to 0 for each day, so every line uses standard time.
                    .nSummer = 0
                    Dim Line As String = ""
                    For Lamed = 0 To dtZmanim.Rows.Count - 1
                        With dtZmanim.Rows(Lamed)
                            If .Item("ZmanDisplay") = True Then
                                Dim ZmanStr As String, ZmanView As String, ZmanName As String
                                ZmanName = .Item("ZmanName")
                                ZmanView = .Item("ViewOption")
                                ' Rows whose ViewOption contains "Fixed Text" print their Details
                                ' text instead of a computed time.
                                If Not ZmanView.Contains("Fixed Text") Then
                                    ' CalculateZmanFun computes this row's zman for the day
                                    ' directly, without reading UTtimeArr.
                                    ZmanStr = JdToZman(CalculateZmanFun(NJD_j + Lamedh, Lamed, dtZmanim, Sp, dtLocations, 0, False, ""), Sp, ZmanView, 0, "אשכנז", "", "Closest")
                                    ZmanStr = ZmanStr.Replace(":", "")
                                Else
                                    ZmanStr = .Item("Details").ToString
                                End If
                                Line = Line & "   " & ZmanStr
                            End If
                        End With 'dtZmanim.Rows(Lamed)
                    Next
                    If BimperNum = 2008 Then
                        Tosefet = Tosefet & Line & vbNewLine
                    End If
                    Bimper = Bimper & Line & vbNewLine
                Next
            End With

            Dim i As Integer
            i = MsgBox("Create ZMANIM" & (BimperNum - 2008).ToString & ".DAT File On Main Path?" & vbNewLine & vbNewLine & MainPath, MsgBoxStyle.YesNo, "Year = " & CStr(BimperNum))
            If i = vbYes Then
                ModFiles.SaveUnicodeTextFile(MainPath & "ZMANIM" & (BimperNum - 2008).ToString & ".DAT", Bimper)
            End If
            ' No ends the loop, so later years are not built; Yes continues with the next year.
            If i = vbNo Then Exit For

        Next

    End Sub

    ''' <summary>
    ''' Splits the Tzadikim text for the date and category at " | " and lists each part with its
    ''' 1-based number.
    ''' </summary>
    Public Function Content_Tzadikim(myHebDate As Hebrew_Date, Category As String) As DataTable
        Dim DT As New DataTable
        With DT
            .Columns.Add("##")
            .Columns.Add("שם הצדיק")
            .TableName = "רשימת הצדיקים"
            Dim Dt11 As String() = Split(Tzadikim(myHebDate, Category), " | ")
            For i As Int16 = 0 To Dt11.Length - 1
                .Rows.Add()
                .Rows(i).Item(0) = (i + 1).ToString
                .Rows(i).Item(1) = Dt11(i)
            Next

        End With
        Return DT
    End Function

    ''' <summary>
    ''' Builds a 16-row table of solar data for the moment JD at place TP: date and time, time zone,
    ''' coordinates, Julian and ephemeris days, Delta T, and apparent position. It also gives hour
    ''' angle, azimuth, altitude, distance and angular diameter. Column 0 holds a row number, and
    ''' columns 1 to 3 hold the Hebrew label, the value and the English label.
    ''' </summary>
    Public Function Content_Astronomy(JD As Double, TP As PlaceProperties) As DataTable
        Dim DT As New DataTable

        If myDllClock = 2 Then
            TP.nSummer = AutoSummerTime(JD, TP)
        Else
            TP.nSummer = myDllClock
        End If
        With DT
            .Columns.Add(" ")
            .Columns.Add("  ")
            .Columns.Add("   ")
            .Columns.Add("     ")

            ' Sun longitude is computed at ephemeris time: DeltaT seconds are converted to days
            ' and added to JD.
            Dim SunLongitude As Double = SunLong(JD + DeltaT(JD) / 86400!), ASunLongitude As Single = CSng(SunLongitude)
            Dim Obliquit As Double = Obliquity(JD)
            ' Right ascension comes from tan α = tan λ · cos ε, and the quadrant is repaired from
            ' λ because the tangent alone cannot tell λ from λ + 180. For λ = 300: tan 300 · cos
            ' 23.44 ≈ −1.589, the arctangent is ≈ −57.8, and adding 360 gives ≈ 302.2.
            Dim Right As Single = ArcTangent(Tangent(SunLongitude) * Cosine(Obliquit))
            ' The bounds 90, 270 and 360 are excluded, so λ of exactly 90 or 270 gets no
            ' correction.
            If SunLongitude > 90 And SunLongitude < 270 Then
                Right += 180
            End If
            If SunLongitude > 270 And SunLongitude < 360 Then
                Right += 360
            End If

            ' Hour angle is sidereal time minus right ascension minus the place longitude, so the
            ' sign convention of nLongitude carries straight into the result.
            Dim HourAngl As Double = Sidereal(JD) - Right - TP.nLongitude
            ' Declination comes from sin δ = sin ε · sin λ.
            Dim Declin As Double = ArcSine(Sine(Obliquit) * Sine(SunLongitude))
            Dim Azimuthh As Single = CSng(Azimuth(HourAngl, Declin, TP.nLatitude))
            Dim Altit As Single = CSng(Altitude(HourAngl, Declin, TP.nLatitude))

            Dim ss As Int16, mm As Int16, dd As Int16, ddsec As Single
            NJDTHD(JD, TP.nTimeZone, TP.nSummer, ss, mm, dd, ddsec)
            Dim HebDateStr As String = Gim(dd, True) & " " & HebMonthNameHeb(ss, mm, False) & " " & Gim(ss, True)

            Dim yf As Int16, mf As Int16, df As Int16
            ' The civil year and month are taken in UT (both offsets 0) for the Delta T lookup.
            NJDTLD(JD, 0, 0, yf, mf, df, ddsec)
            DT.TableName = "נתונים אסטרונומיים של השמש ל" & TP.HebName
            ' ColAdded shifts the three data columns right by one, leaving column 0 for the row
            ' number.
            Dim ColAdded As Int16 = 1
            .Rows.Add()
            .Rows(0).Item(2 + ColAdded) = Ldate(JD, TP.nTimeZone, TP.nSummer, "") & " " & WeekDayNameLang(JdToDay(JD, TP.nTimeZone + TP.nSummer), 1)
            .Rows(0).Item(1 + ColAdded) = JdToZman(JD, TP, "Time/24h with seconds", 0, "אשכנז", "", "Closest") & " "
            .Rows(0).Item(0 + ColAdded) = Gim(dd, True) & " " & HebMonthNameHeb(ss, mm, False) & " " & Gim(ss, True) & " "

            .Rows.Add()
            .Rows(1).Item(2 + ColAdded) = " Time Difference"
            .Rows(1).Item(1 + ColAdded) = CStr(TP.nTimeZone) & " Hours "
            .Rows(1).Item(0 + ColAdded) = " הפרש מגריניץ "

            .Rows.Add()
            .Rows(2).Item(2 + ColAdded) = " Longitude Degree"
            .Rows(2).Item(1 + ColAdded) = Format(TP.nLongitude, "####.###") & " "
            .Rows(2).Item(0 + ColAdded) = " מעלת האורך "

            .Rows.Add()
            .Rows(3).Item(2 + ColAdded) = " Latitude Degree"
            .Rows(3).Item(1 + ColAdded) = Format(TP.nLatitude, "####.###") & " "
            .Rows(3).Item(0 + ColAdded) = " מעלת הרוחב "

            .Rows.Add()
            .Rows(4).Item(2 + ColAdded) = " Julian Day"
            .Rows(4).Item(1 + ColAdded) = Format(JD, "#########.#####") & " "
            .Rows(4).Item(0 + ColAdded) = " יום יוליאני "

            .Rows.Add()
            .Rows(5).Item(2 + ColAdded) = " Day From Creation"
            .Rows(5).Item(1 + ColAdded) = Format(JD - 348345, "#########.###") & " "
            .Rows(5).Item(0 + ColAdded) = " ימים מבריאת העולם "


            .Rows.Add()
            .Rows(6).Item(2 + ColAdded) = " Delta T"
            ' Delta T is looked up at mid-month as a fractional year: March 2024 gives 2024 + 2.5
            ' / 12 ≈ 2024.21. The result is rounded to whole seconds.
            .Rows(6).Item(1 + ColAdded) = CStr(CLng(DeltaT_by_Year(yf + (mf - 0.5) / 12))) & " Seconds "
            .Rows(6).Item(0 + ColAdded) = " דלטה טי"

            .Rows.Add()
            .Rows(7).Item(2 + ColAdded) = " Ephemeris Julian Day"
            .Rows(7).Item(1 + ColAdded) = Format(JD + DeltaT(JD) / 86400!, "#########.###") & " "
            .Rows(7).Item(0 + ColAdded) = "יום יוליאני אפימרי"

            .Rows.Add()
            .Rows(8).Item(2 + ColAdded) = " Apparent Sun Longitude"
            .Rows(8).Item(1 + ColAdded) = Format(ASunLongitude, "##0.###") & " "
            .Rows(8).Item(0 + ColAdded) = " אורך השמש "

            .Rows.Add()
            .Rows(9).Item(2 + ColAdded) = " Appar. Right Ascension"
            .Rows(9).Item(1 + ColAdded) = Format(Right, "##0.###") & " "
            .Rows(9).Item(0 + ColAdded) = " עלייה ישרה "


            .Rows.Add()
            .Rows(10).Item(2 + ColAdded) = " Appar. Declination0"
            .Rows(10).Item(1 + ColAdded) = Format(Declin, "##0.###") & " "
            .Rows(10).Item(0 + ColAdded) = " נטייה "

            .Rows.Add()
            .Rows(11).Item(2 + ColAdded) = " Hours Angle"
            .Rows(11).Item(1 + ColAdded) = Format(HourAngl, "##0.###") & " "
            .Rows(11).Item(0 + ColAdded) = " זווית השעה "

            .Rows.Add()
            .Rows(12).Item(2 + ColAdded) = " Sun Azimuth"
            .Rows(12).Item(1 + ColAdded) = Format(Azimuthh, "##0.###") & " "
            .Rows(12).Item(0 + ColAdded) = " אזימוט "

            .Rows.Add()
            .Rows(13).Item(2 + ColAdded) = " Sun Altitude"
            .Rows(13).Item(1 + ColAdded) = Format(Altit, "##0.###") & " "
            .Rows(13).Item(0 + ColAdded) = " רום השמש "

            .Rows.Add()
            .Rows(14).Item(2 + ColAdded) = " Sun Distance"
            .Rows(14).Item(1 + ColAdded) = Format(SunEarthDistance(JD + DeltaT(JD) / 86400!), "#######") & " "
            .Rows(14).Item(0 + ColAdded) = " מרחק ארץ-שמש "

            .Rows.Add()
            .Rows(15).Item(2 + ColAdded) = " Sun Angular diameter"
            .Rows(15).Item(1 + ColAdded) = Format(Sun_Angular_diameter(JD + DeltaT(JD) / 86400!), "0.####") & " "
            .Rows(15).Item(0 + ColAdded) = " קוטר השמש במעלות"
            ' Only rows 0 to 13 get a number; the last two rows keep column 0 empty.
            For Ind As Integer = 0 To 13
                .Rows(Ind).Item(0) = Format(Ind, "00")
            Next
        End With
        Return DT
    End Function

    ''' <summary>
    ''' Returns one leading tab followed by the displayed zman names, each followed by a tab, as the
    ''' header line for DataLineString output.
    ''' </summary>
    Private Function TitleLineString(dtZmanim As DataTable) As String
        Dim S As String = vbTab
        For i As Byte = 0 To dtZmanim.Rows.Count - 1
            With dtZmanim.Rows(i)
                If .Item("ZmanDisplay") Then S += .Item("ZmanName") + vbTab
            End With 'dtZmanim.Rows(i)
        Next
        Return S
    End Function

    ''' <summary>
    ''' Returns the UTtimeArr value of the last displayed dtZmanim row whose name contains Name, or
    ''' 0 when none matches. UTtimeArr must hold times for the day in question, so each caller runs
    ''' CalculateZmanim first.
    ''' </summary>
    Private Function סזקש(Name As String, dtZmanim As DataTable) As Double
        סזקש = 0
        For Lamed As Byte = 0 To dtZmanim.Rows.Count - 1
            With dtZmanim.Rows(Lamed)
                ' Later matches overwrite earlier ones, so the last matching row wins.
                If .Item("ZmanName").Contains(Name) And .Item("ZmanDisplay") Then
                    סזקש = UTtimeArr(Lamed)
                End If
            End With 'dtZmanim.Rows(i)
        Next
    End Function

    ''' <summary>
    ''' Formats a zman row as a weekly value. It computes the row's time on the first and seventh
    ''' days of the week containing JD. It then returns either the earlier of the two (Details
    ''' "Mukdam", in any letter case) or a range, shortened when both share the hour part. MS is the
    ''' dtZmanim row index.
    ''' </summary>
    Public Function From_1_to_7_Fun(JD As Double, MS As Int32, SP As PlaceProperties, Details As String, dtZmanim As DataTable,
                        dtLocations As DataTable, TextLanguage As Byte, ShortString As Boolean, RoundRule As String) As String
        Dim i As Int16 = MS
        With dtZmanim.Rows(MS)

            Dim DayOfWeek As Integer = JdToDay(JD, SP.nSummer + SP.nTimeZone)
            ' With DayOfWeek 3, SunDay is JD − 2 and Shabat is JD + 4.
            Dim SunDay As Double = JD - DayOfWeek + 1
            Dim Shabat As Double = JD - DayOfWeek + 7
            Dim View1 As String, View2 As String
            Dim BaseTypeIndex As Int16 = 0
            Dim Zman1 As Double = CalculateZmanFun(SunDay, i, dtZmanim, SP, dtLocations, BaseTypeIndex, True, Details)
            Dim Zman2 As Double = CalculateZmanFun(Shabat, i, dtZmanim, SP, dtLocations, BaseTypeIndex, True, Details)
            View1 = JdToZman(Zman1, SP, .Item("ViewOption"), .Item("Lang"), "אשכנז", Details, RoundRule)

            View2 = JdToZman(Zman2, SP, .Item("ViewOption"), .Item("Lang"), "אשכנז", Details, RoundRule)
            ' Compares the raw times, not the strings, and returns the formatted view of the
            ' earlier one.
            If Details.ToLower = "Mukdam".ToLower Then
                If Zman1 < Zman2 Then
                    From_1_to_7_Fun = View1
                Else
                    From_1_to_7_Fun = View2
                End If
            Else
                ' If either view is not a time, the short form is forced, so equal texts collapse
                ' to one.
                If IsTime(View1) = False Or IsTime(View2) = False Then ShortString = True
                If ShortString Then
                    If View1 = View2 Then
                        From_1_to_7_Fun = View1
                    Else
                        Dim axm1 As String() = Split(View1, ":")
                        Dim axm2 As String() = Split(View2, ":")
                        ' Only texts with exactly one colon split into two parts. "16:05" and
                        ' "16:12" give "16:05-12", while "16:55" and "17:02" give "16:55-17:02".
                        If axm1.Length = 2 And axm2.Length = 2 Then
                            If axm1(0) = axm2(0) Then
                                From_1_to_7_Fun = View1 & "-" & axm2(1)
                            Else
                                From_1_to_7_Fun = View1 & "-" & View2
                            End If
                        Else
                            From_1_to_7_Fun = View1 & "-" & View2
                        End If
                    End If
                Else
                    ' Without ShortString the full range is returned, even when both views are
                    ' equal.
                    From_1_to_7_Fun = View1 & "-" & View2
                End If
            End If

        End With 'dtZmanim.Rows(i)
    End Function

    ''' <summary>
    ''' Returns one line holding each displayed zman's formatted value followed by a tab. It reads
    ''' UTtimeArr as left by the last CalculateZmanim call, and JD only feeds the From_1_to_7 rows.
    ''' The row's Lang is passed to From_1_to_7_Fun as its TextLanguage.
    ''' </summary>
    Private Function DataLineString(JD As Double, SP As PlaceProperties, dtZmanim As DataTable, dtLocations As DataTable,
        Optional ShortString As Boolean = True) As String
        Dim Line As String = ""
        Dim TP As PlaceProperties, ZmanimCount As Byte = 0
        TP = SP
        For i As Byte = 0 To dtZmanim.Rows.Count - 1
            With dtZmanim.Rows(i)
                If .Item("SpecialLoaction") Then
                    TP = NameToLocationProperties(dtZmanim.Rows(i).Item("Hebrew"), dtZmanim.Rows(i).Item("Region"), False, dtLocations, False, False, "")
                Else
                    TP = SP
                End If
                If myDllClock = 2 Then
                    TP.nSummer = AutoSummerTime(UTtimeArr(i), TP)
                Else
                    TP.nSummer = myDllClock
                End If
                If .Item("ZmanDisplay") Then
                    ZmanimCount += 1
                    Dim View As String
                    Dim Details As String = .Item("Details").ToString
                    Dim myRoundRule As String = .Item("RoundRule").ToString
                    If Not .Item("From_1_to_7") Then
                        View = JdToZman(UTtimeArr(i), TP, .Item("ViewOption"), .Item("Lang"), "אשכנז", Details, myRoundRule)
                    ElseIf CheckTodayTomorrow(.Item("Today_Is"), .Item("Tommorow_Is"), JdToCivilDate(JD, TP.nSummer + TP.nTimeZone), TP, JD, False) Then
                        View = From_1_to_7_Fun(JD, i, TP, Details, dtZmanim, dtLocations, .Item("Lang"), ShortString, myRoundRule)
                    Else
                        View = ""
                    End If

                    Line = Line & View & vbTab
                End If
            End With 'dtZmanim.Rows(i)
        Next
        Return Line
    End Function

    ''' <summary>
    ''' Builds a weekly text report for one Hebrew year typed into an input box. For each week and
    ''' each of five fixed places it writes a Sunday line and a seventh-day line of zmanim. The last
    ''' place's line ends with the earliest clock time of the zman whose name contains the search
    ''' text. Returns at once unless Password is 2^33 or the input is 0, and the text is written
    ''' with SaveUnicodeTextFile to a fixed path.
    ''' </summary>
    Public Sub למברג(Password As Int64, SP As PlaceProperties, dtZmanim As DataTable, dtLocations As DataTable)
        If Password <> 2 ^ 33 Then Exit Sub
        Dim Shabat As Boolean = ModCivilDate.IsChool(SP)
        Dim Chabad As String
        Dim DT As String = ""

        MsgBox("מחייב הפעלת CHABAD.UniZman")
        Dim Lamedh, Bisan As Int32, Z_Brates As Int32
        Dim NJD_j As Double
        Dim HD As Hebrew_Date, Sofbisan As Date

        ' Val of the input: non-numeric text gives 0, which ends the method.
        Dim Bimper As Int16 = Val(InputBox("Input Hyear!", , 5777))
        If Bimper = 0 Then Exit Sub
        If SignYear(Bimper) = "מעוברת" Then
            Z_Brates = 384
        End If

        Chabad = "Chabad " & Gim(Bimper, True)

        DT = DT & Chabad & vbTab & TitleLineString(dtZmanim) & vbNewLine

        NJD_j = HebDateToJd(HebrewDate(Bimper, 1, 1, 12), SP.nSummer + SP.nTimeZone)
        Dim DayOfWeek As Int16 = JdToDay(NJD_j, SP.nTimeZone + SP.nSummer)
        ' Starts at the Sunday on or before month 1, day 1, and runs day by day up to 400 days
        ' after that day.
        Dim UNNJD_j As Double = NJD_j - DayOfWeek + 1
        For UNNJD = UNNJD_j To NJD_j + 400
            HD.Year = Bimper : HD.Month = Lamedh : HD.Day = Bisan
            ' Only Sundays pass; the other six days of each week are skipped.
            If JdToDay(UNNJD, SP.nTimeZone + SP.nSummer) <> 1 Then Continue For
            ' The offset for the week is taken from its seventh day, using whatever place SP
            ' currently holds.
            SP.nSummer = AutoSummerTime(UNNJD + 6, SP)
            ' Sofbisan starts as the Sunday's own moment and is then replaced by any earlier time
            ' of day found below.
            Sofbisan = JdToDate(UNNJD, SP.nSummer + SP.nTimeZone)
            For WhichHill As Int16 = 0 To 4
                Select Case WhichHill
                    Case 0 : SP = PlaceDataByNumber(25)
                    Case 1 : SP = PlaceDataByNumber(6)
                    Case 2 : SP = PlaceDataByNumber(0)
                    Case 3 : SP = PlaceDataByNumber(8)
                    Case 4 : SP = PlaceDataByNumber(27)
                    Case 5 : SP = PlaceDataByNumber(28)
                End Select
                Dim ZmanName As String = "סוף זמן ק"
                Call CalculateZmanim(UNNJD, dtZmanim, SP, dtLocations, -1)
                ' The searched zman's Sunday time at this place is converted to a local date and
                ' compared by time of day only.
                Dim CalculateDateTemp As Date = JdToDate(סזקש(ZmanName, dtZmanim), SP.nSummer + SP.nTimeZone)
                If Sofbisan.TimeOfDay.TotalHours > CalculateDateTemp.TimeOfDay.TotalHours Then
                    Sofbisan = CalculateDateTemp
                End If

                DT = DT & SP.HebName & vbTab & HebDate(UNNJD, SP, 1, True, False, True) & vbTab & DataLineString(UNNJD, SP, dtZmanim, dtLocations, True) & vbNewLine

                ' Repeats the comparison for the seventh day, UNNJD + 6.
                Call CalculateZmanim(UNNJD + 6, dtZmanim, SP, dtLocations, -1)
                CalculateDateTemp = JdToDate(סזקש(ZmanName, dtZmanim), SP.nSummer + SP.nTimeZone)
                If Sofbisan.TimeOfDay.TotalHours > CalculateDateTemp.TimeOfDay.TotalHours Then
                    Sofbisan = CalculateDateTemp
                End If

                SP.nSummer = AutoSummerTime(UNNJD + 6, SP)
                ' These lines read UTtimeArr as filled for day + 6 just above; UNNJD is passed
                ' only for From_1_to_7 rows.
                If WhichHill <> 4 Then
                    DT = DT & SP.HebName & vbTab & HebDate(UNNJD + 6, SP, 1, True, False, True) & vbTab & DataLineString(UNNJD, SP, dtZmanim, dtLocations, True) & vbNewLine
                Else
                    DT = DT & SP.HebName & vbTab & HebDate(UNNJD + 6, SP, 1, True, False, True) & vbTab & DataLineString(UNNJD, SP, dtZmanim, dtLocations, True)
                    ' Rounds to the minute: 05:12:45 becomes 05:13, while 05:12:20 keeps its
                    ' seconds and prints as 05:12 through the HH:mm format.
                    If Sofbisan.Second > 30 Then
                        Sofbisan = Sofbisan.AddSeconds(-Sofbisan.Second) : Sofbisan = Sofbisan.AddMinutes(1)
                    End If
                    ' The earliest time is shifted by the current place's summer offset in hours
                    ' before it is printed.
                    DT = DT & vbTab & Format(Sofbisan.AddHours(SP.nSummer), "HH:mm") & vbNewLine
                End If
            Next
        Next
        SaveUnicodeTextFile("E:\Dropbox\AA_Valsavan_Docs\Excel\dorlerix_" & Bimper.ToString & ".txt", DT)
    End Sub


End Class
