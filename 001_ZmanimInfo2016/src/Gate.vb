' Wraps this program's zmanim computations behind one class. The constructor loads the world place
' table and the day-description dictionary from resources. ZmanimTable then picks a times template
' by method name, and Gate hands that template, with a Julian day and a place, to a cContent
' instance for daily or yearly tables. Hebrew-date conversion and several other table requests are
' forwarded to modules. The constructor must finish before HebLocationName or Content_Daily_Times,
' which read dtLocations. The modGalmeZoSimple module keeps an editable table of sixteen named
' times plus a trailing settings row, saves and loads it as .svs text, and converts it into a full
' times table built from an embedded base table.
Option Explicit On
Imports CSS
Imports System.IO

Public Class Gate
    Dim P As String = "٠١٢٣٤٥٦٧٨٩" 'just for a mark - do not delete


#Region "members"
    ''' <summary>
    ''' Every daily and yearly content table comes from this one cContent instance; Gate only passes
    ''' it the Julian day, the place and the template.
    ''' </summary>
    Private clsContent1 As New cContent
    Private MyHebLocationName As String

    ''' <summary>
    ''' Filled from the WorldPlc resource by the constructor; HebLocationName looks names up in it
    ''' and Content_Daily_Times passes it on, so both rely on construction having finished.
    ''' </summary>
    Public dtLocations As New DataTable
    Private MyPassword As String = ""

    ''' <summary>
    ''' These values are the method names ZmanimTable and ZmanimTableStr accept; M_Techunot_Hashana
    ''' has no case in either Select, so it gets the Ashkenazi template like any unknown name.
    ''' </summary>
    Public Const M_Ashkenazi As String = "Ashkenazi"
    Public Const M_Chabad_Mechon_Halacha As String = "Chabad_Mechon_Halacha"
    Public Const M_Nedarim_Plus As String = "Nedarim_Plus"
    Public Const M_GalmeZo2020 As String = "חזון_שמים"
    Public Const M_Ashkenazi_Short As String = "Ashkenazi_Short"
    Public Const M_Sefaradi As String = "Sefaradi"
    Public Const M_Europe As String = "Europe"
    Public Const M_Tokatzinski As String = "Tokatzinski"
    Public Const M_Levana As String = "Levana"
    Public Const M_HaKotel As String = "HaKotel"
    Public Const M_Kise_Rachamim As String = "Kise_Rachamim"
    Public Const M_Temanim As String = "Temanim"
    Public Const M_Techunot_Hashana As String = "תכונות השנה"

    Public Function GetDayNamesString() As String
        Return My.Resources.res_Fixed_Texts_Dll.Day_Description
    End Function
    ''' <summary>
    ''' Starts as place number 0 from the constructor and is replaced each time HebLocationName is
    ''' set.
    ''' </summary>
    Public Shadows MySP As CSS.PlaceProperties
    Private mySpecialZmanimFileName As String = ""
    Public Property prSpecialZmanimFileName As String
        Get
            Return mySpecialZmanimFileName
        End Get
        Set(value As String)
            mySpecialZmanimFileName = value

            ' The file is read and split on CRLF into the shared SpecialZmanimArr; if reading
            ' throws, the error is dropped, the new name is still kept, and SpecialZmanimArr keeps
            ' its previous lines.
            Try
                SpecialZmanimArr = Split(OpenUnicodeTextFile(mySpecialZmanimFileName), vbCrLf)
            Catch ex As Exception

            End Try

        End Set
    End Property
    Public Property prSpecialSunriseFileName22 As String
        Get
            Return ModCivilDate.mySpecialSunriseFileName22
        End Get
        Set(value As String)
            ' The name lives in a module field, so setting it through any Gate instance changes it
            ' for all of them.
            ModCivilDate.mySpecialSunriseFileName22 = value
        End Set
    End Property
#End Region

    Friend ReadOnly Property GetPassword As String
        Get
            Return MyPassword
        End Get
    End Property

