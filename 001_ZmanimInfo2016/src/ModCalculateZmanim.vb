' Computes the times of day (zmanim) as Julian Day values for the rows of a zmanim DataTable. It
' also owns that table's schema, its defaults, loading and saving files, and the slash-separated
' text form of each row's base-time settings. CalculateZmanim walks the rows, picks the weekday
' each row applies to, and calls CalculateZmanFun. CalculateZmanFun decodes the row's three
' base-time strings, resolves each one through CalcBaseTime, adds fixed and relative offsets, and
' filters the result by day type. CalcBaseTime dispatches on the base-time type to sun routines,
' to resource tables loaded lazily into module fields, or to recursive calls to itself. Results
' land in the shared UTtimeArr, and the module flags Special_altitude_Sunrise_Sunset,
' Consider_Sun_Distance and myDllClock change every calculation.
Imports System.IO
Imports System.Windows.Forms

Public Module ModCalculateZmanim
    Private P As String = "٠١٢٣٤٥٦٧٨٩"
    ''' <summary>
    ''' Pads row IDs to four digits, so 7 becomes "0007"; GetDefaultZmanimRow and the file loader
    ''' both format IDs with it.
    ''' </summary>
    Public Const FormatZmanimID = "0000"
    ''' <summary>
    ''' The first character of each PR_ name is its index in the " | " string built by
    ''' ZmanimFileProperties, so "3_MoladotTimeMode" reads element 3; the digits must stay in step
    ''' with that function's argument order.
    ''' </summary>
    Public Const PR_Location = "0_Locations"
    Public Const PR_Region = "1_Region"
    Public Const PR_SpecialLocation = "2_SpecialLocation"
    Public Const PR_MoladotTimeMode = "3_MoladotTimeMode"
    Public Const PR_ShortTimeString = "4_ShortTimeString"
    Public Const PR_SpecialAlt = "5_SpecialAlt"
    Public Const PR_Consider_Sun_Distance = "6_Consider_Sun_Distance"
    ''' <summary>
    ''' Holds one comma-separated line per day, counted from 2004-12-31; CalcBaseTime reads field 1
    ''' as a time with "AM" and field 2 as a time with "PM" for the special sunrise and sunset
    ''' types.
    ''' </summary>
    Public SpecialZmanimArr As String()
    ''' <summary>
    ''' Values 1 to 7 are weekday codes that CalculateZmanim subtracts from the master day number to
    ''' move to that weekday; 8, 9 and 10 select the searches and the backward shift there; 0 also
    ''' serves as the "no conversion" language value in Convert_Eng_BaseTime_String_To_Hebrew.
    ''' </summary>
    Public Const Zman_None As Byte = 0
    Public Const Zman_Sunday As Byte = 1
    Public Const Zman_Monday As Byte = 2
    Public Const Zman_Tuesday As Byte = 3
    Public Const Zman_Wednesday As Byte = 4
    Public Const Zman_Thursday As Byte = 5
    Public Const Zman_Erev_Shabat As Byte = 6
    Public Const Zman_Shabat As Byte = 7
    Public Const Zman_NextYomHadlaka As Byte = 8
    Public Const Zman_NextMotzae As Byte = 9
    Public Const Zman_Last_Shabat As Byte = 10
    ''' <summary>
    ''' Twelve slots, one per month, stored at index month − 1 and filled on first use by
    ''' מעשה_ניסים_From_Res.
    ''' </summary>
    Public dtMaase_Nisim(11) As DataTable
    ''' <summary>
    ''' Filled on first use by Netz_Ramat_Elchanan_From_Res: 15 string columns named "0" to "14",
    ''' read by day row and month column.
    ''' </summary>
    Public DtNetz_Ramat_Elchanan As DataTable
    Public DtNof_Ayalon As DataTable
    ''' <summary>
    ''' Default view of DtNof_Ayalon, sorted on its first column when the table is loaded.
    ''' </summary>
    Public DvNof_Ayalon As DataView
    Public dtPersonal As DataTable
    ''' <summary>
    ''' Cache for the second NameToLocationProperties overload, parsed from the embedded resource on
    ''' first call.
    ''' </summary>
    Private DtLocations2020 As DataTable
    Public LocationTableChanged As Boolean = False
    ''' <summary>
    ''' The last name, region and result found by either NameToLocationProperties overload; both
    ''' overloads read them first, so a repeated query returns the cached place without scanning any
    ''' table.
    ''' </summary>
    Private Last_Location_Str As String
    Private Last_Region_Str As String
    Private Last_LocationProperties As CSS.PlaceProperties
    ''' <summary>
    ''' Cleared after a load or a save; when it is set, a save calls AcceptChanges before writing.
    ''' </summary>
    Public ZmanimTableChangedDll As Boolean
    Public SelBaseTime As CSS.BaseTime
    ''' <summary>
    ''' One entry per zmanim row, written by CalculateZmanim; rows that are not displayed keep
    ''' whatever value was stored there before, because the array is resized with Preserve.
    ''' </summary>
    Public UTtimeArr() As Double
    ''' <summary>
    ''' When equal to cClock.Auto, the summer offset is computed by AutoSummerTime; any other value
    ''' is used directly as the summer offset in hours.
    ''' </summary>
    Public myDllClock As Byte
    ''' <summary>
    ''' Gates every message box in this module, so batch callers can turn off interactive prompts.
    ''' </summary>
    Public ShowMsgBox As Boolean = True
    Public ShortTimeString As Boolean
    ''' <summary>
    ''' When set, CalcBaseTime replaces the base time's altitude with a per-day value from dtRef
    ''' before it dispatches on the type.
    ''' </summary>
    Public Special_altitude_Sunrise_Sunset As Boolean
    ''' <summary>
    ''' When set (and the special altitude flag is not), CalcBaseTime adds Sun_Angular_Radius_Diff
    ''' to the altitude for the types that compute directly.
    ''' </summary>
    Public Consider_Sun_Distance As Boolean
    Public דוד_סופר As Boolean

    ''' <summary>
    ''' Looks up a tabulated sunrise or sunset for the place's Hebrew name and region on the Hebrew
    ''' date of JD, and turns it back into a JD. A zero TimeSpan from the resource returns the
    ''' sentinel 1.0E+89, which CalculateZmanFun passes straight up without offsets or filtering.
    ''' </summary>
    Public Function LuchotChay_Sunrise_or_sunset(TP As CSS.PlaceProperties, JD As Double, SunMode As String) As Double
        ' The Hebrew date is taken in local time (zone plus summer offset), so the lookup uses the
        ' local calendar day rather than the UT day.
        Dim DayHebDate = JdToHebDate(JD, TP.nTimeZone + TP.nSummer)
        ' One spelling of this place name is rewritten to the other so that the resource key built
        ' below matches.
        If TP.HebName = "ביתר עילית" Then
            TP.HebName = "ביתר עלית"
        End If
        ' Spaces and hyphens become underscores to form the resource key.
        Dim res = GetLuchotChayResource(TP.HebName.Replace(" ", "_").Replace("-", "_"), TP.sRegion, SunMode, DayHebDate.Year, DayHebDate.Month, DayHebDate.Day)
        If res = TimeSpan.FromTicks(0) = True Then
            Return 1.0E+89
        Else
            ' The stored time plus the summer offset gives local clock hours; for example 5:40
            ' with a summer offset of 1 gives 6.667 hours.
            DayHebDate.Hours = res.TotalHours + TP.nSummer
            ' Sunset values are shifted by 12 hours, so a stored 7:15 becomes 19:15 local.
            If SunMode = Av_Sunset Then
                DayHebDate.Hours += 12
            End If
            ' Converted back with the same zone-plus-summer offset used for the date, so the round
            ' trip is consistent.
            Return HebDateToJd(DayHebDate, TP.nTimeZone + TP.nSummer)
        End If
    End Function

    ''' <summary>
    ''' The Av_ strings are the type keys stored as the first field of every base-time string, and
    ''' Convert_String_To_BaseTime and CalcBaseTime select on them; changing a value stops saved
    ''' tables from matching.
    ''' </summary>
    Public Const Av_Dawn As String = "Dawn"
    Public Const Av_Dawn_Relative_Mintues As String = "Dawn as Relative Mintues"
    Public Const Av_Dawn_Fixed_Minutes As String = "Dawn as Fixed Minutes"
    Public Const Av_Dawn_Minutes_as_Degrees As String = "Dawn Minutes as Degrees"
    Public Const Av_Midday As String = "Midday"
    Public Const Av_MeanMidday As String = "Mean Midday"
    Public Const Av_NextMidnight As String = "Next Midnight"
    Public Const Av_LastMidnight As String = "Last Midnight"
    Public Const Av_FixedMinutes_After_Midnight As String = "Fixed Minutes After Midnight"
    Public Const Av_SpecialSunrise As String = "SpecialSunrise"
    Public Const Av_SpecialSunSet As String = "SpecialSunset"
    Public Const Av_RealSunrise As String = "Real Sunrise"
    Public Const Av_RealSunset As String = "Real Sunset"
    Public Const Av_Sunset As String = "Sunset"
    Public Const Av_Yesterday_Sunset As String = "Yesterday Sunset"
    Public Const Av_Yesterday_RealSunset As String = "Yesterday_RealSunset"
    Public Const Av_Sunrise As String = "Sunrise"
    Public Const Av_System_Time As String = "System Time"
    Public Const Av_Nightfall8٠5º As String = "Nightfall 8.5"
    Public Const Av_Mincha_Lechumra As String = "Mincha_Lechumra"
    Public Const Av_Nightfall_Relative_Minutes As String = "Nightfall as Relative Minutes"
    Public Const Av_Nightfall As String = "Nightfall"
    Public Const Av_Nightfall_Fixed_Minutes As String = "Nightfall as Fixed Minutes"
    Public Const Av_Nightfall_Minutes_as_Degrees As String = "Nightfall Minutes as Degrees"
    Public Const Av_RavDebelitski As String = "RavDebelitski"
    Public Const Av_Special_Sunrise_22 As String = "Special_Sunrise_22"
    Public Const Av_Tokatzinski_Alot As String = "Tokatzinski Alot"
    Public Const Av_Tokatzinski_Sunrise As String = "Tokatzinski Sunrise"
    Public Const Av_Tokatzinski_KS As String = "Tokatzinski KS"
    Public Const Av_Tokatzinski_Mincha As String = "Tokatzinski Mincha"
    Public Const Av_Tokatzinski_Sunset As String = "Tokatzinski Sunset"
    Public Const Av_Tokatzinski_Shabat_End As String = "Tokatzinski Shabat End"
    Public Const Av_Nof_Ayalon As String = "Nof_Ayalon"
    Public Const Av_מעשה_ניסים As String = "מעשה_ניסים"
    Public Const Av_Netz_Ramat_Elchanan As String = "Netz_Ramat_Elchanan"

    ''' <summary>
    ''' Display labels returned by Convert_Eng_Type_To_Heb_Type; some of them share the same text,
    ''' for example the two special-sunrise labels.
    ''' </summary>
    Public Const Heb_Dawn As String = "עה״ש במעלות"
    Public Const Heb_Dawn_Relative_Mintues As String = "עה״ש בדקות זמניות"
    Public Const Heb_Dawn_Fixed_Minutes As String = "עה״ש בדקות קבועות"
    Public Const Heb_Dawn_Minutes_as_Degrees As String = "עה״ש בדקות מתורגם למעלות"
    Public Const Heb_Midday As String = "חצות היום"
    Public Const Heb_MeanMidday As String = "חצות היום הממוצע"
    Public Const Heb_NextMidnight As String = "חצות הלילה הבא"
    Public Const Heb_LastMidnight As String = "חצות ליל שעבר"
    Public Const Heb_FixedMinutes_After_Midnight As String = "מספר דקות קבוע אחר חצות"
    Public Const Heb_RealSunrise As String = "זריחה נראית"
    Public Const Heb_RealSunset As String = "שקיעה נראית"
    Public Const Heb_Sunset As String = "שקיעה"
    Public Const Heb_RavDebelitski As String = "הרב דבליצקי"
    Public Const Heb_Special_Sunrise_22 As String = "זריחה מיוחדת"
    Public Const Heb_NofAyalon As String = "נוף איילון"
    Public Const Heb_Netz_Ramat_Elchanan As String = "נץ רמת אלחנן"
    Public Const Heb_Yesterday_Sunset As String = "שקיעת אמש"
    Public Const Heb_Yesterday_RealSunset As String = "שקיעת נראית אמש"
    Public Const Heb_Sunrise As String = "זריחה"
    Public Const Heb_Tk_Alot As String = "טוקצינסקי עה״ש"
    Public Const Heb_Tk_Sunrise As String = "טוקצינסקי זריחה"
    Public Const Heb_Tk_KS As String = "טוקצינסקי ק״ש"
    Public Const Heb_Tk_Mincha As String = "טוקצינסקי מנחה"
    Public Const Heb_Tk_Sunset As String = "טוקצינסקי שקיעה"
    Public Const Heb_Tk_Motz As String = "טוקצינסקי מוצ״ש"
    Public Const Heb_SystemTime As String = "זמן מערכת"
    Public Const Heb_SpecialSunRise As String = "זריחה מיוחדת"
    Public Const Heb_SpecialSunSet As String = "שקיעה מיוחדת"
    Public Const Heb_Nightfall8٠5º As String = "צה״כ 8.5"
    Public Const Heb_Mincha_Lechumra As String = "מנ״ג לחומרא"
    Public Const Heb_Nightfall_Relative_Minutes As String = "צה״כ בדקות זמניות"
    Public Const Heb_Nightfall As String = "צה״כ במעלות"
    Public Const Heb_Nightfall_Fixed_Minutes As String = "צה״כ בדקות קבועות"
    Public Const Heb_Nightfall_Minutes_as_Degrees As String = "צה״כ בדקות מתורגם למעלות"

    ''' <summary>
    ''' Returns a per-azimuth time correction in days, read from a string of "azimuth=seconds"
    ''' pairs. The parsed one-row table is kept in statics and reused while Str is unchanged.
    ''' Azimuth is rounded to the nearest half degree with CInt's banker's rounding: 120.3 → 240.6 →
    ''' 241 → 120.5, and 120.25 → 240.5 → 240 → 120. The result must equal a column name exactly, so
    ''' a whole azimuth is looked up as "120", not "120.0".
    ''' </summary>
    Public Function Real_Sunrise_Diff(Str As String, Azimuth As Double) As Double
        Static Last_Str As String
        Static Last_Table As DataTable
        ' Null or empty input returns 0 without touching the cache.
        If Str Is Nothing Then Return 0
        If Str.ToString = "" Then Return 0
        ' Reparse only when the string differs from the cached one.
        If Str <> Last_Str Then
            Last_Table = Convert_String_Azimuth_a_Diff_to_Dt(Str)
        End If
        Dim myAzimuth As String = (CInt(Azimuth * 2) / 2).ToString
        Last_Str = Str
        Try
            ' Val reads the cell's leading number, CInt rounds it to whole seconds, and dividing
            ' by 86400 gives days, so 90 becomes about 0.00104. A missing column or a Nothing
            ' table throws, which is caught and gives 0.
            Return CInt(Val(Last_Table.Rows(0)(myAzimuth))) / 3600 / 24
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Sunset counterpart of Real_Sunrise_Diff, with its own static cache so sunrise and sunset
    ''' strings can alternate without reparsing; unlike the sunrise version it does not round the
    ''' seconds value before converting it.
    ''' </summary>
    Public Function Real_sunset_Diff(Str As String, Azimuth As Double) As Double
        Static Last_Str_sunset As String
        ' A static initializer runs once, on the first call, using that call's Str.
        Static Last_Table_sunset As DataTable = Convert_String_Azimuth_a_Diff_to_Dt(Str)
        If Str Is Nothing Then Return 0
        If Str.ToString = "" Then Return 0
        If Str <> Last_Str_sunset Then
            Last_Table_sunset = Convert_String_Azimuth_a_Diff_to_Dt(Str)
        End If

        ' Same half-degree rounding as the sunrise version, so column names must use the same
        ' form.
        Dim myAzimuth As String = (CInt(Azimuth * 2) / 2).ToString
        Last_Str_sunset = Str
        Try
            Return Val(Last_Table_sunset.Rows(0)(myAzimuth)) / 3600 / 24
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Inverse of Convert_String_Azimuth_a_Diff_to_Dt: writes each column name and its row-0 value
    ''' as "name=value", separated by single spaces, so columns 90 and 90.5 holding 30 and 45 give
    ''' "90=30 90.5=45". The table needs at least one row.
    ''' </summary>
    Public Function Convert_Dt_Azimuth_a_Diff_To_String(dt As DataTable) As String
        Dim Result As String = ""
        Dim col As Short
        For col = 0 To dt.Columns.Count - 1
            Result += dt.Columns(col).ColumnName + "=" + dt.Rows(0)(col)
            If col < dt.Columns.Count - 1 Then
                Result += " "
            End If
        Next
        Return Result
    End Function
    ''' <summary>
    ''' Splits on spaces, then splits each member on "="; every member becomes a column of the
    ''' single row. A member without "=" gets a column with no value, and a repeated name makes
    ''' Columns.Add throw.
    ''' </summary>
    Public Function Convert_String_Azimuth_a_Diff_to_Dt(Str As String) As DataTable
        ' VB treats Nothing as equal to "", so both cases return Nothing; the callers' Try blocks
        ' then turn the failed lookup into 0.
        If Str = "" Or Str Is Nothing Then
            Return Nothing
        End If
        Dim Members() As String
        Members = Split(Str, " ")
        Dim dt As New DataTable
        ' The row is added before any column exists; each column added afterwards extends that
        ' same row.
        dt.Rows.Add()
        Dim ColumnNames() As String
        Dim I As Short
        For I = 0 To Members.Length - 1
            ColumnNames = Split(Members(I), "=")
            dt.Columns.Add(ColumnNames(0))
            If ColumnNames.Length = 2 Then
                dt.Rows(0)(ColumnNames(0)) = ColumnNames(1)
            End If
        Next
        Return dt
    End Function
    ''' <summary>
    ''' Fills UTtimeArr with one JD per zmanim row for the week containing JD at MasterPlace. For
    ''' each displayed row it chooses a day offset from Special_Day, or searches the week when
    ''' Earliest is set. It then lets a row that repeats the previous row's name and Hebrew text
    ''' clamp against it.
    ''' </summary>
    Public Sub CalculateZmanim(JD As Double,
                             ByRef dtZmanim As DataTable,
                             MasterPlace As CSS.PlaceProperties,
                             dtLocations As DataTable,
                             Optional Sel_Zman As Short = -1)
            Try
                ' Resized to the row count first, so indexes stay aligned with the rows even when
                ' the check below exits early.
                ReDim Preserve UTtimeArr(dtZmanim.Rows.Count - 1)
                If Not Password_Is_True Then Exit Sub


                Dim MasterJDCivilDate As Short
                ' A day number in the master place's local time, compared against the Zman_
                ' weekday codes; for a row with code d, DeltaJD = d − this value moves JD to that
                ' weekday of the same week. On day 3 with code 6, DeltaJD is 3.
                MasterJDCivilDate = JdToDay(JD, MasterPlace.nTimeZone + MasterPlace.nSummer)
                Dim DeltaJD As Short = 0
                Dim RowIndex As Short
                For RowIndex = 0 To dtZmanim.Rows.Count - 1
                    DeltaJD = 0
                    Dim dtRow As DataRow = dtZmanim.Rows(RowIndex)
                    Dim Details_Str = dtRow("Details").ToString
                    ' Rows with ZmanDisplay off are skipped entirely, so their UTtimeArr entries
                    ' keep any earlier value.
                    If dtRow("ZmanDisplay") = True Then
                        If dtRow("Earliest") = False Then
                            Dim Special_Day_SByte As Byte
                            Special_Day_SByte = Val(dtRow("Special_Day").ToString)
                            Select Case Special_Day_SByte
                                Case 1
                                    DeltaJD = Special_Day_SByte - MasterJDCivilDate
                                Case 2
                                    DeltaJD = Special_Day_SByte - MasterJDCivilDate
                                Case 3
                                    DeltaJD = Special_Day_SByte - MasterJDCivilDate
                                Case 4
                                    DeltaJD = Special_Day_SByte - MasterJDCivilDate
                                Case 5
                                    DeltaJD = Special_Day_SByte - MasterJDCivilDate
                                Case 6
                                    DeltaJD = 6 - MasterJDCivilDate
                                Case 7
                                    DeltaJD = 7 - MasterJDCivilDate

                                ' Code 10 moves to the day before weekday 1 of this week; on day 4
                                ' DeltaJD is −4.
                                Case 10
                                    DeltaJD = -MasterJDCivilDate
                                ' Code 8 stays on day 6 and goes back one day on day 7. On any
                                ' other day it scans forward to day 6 for the first date
                                ' Is_Candle_Light_Day accepts; if none qualifies, DeltaJD stays 0.
                                Case 8
                                Select Case MasterJDCivilDate
                                    Case 6
                                            DeltaJD = 0 : Exit Select
                                        Case 7
                                            DeltaJD = -1 : Exit Select
                                        Case Else
                                            ' Each candidate date is JD shifted by I −
                                            ' MasterJDCivilDate, converted to a civil date in
                                            ' master local time.
                                            For I As Short = MasterJDCivilDate To 6
                                                If Is_Candle_Light_Day(JdToCivilDate(JD + I - MasterJDCivilDate, MasterPlace.nTimeZone + MasterPlace.nSummer), IsChool(MasterPlace), MasterPlace.nTimeZone + MasterPlace.nSummer) Then
                                                    DeltaJD = I - MasterJDCivilDate
                                                    Exit For
                                                End If
                                            Next
                                    End Select
                            ' Code 9 scans from today to day 7 for the first date Is_Motzae_Day
                            ' accepts; if none qualifies, DeltaJD stays 0.
                            Case 9
                                    For I As Short = MasterJDCivilDate To 7
                                        If Is_Motzae_Day(JdToCivilDate(JD + I - MasterJDCivilDate, MasterPlace.nTimeZone + MasterPlace.nSummer), IsChool(MasterPlace), MasterPlace.nTimeZone + MasterPlace.nSummer) Then
                                            DeltaJD = I - MasterJDCivilDate
                                            Exit For
                                        End If
                                    Next
                            End Select

                            ' AllwaysShow is False here, so the row's Today_Is and Tommorow_Is
                            ' filter applies. DeltaJD is passed so that the filter can fall back
                            ' to the master day when FilterByRealZman is off.
                            UTtimeArr(RowIndex) = CalculateZmanFun(JD + DeltaJD, RowIndex, dtZmanim, MasterPlace, dtLocations, DeltaJD, False, Details_Str)
                        Else
                            ' Earliest evaluates the row on each weekday 1 to 7 with filtering
                            ' off. Subtracting I − 1 brings every result back to day 1's base, so
                            ' only the time of day is compared: 3.25 on day 3 becomes 1.25.
                            Dim minValue As Double = 1.0E+20
                            Dim minDeltaJD As Double = 1.0E+20
                            ' Defaults to day 1. A day that returns the 1.0E+89 sentinel stays
                            ' above the 1.0E+20 start, so it can never win.
                            Dim minJDIndex As Short = 1
                            For I As Short = 1 To 7
                                minValue = CalculateZmanFun(JD + I - MasterJDCivilDate, RowIndex, dtZmanim, MasterPlace, dtLocations, 0, True, Details_Str) - I + 1
                                If minValue < minDeltaJD Then
                                    minDeltaJD = minValue
                                    minJDIndex = I
                                End If
                            Next
                            DeltaJD = minJDIndex - MasterJDCivilDate
                            ' The winning day is recomputed with filtering on, so a filtered-out
                            ' day still gives −1.0E−18.
                            UTtimeArr(RowIndex) = CalculateZmanFun(JD + DeltaJD, RowIndex, dtZmanim, MasterPlace, dtLocations, DeltaJD, False, Details_Str)
                        End If
                        ' When a row repeats the previous row's ZmanName and Hebrew, both are
                        ' computed on this row's day. This row is then clamped: a name containing
                        ' "-" keeps the earlier of the two times, any other name keeps the later.
                        ' With 18:10 above and 18:25 here, "-" gives 18:10.
                        If RowIndex > 0 Then
                            If (dtRow("ZmanName") = dtZmanim.Rows(RowIndex - 1)("ZmanName")) And (dtRow("Hebrew").ToString = dtZmanim.Rows(RowIndex - 1)("Hebrew").ToString) Then
                                Dim ZmanName As String = dtRow("ZmanName")
                                ' Overwrites the previous row's result using this row's DeltaJD
                                ' and Details, not its own.
                                UTtimeArr(RowIndex - 1) = CalculateZmanFun(JD + DeltaJD, (RowIndex - 1), dtZmanim, MasterPlace, dtLocations, DeltaJD, False, Details_Str)
                                If dtRow("ZmanName").ToString.Contains("-") Then
                                    If UTtimeArr(RowIndex) > UTtimeArr(RowIndex - 1) Then
                                        UTtimeArr(RowIndex) = UTtimeArr(RowIndex - 1)
                                    End If
                                Else
                                    If UTtimeArr(RowIndex) < UTtimeArr(RowIndex - 1) Then
                                        UTtimeArr(RowIndex) = UTtimeArr(RowIndex - 1)
                                    End If
                                End If

                            End If
                        End If
                    End If
                    dtRow = Nothing
                Next
            Catch ex As Exception
                ' Rethrows with the stack trace and a marker; the original exception is not
                ' attached as InnerException.
                Throw New Exception(ex.StackTrace & vbCrLf & ex.Message & vbCrLf & "Calculate Zmanim")

            End Try
        End Sub
    ''' <summary>
    ''' Returns the largest numeric ID: Val turns "0012" into 12 and any non-numeric ID into 0. An
    ''' empty table gives 0.
    ''' </summary>
    Public Function GetMaxID(Dt As DataTable) As Integer
        GetMaxID = 0
        For I As Short = 0 To Dt.Rows.Count - 1
            Dim _ID As Integer = Val(Dt.Rows(I)("ID").ToString)
            If _ID > GetMaxID Then GetMaxID = _ID
        Next
    End Function
    ''' <summary>
    ''' Builds a new row without adding it; the caller adds it. The ID is one more than the current
    ''' maximum (maximum 12 gives "0013"). The base time is sunrise, the start is the default midday
    ''' and the end is midday. An exception, such as a missing column, is swallowed and leaves the
    ''' remaining fields unset.
    ''' </summary>
    Public Function GetDefaultZmanimRow(Dt As DataTable) As DataRow
        GetDefaultZmanimRow = Dt.NewRow
        Try
            GetDefaultZmanimRow.Item("ZmanName") = "New Zman"
            With GetDefaultZmanimRow
                .Item("ID") = Format(GetMaxID(Dt) + 1, FormatZmanimID)
                .Item("FixedMinutesAddition") = 0
                .Item("RelativeHoursAddition") = 0
                .Item("RelHoursForDay") = 6
                .Item("ViewOption") = "Time/12h Closest minute"
                .Item("FilterByRealZman") = True
                .Item("ZmanDisplay") = True
                .Item("PlaceHeightCal") = False
                .Item("SpecialLoaction") = False
                .Item("Text") = ""
                .Item("Earliest") = False
                .Item("SubtractMinutesByPlaceDT") = False
                .Item("Hebrew") = ""
                .Item("Details") = ""
                .Item("Comments") = ""
                .Item("From_1_to_7") = False
                .Item("Special_Day") = Zman_None
                .Item("ZmanDisplay") = True
                .Item("Today_Is") = Zman_Erev_Shabat
                .Item("Tommorow_Is") = Zman_Erev_Shabat
                .Item("Lang") = CByte(1)
                ' DefaultBaseTime is a midday base time, so the default start and end anchors both
                ' resolve to midday.
                Dim t = DefaultBaseTime()
                .Item("BaseTime_Properties") = Convert_BaseTime_To_String(TempSunrise)
                .Item("StartTime_Properties") = Convert_BaseTime_To_String(t)
                .Item("EndTime_Properties") = Convert_BaseTime_To_String(Temp_Midday)

            End With
        Catch ex As Exception
            ex = ex
        End Try
    End Function
    ''' <summary>
    ''' Creates the full zmanim schema plus one default row. Every column that GetDefaultZmanimRow
    ''' writes must exist here, or that row stops filling at the first missing one.
    ''' </summary>
    Public Function CreateNewDtZmanim() As DataTable
        Dim dtZmanim As New DataTable
        Try
            dtZmanim.TableName = "New Table"
            With dtZmanim
                .Columns.Add("ID", GetType(String))
                .Columns.Add("ZmanName", GetType(String))
                .Columns.Add("FixedMinutesAddition", GetType(Single))
                .Columns.Add("RelativeHoursAddition", GetType(Single))
                .Columns.Add("RelHoursForDay", GetType(Int16))
                .Columns.Add("ViewOption", GetType(String))
                .Columns.Add("RoundRule", GetType(String))
                .Columns.Add("ZmanDisplay", GetType(Boolean))
                .Columns.Add("FilterByRealZman", GetType(Boolean))
                .Columns.Add("PlaceHeightCal", GetType(Boolean))
                .Columns.Add("SpecialLoaction", GetType(Boolean))
                .Columns.Add("Lang", GetType(Byte))
                .Columns.Add("Today_Is", GetType(Byte))
                .Columns.Add("Tommorow_Is", GetType(Byte))
                .Columns.Add("Details", GetType(String))
                .Columns.Add("Comments", GetType(String))
                .Columns.Add("From_1_to_7", GetType(Boolean))
                .Columns.Add("Special_Day", GetType(Byte))
                .Columns.Add("Text", GetType(String))
                .Columns.Add("SubtractMinutesByPlaceDT", GetType(Boolean))
                .Columns.Add("Earliest", GetType(Boolean))
                .Columns.Add("Hebrew", GetType(String))
                .Columns.Add("Region", GetType(String))
                .Columns.Add("BaseTime_Properties", GetType(String))
                .Columns.Add("StartTime_Properties", GetType(String))
                .Columns.Add("EndTime_Properties", GetType(String))
                ' The row is built against this same table while it is still empty, so its ID is
                ' "0001".
                .Rows.Add(GetDefaultZmanimRow(dtZmanim))

            End With
        Catch ex As Exception
            If ShowMsgBox Then MsgBox(ex.Message)
        End Try
        Return dtZmanim
    End Function
    ''' <summary>
    ''' Six slash-separated fields: Type/Num/altitude/three-state name/HasMaxTime/MaxTimeSeconds,
    ''' for example "Sunrise/0/-0.833/Unchecked/False/0"; Convert_String_To_BaseTime reads them back
    ''' by position.
    ''' </summary>
    Public Function Convert_BaseTime_To_String(Av As CSS.BaseTime) As String
        Return Av.Type & "/" & Av.Num.ToString & "/" & Av.SetOrRiseAltitude.ToString & "/" & Av.ConsiderLocationAlt.ToString & "/" & Av.HasMaxTime.ToString & "/" & Av.MaxTimeSeconds.ToString
    End Function
    ''' <summary>
    ''' Builds the display form. For the two per-column table types, Num selects a column of the
    ''' lazily loaded resource table and its name is shown; a Num above 13 shows "????". Other types
    ''' show the Hebrew label followed by the same fields as the stored string.
    ''' </summary>
    Public Function Convert_BaseTime_To_Hebrew_String(Av As CSS.BaseTime) As String
        Dim sType As String = Convert_Eng_Type_To_Heb_Type(Av.Type)
        Select Case Av.Type
            Case Av_Nof_Ayalon
                If DtNof_Ayalon Is Nothing Then Nof_Ayalon_From_Res()
                If Av.Num <= 13 Then
                    Return sType & "/" & DtNof_Ayalon.Columns(CInt(Av.Num)).ColumnName
                Else
                    Return sType & "/" & "????"
                End If
            Case Av_מעשה_ניסים
                If dtMaase_Nisim(0) Is Nothing Then מעשה_ניסים_From_Res(1)
                If Av.Num <= 13 Then
                    Return sType & "/" & dtMaase_Nisim(0).Columns(CInt(Av.Num)).ColumnName
                Else
                    Return sType & "/" & "????"
                End If
            Case Av_Netz_Ramat_Elchanan
                Return Av_Netz_Ramat_Elchanan
            Case Av_Special_Sunrise_22
                Return "הנץ מיוחד 22"
            Case Else
                ' Same field positions as Convert_BaseTime_To_String, but the three-state field
                ' goes through HebThreeStates.
                Return sType & "/" & Av.Num.ToString & "/" & Av.SetOrRiseAltitude.ToString & "/" & HebThreeStates(Av.ConsiderLocationAlt) & "/" & Av.HasMaxTime.ToString & "/" & Av.MaxTimeSeconds.ToString
        End Select
    End Function

    ''' <summary>
    ''' Unchecked and Checked get their own labels; Indeterminate, and any other value, falls
    ''' through to the third label.
    ''' </summary>
    Public Function HebThreeStates(ThreeState As CheckState) As String
        Select Case ThreeState
            Case CheckState.Unchecked
                Return "לא"
            Case CheckState.Checked
                Return "כן"
        End Select
        Return "לפי הטבלה"
    End Function
    ''' <summary>
    ''' Maps a type key to its display label; an unmatched key returns an empty string. The return
    ''' type is left as Object.
    ''' </summary>
    Public Function Convert_Eng_Type_To_Heb_Type(EngType As String)
        Dim HebType As Object
        HebType = ""
        Select Case EngType
            Case Av_RavDebelitski : Return Heb_RavDebelitski
            Case Av_Special_Sunrise_22 : Return "זריחה מיוחדת"
            Case Av_Netz_Ramat_Elchanan : Return Heb_Netz_Ramat_Elchanan
            Case Av_Nof_Ayalon : Return Heb_NofAyalon
            Case Av_מעשה_ניסים : Return Av_מעשה_ניסים
            Case Av_Yesterday_Sunset : Return Heb_Yesterday_Sunset
            Case Av_Yesterday_RealSunset : Return Heb_Yesterday_RealSunset
            Case Av_LastMidnight : Return Heb_LastMidnight
            Case Av_Dawn : Return Heb_Dawn
            Case Av_Dawn_Relative_Mintues : Return Heb_Dawn_Relative_Mintues
            Case Av_Dawn_Fixed_Minutes : Return Heb_Dawn_Fixed_Minutes
            Case Av_Dawn_Minutes_as_Degrees : Return Heb_Dawn_Minutes_as_Degrees
            Case Av_Sunrise : Return Heb_Sunrise
            Case Av_System_Time : Return Heb_SystemTime
            Case Av_Tokatzinski_Alot : Return Heb_Tk_Alot
            Case Av_Tokatzinski_Sunrise : Return Heb_Tk_Sunrise
            Case Av_Tokatzinski_KS : Return Heb_Tk_KS
            Case Av_Tokatzinski_Mincha : Return Heb_Tk_Mincha
            Case Av_Tokatzinski_Sunset : Return Heb_Tk_Sunset
            Case Av_Tokatzinski_Shabat_End : Return Heb_Tk_Motz
            Case Av_RealSunrise : Return Heb_RealSunrise
            Case Av_Midday : Return Heb_Midday
            Case Av_MeanMidday : Return Heb_MeanMidday
            Case Av_FixedMinutes_After_Midnight : Return Heb_FixedMinutes_After_Midnight
            Case Av_RealSunset : Return Heb_RealSunset
            Case Av_Sunset : Return Heb_Sunset
            Case Av_Nightfall : Return Heb_Nightfall
            Case Av_Nightfall8٠5º : Return Heb_Nightfall8٠5º
            Case Av_Mincha_Lechumra : Return Heb_Mincha_Lechumra
            Case Av_Nightfall_Relative_Minutes : Return Heb_Nightfall_Relative_Minutes
            Case Av_Nightfall_Fixed_Minutes : Return Heb_Nightfall_Fixed_Minutes
            Case Av_Nightfall_Minutes_as_Degrees : Return Heb_Nightfall_Minutes_as_Degrees
            Case Av_NextMidnight : Return Heb_NextMidnight
            Case Av_SpecialSunrise : Return "זריחה מיוחדת"
            Case Av_SpecialSunSet : Return Heb_SpecialSunSet
        End Select
        Return HebType
    End Function

    ''' <summary>
    ''' Midday with Num 0 and the standard −0.833° horizon altitude; it is also the fallback for
    ''' empty or malformed base-time strings.
    ''' </summary>
    Public Function DefaultBaseTime() As CSS.BaseTime
        Dim BT As New CSS.BaseTime
        BT.Type = Av_Midday
        BT.ConsiderLocationAlt = CheckState.Unchecked
        BT.Num = 0
        BT.SetOrRiseAltitude = -0.833
        Return BT
    End Function

    ''' <summary>
    ''' Interface language Zman_None (0) returns the stored string unchanged; any other value
    ''' decodes it and renders the Hebrew form.
    ''' </summary>
    Public Function Convert_Eng_BaseTime_String_To_Hebrew(Str As String, MyInterfaceLanguage As Byte) As String
        If MyInterfaceLanguage = Zman_None Then
            Return Str
        End If
        Return Convert_BaseTime_To_Hebrew_String(Convert_String_To_BaseTime(Str))
    End Function

    ''' <summary>
    ''' Parses the slash-separated form written by Convert_BaseTime_To_String. The type decides
    ''' which fields are read, and fields that are absent keep DefaultBaseTime values. Any exception
    ''' is swallowed, returning whatever was filled in before it.
    ''' </summary>
    Public Function Convert_String_To_BaseTime(Str As String) As CSS.BaseTime

        Dim BT = DefaultBaseTime()

        Try
            If Str = "" Then
                Return DefaultBaseTime()
            End If

            Dim Members = Split(Str, "/")

            BT.Type = Members(0)
            Select Case BT.Type
                ' These types use no fields besides Type.
                Case Av_Midday, Av_RealSunrise, Av_RealSunset, Av_Yesterday_RealSunset, Av_LastMidnight, Av_NextMidnight, Av_Nightfall8٠5º, Av_MeanMidday, Av_System_Time
                    BT = BT
                ' Altitude and three-state are read only when at least four fields are present;
                ' otherwise the defaults stand.
                Case Av_Yesterday_Sunset, Av_Sunrise, Av_Sunset, Av_Mincha_Lechumra
                    If Members.Length >= 4 Then
                        BT.SetOrRiseAltitude = Val(Members(2))
                        BT.ConsiderLocationAlt = CovertStringToThreeState(Members(3))
                    Else
                        Members = Members
                    End If
                ' For these types Num carries the altitude in degrees (CalcBaseTime uses it as
                ' such). Field 3 is read without a length check, so a shorter string ends in the
                ' catch with Type and Num already set.
                Case Av_Dawn, Av_Nightfall
                    BT.Num = Val(Members(1))
                    BT.ConsiderLocationAlt = CovertStringToThreeState(Members(3))
                Case Av_FixedMinutes_After_Midnight
                    BT.Num = Val(Members(1))
                Case Else
                    ' Any other type reads Num, altitude and three-state together, and only when
                    ' at least four fields exist.
                    If Members.Length >= 4 Then
                        BT.Num = Val(Members(1))
                        BT.SetOrRiseAltitude = Val(Members(2))
                        BT.ConsiderLocationAlt = CovertStringToThreeState(Members(3))
                    End If
            End Select

            ' The maximum-time cap is read only from six-field strings, such as ".../True/72000";
            ' an unparsable flag becomes False.
            If Members.Length = 6 Then
                Try
                    BT.HasMaxTime = CBool(Members(4))
                Catch ex As Exception
                    BT.HasMaxTime = False
                End Try
                BT.MaxTimeSeconds = CInt(Val(Members(5)))
            End If
        Catch ex As Exception
            ex = ex
        End Try
        Return BT
    End Function
    ''' <summary>
    ''' Matches the enum names written by Convert_BaseTime_To_String; any other text, including
    ''' "True" or "False", maps to Unchecked.
    ''' </summary>
    Public Function CovertStringToThreeState(str As String) As CheckState
        Static ucheck As CheckState = CheckState.Unchecked
        Static check As CheckState = CheckState.Checked
        Static indefinite As CheckState = CheckState.Indeterminate
        Select Case str
            Case ucheck.ToString
                Return ucheck
            Case check.ToString
                Return check
            Case indefinite.ToString
                Return indefinite
            Case Else
                Return ucheck
        End Select

    End Function
    ''' <summary>
    ''' The function name is the implicit return value, so fields not set here keep the structure's
    ''' defaults (Num 0, no maximum time).
    ''' </summary>
    Public Function TempSunrise() As CSS.BaseTime
        With TempSunrise
            .SetOrRiseAltitude = -0.833
            .Type = Av_Sunrise
            .ConsiderLocationAlt = CheckState.Unchecked
        End With
    End Function

    Public Function TempSunset() As CSS.BaseTime
        With TempSunset
            .SetOrRiseAltitude = -0.833
            .Type = Av_Sunset
            .ConsiderLocationAlt = CheckState.Unchecked
        End With
    End Function

    Public Function Temp8_5() As CSS.BaseTime
        With Temp8_5
            .SetOrRiseAltitude = -0.833
            .Type = Av_Nightfall8٠5º
            .ConsiderLocationAlt = CheckState.Unchecked
        End With
    End Function

    ''' <summary>
    ''' Only Type is set; altitude and the other fields stay at their defaults, which midday does
    ''' not read.
    ''' </summary>
    Public Function Temp_Midday() As CSS.BaseTime
        With Temp_Midday
            .Type = Av_Midday
        End With
    End Function
    ''' <summary>
    ''' Resolves one base time to a JD near JD for the place TP. The altitude may first be adjusted
    ''' by the module flags; the type then selects an astronomical calculation, a resource table, a
    ''' tabulated real sunrise or sunset, or a recursive call. If HasMaxTime is set, a clock time
    ''' that comes earlier replaces the result. When the password check fails, JD is returned
    ''' unchanged.
    ''' </summary>
    Public Function CalcBaseTime(JD As Double, Av As CSS.BaseTime, TP As CSS.PlaceProperties, Optional Details As String = "") As Double
        If Not Password_Is_True Then Return JD
        Try
            With Av

                Dim myJD As Double
                Dim Y, M, D As Short
                Dim HourOfDay As Single
                Dim ZeroTime As Single
                Dim JDHour144 As Double
                Dim Altitude As Single, JD_Rise As Double, JD_Set As Double, JD_Transit As Double
                Dim transit1 As Double, transit2 As Double
                ' Per-day altitude: the day index is JD minus January 1 of the same year at the
                ' same hour. In a leap year, indexes after 58 drop by one, so February 29 shares
                ' February 28's row (58) and March 1 uses 59 as in a common year.
                If Special_altitude_Sunrise_Sunset Then
                    Dim JD_Rise_Sunset As Integer
                    Dim JD_Civil_Days As Double

                    NJDTLD(JD, TP.nTimeZone, TP.nSummer, Y, M, D, HourOfDay)
                    LDTNJD(JD_Civil_Days, TP.nTimeZone, TP.nSummer, Y, 1, 1, HourOfDay)
                    JD_Rise_Sunset = JD - JD_Civil_Days
                    If IsLeapCivil(Y) And JD_Rise_Sunset > 58 Then
                        JD_Rise_Sunset -= 1
                    End If
                    If dtRef Is Nothing Then
                        dtRef = Create_Ref_Table_From_Local_Resource()
                    End If
                    ' The altitude is the negated value in column 1 of that day's row; when the
                    ' table has too few rows, the altitude is left as given.
                    If dtRef.Rows.Count - 1 >= JD_Rise_Sunset Then
                        Av.SetOrRiseAltitude = -Val(dtRef.Rows(JD_Rise_Sunset)(1))
                    Else
                        Av.SetOrRiseAltitude = Av.SetOrRiseAltitude
                    End If

                ElseIf Consider_Sun_Distance Then
                    Select Case Av.Type
                        Case Av_Dawn_Relative_Mintues, Av_Nightfall_Relative_Minutes, Av_Yesterday_Sunset, Av_Dawn_Fixed_Minutes, Av_Nightfall_Fixed_Minutes
                            ' These types pass Av to a recursive call, which adds the correction itself.
                        Case Else
                            Av.SetOrRiseAltitude += Sun_Angular_Radius_Diff(JD)
                    End Select
                End If
                Dim HH As Single = TP.iHeight
                Select Case .Type
                    ' Special sunrise and sunset read SpecialZmanimArr at t = days since
                    ' 2004-12-31, so 2005-01-02 reads entry 2. Sunset adds 12 hours to its PM
                    ' time. Dates outside the covered range give local midnight. The summer offset
                    ' for region "OLD_US" is then subtracted.
                    Case Av_SpecialSunrise, Av_SpecialSunSet
                        Dim JD_Civil As Double
                        Dim J1900 As Double
                        Dim J2004_12_31 As Double
                        Dim J2046_1_14 As Double
                        NJDTLD(JD, TP.nTimeZone, TP.nSummer, Y, M, D, HourOfDay)
                        ' Local midnight of JD's date, using the zone only, with no summer offset.
                        LDTNJD(J1900, TP.nTimeZone, 0, Y, M, D, 0)
                        LDTNJD(J2004_12_31, TP.nTimeZone, 0, 2004, 12, 31, 0)
                        LDTNJD(J2046_1_14, TP.nTimeZone, 0, 2046, 1, 24, 0)
                        If J1900 >= J2004_12_31 And J1900 <= J2046_1_14 Then
                            Dim t = CInt(J1900 - J2004_12_31)
                            Dim strArray() = SpecialZmanimArr(t).Split(","c)
                            Select Case .Type
                                Case Av_SpecialSunrise
                                    JD_Civil = J1900 + TimeString_To_Hour(strArray(1).Replace("AM", "")) / 24
                                Case Av_SpecialSunSet
                                    JD_Civil = J1900 + 12 / 24 + TimeString_To_Hour(strArray(2).Replace("PM", "")) / 24
                            End Select
                        Else
                            JD_Civil = J1900
                        End If
                        Dim P As CSS.PlaceProperties = TP
                        P.sRegion = "OLD_US"
                        Dim nSumer = AutoSummerTime(JD_Civil, P)
                        JD_Civil -= nSumer / 24
                        myJD = JD_Civil
                    ' Types backed by fixed tables or tabulating functions: each yields a local
                    ' clock time for the month and day, added to local midnight J1900.
                    Case Av_Nof_Ayalon, Av_מעשה_ניסים, Av_RavDebelitski, Av_Netz_Ramat_Elchanan, Av_Special_Sunrise_22, Av_Tokatzinski_Alot, Av_Tokatzinski_Sunrise, Av_Tokatzinski_KS,
                        Av_Tokatzinski_Mincha, Av_Tokatzinski_Sunset, Av_Tokatzinski_Shabat_End
                        Dim J1900 As Double
                        Dim JD_Civil As Double
                        NJDTLD(JD, TP.nTimeZone, TP.nSummer, Y, M, D, HourOfDay)
                        LDTNJD(J1900, TP.nTimeZone, 0, Y, M, D, 0)

                        Select Case .Type
                            Case Av_Nof_Ayalon
                                If DtNof_Ayalon Is Nothing Then Nof_Ayalon_From_Res()
                                Dim NofAyalonColumnName = DtNof_Ayalon.Columns(CInt(Av.Num)).ColumnName
                                Dim NofAyalonTime = Nof_Ayalon(M, D, False, NofAyalonColumnName)
                                ' Hours plus minutes become days: 5:42 adds 5/24 + 42/1440.
                                JD_Civil = J1900 + NofAyalonTime.Hours / 24 + NofAyalonTime.Minutes / 60 / 24
                            Case Av_מעשה_ניסים
                                ' Each month's table is loaded on first use and cached at index M
                                ' − 1; Num picks the column.
                                If dtMaase_Nisim(M - 1) Is Nothing Then מעשה_ניסים_From_Res(M)
                                Dim מעשה_ניסים_ColumnName = dtMaase_Nisim(M - 1).Columns(CInt(Av.Num)).ColumnName
                                Dim MaaseNisimTime = מעשה_ניסים(M, D, False, מעשה_ניסים_ColumnName)
                                JD_Civil = J1900 + MaaseNisimTime.Hours / 24 + MaaseNisimTime.Minutes / 60 / 24
                            Case Av_Netz_Ramat_Elchanan
                                If DtNetz_Ramat_Elchanan Is Nothing Then
                                    Netz_Ramat_Elchanan_From_Res()
                                End If
                                ' Month to column: October to December use M − 1 (9 to 11),
                                ' January to March use M + 11 (12 to 14), April to September use M
                                ' − 3 (1 to 6) and take one off the hour. The row is D − 1. An
                                ' "h.mm" cell of "6.05" in May reads column 2 and gives 5:05.
                                Dim dtCol As Short = 0
                                Dim AddMinute As Short = 0
                                If M >= 10 Then dtCol = M - 1 : AddMinute = 0
                                If M <= 3 Then dtCol = M + 11 : AddMinute = 0
                                If M >= 4 And M <= 9 Then dtCol = M - 3 : AddMinute = 1
                                Dim yy() = Split(DtNetz_Ramat_Elchanan.Rows(D - 1)(dtCol), ".")
                                JD_Civil = J1900 + Val(yy(0) - AddMinute) / 24 + Val(yy(1)) / 60 / 24
                            Case Av_RavDebelitski
                                Dim x = RavDebelitski(M, D, False)
                                JD_Civil = J1900 + TimeString_To_Hour(x) / 24
                            Case Av_Special_Sunrise_22
                                Dim x = SpecialSunrise22(M, D, False)
                                JD_Civil = J1900 + TimeString_To_Hour(x) / 24
                            Case Av_Tokatzinski_Alot
                                Dim x = Tokatzinski(M, D, False, "Tak_Alot")
                                JD_Civil = J1900 + TimeString_To_Hour(x) / 24
                            Case Av_Tokatzinski_Sunrise
                                Dim x = Tokatzinski(M, D, False, "tak_Sunrise")
                                JD_Civil = J1900 + TimeString_To_Hour(x) / 24
                            Case Av_Tokatzinski_KS
                                Dim x = Tokatzinski(M, D, False, "tak_Sof_KS")
                                JD_Civil = J1900 + TimeString_To_Hour(x) / 24
                            Case Av_Tokatzinski_Mincha
                                Dim x = Tokatzinski(M, D, False, "tak_Mg")
                                JD_Civil = J1900 + TimeString_To_Hour(x) / 24
                            Case Av_Tokatzinski_Sunset
                                Dim x = Tokatzinski(M, D, False, "tak_Sunset")
                                ' These two tabulated times are read on a 12-hour clock, so half a
                                ' day is added.
                                JD_Civil = J1900 + TimeString_To_Hour(x) / 24 + 1 / 2
                            Case Av_Tokatzinski_Shabat_End
                                Dim x = Tokatzinski(M, D, False, "tak_Motzae")
                                JD_Civil = J1900 + TimeString_To_Hour(x) / 24 + 1 / 2

                        End Select
                        myJD = JD_Civil

                    Case Av_System_Time
                        myJD = JD

                    ' The height correction is subtracted from the altitude; both events are
                    ' computed with "Nearest" and the type selects one.
                    Case Av_Sunset, Av_Sunrise
                        Altitude = .SetOrRiseAltitude
                        Altitude -= AltDifference(TP, Av)

                        JD_Rise = Set_Rise_JD(JD, TP, "Sun", Altitude, "Rising", "Nearest")
                        JD_Set = Set_Rise_JD(JD, TP, "Sun", Altitude, "Setting", "Nearest")
                        If .Type = Av_Sunset Then
                            myJD = JD_Set
                        Else
                            myJD = JD_Rise
                        End If

                    ' Midnights are placed half a day from this transit, widened by half of any
                    ' excess of the transit-to-transit interval over one day. With transits at
                    ' 0.500 and 1.501, the next midnight is 0.5 + 0.5 + 0.0005 = 1.0005.
                    Case Av_LastMidnight, Av_NextMidnight
                        transit1 = Transit_JD(JD, TP, "Sun", False)
                        transit2 = Transit_JD(JD + 1, TP, "Sun", False)
                        If .Type = Av_LastMidnight Then
                            myJD = transit1 - 0.5 - (transit2 - transit1 - 1) / 2
                        Else
                            myJD = transit1 + 0.5 + (transit2 - transit1 - 1) / 2
                        End If

                    ' Num is in minutes after local midnight: 90 gives 1.5 hours. The summer
                    ' offset chosen by myDllClock is then taken off.
                    Case Av_FixedMinutes_After_Midnight
                        NJDTLD(JD, TP.nTimeZone, TP.nSummer, Y, M, D, HourOfDay)
                        ZeroTime = .Num / 60
                        LDTNJD(JDHour144, TP.nTimeZone, TP.nSummer, Y, M, D, ZeroTime)
                        If myDllClock = cClock.Auto Then
                            TP.nSummer = AutoSummerTime(JDHour144, TP)
                        Else
                            TP.nSummer = myDllClock
                        End If
                        myJD = JDHour144 - TP.nSummer / 24

                    ' With Details "זמניות", midday is the midpoint of sunrise and sunset at a
                    ' fixed −0.833°, ignoring Av's altitude; otherwise it is the solar transit.
                    Case Av_Midday
                        Select Case Details
                            Case "זמניות"
                                Altitude = -0.833
                                JD_Rise = Set_Rise_JD(JD, TP, "Sun", Altitude, "Rising", "Nearest")
                                JD_Set = Set_Rise_JD(JD, TP, "Sun", Altitude, "Setting", "Nearest")
                                Dim Half_Zmanit = (JD_Set + JD_Rise) / 2
                                myJD = Half_Zmanit
                            Case Else
                                myJD = Transit_JD(JD, TP, "Sun", False)
                        End Select

                    ' Tabulated real times can return the 1.0E+89 sentinel, which is passed on
                    ' unchanged.
                    Case Av_RealSunrise
                        myJD = LuchotChay_Sunrise_or_sunset(TP, JD, Av_Sunrise)

                    Case Av_RealSunset
                        myJD = LuchotChay_Sunrise_or_sunset(TP, JD, Av_Sunset)

                    Case Av_Yesterday_RealSunset
                        myJD = LuchotChay_Sunrise_or_sunset(TP, JD - 1, Av_Sunset)

                    ' A fixed −8.5° altitude replaces SetOrRiseAltitude; only the height
                    ' correction is subtracted from it.
                    Case Av_Nightfall8٠5º
                        Altitude = -8.5F

                        Altitude -= AltDifference(TP, Av)

                        JD_Set = Set_Rise_JD(JD, TP, "Sun", Altitude, "Setting", "Nearest")
                        myJD = JD_Set

                    ' Anchors at the transit, or at the sunrise–sunset midpoint for "זמניות", then
                    ' adds the larger of half a seasonal hour and 30 minutes. A 14-hour day gives
                    ' 35 minutes; a 10-hour day gives 25, so 30 is used.
                    Case Av_Mincha_Lechumra
                        Altitude = .SetOrRiseAltitude
                        Altitude -= AltDifference(TP, Av)
                        JD_Rise = Set_Rise_JD(JD, TP, "Sun", Altitude, "Rising", "Nearest")
                        JD_Set = Set_Rise_JD(JD, TP, "Sun", Altitude, "Setting", "Nearest")

                        Select Case Details
                            Case "זמניות"
                                JD_Transit = (JD_Set + JD_Rise) / 2
                            Case Else
                                JD_Transit = Transit_JD(JD, TP, "Sun", False)
                        End Select
                        ' (set − rise)/12 is one seasonal hour, and /2 halves it.
                        Dim StartHourMinusMaxSeason = (JD_Set - JD_Rise) / 12 / 2
                        Dim StartPeriod = 30 / 60 / 24
                        If StartHourMinusMaxSeason > StartPeriod Then
                            myJD = JD_Transit + StartHourMinusMaxSeason
                        Else
                            myJD = JD_Transit + StartPeriod
                        End If

                    ' Num is the altitude in degrees, corrected for height; dawn uses the rising
                    ' event.
                    Case Av_Dawn
                        Altitude = .Num
                        Altitude -= AltDifference(TP, Av)
                        JD_Rise = Set_Rise_JD(JD, TP, "Sun", Altitude, "Rising", "Nearest")
                        myJD = JD_Rise

                    ' Same as dawn, but with the setting event.
                    Case Av_Nightfall
                        Altitude = .Num

                        Altitude -= AltDifference(TP, Av)

                        JD_Set = Set_Rise_JD(JD, TP, "Sun", Altitude, "Setting", "Nearest")
                        myJD = JD_Set

                    ' Noon on the UT date (the offsets passed are zero), shifted by nLongitude/15
                    ' hours: a longitude of 35.2 adds about 2.347 hours.
                    Case Av_MeanMidday
                        Dim JD_MeanLuchot As Double
                        NJDTLD(JD, 0, 0, Y, M, D, HourOfDay)
                        LDTNJD(JD_MeanLuchot, 0, 0, Y, M, D, 12)
                        myJD = JD_MeanLuchot + TP.nLongitude / 15 / 24

                    ' A seasonal hour is (sunset − sunrise)/12, and Num of its sixtieths go before
                    ' sunrise: a 12-hour day with Num 72 gives 72 minutes. The copies keep Av's
                    ' altitude and three-state setting for the recursive calls.
                    Case Av_Dawn_Relative_Mintues
                        Dim Av_Rise = New CSS.BaseTime
                        Dim Av_Set = New CSS.BaseTime
                        Av_Rise = Av
                        Av_Set = Av
                        Av_Rise.Type = Av_Sunrise
                        Av_Set.Type = Av_Sunset
                        Dim JD_Sunrise = CalcBaseTime(JD, Av_Rise, TP)
                        Dim JD_Sunset = CalcBaseTime(JD, Av_Set, TP)
                        myJD = JD_Sunrise - (JD_Sunset - JD_Sunrise) / 12 * Av.Num / 60

                    ' Mirror of the dawn case: Num seasonal minutes after sunset.
                    Case Av_Nightfall_Relative_Minutes
                        Dim Av_Rise = New CSS.BaseTime
                        Dim Av_Set = New CSS.BaseTime
                        Av_Rise = Av
                        Av_Set = Av
                        Av_Rise.Type = Av_Sunrise
                        Av_Set.Type = Av_Sunset
                        Dim JD_Sunrise = CalcBaseTime(JD, Av_Rise, TP)
                        Dim JD_Sunset = CalcBaseTime(JD, Av_Set, TP)
                        myJD = JD_Sunset + (JD_Sunset - JD_Sunrise) / 12 * Av.Num / 60

                    ' Sunset computed by recursion for the previous day.
                    Case Av_Yesterday_Sunset
                        Dim Av_Set As CSS.BaseTime = Av
                        Av_Set.Type = Av_Sunset
                        myJD = CalcBaseTime(JD - 1, Av_Set, TP)

                    ' Num fixed minutes before sunrise, computed recursively.
                    Case Av_Dawn_Fixed_Minutes
                        Dim Av_Rise As CSS.BaseTime = Av
                        Av_Rise.Type = Av_Sunrise
                        myJD = CalcBaseTime(JD, Av_Rise, TP) - Av.Num / 60 / 24

                    ' Num fixed minutes after sunset, computed recursively.
                    Case Av_Nightfall_Fixed_Minutes
                        Dim Av_Set As CSS.BaseTime = Av
                        Av_Set.Type = Av_Sunset
                        myJD = CalcBaseTime(JD, Av_Set, TP) + Av.Num / 60 / 24

                    ' MinuteToDeg turns Num minutes into an altitude, starting from the
                    ' height-corrected SetOrRiseAltitude; dawn then takes the rising event and
                    ' nightfall the setting event.
                    Case Av_Dawn_Minutes_as_Degrees, Av_Nightfall_Minutes_as_Degrees
                        Altitude = MinuteToDeg(Av.Num, Av.SetOrRiseAltitude - AltDifference(TP, Av), 32)
                        JD_Rise = Set_Rise_JD(JD, TP, "Sun", Altitude, "Rising", "Nearest")
                        JD_Set = Set_Rise_JD(JD, TP, "Sun", Altitude, "Setting", "Nearest")
                        If .Type = Av_Dawn_Minutes_as_Degrees Then
                            myJD = JD_Rise
                        Else
                            myJD = JD_Set
                        End If
                End Select

                ' Caps the result at MaxTimeSeconds after local midnight: 72000 gives 20 hours, so
                ' any later time is replaced by 20:00 local.
                If .HasMaxTime Then
                    NJDTLD(JD, TP.nTimeZone, TP.nSummer, Y, M, D, HourOfDay)
                    ZeroTime = .MaxTimeSeconds / 3600
                    LDTNJD(JDHour144, TP.nTimeZone, TP.nSummer, Y, M, D, ZeroTime)
                    If myDllClock = cClock.Auto Then
                        TP.nSummer = AutoSummerTime(JDHour144, TP)
                    Else
                        TP.nSummer = myDllClock
                    End If
                    If JDHour144 < myJD Then Return JDHour144
                End If

                Return myJD
            End With
        Catch ex As Exception
            ' Rethrows with the type that failed, which helps trace recursive calls.
            Throw New Exception("Av.Type=" & Av.Type.ToString & vbCrLf & ex.Message & vbCrLf & ex.StackTrace & vbCrLf & "CalcBaseTime")
        End Try
    End Function

    ''' <summary>
    ''' Parses the embedded resource into DtNof_Ayalon and sorts its default view on the first
    ''' column; parse errors are rethrown with this function's name.
    ''' </summary>
    Public Function Nof_Ayalon_From_Res() As Boolean
        Try
            DtNof_Ayalon = ConvertSimpleTextToDataTable(My.Resources.res_Zmanim.Nof_Ayalon)
            DvNof_Ayalon = DtNof_Ayalon.DefaultView
            DvNof_Ayalon.Sort = DtNof_Ayalon.Columns(0).ColumnName
            Return True
        Catch ex As Exception
            Throw New Exception("Nof_Ayalon_From_Res" & vbCrLf & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Loads the table for month Lm (1 to 12) into dtMaase_Nisim(Lm − 1), the slot CalcBaseTime
    ''' checks.
    ''' </summary>
    Public Function מעשה_ניסים_From_Res(Lm As Short) As Boolean
        Try
            Dim Str = ""
            Select Case Lm
                Case 1 : Str = My.Resources.res_Zmanim.מעשה_ניסים_1
                Case 2 : Str = My.Resources.res_Zmanim.מעשה_ניסים_2
                Case 3 : Str = My.Resources.res_Zmanim.מעשה_ניסים_3
                Case 4 : Str = My.Resources.res_Zmanim.מעשה_ניסים_4
                Case 5 : Str = My.Resources.res_Zmanim.מעשה_ניסים_5
                Case 6 : Str = My.Resources.res_Zmanim.מעשה_ניסים_6
                Case 7 : Str = My.Resources.res_Zmanim.מעשה_ניסים_7
                Case 8 : Str = My.Resources.res_Zmanim.מעשה_ניסים_8
                Case 9 : Str = My.Resources.res_Zmanim.מעשה_ניסים_9
                Case 10 : Str = My.Resources.res_Zmanim.מעשה_ניסים_10
                Case 11 : Str = My.Resources.res_Zmanim.מעשה_ניסים_11
                Case 12 : Str = My.Resources.res_Zmanim.מעשה_ניסים_12
            End Select
            dtMaase_Nisim(Lm - 1) = ConvertSimpleTextToDataTable(Str)
            Return True
        Catch ex As Exception
            Throw New Exception("מעשה_ניסים_From_Res" & vbCrLf & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds a 15-column table named "0" to "14" from the 32 lines starting at the sixth, split on
    ''' tabs; CalcBaseTime reads row D − 1 with D up to 31.
    ''' </summary>
    Public Function Netz_Ramat_Elchanan_From_Res() As Boolean
        Try
            Dim Lines = Split(My.Resources.res_Zmanim.Netz_Ramat_Elchanan, vbCrLf)
            DtNetz_Ramat_Elchanan = New DataTable
            For I As Short = 0 To 14
                DtNetz_Ramat_Elchanan.Columns.Add(I.ToString)
            Next
            For I As Short = 5 To 36
                Dim Cols() As String = Split(Lines(I), vbTab)
                DtNetz_Ramat_Elchanan.Rows.Add(Cols)
            Next
            Return True
        Catch ex As Exception
            Throw New Exception("Netz_Ramat_Elchanan_From_Res" & vbCrLf & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Height correction in degrees, 0.0353·√h with the sign of h: 800 m gives about 0.998°.
    ''' Callers subtract it, which lowers the altitude for positive heights. Checked always applies
    ''' it, Indeterminate follows the place's own flag, and Unchecked never applies it.
    ''' </summary>
    Public Function AltDifference(TP As CSS.PlaceProperties, BaseTime1 As CSS.BaseTime) As Single
        Dim ConsiderHeightOnSunset As Boolean = False
        Select Case BaseTime1.ConsiderLocationAlt
            Case CheckState.Checked
                ConsiderHeightOnSunset = True
            Case CheckState.Indeterminate
                ConsiderHeightOnSunset = TP.ConsiderHeightOnSunset
        End Select
        If ConsiderHeightOnSunset Then
            With TP
                Dim HH As Single = .iHeight
                Return Math.Sign(HH) * 0.0353 * Math.Sqrt(Math.Sign(HH) * HH)
            End With
        Else
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Overload that follows only the place's ConsiderHeightOnSunset flag.
    ''' </summary>
    Public Function AltDifference(TP As CSS.PlaceProperties) As Single

        If TP.ConsiderHeightOnSunset Then
            With TP
                Dim HH As Single = .iHeight
                Return Math.Sign(HH) * 0.0353 * Math.Sqrt(Math.Sign(HH) * HH)
            End With
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Builds a view of the embedded place table once, sorted on ID, then finds the row for ID; an
    ''' unknown ID returns PlaceDataByNumber(0).
    ''' </summary>
    Public Function LocationByID(ID As Short) As CSS.PlaceProperties
        Dim RowIndex As Short
        Static dv As DataView
        If dv Is Nothing Then
            dv = ConvertTextToDataTable(My.Resources.res_Fixed_Texts_Dll.WorldPlc).DefaultView
            dv.Sort = "ID"
        End If
        RowIndex = dv.Find(ID)
        If RowIndex = -1 Then
            Return PlaceDataByNumber(0)
        Else
            Dim Placex As New CSS.PlaceProperties
            With Placex
                .EngName = dv.Item(RowIndex)("English").ToString
                .HebName = dv.Item(RowIndex)("Hebrew").ToString
                .iHeight = Val(dv.Item(RowIndex)("PlaceHeight"))
                .ConsiderHeightOnSunset = dv.Item(RowIndex)("Consider_Height_On_Sunset")
                .Candle_Light_Time = dv.Item(RowIndex)("Candle_Light_Time")
                .nLatitude = Val(dv.Item(RowIndex)("Latitude"))
                .nLongitude = Val(dv.Item(RowIndex)("Longitude"))
                .nTimeZone = Val(dv.Item(RowIndex)("TimeZone"))
                .sRegion = dv.Item(RowIndex)("Region")
            End With
            Return Placex
        End If

    End Function
    ''' <summary>
    ''' Finds a place by trimmed Hebrew or English name plus an exact region in dtLocations and
    ''' caches the hit. A missing table returns the default place; NewPlace returns
    ''' PlaceDataByNumber(-1). No match sets Err and LocationNameErr, shows an optional message and
    ''' returns PlaceDataByNumber(0).
    ''' </summary>
    Public Function NameToLocationProperties(Location_Name_Str As String, oRegion As String, NewPlace As Boolean, dtLocations As DataTable, Optional SelectByEnglishName As Boolean = False, Optional ByRef Err As Boolean = False, Optional ByRef LocationNameErr As String = "") As CSS.PlaceProperties
        Dim Cols = True
        Dim myPlace = PlaceDataByNumber(0)
        If dtLocations Is Nothing Then
            Return myPlace
        End If

        ' The cache is checked before NewPlace, so a repeated name and region return the cached
        ' place even when NewPlace is True.
        If Last_Location_Str = Location_Name_Str And Last_Region_Str = oRegion Then
            Return Last_LocationProperties
        End If
        If NewPlace = False Then

            Dim LocationIndex As Short

            For LocationIndex = 0 To dtLocations.Rows.Count - 1
                With dtLocations.Rows(LocationIndex)
                    Dim City_Hebrew_str = .Item("Hebrew").ToString
                    Dim City_English_str = .Item("English").ToString
                    Dim City_oRegion = .Item("Region").ToString
                    Dim City_found As Boolean
                    ' Cols is True, so the cases are False (Hebrew name) and True (English name).
                    Select Case SelectByEnglishName
                        Case Not Cols
                            City_found = Trim(Location_Name_Str) = Trim(City_Hebrew_str) And oRegion = City_oRegion
                        Case Cols
                            City_found = Trim(Location_Name_Str) = Trim(City_English_str) And oRegion = City_oRegion
                    End Select
                    If City_found Then
                        myPlace.EngName = .Item("English").ToString
                        myPlace.HebName = .Item("Hebrew").ToString
                        myPlace.iHeight = CInt(Val(.Item("PlaceHeight").ToString))
                        myPlace.ConsiderHeightOnSunset = .Item("Consider_Height_On_Sunset")
                        myPlace.Candle_Light_Time = CInt(Val(.Item("Candle_Light_Time").ToString))
                        myPlace.nLatitude = Val(.Item("Latitude"))
                        myPlace.nLongitude = Val(.Item("Longitude"))
                        myPlace.nTimeZone = Val(.Item("TimeZone"))
                        myPlace.sRegion = .Item("Region")
                        Err = False
                        LocationNameErr = ""
                        Last_Location_Str = Location_Name_Str
                        Last_Region_Str = oRegion
                        Last_LocationProperties = myPlace
                        Return myPlace

                    End If
                End With

            Next
            ' The loop exits normally only with the index equal to Rows.Count, so this branch runs
            ' whenever no row matched.
            If LocationIndex = dtLocations.Rows.Count Then
                If ShowMsgBox Then
                    MsgBox(Location_Name_Str & "  No location match. the select place is Jerusalem")
                End If
                Err = True
                LocationNameErr = Location_Name_Str
                myPlace = PlaceDataByNumber(0)
                Return myPlace
            End If
        Else
            Return PlaceDataByNumber(-1)
        End If
        Return myPlace
    End Function

    ''' <summary>
    ''' Same lookup as the overload above, but it searches the embedded 2020 place table, loaded on
    ''' first call; it shares the same cache.
    ''' </summary>
    Public Function NameToLocationProperties(Location_Name_Str As String, oRegion As String, Optional SelectByEnglishName As Boolean = False, Optional ByRef Err As Boolean = False, Optional ByRef LocationNameErr As String = "") As CSS.PlaceProperties
        Dim Cols = True
        Dim myPlace = PlaceDataByNumber(0)
        If DtLocations2020 Is Nothing Then
            DtLocations2020 = ConvertTextToDataTable(My.Resources.res_Fixed_Texts_Dll.WorldPlc_2020)
        End If


        If Last_Location_Str = Location_Name_Str And Last_Region_Str = oRegion Then
            Return Last_LocationProperties
        End If
        Dim LocationIndex As Short

        For LocationIndex = 0 To DtLocations2020.Rows.Count - 1
            With DtLocations2020.Rows(LocationIndex)
                Dim City_Hebrew_str = .Item("Hebrew").ToString
                Dim City_English_str = .Item("English").ToString
                Dim City_oRegion = .Item("Region").ToString
                Dim City_found As Boolean
                Select Case SelectByEnglishName
                    Case Not Cols
                        City_found = Trim(Location_Name_Str) = Trim(City_Hebrew_str) And oRegion = City_oRegion
                    Case Cols
                        City_found = Trim(Location_Name_Str) = Trim(City_English_str) And oRegion = City_oRegion
                End Select
                If City_found Then
                    myPlace.EngName = .Item("English").ToString
                    myPlace.HebName = .Item("Hebrew").ToString
                    myPlace.iHeight = CInt(Val(.Item("PlaceHeight").ToString))
                    myPlace.ConsiderHeightOnSunset = .Item("Consider_Height_On_Sunset")
                    myPlace.Candle_Light_Time = CInt(Val(.Item("Candle_Light_Time").ToString))
                    myPlace.nLatitude = Val(.Item("Latitude"))
                    myPlace.nLongitude = Val(.Item("Longitude"))
                    myPlace.nTimeZone = Val(.Item("TimeZone"))
                    myPlace.sRegion = .Item("Region")
                    Err = False
                    LocationNameErr = ""
                    Last_Location_Str = Location_Name_Str
                    Last_Region_Str = oRegion
                    Last_LocationProperties = myPlace
                    Return myPlace
                End If
            End With
        Next
        If LocationIndex = DtLocations2020.Rows.Count Then
            If ShowMsgBox Then
                MsgBox(Location_Name_Str & "  No location match. the select place is Jerusalem")
            End If
            Err = True
            LocationNameErr = Location_Name_Str
            myPlace = PlaceDataByNumber(0)
            Return myPlace
        Else
            Return myPlace
        End If
    End Function


    ''' <summary>
    ''' Adds, with a default value, each column that older saved tables may lack, so later code can
    ''' read every row field by name.
    ''' </summary>
    Public Sub AddColumnsToTable(ByRef dtZmanim As DataTable)
        AddColumnToTable(dtZmanim, "Hebrew", GetType(String), "")
        AddColumnToTable(dtZmanim, "ID", GetType(String), "")
        AddColumnToTable(dtZmanim, "Text", GetType(String), "")
        AddColumnToTable(dtZmanim, "Region", GetType(String), "")
        AddColumnToTable(dtZmanim, "Lang", GetType(Byte), CByte(1))
        AddColumnToTable(dtZmanim, "Today_Is", GetType(Byte), Zman_Erev_Shabat)
        AddColumnToTable(dtZmanim, "Tommorow_Is", GetType(Byte), Zman_Erev_Shabat)
        AddColumnToTable(dtZmanim, "Details", GetType(String), "")
        AddColumnToTable(dtZmanim, "Comments", GetType(String), "")
        AddColumnToTable(dtZmanim, "RoundRule", GetType(String), "Closest")
        AddColumnToTable(dtZmanim, "From_1_to_7", GetType(Boolean), False)
        AddColumnToTable(dtZmanim, "Earliest", GetType(Boolean), False)
        AddColumnToTable(dtZmanim, "Special_Day", GetType(Byte), Zman_None)
        AddColumnToTable(dtZmanim, "PlaceHeightCal", GetType(Boolean), False)
        AddColumnToTable(dtZmanim, "SpecialLoaction", GetType(Boolean), False)
        AddColumnToTable(dtZmanim, "FilterByRealZman", GetType(Boolean), True)
        AddColumnToTable(dtZmanim, "SubtractMinutesByPlaceDT", GetType(Boolean), False)
        AddColumnToTable(dtZmanim, "ZmanDisplay", GetType(Boolean), True)
    End Sub
    ''' <summary>
    ''' Joins the settings with " | " in the order given by the PR_ index digits;
    ''' GetZmanimFileProperty reads them back by position.
    ''' </summary>
    Public Function ZmanimFileProperties(Location As String, Region As String, SpecialLocation As Boolean, MoladotTimeMode As String, ShortTimeString As Boolean, Special_altitude As Boolean, Consider_Sun_Distance1 As Boolean) As String
        Return Location.ToString & " | " & Region.ToString & " | " & SpecialLocation.ToString & " | " & MoladotTimeMode.ToString & " | " & ShortTimeString.ToString & " | " & Special_altitude.ToString & " | " & Consider_Sun_Distance1.ToString
    End Function

    ''' <summary>
    ''' Uses the first character of ProName as the index: "3_MoladotTimeMode" reads element 3. A
    ''' short or malformed string throws, and the catch sets HasError and returns that property's
    ''' default.
    ''' </summary>
    Public Function GetZmanimFileProperty(ProName As String, AllProperties As String, ByRef HasError As Boolean) As String
        HasError = False
        Dim SPP = Split(AllProperties, " | ")
        Dim I As String = ProName.Chars(0)
        Try
            Return SPP(Val(I))
        Catch ex As Exception
            HasError = True
            Select Case ProName
                Case PR_MoladotTimeMode : Return "Fixed"
                Case PR_ShortTimeString : Return "False"
                Case PR_SpecialAlt : Return "False"
                Case PR_Consider_Sun_Distance : Return "False"
            End Select
            Select Case ProName
                Case PR_Location : Return "ירושלים"
                Case PR_Region : Return "Israel"
                Case PR_SpecialLocation : Return "False"
                Case Else : Return ""
            End Select

        End Try
    End Function
    ''' <summary>
    ''' Input reads a .unizman or .svs file (any other extension gives an empty table). It then
    ''' renames legacy columns, adds missing ones, drops obsolete ones, fills blank fields and
    ''' upgrades True/False in base-time strings. Output saves dt. A missing file returns False;
    ''' other load errors are shown and the function returns True.
    ''' </summary>
    Public Function ZmanimTable_Save_Or_Open(Filename As String, OpenMode As OpenMode, ByRef dt As DataTable, Optional Check_Preserved_Name As Boolean = True) As Boolean
        Dim ShortFile As New FileInfo(Filename)

        Select Case OpenMode
            Case OpenMode.Input
                If Not FileExist(Filename) Then
                    MsgBox("file not found. " & Filename)
                    Return False
                End If
                Try
                    dt = New DataTable
                    Select Case ShortFile.Extension.Replace(".", "").ToLower
                        Case "unizman"
                            OpenSimpleDataTable(Filename, dt)
                        Case "svs"
                            Dim DtSvs As New DataTable
                            OpenGalmeZoSimpleFile(Filename, DtSvs)
                            dt = SvsToUnizman(DtSvs)
                    End Select
                    Try
                        ' The renames run before AddColumnsToTable, so the legacy data become
                        ' Region and Hebrew instead of new empty columns being added beside them.
                        If dt.Columns.Contains("sRegion") Then
                            dt.Columns("sRegion").ColumnName = "Region"
                            dt.AcceptChanges()
                        End If
                        If dt.Columns.Contains("sHebName") Then
                            dt.Columns("sHebName").ColumnName = "Hebrew"
                            dt.AcceptChanges()
                        End If

                    Catch ex As Exception
                        If ShowMsgBox Then MsgBox("ZmanimTable_Save_Or_Open_0" & vbCrLf & ex.Message)
                    End Try
                    AddColumnsToTable(dt)
                    Remove_Column_From_Table(dt, "CandleLightCal")
                    Remove_Column_From_Table(dt, "iCandleLight")
                    Remove_Column_From_Table(dt, "iHeight")
                    Remove_Column_From_Table(dt, "nLatitude")
                    Remove_Column_From_Table(dt, "nLongitude")
                    Remove_Column_From_Table(dt, "nSummer")
                    Remove_Column_From_Table(dt, "nTimeZone")
                    Remove_Column_From_Table(dt, "Seconds_addition_to_Sunrise")
                    Remove_Column_From_Table(dt, "Seconds_addition_to_Sunset")
                    Remove_Column_From_Table(dt, "sName")
                    Remove_Column_From_Table(dt, "UTtime")
                    Remove_Column_From_Table(dt, "sRegion")
                    Remove_Column_From_Table(dt, "sHebName")
                    For I As Short = 0 To dt.Rows.Count - 1
                        Dim r = dt.Rows(I)

                        ' A blank ID takes the row index, so row 3 becomes "0003".
                        If r("ZmanName").ToString = "" Then r("ZmanName") = ""
                        If r("ID").ToString = "" Then r("ID") = Format(I, FormatZmanimID)
                        If Val(r("FixedMinutesAddition").ToString) = 0 Then r("FixedMinutesAddition") = 0
                        If Val(r("RelativeHoursAddition").ToString) = 0 Then r("RelativeHoursAddition") = 0
                        If Val(r("RelHoursForDay").ToString) = 0 Then r("RelHoursForDay") = 0
                        If r("ViewOption").ToString = "" Then r("ViewOption") = ""
                        If r("Lang").ToString = "" Then r("Lang") = CByte(1)
                        If r("Today_Is").ToString = "" Then r("Today_Is") = Zman_Erev_Shabat
                        If r("Tommorow_Is").ToString = "" Then r("Tommorow_Is") = Zman_Erev_Shabat
                        ' Older strings held True/False in the three-state field; this rewrites
                        ' them to enum names that CovertStringToThreeState understands.
                        r("BaseTime_Properties") = ConvertBoolTo3State(r("BaseTime_Properties").ToString)
                        r("StartTime_Properties") = ConvertBoolTo3State(r("StartTime_Properties").ToString)
                        r("EndTime_Properties") = ConvertBoolTo3State(r("EndTime_Properties").ToString)

                        r = Nothing

                    Next
                    ZmanimTableChangedDll = False
                Catch ex As Exception
                    If ShowMsgBox Then MsgBox("ZmanimTable_Save_Or_Open_1" & vbCrLf & ex.Message)
                End Try


            Case OpenMode.Output
                Try
                    If ZmanimTableChangedDll Then dt.AcceptChanges()
                    SaveSimpleDataTable(Filename, dt)
                    ZmanimTableChangedDll = False
                    Return True
                Catch ex As Exception
                    If ShowMsgBox Then MsgBox("ZmanimTable_Save_Or_Open" & vbCrLf & ex.Message)
                    Return False
                End Try

        End Select
        Return True
    End Function

    ''' <summary>
    ''' Acts only on strings with fewer than six fields, where no HasMaxTime field exists. The first
    ''' "True" found wins, so "Sunset/0/-0.833/True" becomes ".../Checked"; otherwise "False"
    ''' becomes "Unchecked". Six-field strings are left as they are.
    ''' </summary>
    Private Function ConvertBoolTo3State(str As String) As String
        If Split(str, "/").Length < 6 Then
            If str.Contains("True") Then
                Return str.Replace("True", "Checked")
            ElseIf str.Contains("False") Then
                Return str.Replace("False", "Unchecked")
            End If
        End If
        Return str
    End Function
    ''' <summary>
    ''' Builds a zmanim table from text, adds the Hebrew and Region columns and drops the obsolete
    ''' place columns.
    ''' </summary>
    Public Function Zmanim_Table_From_String(Str As String) As DataTable
        Dim dt As New DataTable
        dt = ConvertTextToDataTable(Str)
        AddColumnToTable(dt, "Hebrew", GetType(String), "")
        AddColumnToTable(dt, "Region", GetType(String), "")
        Remove_Column_From_Table(dt, "CandleLightCal")
        Remove_Column_From_Table(dt, "iCandleLight")
        Remove_Column_From_Table(dt, "iHeight")
        Remove_Column_From_Table(dt, "nLatitude")
        Remove_Column_From_Table(dt, "nLongitude")
        Remove_Column_From_Table(dt, "nSummer")
        Remove_Column_From_Table(dt, "nTimeZone")
        Remove_Column_From_Table(dt, "Seconds_addition_to_Sunrise")
        Remove_Column_From_Table(dt, "Seconds_addition_to_Sunset")
        Remove_Column_From_Table(dt, "sName")
        Return dt
    End Function

    ''' <summary>
    ''' Checks for the column first because Columns.Remove by name throws when the column does not
    ''' exist.
    ''' </summary>
    Public Sub Remove_Column_From_Table(ByRef Dt As DataTable, ColumnName As String)
        Dim I As Short
        Dim Found As Boolean = False
        For I = 0 To Dt.Columns.Count - 1
            If ColumnName = Dt.Columns(I).ColumnName Then
                Found = True
                Exit For
            End If
        Next
        If Found Then
            Dt.Columns.Remove(ColumnName)
        End If
    End Sub
    ''' <summary>
    ''' Computes one row's time: base time plus fixed minutes, plus RelativeHoursAddition × (end −
    ''' start)/RelHoursForDay, then filtered by day type. It returns 0 for a bad index or table,
    ''' 1.0E+89 when the base time has no tabulated value, and −1.0E−18 when the filter rejects the
    ''' day. Other exceptions are swallowed, returning the partial Zman_JD.
    ''' </summary>
    Public Function CalculateZmanFun(JD As Double,
                             SelectZmanIndex As Short,
                             dtZmanim As DataTable,
                             MasterPlace As CSS.PlaceProperties, dtLocations As DataTable, AddDays As Short,
                                      Optional AllwaysShow As Boolean = False, Optional Details As String = "") As Double


        Dim Zman_JD As Double = 0
        If SelectZmanIndex < 0 Then Return 0
        If dtZmanim Is Nothing Then Return 0
        If SelectZmanIndex > dtZmanim.Rows.Count - 1 Then Return 0
        Dim MyPlace As CSS.PlaceProperties
        Dim Stpos As CSS.BaseTime
        Dim Endpos As CSS.BaseTime
        Dim StartTimePos As CSS.BaseTime
        Dim FixedMinutesAddition As Single

        Dim dtRow = dtZmanim.Rows(SelectZmanIndex)
        Try
            With dtZmanim.Rows(SelectZmanIndex)

                ' A special-location row uses its own Hebrew name and Region instead of
                ' MasterPlace.
                If .Item("SpecialLoaction").ToString = "True" Then
                    MyPlace = NameToLocationProperties(.Item("Hebrew").ToString, .Item("Region").ToString, False, dtLocations)
                Else
                    MyPlace = MasterPlace
                End If
                Stpos = Convert_String_To_BaseTime(.Item("BaseTime_Properties").ToString)
                Endpos = Convert_String_To_BaseTime(.Item("EndTime_Properties").ToString)
                StartTimePos = Convert_String_To_BaseTime(.Item("StartTime_Properties").ToString)
                Dim Av_Type = Stpos.Type
                Stpos.JD = CalcBaseTime(JD, Stpos, MyPlace, Details)
                ' The sentinel is returned before offsets are added, so callers still recognise
                ' it.
                If Stpos.JD = 1.0E+89 Then Return 1.0E+89
                ' Start and end anchors are computed only when a relative-hours term will use
                ' them.
                If .Item("RelativeHoursAddition") <> 0 Then
                    Endpos.JD = CalcBaseTime(JD, Endpos, MyPlace, Details)
                    StartTimePos.JD = CalcBaseTime(JD, StartTimePos, MyPlace, Details)

                End If

                ' This option replaces the row's fixed minutes with the place's candle-lighting
                ' minutes, negated.
                If .Item("SubtractMinutesByPlaceDT") = True Then
                    FixedMinutesAddition = -MyPlace.Candle_Light_Time
                Else
                    FixedMinutesAddition = CSng(.Item("FixedMinutesAddition"))
                End If
                ' Writes 1 back into the row itself, so the division below never uses zero; this
                ' also marks the row as changed.
                If .Item("RelHoursForDay") = 0 Then
                    .Item("RelHoursForDay") = 1
                End If
                ' Minutes to days: −18 gives −0.0125.
                Zman_JD = Stpos.JD + FixedMinutesAddition / 1440
                If .Item("RelativeHoursAddition") <> 0 Then
                    ' With a start of 5:00, an end of 19:00 (14 hours), RelHoursForDay 12 and
                    ' RelativeHoursAddition 3, this adds 3 × 14/12 = 3.5 hours.
                    Zman_JD += .Item("RelativeHoursAddition") * (Endpos.JD - StartTimePos.JD) / .Item("RelHoursForDay")
                End If
                If AllwaysShow = False Then

                    Dim FilterJD As Double
                    ' The day is judged either by the requested JD minus AddDays (the master day)
                    ' or by the computed time itself; the latter moves a time after local midnight
                    ' onto the next date.
                    If .Item("FilterByRealZman") = False Then
                        FilterJD = JD - AddDays
                        If Av_Type = Av_Yesterday_Sunset Then
                            Av_Type = Av_Yesterday_Sunset
                        End If
                    Else
                        FilterJD = Zman_JD
                        If Av_Type = Av_Yesterday_Sunset Then
                            Av_Type = Av_Yesterday_Sunset
                        End If
                    End If
                    Dim JD_Civil_Fileter = JdToCivilDate(FilterJD, MyPlace.nSummer + MyPlace.nTimeZone)
                    ' The row's Today_Is and Tommorow_Is codes are tested against that civil date;
                    ' a miss returns −1.0E−18.
                    Dim find = CheckTodayTomorrow(.Item("Today_Is"), .Item("Tommorow_Is"), JD_Civil_Fileter, MyPlace, FilterJD, False)
                    If Not find Then
                        Return -1.0E-18
                    End If
                End If
            End With
        Catch ex As Exception
            ex = ex
        End Try

        Return Zman_JD


    End Function

End Module
