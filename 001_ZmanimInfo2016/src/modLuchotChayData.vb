' Merges many per-city .Luchot tables into one flat table of daily times, keyed by rise/set,
' location, region and civil date, and looks times up in that table. ConvertFilesToOneDatabase
' resets the table and feeds each .Luchot file in a folder through AddFileToDatabase, which parses
' city, region, year and rise/set from the file name. Luchot_Chay_Add_Table_to_Database then turns
' each cell into one row, and the result is saved as LuchotChayData.txt. The module-level table
' and its sorted view are shared state: the sort order set when the table is created must match
' the key order that each Find uses. GetLuchotChayDataTimeSpan loads the table on first use and
' falls back to earlier years when a date is absent.
Option Strict On


Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports CSS

Public Module modLuchotChayData
    ''' <summary>
    ''' dvLuchotChayData is the sorted default view of dtLuchotChayData; rows are added and searched
    ''' through it.
    ''' </summary>
    Private dtLocationsCodes As DataTable, dvLocationsCodes As DataView, dtLuchotChayData As DataTable, dvLuchotChayData As DataView 'Used to convert Luchot Chay Files to one D/B table
    Public Const lcd_Rise_Set As String = "Rise_Set", lcd_Location As String = "Location", lcd_Location_Code As String = "Location_Code", lcd_Region As String = "Region", lcd_HebDay As String = "HebDay", lcd_HebMonth As String = "HebMonth", lcd_HebAdar As String = "HebAdar", lcd_HebYear As String = "HebYear",
           lcd_CivilDay As String = "CivilDay", lcd_CivilMonth As String = "CivilMonth", lcd_CivilYear As String = "CivilYear", lcd_Time As String = "Time"
    Public MainLuchotChayDataPath As String
    Public Const FN_LuchotChayData As String = "LuchotChayData.txt"

    Public Sub ConvertFilesToOneDatabase(selLuchotChaySourcePath As String, ByRef SelLuchotChayDataPath As String)
        MainLuchotChayDataPath = SelLuchotChayDataPath
        Dim LuchotChayDir As New DirectoryInfo(selLuchotChaySourcePath)
        ' If the source folder doesn't exist, nothing is reset or written.
        If Not LuchotChayDir.Exists Then Exit Sub

        CreateNewDtLuchotChayData()
        Dim LuchotChayFiles() As FileInfo = LuchotChayDir.GetFiles
        For I As Int16 = 0 To CShort(LuchotChayFiles.Length - 1)
            ' Only files whose extension equals Luchot_Chay_Ext are read; other files in the
            ' folder are skipped.
            If LuchotChayFiles(I).Extension = Luchot_Chay_Ext Then AddFileToDatabase(LuchotChayFiles(I).FullName)
        Next 'I
        SaveLargeSimpleDataTable(MainLuchotChayDataPath + "\LuchotChayData.txt", dtLuchotChayData)
    End Sub

    Public Sub AddFileToDatabase(Filename As String)
        Dim HebYear As Int16 = 9999, CityName As String = "", Region As String = "", Rise_Set As String = ""
        If FileExist(Filename) Then
            ' File names are split on "~" into city, region, Hebrew year and a rise/set part. Any
            ' other part count leaves the defaults, and the empty region then makes
            ' Luchot_Chay_Add_Table_to_Database fail into its message box.
            Dim B() As String = Split(New FileInfo(Filename).Name.Replace(Luchot_Chay_Ext, ""), "~")
            If B.Length = 4 Then
                ' A third part that isn't a number throws here, outside any handler.
                CityName = B(0) : Region = B(1).ToUpper : HebYear = CShort(B(2))
                ' The rise/set code is the fourth character of the fourth part, upper-cased; a
                ' part shorter than four characters falls back to "R".
                Try : Rise_Set = B(3)(3) : Rise_Set = Rise_Set.ToUpper
                Catch ex As Exception : Rise_Set = "R"
                End Try
            End If

            Dim T As New DataTable
            OpenSimpleDataTable(Filename, T)
            Luchot_Chay_Add_Table_to_Database(T, CityName, Region, CStr(HebYear), Rise_Set)
        End If
    End Sub

    Public Function Luchot_Chay_Add_Table_to_Database(DT As DataTable, LocName As String, Region As String, Year As String, Rise_Set As String) As Boolean 'Luchot_Chay_Add_Table_to_Database(t, "Arad", "A", "5776", "Rise")

        Try
            ' Column names are renamed but not used for dates: the month comes from the column
            ' position and the day from the row position, and the names only decide which columns
            ' are skipped when empty.
            For I As Int16 = 0 To CShort(DT.Columns.Count - 1) : DT.Columns(I).ColumnName = MonthNameToNum(DT.Columns(I).ColumnName) : Next 'I
            ' Region is reduced to its first and last characters, so "abc" becomes "AC" and "a"
            ' becomes "AA"; applying this again to the result leaves it unchanged.
            Region = Region.ToUpper : Region = Region(0) + Region(Region.Length - 1)
            For Col As Int16 = 0 To CShort(DT.Columns.Count - 1)
                If DT.Columns(Col).ColumnName = "" Then Continue For
                For Row As Int16 = 0 To CShort(DT.Rows.Count - 1)
                    If DT.Rows(Row)(Col).ToString = "" Then Continue For
                    Dim selHebDate As Hebrew_Date, NewHebDate As Hebrew_Date_1, SelCivilDate As Civil_Date

                    ' Column 0, row 0 is taken as month 1, day 1 of the given year, at hour 12.
                    selHebDate.Year = CShort(Year) : selHebDate.Month = CShort(Col + 1) : selHebDate.Day = CShort(Row + 1) : selHebDate.Hours = 12
                    NewHebDate = Old_Heb_Date_To_New_HebDate(selHebDate) : SelCivilDate = HebDateToCivilDate(selHebDate, 2)
                    ' A cell holding only spaces passes the earlier check but is skipped here. An
                    ' existing row with the same rise/set, location, region and civil date is
                    ' kept, so the first file loaded for a date wins.
                    If DT.Rows(Row)(Col).ToString.Trim <> "" AndAlso Not RecordExist(SelCivilDate, Region, LocName, Rise_Set) Then
                        Dim drnew As DataRowView = dvLuchotChayData.AddNew()

                        drnew(lcd_Rise_Set) = Rise_Set
                        drnew(lcd_Location) = LocName
                        drnew(lcd_Region) = Region(0) + Region(Region.Length - 1)
                        drnew(lcd_HebDay) = Format(NewHebDate.Day, "00")
                        drnew(lcd_HebMonth) = Format(NewHebDate.Month, "00")
                        drnew(lcd_HebAdar) = NewHebDate.Adar
                        ' Years are stored as two-digit offsets, the form RecordExist and the
                        ' lookup search for: Hebrew year 5776 becomes "76" and civil year 2016
                        ' becomes "16".
                        drnew(lcd_HebYear) = Format(NewHebDate.Year - 5700, "00")
                        drnew(lcd_CivilYear) = Format(SelCivilDate.Year - 2000, "00")
                        drnew(lcd_CivilMonth) = Format(SelCivilDate.Month, "00")
                        drnew(lcd_CivilDay) = Format(SelCivilDate.Day, "00")
                        drnew(lcd_Time) = DT.Rows(Row)(Col).ToString
                        ' EndEdit commits the new row into the table and the sorted view.
                        drnew.EndEdit()
                    End If
                Next 'Row
            Next 'Col

            Return True
        Catch ex As Exception
            MsgBox(DT.TableName + vbCrLf + ex.Message + vbCrLf + ex.StackTrace, MsgBoxStyle.OkOnly, "Luchot_Chay_Add_Table_to_Database")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' All columns are untyped, and the view is sorted on the six key columns so that Find can
    ''' search them.
    ''' </summary>
    Sub CreateNewDtLuchotChayData()
        dtLuchotChayData = New DataTable
        With dtLuchotChayData.Columns
            .Add(lcd_Rise_Set) : .Add(lcd_Location) : .Add(lcd_Region) : .Add(lcd_HebDay) : .Add(lcd_HebMonth) : .Add(lcd_HebAdar) : .Add(lcd_HebYear)
            .Add(lcd_CivilYear) : .Add(lcd_CivilMonth) : .Add(lcd_CivilDay) : .Add(lcd_Time)
        End With
        dtLuchotChayData.AcceptChanges()
        dvLuchotChayData = dtLuchotChayData.DefaultView
        dvLuchotChayData.Sort = SortDvStr1()
    End Sub

    ''' <summary>
    ''' Same layout, but keyed by a location code instead of a name and without the Hebrew date
    ''' columns.
    ''' </summary>
    Sub CreateShortDtLuchotChayData()
        dtLuchotChayData = New DataTable
        With dtLuchotChayData.Columns
            .Add(lcd_Rise_Set) : .Add(lcd_Location_Code) : .Add(lcd_Region) : .Add(lcd_CivilYear) : .Add(lcd_CivilMonth) : .Add(lcd_CivilDay) : .Add(lcd_Time)
        End With
        dtLuchotChayData.AcceptChanges()
        dvLuchotChayData = dtLuchotChayData.DefaultView
        dvLuchotChayData.Sort = SortDvStr1(lcd_Location_Code)
    End Sub

    Sub CreateLocationsCodes()
        dtLocationsCodes = New DataTable
        With dtLocationsCodes.Columns
            .Add("Name") : .Add("Code")
        End With
        dtLocationsCodes.AcceptChanges()
        dvLocationsCodes = dtLocationsCodes.DefaultView
    End Sub

    Private Function RecordExist(SelCd As Civil_Date, Region As String, LocName As String, Rise_Set As String) As Boolean
        ' Find needs the values in the view's sort order: rise/set, location, region, then
        ' two-digit civil year, month and day. It returns -1 when no row matches.
        Dim R As Int32 = dvLuchotChayData.Find(New Object() {Rise_Set, LocName, Region, Format(SelCd.Year - 2000, "00"), Format(SelCd.Month, "00"), Format(SelCd.Day, "00")})
        Return R >= 0
    End Function

    Private Function SortDvStr1(Optional LocationColumn As String = lcd_Location) As String
        ' ASC follows only the last column, but the other columns sort ascending by default too.
        Return lcd_Rise_Set + " , " + LocationColumn + " , " + lcd_Region + " , " + lcd_CivilYear + " , " + lcd_CivilMonth + " , " + lcd_CivilDay + " ASC"
    End Function


    Public Function GetLuchotChayDataTimeSpan(LocName As String, Region As String, IsRising As Boolean, SelCivilDate As Civil_Date, ByRef Diyuk As String) As TimeSpan
        ' Normalized the same way as when rows were stored, so "ca" becomes "CA".
        Region = Region.ToUpper : Region = Region(0) + Region(Region.Length - 1) 'CA,CA,YA,YA, etc.
        Select Case LocName
            Case "אלעד"
                LocName = "אלעד_מזור"
            Case "תל אביב", "חולון", "בת_ים", "בת ים"
                LocName = "תל_אביב_בת_ים_חולון"
        End Select

        ' On first use, the table is built by ConvertStringToDataTableWithoutTypes and sorted the
        ' same way as at creation.
        If dvLuchotChayData Is Nothing Then
            dtLuchotChayData = ConvertStringToDataTableWithoutTypes("My.Resources.res_Zmanim.LuchotChayData")
            dvLuchotChayData = dtLuchotChayData.DefaultView
            dvLuchotChayData.Sort = SortDvStr1()
        End If

        ' There are two passes, step 4 and then step 1, and each tries six years going back from
        ' the given year. For 2016, the first pass searches "16", "12", "08", "04", "00", "-04"
        ' and the second searches "16" down to "11"; the first match wins.
        For DiyukStep As Int16 = 4 To 1 Step -3
            For diyuk0 As Int16 = 0 To 5
                Dim CivilYearStr As String = Format(SelCivilDate.Year - 2000 - (diyuk0 * DiyukStep), "00")
                Dim CivilMonthStr As String = Format(SelCivilDate.Month, "00")
                Dim CivilDayStr As String = Format(SelCivilDate.Day, "00")
                Dim Rise_Set As String = ""
                Select Case IsRising
                    Case True : Rise_Set = "R"
                    Case Else : Rise_Set = "S"
                End Select

                Dim R As Int32 = dvLuchotChayData.Find(New Object() {Rise_Set, LocName, Region, CivilYearStr, CivilMonthStr, CivilDayStr})
                If R >= 0 Then
                    Dim TimeStr As String = CStr(dvLuchotChayData(R)(lcd_Time))
                    ' Diyuk reports which pass found the time; a hit in the exact year is "diyuk
                    ' 0" in either pass.
                    If diyuk0 = 0 Then
                        Diyuk = "diyuk 0"
                    ElseIf DiyukStep = 4 Then
                        Diyuk = "diyuk 4"
                    Else
                        Diyuk = "diyuk 1"
                    End If
                    Return StringToTimeSpan(TimeStr)
                End If
            Next 'diyuk0
        Next 'DiyukStep

        ' Zero is returned when no year matched, and Diyuk is then left unchanged.
        Return TimeSpan.FromTicks(0)
    End Function

End Module