#Region "Location"
    Default Friend Property HebLocationName(Region As String) As String
        Get
            Return MyHebLocationName
        End Get
        Set(value As String)
            MyHebLocationName = value
            ' Region is used only here; the getter ignores it and returns the last name set.
            ' Setting a name rebuilds MySP by searching dtLocations, so it needs the table the
            ' constructor loads.
            MySP = NameToLocationProperties(MyHebLocationName, Region, False, dtLocations, False, False, "")
        End Set
    End Property


    Public Function G_Year_Data(Jd As Double, TP As PlaceProperties) As DataTable
        Return clsContent1.Content_YearData(Jd, TP)
    End Function
#End Region 'Location


    Public Function Content_Daily_Times(MyDate As Date, MethodName As String,
                                        MasterPlace As PlaceProperties,
                                        TextLanguage As Byte) As DataTable

        Dim dtDailyTimes As New DataTable
        Dim dt_Local_Template As DataTable

        ' The template rows chosen by method name decide which times are computed; the Julian day
        ' below uses the standard time zone only, without MasterPlace.nSummer.
        dt_Local_Template = Me.ZmanimTable(MethodName)

        Dim JD As Double
        JD = Me.DateToJulDay(MyDate, MasterPlace.nTimeZone)

        Return clsContent1.Content_DailyTimes_For_Website(JD, MasterPlace, dt_Local_Template, TextLanguage,
                                                          dtLocations, 1099511627776L)


    End Function
    Public Function ZmanimTable(MethodName As String) As DataTable

        Dim dt_Local_Template As New DataTable
        ' Each case parses an embedded text resource into rows, and AddColumnsToTable then adds
        ' the extra columns; ZmanimTableStr repeats this same mapping, so a new method needs a
        ' case in both.
        Select Case MethodName
            Case M_Chabad_Mechon_Halacha
                dt_Local_Template = ConvertTextToDataTable(My.Resources.res_Zmanim.Chabad_Mechon_Halacha)
            Case M_Nedarim_Plus
                dt_Local_Template = ConvertTextToDataTable(My.Resources.res_Zmanim.Nedarim_Plus)
            Case M_Ashkenazi
                dt_Local_Template = ConvertTextToDataTable(My.Resources.res_Zmanim.Ashkenazi)
            Case M_Ashkenazi_Short
                dt_Local_Template = ConvertTextToDataTable(My.Resources.res_Zmanim.Ashkenazi_Short)
            Case M_Sefaradi
                dt_Local_Template = ConvertTextToDataTable(My.Resources.res_Zmanim.Sefaradi)
            Case M_GalmeZo2020
                dt_Local_Template = ConvertTextToDataTable(My.Resources.res_Zmanim.galmezo2020)
            Case M_Europe
                dt_Local_Template = ConvertTextToDataTable(My.Resources.res_Zmanim.Europe)
            Case M_Tokatzinski
                dt_Local_Template = ConvertTextToDataTable(My.Resources.res_Zmanim.Tokatzinski)
            Case M_Levana
                dt_Local_Template = ConvertTextToDataTable(My.Resources.res_Zmanim.Levana)

            Case M_HaKotel
                dt_Local_Template = ConvertTextToDataTable(My.Resources.res_Zmanim.HaKotel)
            Case M_Kise_Rachamim
                dt_Local_Template = ConvertTextToDataTable(My.Resources.res_Zmanim.Kise_Rachamim)
            Case M_Temanim
                dt_Local_Template = ConvertTextToDataTable(My.Resources.res_Zmanim.Temanim)
            Case Else
                ' Unknown or empty names, including M_Techunot_Hashana, fall back to the Ashkenazi
                ' template rather than failing.
                dt_Local_Template = ConvertTextToDataTable(My.Resources.res_Zmanim.Ashkenazi)
        End Select
        AddColumnsToTable(dt_Local_Template)
        Return dt_Local_Template
    End Function

    ''' <summary>
    ''' The template text of a method, as ZmanimTable reads it; an unknown name gets the Ashkenazi
    ''' text.
    ''' </summary>
    Public Function ZmanimTableStr(MethodName As String) As String

        Dim dt_str As String
        Select Case MethodName
            Case M_Chabad_Mechon_Halacha
                dt_str = My.Resources.res_Zmanim.Chabad_Mechon_Halacha
            Case M_Nedarim_Plus
                dt_str = My.Resources.res_Zmanim.Nedarim_Plus
            Case M_Ashkenazi
                dt_str = My.Resources.res_Zmanim.Ashkenazi
            Case M_Ashkenazi_Short
                dt_str = My.Resources.res_Zmanim.Ashkenazi_Short
            Case M_Sefaradi
                dt_str = My.Resources.res_Zmanim.Sefaradi
            Case M_GalmeZo2020
                dt_str = My.Resources.res_Zmanim.galmezo2020
            Case M_Europe
                dt_str = My.Resources.res_Zmanim.Europe
            Case M_Tokatzinski
                dt_str = My.Resources.res_Zmanim.Tokatzinski
            Case M_Levana
                dt_str = My.Resources.res_Zmanim.Levana

            Case M_HaKotel
                dt_str = My.Resources.res_Zmanim.HaKotel
            Case M_Kise_Rachamim
                dt_str = My.Resources.res_Zmanim.Kise_Rachamim
            Case M_Temanim
                dt_str = My.Resources.res_Zmanim.Temanim
            Case Else
                dt_str = My.Resources.res_Zmanim.Ashkenazi
        End Select
        Return dt_str
    End Function


