' Looks up a daily time from per-city tables that list Hebrew-calendar days by month, and caches
' each table in dsLuchotChay under a name built from city, region, year and rise/set. A lookup
' builds the table name first. If the dataset lacks that table, it loads it from a .Luchot file or
' from the res_LuchotChay resources. It then reads the row for the day and the column for the
' month, and parses the cell with StringToTimeSpan. Loading renames columns through
' MonthNameToNum, so lookups through the same mapping find them, and LuchotChayErr carries the
' outcome of the last lookup.
Option Strict On
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO
Imports CSS

Public Module modLuchotChay
    Public Const Luchot_Chay_Ext As String = ".Luchot"
    ''' <summary>
    ''' Cache of loaded tables, each keyed by Luchot_Chay_Table_Name; loading a table whose name
    ''' already exists replaces it.
    ''' </summary>
    Public dsLuchotChay As New DataSet 'File names like: Eilat, Arad, etc.
    Public LuchotChayPath As String = "" 'C:\Data\Zmanim2012\Tables
    ''' <summary>
    ''' Set to "OK" after a successful read and to a not-found message when a table can't be loaded;
    ''' GetLuchotChayResource tests it after each attempt.
    ''' </summary>
    Public LuchotChayErr As String = "OK"

    ''' <summary>
    ''' Each character whose Asc code is 224 to 250 becomes "%D7%" plus the hex of the code minus
    ''' 80, and all other characters are copied as they are. For example, code 224 gives 224-80=144,
    ''' which is hex 90, so the output is "%D7%90"; this range always yields two hex digits (90 to
    ''' AA).
    ''' </summary>
    Function ChangeHebStrToCode(Str As String) As String
        ChangeHebStrToCode = ""
        For I As Int16 = 0 To CShort(Str.Length - 1)
            Dim K As Int16 = CShort(Asc(Str.Chars(I)))
            If K >= 224 AndAlso K <= 250 Then
                ChangeHebStrToCode += "%D7%" + Hex(Asc(Str.Chars(I)) - 80)
            Else
                ChangeHebStrToCode += Str.Chars(I)
            End If
        Next I
        Return ChangeHebStrToCode
    End Function

    ''' <summary>
    ''' Shifts each character code below 32000 by the next key entry, cycling through Key; Inv
    ''' subtracts instead of adding, so running again with the same key and Inv flipped restores the
    ''' text. For example, Key {3,5} turns "AB" (65,66) into 68,71, which is "DG". Characters at
    ''' 32000 or above are copied unchanged but still use up a key entry, which keeps both
    ''' directions aligned.
    ''' </summary>
    Function Luchotu_ENECRYPTION(str As String, Key() As Int32, Inv As Boolean) As String
        Dim K As Int32 = -1
        Luchotu_ENECRYPTION = ""
        For I As Int32 = 0 To str.Length - 1
            K += 1 : If K > Key.Length - 1 Then K = 0
            Dim Char32 As Int32 = AscW(str.Chars(I))
            If Char32 < 32000 Then
                If Inv Then
                    Char32 -= Key(K)
                Else
                    Char32 += Key(K)
                End If
            End If
            Luchotu_ENECRYPTION += ChrW(Char32)
        Next
        Return Luchotu_ENECRYPTION
    End Function


    ''' <summary>
    ''' The file path is LuchotChayPath plus the table name plus the extension with nothing between
    ''' them, so LuchotChayPath must end with a path separator.
    ''' </summary>
    Public Function GetLuchotChayTimeSpan(CityName As String, Region As String, Set_Or_Rise As String, HebYear As Int16, HebMonth As Int16, HebDay As Int16) As TimeSpan
        Dim LuchotChayTableName As String = Luchot_Chay_Table_Name(CityName, Region, HebYear.ToString, Set_Or_Rise)
        If Not dsLuchotChay.Tables.Contains(LuchotChayTableName) Then
            If Not Luchot_Chay_Add_Table_to_Dataset_From_File(LuchotChayPath + LuchotChayTableName + Luchot_Chay_Ext, CityName, Region, HebYear.ToString, Set_Or_Rise) Then 'C:\Data\Zmanim2012\Tables\Eilat.Luchot
                LuchotChayErr = LuchotChayTableName + " not Found - GetLuchotChayTimeSpan"
                Return TimeSpan.FromTicks(0)
            End If
        End If

        Dim CivilMonthName As String = ModHebDate.HebMonthNameHeb(HebYear, HebMonth, False)
        Try
            ' The row index is the day minus one, so day 1 reads row 0; the column is found by
            ' passing the month's Hebrew name through MonthNameToNum, the same mapping applied to
            ' column names on load.
            Dim tTimeStr As String = CStr(dsLuchotChay.Tables(LuchotChayTableName).Rows(HebDay - 1)(ModHebDate.MonthNameToNum(CivilMonthName)))
            LuchotChayErr = "OK"
            Return StringToTimeSpan(tTimeStr)
        Catch ex As Exception
            Return TimeSpan.FromTicks(0)

        End Try

    End Function

    ''' <summary>
    ''' Tries the same civil day in earlier civil years until a resource table answers: the date is
    ''' converted to civil, moved back by each offset, converted back to Hebrew and looked up.
    ''' </summary>
    Public Function GetLuchotChayResource(CityName As String, Region As String, Set_Or_Rise As String, HebYear As Int16, HebMonth As Int16, HebDay As Int16) As TimeSpan
        Dim SelHebDate = ModHebDate.HebrewDate(HebYear, HebMonth, HebDay, 12), ts As TimeSpan
        Dim SelCivilDate = HebDateToCivilDate(SelHebDate, 2), CDLnm1 As Civil_Date, HDLnm1 As Hebrew_Date
        ' Offsets are tried in this order: multiples of four from 0 to 64 first, then the
        ' remaining numbers from 1 to 67, for 68 offsets in all.
        Dim Lnm1Array() As Int16 = {0, 4, 8, 12, 16, 20, 24, 28, 32, 36, 40, 44, 48, 52, 56, 60, 64, 1, 2, 3, 5, 6, 7,
                    9, 10, 11, 13, 14, 15, 17, 18, 19, 21, 22, 23, 25, 26, 27, 29, 30, 31, 33, 34, 35, 37,
                    38, 39, 41, 42, 43, 45, 46, 47, 49, 50, 51, 53, 54, 55, 57, 58, 59, 61, 62, 63, 65, 66, 67}

        For Inm1 As Int16 = 0 To CShort(Lnm1Array.Length - 1)
            CDLnm1 = SelCivilDate : CDLnm1.Year -= Lnm1Array(Inm1) : HDLnm1 = CivilDateToHebrew_Date(CDLnm1, 2)
            ts = GetLuchotChayTimeSpanResource(CityName, Region, Set_Or_Rise, HDLnm1.Year, HDLnm1.Month, HDLnm1.Day)
            ' Only a missing table sets a not-found message and moves on to the next offset; a
            ' failed cell read throws out of this loop.
            If LuchotChayErr = "OK" Then Return ts
        Next 'Inm1
        ' Zero is returned when none of the offsets found a table.
        Return New TimeSpan(0)
    End Function

    Public Function GetLuchotChayTimeSpanResource(CityName As String, Region As String, Set_Or_Rise As String, HebYear As Int16, HebMonth As Int16, HebDay As Int16) As TimeSpan
        ' Several city names share one combined table, so they are mapped to its name before the
        ' table name is built.
        Select Case CityName
            Case "אלעד"
                CityName = "אלעד_מזור"
            Case "תל_אביב", "חולון", "בת_ים", "בת ים"
                CityName = "תל_אביב_בת_ים_חולון"
        End Select

        Dim LuchotChayTableName As String = Luchot_Chay_Table_Name(CityName, Region, HebYear.ToString, Set_Or_Rise)
        If Not dsLuchotChay.Tables.Contains(LuchotChayTableName) Then
            ' The table name itself is the resource key in res_LuchotChay.
            If Not Luchot_Chay_Add_Table_to_Dataset_From_Res(LuchotChayTableName, CityName, Region, HebYear.ToString, Set_Or_Rise) Then 'C:\Data\Zmanim2012\Tables\Eilat.Luchot
                LuchotChayErr = LuchotChayTableName + " not Found - GetLuchotChayTimeSpanResource"
                Return TimeSpan.FromTicks(0)
            End If
        End If

        Dim CivilMonthName As String = ModHebDate.HebMonthNameHeb(HebYear, HebMonth, False)
        Try
            Dim tTimeStr As String = CStr(dsLuchotChay.Tables(LuchotChayTableName).Rows(HebDay - 1)(ModHebDate.MonthNameToNum(CivilMonthName)))
            LuchotChayErr = "OK"
            Return StringToTimeSpan(tTimeStr)
        Catch ex As Exception
            ' Unlike the file version, a failed read is reported by throwing, with the table name
            ' in the message.
            LuchotChayErr = LuchotChayTableName + vbCrLf + ex.Message
            Throw New Exception(LuchotChayErr)
        End Try

    End Function

    Public Function Luchot_Chay_Add_Table_to_Dataset_From_File(Filename As String, CityName As String, Region As String, Year As String, Set_Or_Rise As String) As Boolean
        Dim T As New DataTable
        Try
            ' A missing file returns False with no message; other failures show a message box and
            ' also return False.
            If Not FileExist(Filename) Then Return False
            OpenSimpleDataTable(Filename, T)
            ' After a successful read, the file is marked read-only if it isn't already.
            Dim attributes As FileAttributes = File.GetAttributes(Filename)
            If (attributes And FileAttributes.ReadOnly) <> FileAttributes.ReadOnly Then
                File.SetAttributes(Filename, (attributes Or FileAttributes.ReadOnly))
            End If
            Return Luchot_Chay_Add_Table_to_Dataset(T, CityName, Region, Year, Set_Or_Rise)
        Catch ex As Exception
            MsgBox("Luchot_Chay_Add_Table" + vbCrLf + ex.Message)
            Return False
        End Try
    End Function

    Public Function Luchot_Chay_Add_Table_to_Dataset_From_Res(Resource_Name As String, CityName As String, Region As String, Year As String, Set_Or_Rise As String) As Boolean
        Dim T As New DataTable
        Try
            Dim ByteArr As Byte() = CType(My.Resources.res_LuchotChay.ResourceManager.GetObject(Resource_Name), Byte())
            ' GetObject returns Nothing for an unknown name, and this is reported as not found
            ' rather than as an error.
            If ByteArr Is Nothing Then Return False

            ' The resource bytes are read as UTF-8 text and parsed by ConvertTextToDataTable.
            Dim Str As String = System.Text.Encoding.UTF8.GetString(ByteArr)
            Return Luchot_Chay_Add_Table_to_Dataset(ConvertTextToDataTable(Str), CityName, Region, Year, Set_Or_Rise)

        Catch ex As Exception
            ' Failures here are rethrown, so they reach the caller of
            ' GetLuchotChayTimeSpanResource instead of becoming a False result.
            Throw New Exception("Luchot_Chay_Add_Table_to_Dataset_From_Res" + vbCrLf + ex.Message)
        End Try
    End Function

    Public Function Luchot_Chay_Remove_Table_from_Dataset(DT As DataTable, CityName As String, Region As String, Year As String, Set_Or_Rise As String) As Boolean 'C:\Data\Zmanim2012\Tables\Eilat.Luchot
        Try
            ' DT only supplies a place to compute the name; the table removed is whichever dataset
            ' table has that name.
            DT.TableName = Luchot_Chay_Table_Name(CityName, Region, Year, Set_Or_Rise)
            If dsLuchotChay.Tables.Contains(DT.TableName) Then dsLuchotChay.Tables.Remove(DT.TableName)
            Return True
        Catch ex As Exception
            MsgBox("Luchot_Chay_Add_Table" + vbCrLf + ex.Message)
            Return False
        End Try
    End Function

    Function Luchot_Chay_Table_Name(CityName As String, Region As String, Year As String, Set_Or_Rise As String) As String
        ' For example, "Eilat", "A", "5776", "R" gives "Eilat_A_5776_R".
        Return CityName + "_" + Region + "_" + Year + "_" + Set_Or_Rise
    End Function

    Public Function Luchot_Chay_Add_Table_to_Dataset(DT As DataTable, CityName As String, Region As String, Year As String, Set_Or_Rise As String) As Boolean 'C:\Data\Zmanim2012\Tables\Eilat.Luchot
        Try
            DT.TableName = Luchot_Chay_Table_Name(CityName, Region, Year, Set_Or_Rise)
            For I As Int16 = 0 To CShort(DT.Columns.Count - 1)
                ' Column names become whatever MonthNameToNum returns, which matches the keys used
                ' at lookup; if two columns map to one name, the rename throws and the method ends
                ' in the catch.
                DT.Columns(I).ColumnName = ModHebDate.MonthNameToNum(DT.Columns(I).ColumnName)
            Next 'I
            If dsLuchotChay Is Nothing Then dsLuchotChay = New DataSet
            ' An existing table with the same name is removed first, so only the newest copy is
            ' kept.
            If dsLuchotChay.Tables.Contains(DT.TableName) Then dsLuchotChay.Tables.Remove(DT.TableName)
            dsLuchotChay.Tables.Add(DT)
            Return True
        Catch ex As Exception
            MsgBox(DT.TableName + vbCrLf + ex.Message + vbCrLf + ex.StackTrace, MsgBoxStyle.OkOnly, "Luchot_Chay_Add_Table_to_Dataset")
            Return False
        End Try
    End Function



End Module