#Region "Date conversion"

    Public Sub New(Password As String)

        ' The password check comes first; the place table and the day-description dictionary are
        ' then loaded from resources once per Gate.
        Check_Password(Password)
        MySP = PlaceDataByNumber(0)
        dtLocations = ConvertTextToDataTable(My.Resources.res_Fixed_Texts_Dll.WorldPlc)
        dtDescriptionDictionary = ConvertTextToDataTable(My.Resources.res_Fixed_Texts_Dll.Day_Description)
        dvDescriptionDictionary = dtDescriptionDictionary.DefaultView
        ' DataView.Find and FindRows search by the Sort columns, so ordering by Source lets the
        ' dictionary be looked up by that column.
        dvDescriptionDictionary.Sort = "Source"

    End Sub


    Public Function DateToHebrew_Date(CivilDate As Date, TimeZone As Single) As Hebrew_Date
        Return ModHebDate.DateToHebrew_Date(CivilDate, TimeZone)
    End Function

    Public Function JulDayToDate(JD As Double, TimeZone As Single) As Date
        Return ModCivilDate.JdToDate(JD, TimeZone)
    End Function

    Public Function DateToJulDay(MyDate As Date, TimeZone As Single) As Double
        Dim JD As Double
        ' TotalHours carries minutes and seconds as a fraction, e.g. 18:30 gives 18.5.
        Dim MyHour As Double = MyDate.TimeOfDay.TotalHours
        ' The added 0.000001 hour (3.6 ms, far below any displayed second) keeps a midnight inside its
        ' own day; a smaller step is lost in a Julian day of about 2.46 million.
        LDTNJD(JD, TimeZone, 0.0, MyDate.Year, MyDate.Month, MyDate.Day, MyHour + 0.000001)

        Return JD
    End Function


    Public Function VersionMajor() As String
        Return 8
    End Function
    Public Function DateToHebDate(myDate As Date, TimeZone As Single) As CSS.Hebrew_Date
        Return DateToHebrew_Date(myDate, TimeZone)
    End Function
#End Region

    Public Function Keriah_Pereq_Pasuq(MyHebDate As CSS.Hebrew_Date, Chool As Boolean, TimeZone As Single, Eng As Boolean,
                                       Mukafin As Boolean) As DataTable

        Return ModHebDate.Keriah_Pereq_Pasuq(MyHebDate, Chool, TimeZone, Eng, Mukafin)

    End Function

    Public Function DataNewViews(HYear As Short, TP As PlaceProperties, InterfaceLang As Byte) As DataTable
        Return modKiddush.DataNewViews(HYear, TP, InterfaceLang)
    End Function
    Public Function GetDtLocations() As DataTable
        Return Me.dtLocations
    End Function
    Public Function GetDtLocationsString() As String
        ' This returns the WorldPlc_2020 text, a different resource from the WorldPlc text the
        ' constructor parses into dtLocations.
        Return My.Resources.res_Fixed_Texts_Dll.WorldPlc_2020
    End Function
    Public Function CurrentMoonAndSunTable(JD As Double, TP As PlaceProperties, ByRef ContentList() As String,
                                           CheckedList() As Boolean, InterfaceLang As Byte) As DataTable

        Return modKiddush.DataCurrentMoonAndSunData(JD, TP, ContentList, CheckedList, InterfaceLang)
    End Function

    Public Function Sunrise_Midday_Sunset_Strings(MyDate As CSS.Civil_Date, TP As CSS.PlaceProperties) As String()
        Dim StrArray(2) As String
        ' -0.833 degrees is the conventional sun altitude for rise and set, allowing for
        ' refraction and the sun's radius.
        Dim Sunrise As Double, Noon As Double, Sunset As Double, SunAngle As Single = -0.833
        Dim JD As Double


        ' The summer offset is added to the time zone both here and when formatting, so the
        ' strings are local clock times; with nTimeZone 2 and nSummer 1, both conversions shift by
        ' 3 hours.
        JD = CivilDateToJD(MyDate, TP.nSummer + TP.nTimeZone)
        Sunrise = Set_Rise_JD(JD, TP, "Sun", SunAngle, "Rising", "Nearest")
        Sunset = Set_Rise_JD(JD, TP, "Sun", SunAngle, "Setting", "Nearest")
        Noon = Transit_JD(JD, TP, "Sun", False)


        ' Index 0 gets sunrise, 1 noon and 2 sunset, each formatted from its Julian day with the
        ' same offset used to build JD.
        StrArray(0) = JdToTime(Sunrise, TP.nTimeZone + TP.nSummer, "HH:mm:ss")
        StrArray(1) = JdToTime(Noon, TP.nTimeZone + TP.nSummer, "HH:mm:ss")
        StrArray(2) = JdToTime(Sunset, TP.nTimeZone + TP.nSummer, "HH:mm:ss")


        Return StrArray

    End Function
End Class

#Region "GalmeZoSimple"

Module modGalmeZoSimple
    ''' <summary>
    ''' Sixteen default time names in a fixed order; CreateNewSvsTable makes one row per entry, and
    ''' SvsToUnizman picks special handling by row position (3 to 6, 9, 10 and 11), so reordering
    ''' this list changes which rows get it.
    ''' </summary>
    Dim ZmanimArr() As String = {"עה״ש", "זמן טו״ת", "זריחה", "סזק״ש מג״א", "סזק״ש גר״א", "סז״ת מג״א", "סז״ת גר״א", "חצות",
                                 "מנחה גדולה", "מנחה קטנה", "פלג המנחה", "הדלקת נרות", "שקיעה", "צה״כ לקולא", "צה״כ", "רבינו תם"}
    Public Function getZmanimNames() As String()
        ' The module's own array is returned, not a copy, so a caller that changes an element also
        ' changes the names later default tables are built with.
        Return ZmanimArr
    End Function
    Public dtGalmeZoSimple As DataTable
    ''' <summary>
    ''' Column names of a GalmeZoSimple table. Its last row is not a time but holds the settings
    ''' string in its first column, so loops over times stop one row early to skip it.
    ''' </summary>
    Public Const svs_Name As String = "Name"
    Public Const svs_ViewName As String = "ViewName"
    Public Const svs_First As String = "Fisrt"
    Public Const svs_Last As String = "Last"
    Public Const svs_RelativeHours As String = "RelativeHours"
    Public Const svs_Add As String = "Add"
    Public Const svs_isNext As String = "isNext" ' if 24H if the closest 
    Public Const svs_Desc As String = "Desc"
    Public Const svs_Media As String = "Media"
    Public Const svs_WithMedia As String = "WithMedia"
    ''' <summary>
    ''' Separator between the six fields of the settings string; the spaces are part of it, so Split
    ''' in StrToSvsData needs exactly this text.
    ''' </summary>
    Public Const SvsSepStr = " | "
    Public Sub SaveGalmeZoSimpleFile(FileName As String, DT As DataTable)
        Dim str As String = ConvertDataTableToStringWithoutTypes(DT)
        ' A blank serialization returns before writing, so an existing file is not replaced with
        ' empty text.
        If str.Trim.Length = 0 Then Return
        SaveUnicodeTextFile(FileName, str)
    End Sub
    Public Sub OpenGalmeZoSimpleFile(FileName As String, ByRef Dt As DataTable)
        Dim FI As New FileInfo(FileName)
        Dim str As String
        ' Only an existing file with a .svs extension, in any letter case, is read; anything else
        ' gives a fresh default table from CreateNewSvsTable.
        If FI.Exists And FI.Extension.ToLower = ".svs" Then
            Try
                str = ModFiles.OpenUnicodeTextFile(FileName)
                ' Empty file content leaves Dt as the caller passed it.
                If str = "" Or str Is Nothing Then Exit Sub
                ' The caller's previous table has its rows cleared before Dt is pointed at the
                ' newly parsed table.
                If Not (Dt Is Nothing) Then Dt.Clear()
                Dt = ConvertStringToDataTableWithoutTypes(str)
                ' Each added column gets the default given here; the loop below and SvsToUnizman
                ' read these columns.
                AddColumnToTable(Dt, svs_RelativeHours, GetType(String), "0")
                AddColumnToTable(Dt, svs_isNext, GetType(String), "True")
                AddColumnToTable(Dt, svs_WithMedia, GetType(String), "False")
                AddColumnToTable(Dt, svs_ViewName, GetType(String), "")

                ' Stops at Count - 2 to leave the settings row alone. Val keeps only the leading
                ' number of Add, so "15 min" becomes "15" and an empty cell becomes "0"; a blank
                ' ViewName takes the row's Name.
                For index As Short = 0 To Dt.Rows.Count - 2
                    Dt.Rows(index)(svs_Add) = Val(Dt.Rows(index)(svs_Add)).ToString
                    If Dt.Rows(index)(svs_ViewName).ToString.Trim = "" Then
                        Dt.Rows(index)(svs_ViewName) = Dt.Rows(index)(svs_Name)
                    End If
                Next
            Catch ex As Exception
                ' A parse error is shown in a message box, and Dt keeps whatever it held at that
                ' point.
                MsgBox(ex.Message, , "OpenGalmeZoSimpleFile")
            End Try
        Else
            Dt = CreateNewSvsTable()
        End If

    End Sub
    Public Function CreateNewSvsTable() As DataTable
        ' Name is added as the first column, so the settings string stored in it below sits in
        ' column 0, where SvsToUnizman reads it.
        Dim Dt As New DataTable
        With Dt
            .Columns.Add(svs_Name, GetType(String))
            .Columns.Add(svs_ViewName, GetType(String))
            .Columns.Add(svs_First, GetType(String))
            .Columns.Add(svs_Last, GetType(String))
            .Columns.Add(svs_RelativeHours, GetType(String))
            .Columns.Add(svs_Desc, GetType(String))
            .Columns.Add(svs_Add, GetType(String))
            .Columns.Add(svs_Media, GetType(String))
            .Columns.Add(svs_WithMedia, GetType(String))
            .Columns.Add(svs_isNext, GetType(String))
            For index As Short = 0 To ZmanimArr.Length - 1
                Dim NewRow1 As DataRow = Dt.NewRow
                NewRow1(svs_Name) = ZmanimArr(index)
                NewRow1(svs_ViewName) = ZmanimArr(index)
                NewRow1(svs_First) = ""
                NewRow1(svs_Last) = ""
                NewRow1(svs_Desc) = ""
                NewRow1(svs_Add) = "0"
                NewRow1(svs_RelativeHours) = "0"
                NewRow1(svs_Media) = ""
                NewRow1(svs_WithMedia) = False
                NewRow1(svs_isNext) = "True"
                Dt.Rows.Add(NewRow1)
            Next
            .TableName = "GalmeZoSimple"
        End With
        ' The settings row is added after the time rows; with the arguments below it holds
        ' "H24orH12 | True | Igul_Lechoomra | False | MetodName | None".
        Dt.Rows.Add()
        Dim str As String = ""
        SvsDataToStr(str, True, False, "None")
        Dt.Rows(Dt.Rows.Count - 1)(svs_Name) = str
        Return Dt
    End Function
    Public Sub StrToSvsData(ByVal str As String, ByRef H24orH12 As Boolean, ByRef Igul_Lechoomra As Boolean,
                            ByRef MetodName As String)
        Dim arr() As String = Split(str, SvsSepStr)
        ' A string from SvsDataToStr splits into six parts, with labels at even positions and
        ' values at 1, 3 and 5; any other count gives True, True and "No_Name". CBool throws if a
        ' value is not Boolean text.
        If arr.Length = 6 Then
            H24orH12 = CBool(arr(1))
            Igul_Lechoomra = CBool(arr(3))
            MetodName = arr(5)
        Else
            H24orH12 = True
            Igul_Lechoomra = True
            MetodName = "No_Name"
        End If
    End Sub
    Public Sub SvsDataToStr(ByRef str As String, H24orH12 As Boolean,
                            Igul_Lechoomra As Boolean, MetodName As String)
        str = "H24orH12" & SvsSepStr & H24orH12.ToString &
               SvsSepStr & "Igul_Lechoomra" & SvsSepStr & Igul_Lechoomra.ToString &
               SvsSepStr & "MetodName" & SvsSepStr & MetodName.ToString
    End Sub

    ''' <summary>
    ''' Turns a GalmeZoSimple table into a full times table, one row per time row, using the base
    ''' table resource for each time's properties.
    ''' </summary>
    Public Function SvsToUnizman(dtSvs As DataTable) As DataTable
        Dim UnizmanTable As New DataTable
        Dim bytes As Byte() = My.Resources.res_Zmanim.הקובץ_המרכזי 'open from RAM
        Dim str_Table As String = System.Text.Encoding.UTF8.GetString(bytes)
        ' The settings come from column 0 of the last row, which is Name in a table from
        ' CreateNewSvsTable.
        Dim str As String = CStr(dtSvs.Rows(dtSvs.Rows.Count - 1)(0))
        Dim Ef, Ei As Short
        Dim [Next] As Boolean
        Dim H24orH12, Igul_Lechoomra As Boolean
        Dim MetodName As String = ""
        StrToSvsData(str, H24orH12, Igul_Lechoomra, MetodName)
        Try
            ' ASCII double quotes in the base table become ״ so its names match spellings that use
            ' ״, as ZmanimArr does.
            str_Table = str_Table.Replace("""", "״")
            Dim BaseZmanView As DataView = ConvertTextToDataTable(str_Table).DefaultView 'send to a function that import the text resourse
            ' Sorting by ZmanName lets Find locate base rows by the First and Last names stored in
            ' each time row.
            BaseZmanView.Sort = "ZmanName"
            UnizmanTable = CreateNewDtZmanim()
            UnizmanTable.Rows.Clear()
            For index As Short = 0 To dtSvs.Rows.Count - 2
                UnizmanTable.Rows.Add(GetDefaultZmanimRow(UnizmanTable))
                ' Find returns -1 for a name not in the base table, and indexing the view with it
                ' throws; the Catch then ends the loop, and the rows built so far are returned.
                Ef = BaseZmanView.Find(dtSvs.Rows(index)(svs_First))
                Ei = BaseZmanView.Find(dtSvs.Rows(index)(svs_Last))
                [Next] = CBool(dtSvs.Rows(index)(svs_isNext))

                With UnizmanTable.Rows(index)
                    .Item("ZmanName") = dtSvs.Rows(index)(svs_ViewName)
                    ' ID is the row position padded to four digits, so 7 gives "0007".
                    .Item("ID") = Format(index, "0000")
                    .Item("BaseTime_Properties") = BaseZmanView(Ef)("BaseTime_Properties")
                    .Item("RelativeHoursAddition") = dtSvs.Rows(index)(svs_RelativeHours)
                    .Item("RelHoursForDay") = 12
                    ' The row's own isNext is combined with the table-wide rounding and clock
                    ' settings read from the settings row.
                    .Item("ViewOption") = "Time/" + ViewOptionFun([Next], Igul_Lechoomra, H24orH12)
                    If dtSvs.Rows(index)(svs_WithMedia).ToString.ToLower = "true" Then
                        .Item("Comments") = dtSvs.Rows(index)(svs_Media)
                    Else
                        .Item("Comments") = ""
                    End If
                    ' Row 11, "הדלקת נרות" in the default order, takes its minutes from Add,
                    ' negated, so Add "20" gives -20; every other row keeps the base table's
                    ' FixedMinutesAddition and ignores Add.
                    If index = 11 Then
                        .Item("FixedMinutesAddition") = -Val(dtSvs.Rows(index)(svs_Add))
                    Else
                        .Item("FixedMinutesAddition") = BaseZmanView(Ef)("FixedMinutesAddition")
                    End If
                    Select Case index
                        'case 2 , 11 : It's NOT like that.
                        Case 3 To 6, 9, 10
                            ' At these positions the base row of First also becomes the start and
                            ' the base row of Last the end; at other positions only First is used,
                            ' and Last is ignored.
                            .Item("StartTime_Properties") = BaseZmanView(Ef)("BaseTime_Properties")
                            .Item("EndTime_Properties") = BaseZmanView(Ei)("BaseTime_Properties")
                    End Select

                End With
            Next index
        Catch ex As Exception
            Dim o = ex
        End Try
        Return UnizmanTable
    End Function
    ''' <summary>
    ''' With IsLeChoomra False the result is a closest-minute option, and IsNext is ignored; with
    ''' True, IsNext chooses next or previous minute. Is24H chooses 24h or 12h, so (False, True,
    ''' True) gives "24h Previous mintue".
    ''' </summary>
    Private Function ViewOptionFun(IsNext As Boolean, IsLeChoomra As Boolean, Is24H As Boolean) As String
        Select Case IsLeChoomra
            Case False
                Select Case Is24H
                    Case True
                        Return "24h Closest minute"
                    Case False
                        Return "12h Closest minute"
                    Case Else
                        Return ""
                End Select
            Case True
                Select Case Is24H
                    Case True
                        Select Case IsNext
                            Case True
                                Return "24h Next minute"
                            Case False
                                Return "24h Previous mintue"
                            Case Else
                                Return ""
                        End Select
                    Case False
                        Select Case IsNext
                            Case True
                                Return "12h Next minute"
                            Case False
                                Return "12h Previous mintue"
                            Case Else
                                Return ""
                        End Select
                    Case Else
                        Return ""
                End Select
            Case Else
                Return ""
        End Select
    End Function

End Module

#End Region
