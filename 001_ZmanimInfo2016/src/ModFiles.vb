' Moves tabular data between DataTable or DataView objects and several outside forms: JSON
' strings, tab-delimited text, CSV, and Excel workbooks reached through OLE DB or Office Interop
' automation. The text writers and readers come in matched pairs that share one layout.
' ConvertDataTableToString goes with ConvertTextToDataTable, the _Old writer with the _Old reader,
' the WithoutTypes writer with the WithoutTypes reader, and the _WithoutTab writer with the
' _WithoutTab reader. The Save and Open helpers wrap those pairs around SaveUnicodeTextFile and
' OpenUnicodeTextFile. Inside values, "$$" stands for a CRLF and "^^" for an empty value, and the
' _WithoutTab layout also swaps tabs and line breaks for the module constants below. The only
' shared mutable state is the RowsCopied event, which is raised during ExportDatatableToExcelNew.
Imports System.IO 'http://www.w3schools.com/vb/vb_files.asp

Imports System.Threading.Thread
Imports System.IO.StringReader
Imports System.Text

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.Win32

Public Module ModFiles
    ''' <summary>
    ''' In the _WithoutTab text layout "~~" replaces the tab between fields and "&gt;&gt;" replaces
    ''' the CRLF between lines, and SepTableName sits between the table name and the body, as in
    ''' "Days&lt;&lt;Table Name&gt;&gt;Id~~Name&gt;&gt;1~~A".
    ''' </summary>
    Const sTab = "~~"
    Const sNewLine = ">>"
    Const SepTableName = "<<Table Name>>"

    Public Const Tp_Images = "Images"
    Public Const Tp_Sounds = "Sounds"
    Public Const Tp_Vidoes = "Vidoes"
    Dim P As String = "٠١٢٣٤٥٦٧٨٩"
    Dim ArrOfDoubleNull() As String = {""}
    ''' <summary>
    ''' RowsCopied is raised once per data row, with its zero-based index, while
    ''' ExportDatatableToExcelNew builds its paste text, so a caller handling the event can show
    ''' progress.
    ''' </summary>
    Delegate Sub RowsCopiedEventHandler(ByVal RowIndex As Int32)
    Public Event RowsCopied As RowsCopiedEventHandler

    ''' <summary>
    ''' Builds a dictionary keyed by table name whose values are arrays of each row's ItemArray, so
    ''' the JSON holds positional values and no column names. For example, a table "Days" with rows
    ''' (1,"a") and (2,"b") gives {"Days":[[1,"a"],[2,"b"]]}. A table with no rows declares arr(-1),
    ''' an empty array, and serializes as [].
    ''' </summary>
    Function DataSetToJSON(ByVal ds As DataSet) As String
        Dim dict As New Dictionary(Of String, Object)()
        For Each dt As DataTable In ds.Tables
            Dim arr(dt.Rows.Count - 1) As Object
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                arr(i) = dr.ItemArray
            Next
            dict.Add(dt.TableName, arr)
        Next

        Dim json As New System.Web.Script.Serialization.JavaScriptSerializer()
        Return json.Serialize(dict)
    End Function
    Function MyDocumentsFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    End Function
    ''' <summary>
    ''' Does the same as DataSetToJSON for a single table, so the result is always one key, the
    ''' table name, mapped to an array of positional row arrays.
    ''' </summary>
    Function DataTableToJSON(ByVal dt As DataTable) As String
        Dim dict As New Dictionary(Of String, Object)()
        Dim arr(dt.Rows.Count - 1) As Object
        For i As Integer = 0 To dt.Rows.Count - 1
            arr(i) = dt.Rows(i).ItemArray
        Next
        dict.Add(dt.TableName, arr)

        Dim json As New System.Web.Script.Serialization.JavaScriptSerializer()
        Return json.Serialize(dict)
    End Function
    ''' <summary>
    ''' Emits one object per row, keyed by column name, e.g. [{"Id":1,"Name":"a"}], in table row
    ''' order. Unlike DataTableToJSON, this form carries no table name.
    ''' </summary>
    Function DataTableToJSONWithJavaScriptSerializer(ByVal table As DataTable) As String
        Dim jsSerializer As New System.Web.Script.Serialization.JavaScriptSerializer()
        Dim parentRow As New List(Of Dictionary(Of String, Object))()
        Dim childRow As Dictionary(Of String, Object)
        For Each dr As DataRow In table.Rows
            childRow = New Dictionary(Of String, Object)()
            For Each col As DataColumn In table.Columns
                childRow.Add(col.ColumnName, dr(col))
            Next
            parentRow.Add(childRow)
        Next
        Return jsSerializer.Serialize(parentRow)
    End Function
    ''' <summary>
    ''' Reads only the image's pixel size. DelayCreation with BitmapCacheOption.None avoids decoding
    ''' the full bitmap. The size is written into the ByRef ImageSize and the result is True when
    ''' both sides are at most 10000, so 12000x800 gives False. A missing file returns True and
    ''' leaves ImageSize untouched. So does any exception, such as the UriFormatException that a
    ''' relative path raises in the Uri constructor. Only an image that was read and is too large
    ''' yields False.
    ''' </summary>
    Function CheckFileDim(ByVal filename As String, ByRef ImageSize As System.Drawing.Size) As Boolean
        Try
            Dim fi As FileInfo = New FileInfo(filename)
            If fi.Exists Then
                Dim uriOrigin As New Uri(filename)
                Dim b As System.Windows.Media.Imaging.BitmapFrame = System.Windows.Media.Imaging.BitmapFrame.Create(uriOrigin, System.Windows.Media.Imaging.BitmapCreateOptions.DelayCreation, System.Windows.Media.Imaging.BitmapCacheOption.None)
                ImageSize.Width = b.PixelWidth
                ImageSize.Height = b.PixelHeight
                ' And is not short-circuiting, so both comparisons are always evaluated. This is
                ' harmless here because both are plain integer tests.
                Return ImageSize.Width <= 10000 And ImageSize.Height <= 10000
            Else
                Return True
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function
    ''' <summary>
    ''' This overload has no existence check and a tighter limit of 4000 pixels per side. Any
    ''' failure, including a missing file, still returns True.
    ''' </summary>
    Function CheckFileDim(ByVal FI As FileInfo, ByRef ImageSize As System.Drawing.Size) As Boolean
        Try
            Dim b As System.Windows.Media.Imaging.BitmapFrame = System.Windows.Media.Imaging.BitmapFrame.Create(New Uri(("file:///" + FI.FullName.Replace(" ", "%20")).Replace("\", "/")), System.Windows.Media.Imaging.BitmapCreateOptions.DelayCreation, System.Windows.Media.Imaging.BitmapCacheOption.None)
            ImageSize.Width = b.PixelWidth
            ImageSize.Height = b.PixelHeight
            Return ImageSize.Width <= 4000 And ImageSize.Height <= 4000

        Catch ex As Exception
            ex = ex
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Uses hh, the 12-hour clock, and writes no AM/PM marker, so 14:05:09 and 02:05:09 produce the
    ''' same text. The month abbreviation follows the current culture.
    ''' </summary>
    Function ConvertDateToString(ByVal MyDate As Date) As String
        Return Format(MyDate, "MMM-dd-yyyy hh:mm:ss")
    End Function

    ''' <summary>
    ''' Writes a header line of column names, then one line per row in the view's current sort and
    ''' filter order. Columns named WithoutCol1 or WithoutCol2 are skipped in both the header and
    ''' the rows. Fields are tab-separated and every data line is preceded, not followed, by a line
    ''' break.
    ''' </summary>
    Public Function ConvertDataViewToString(ByVal DV As DataView, Optional ByVal WithoutCol1 As String = "", Optional ByVal WithoutCol2 As String = "") As String
        Dim str As String = ""
        Dim row_Str As String = ""
        Dim col_Str As String = ""

        Dim R As Int16, c As Int16
        For c = 0 To DV.Table.Columns.Count - 1
            If DV.Table.Columns(c).ColumnName <> WithoutCol1 And DV.Table.Columns(c).ColumnName <> WithoutCol2 Then
                col_Str = col_Str & DV.Table.Columns(c).ColumnName
                If c < DV.Table.Columns.Count - 1 Then col_Str = col_Str & vbTab
            End If
        Next
        str = str & col_Str
        For R = 0 To DV.Count - 1
            row_Str = ""
            str = str & vbNewLine
            For c = 0 To DV.Table.Columns.Count - 1
                If DV.Table.Columns(c).ColumnName <> WithoutCol1 And DV.Table.Columns(c).ColumnName <> WithoutCol2 Then
                    Dim newStr As String
                    ' A DBNull in a DateTime column skips this branch and falls through to
                    ' ToString, which gives an empty field.
                    If DV.Table.Columns(c).DataType Is GetType(DateTime) AndAlso Not IsDBNull(DV(R)(c)) Then
                        newStr = ConvertDateToString(CDate(DV(R)(c)))
                    Else
                        newStr = DV(R)(c).ToString
                        ' Embedded CRLFs and tabs are rewritten as the literal texts <CR> and
                        ' <Tab> so that a value cannot break the line or field structure of the
                        ' output.
                        newStr = newStr.Replace(vbNewLine, "<CR>")
                        newStr = newStr.Replace(vbTab, "<Tab>")
                    End If
                    row_Str = row_Str & newStr
                    If c < DV.Table.Columns.Count - 1 Then row_Str = row_Str & vbTab
                End If
            Next
            str = str & row_Str
        Next
        Return str
    End Function
    ''' <summary>
    ''' Downloads the URL body as a string with WebClient. Any failure returns "", so callers cannot
    ''' tell an empty response from an error.
    ''' </summary>
    Friend Function Get_String_From_Url(ByVal URL_address As String) As String
        Try
            Using wc As New System.Net.WebClient()
                Dim Strng As String = wc.DownloadString(URL_address)
                Return Strng
            End Using
        Catch ex As Exception
            ex = ex
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the TABLE_NAME of the first row in the OLE DB tables schema of the workbook. It
    ''' returns "" when the file is missing or when anything throws, including a workbook that
    ''' reports no tables.
    ''' </summary>
    Public Function GetTablesNamesFromExcelFile(ByVal Filename As String) As String
        Dim WorkSheetNameStr As String = ""
        If FileExist(Filename) = False Then
            Return ""
        End If
        Try
            Dim ConStr As String = ""
            ' The provider is chosen by whether the name contains ".xlsx": Jet 4.0 with Excel 8.0
            ' for everything else, ACE 12.0 with Excel 12.0 Xml for .xlsx.
            Select Case Filename.ToLower.Contains(".xlsx")
                Case False
                    ConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Extended Properties=""Excel 8.0;HDR=YES\"""
                Case True
                    ConStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties=""Excel 12.0 Xml; CharacterSet=UNICODE ;HDR=YES\"""
            End Select
            ConStr = String.Format(ConStr, Filename)
            Dim conn As New OleDbConnection(ConStr)
            conn.Open()
            'Get the name of the first worksheet
            WorkSheetNameStr = conn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"}).Rows(0)("TABLE_NAME")

            conn.Close()
            Return WorkSheetNameStr
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Deletes any existing file and opens an OLE DB connection on the path, then creates one table
    ''' named after the view's table with "$" removed and every column typed TEXT. It then inserts
    ''' each row of the view in view order. Columns Id and Name produce "create table [Days] (Id
    ''' TEXT, Name TEXT);" and, per row, "insert into [Days](Id, Name) values (?, ?)". It returns
    ''' True on completion and False after any exception, closing the connection first.
    ''' </summary>
    Function SaveNewExcelFileOle(ByVal Filename As String, ByVal dv As DataView, ByVal IndexCol As String) As Boolean
        Dim SQL As String = ""
        Dim conn As OleDbConnection = New OleDbConnection()

        Try

            'Connection string
            Dim ConnStr As String = ""
            Dim F As FileInfo = New FileInfo(Filename)
            If F.Exists = True Then
                F.Delete()
            End If

            Select Case Filename.ToLower.Contains(".xlsx")
                Case False
                    ConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Extended Properties=""Excel 8.0;CharacterSet=UNICODE;HDR=YES\"""
                Case True
                    ConnStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties=""Excel 12.0 Xml;CharacterSet=UNICODE;HDR=YES\"""
            End Select
            ConnStr = String.Format(ConnStr, Filename)

            conn = New OleDbConnection(ConnStr)
            conn.Open()
            Dim Cols As String
            Dim cols_With_Type As String = ""

            Dim i As Int16
            For i = 0 To dv.Table.Columns.Count - 1
                cols_With_Type = cols_With_Type & dv.Table.Columns(i).ColumnName.Trim() & " TEXT"
                If i < dv.Table.Columns.Count - 1 Then cols_With_Type = cols_With_Type & ", "
            Next
            SQL = String.Format("create table [{0}] ({1});", dv.Table.TableName.Replace("$", ""), cols_With_Type)
            Dim cmd As OleDbCommand = New OleDbCommand(SQL, conn)
            cmd.ExecuteNonQuery()


            Dim vals As String
            Dim Set_Str As String
            Dim ParamValues As New List(Of String)

            Dim R As Int32
            For R = 0 To dv.Count - 1
                Cols = ""
                vals = ""
                Set_Str = ""
                ParamValues.Clear()
                For i = 0 To dv.Table.Columns.Count - 1
                    Cols = Cols & dv.Table.Columns(i).ColumnName.Trim()
                    vals = vals & "?" ' value 
                    ' Every value is passed as its ToString form, so numbers and dates land in the
                    ' sheet as text, matching the TEXT column types.
                    ParamValues.Add(dv(R)(i).ToString())

                    Set_Str = Set_Str & dv.Table.Columns(i).ColumnName.Trim() & "='" & dv(R)(i).ToString() & "'"

                    If i < dv.Table.Columns.Count - 1 Then
                        Cols = Cols & ", "
                        vals = vals & ", "
                        Set_Str = Set_Str & ", "
                    End If
                Next
                ' IndexCol is looked up here for every row, so a name the table does not have
                ' throws and the whole save returns False.
                Dim Cond As String = dv.Table.Columns(IndexCol).ColumnName.Trim() & "='" & dv(R)(IndexCol).ToString() & "'"
                SQL = String.Format("insert into [{0}]({1}) values ({2})", dv.Table.TableName, Cols, vals)
                Dim cmd1 As OleDbCommand = New OleDbCommand(SQL, conn)
                ' OLE DB uses positional "?" parameters, so the names given to AddWithValue are
                ' ignored and only the order, which follows column order, binds each value.
                For Each ParamValue As String In ParamValues
                    cmd1.Parameters.AddWithValue("?", ParamValue)
                Next
                cmd1.ExecuteNonQuery()
            Next
            conn.Close()
            Return True
        Catch ex As Exception
            ex = ex
            Try
                conn.Close()
            Catch ex1 As Exception
                ex1 = ex1
            End Try
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Adds a sheet to an existing workbook without deleting the file. It creates a table named
    ''' Dt.TableName with char(255) columns and inserts every row as string parameters. If the
    ''' workbook already has a table of that name, the create statement throws and the method
    ''' returns False before inserting anything.
    ''' </summary>
    Function SaveExistExcelFileOle(ByVal Filename As String, ByVal Dt As DataTable) As Boolean
        Dim SQL As String = ""
        Dim conn As OleDbConnection = New OleDbConnection()
        Try
            Dim dr As DataRow
            Dim ConnStr As String = ""
            Select Case Filename.ToLower.Contains(".xlsx")
                Case False
                    ConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Extended Properties=""Excel 8.0;HDR=YES\"""
                Case True
                    ConnStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties=""Excel 12.0 Xml;HDR=YES\"""
            End Select
            ConnStr = String.Format(ConnStr, Filename)

            conn = New OleDbConnection(ConnStr)
            conn.Open()
            Dim Cols As String
            Dim cols_With_Type As String = ""

            Dim i As Int16
            For i = 0 To Dt.Columns.Count - 1
                cols_With_Type = cols_With_Type & Dt.Columns(i).ColumnName.Trim & " char(255)"
                If i < Dt.Columns.Count - 1 Then cols_With_Type = cols_With_Type & ", "
            Next
            SQL = String.Format("create table {0} ({1});", Dt.TableName, cols_With_Type)
            Dim cmd As OleDbCommand = New OleDbCommand(SQL, conn)
            cmd.ExecuteNonQuery()
            Dim vals As String
            Dim Set_Str As String
            Dim ParamValues As New List(Of String)

            Dim R As Int32
            For R = 0 To Dt.Rows.Count - 1
                dr = Dt.Rows(R)
                Cols = ""
                vals = ""
                Set_Str = ""
                ParamValues.Clear()
                For i = 0 To Dt.Columns.Count - 1
                    Cols = Cols & Dt.Columns(i).ColumnName.Trim
                    vals = vals & "?" ' value 
                    ParamValues.Add(dr(i).ToString)

                    Set_Str = Set_Str & Dt.Columns(i).ColumnName.Trim & "='" & dr(i).ToString & "'"

                    If i < Dt.Columns.Count - 1 Then
                        Cols = Cols & ", "
                        vals = vals & ", "
                        Set_Str = Set_Str & ", "
                    End If
                Next

                SQL = String.Format("insert into [{0}]({1}) values ({2})", Dt.TableName, Cols, vals)
                Dim cmd1 As OleDbCommand = New OleDbCommand(SQL, conn)
                For Each ParamValue As String In ParamValues
                    cmd1.Parameters.AddWithValue("?", ParamValue)
                Next
                cmd1.ExecuteNonQuery()
            Next
            conn.Close()
            Return True
        Catch ex As Exception
            ex = ex
            Try
                conn.Close()
            Catch ex1 As Exception
                ex1 = ex1
            End Try
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing when the file is missing. Otherwise it reads the whole sheet with the first
    ''' row as headers (HDR=YES). Exceptions are not caught here and reach the caller.
    ''' </summary>
    Public Function OpenExcelFileOle(ByVal Filename As String, ByVal TableName As String) As DataTable
        If FileExist(Filename) = False Then
            Return Nothing
        End If
        Dim ConnStr As String = ""

        Select Case Filename.ToLower.Contains(".xlsx")
            Case False
                ConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Extended Properties=""Excel 8.0;HDR=YES"""
            Case True
                ConnStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties=""Excel 12.0 Xml; CharacterSet=UNICODE ;HDR=YES\"""
        End Select
        ConnStr = String.Format(ConnStr, Filename)

        Dim conn As OleDbConnection = New OleDbConnection(ConnStr)
        ' A "$" is appended when the name has none, so "Sheet1" is queried as [Sheet1$]. The
        ' returned table keeps the "$" in its TableName.
        If TableName.Contains("$") = False Then TableName = TableName & "$"
        Dim da As OleDbDataAdapter = New OleDbDataAdapter("Select * from [" & TableName & "]", conn)
        Dim dt As DataTable = New DataTable()
        ' Fill opens the closed connection itself and closes it again afterwards, so no explicit
        ' Open or Close is needed.
        da.Fill(dt)
        dt.TableName = TableName
        Return dt

    End Function
    ''' <summary>
    ''' Filter is a bare extension: "xls" produces the dialog filter "xls Files (*.xls)|*.xls". The
    ''' chosen path is accepted only if it contains the InitialDirectory text, a case-sensitive
    ''' substring test. Otherwise the method beeps, shows a critical Hebrew message naming DirName
    ''' and returns "". A cancelled dialog also returns "".
    ''' </summary>
    Public Function GetFilenameForSaveAs(ByVal FileName As String, ByVal Filter As String, ByVal InitialDirectory As String, ByVal SaveFileDialog1 As SaveFileDialog, ByVal DirName As String) As String
        With SaveFileDialog1
            .InitialDirectory = InitialDirectory
            .Filter = Filter & " Files (*." & Filter & ")|*." & Filter

            If .ShowDialog() = DialogResult.OK Then
                If .FileName.Contains(.InitialDirectory) = False Then
                    Beep()
                    MsgBox("אתה מחוייב לשמור בספריה" & vbNewLine & "Main Path \ " & DirName, MsgBoxStyle.Critical)
                    Return ""
                Else
                    Return .FileName
                End If
            Else
                Return ""
            End If
        End With
    End Function

    ''' <summary>
    ''' After OK, a file outside InitialDirectory needs the user's Yes to Msg. The file is then
    ''' copied into InitialDirectory by CopyFileToSelectDir, and only the bare file name is
    ''' returned, so callers rebuild the path from the fixed directory.
    ''' </summary>
    Function SelectFileName(ByVal FileName As String, ByVal Filter As String, ByVal InitialDirectory As String, ByVal OpenFileDialog1 As OpenFileDialog, ByVal Msg As String) As String
        With OpenFileDialog1
            If FileName <> "" Then
                Dim fi As New FileInfo(FileName)
                .FileName = fi.Name
            End If

            .InitialDirectory = InitialDirectory
            .Filter = Filter & " Files (*." & Filter & ")|*." & Filter
            ' This assignment replaces the short name set a few lines above, so the dialog starts
            ' with the full FileName text.
            .FileName = FileName

            If .ShowDialog() = DialogResult.OK Then
                If .FileName.Contains(.InitialDirectory) = False Then

                    ' OkCancel (1) Or AbortRetryIgnore (2) combines to 3, which is the YesNoCancel
                    ' button set. That is why the result is compared with Yes, and both No and
                    ' Cancel return "".
                    If MsgBox(Msg, MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.MsgBoxRtlReading) <> MsgBoxResult.Yes Then
                        Return ""
                    End If
                End If
                CopyFileToSelectDir(.FileName, .InitialDirectory)

                Dim F As New FileInfo(.FileName)

                Return F.Name

            Else
                Return ""
            End If
        End With
    End Function
    ''' <summary>
    ''' Writes each table of the DataSet to its own worksheet through Excel automation and saves in
    ''' the xlExcel7 format. Exceptions are not caught here and reach the caller.
    ''' </summary>
    Function ExportDatasetToExcel(ByVal filename As String, ByVal DS1 As DataSet) As Boolean
        Dim excelApp As New Microsoft.Office.Interop.Excel.Application
        Dim excelWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim excelWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim SheetNum As Int16

        excelWorkBook = excelApp.Workbooks.Add
        SheetNum = excelWorkBook.Worksheets.Count
        For Sh As Int16 = 0 To DS1.Tables.Count - 1
            ' Interop collections are 1-based, so table Sh goes to sheet 1 + Sh. The new workbook
            ' has only the sheets Excel creates by default, and indexing past them throws.
            excelWorkSheet = CType(excelWorkBook.Worksheets(1 + Sh), Microsoft.Office.Interop.Excel.Worksheet)
            excelWorkSheet.Name = DS1.Tables(Sh).TableName

            With DS1.Tables(Sh)

                For c As Integer = 0 To .Columns.Count - 1
                    Dim colname As String = .Columns(c).ColumnName
                    excelWorkSheet.Cells(1, c + 1).Value = colname
                Next

                For r As Integer = 0 To .Rows.Count - 1
                    For c As Integer = 0 To .Columns.Count - 1
                        ' Row 1 holds the headers, so data row r goes to sheet row 2 + r and
                        ' column c to c + 1. Every value is written as its ToString text, one COM
                        ' call per cell.
                        excelWorkSheet.Cells(2 + r, c + 1).Value = .Rows(r)(c).ToString
                    Next
                Next
            End With
        Next
        excelWorkBook.SaveAs(filename, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel7)
        excelWorkSheet = Nothing
        excelWorkBook = Nothing
        excelApp.Quit()
        excelApp = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Fills the new workbook's active sheet cell by cell, with headers in row 1 and data from row
    ''' 2. It autofits the columns, replaces the target file and saves as xlExcel8 (.xls). Errors
    ''' show a message box and return False. The Finally block quits Excel on both paths, so the
    ''' Return True still shuts Excel down.
    ''' </summary>
    Function ExportDatatableToExcel(ByVal filename As String, ByVal dt1 As DataTable) As Boolean
        Dim excelApp As New Microsoft.Office.Interop.Excel.Application
        Try
            Dim excelWorkBook As Microsoft.Office.Interop.Excel.Workbook
            Dim excelWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
            excelWorkBook = excelApp.Workbooks.Add
            excelWorkSheet = excelWorkBook.ActiveSheet
            With dt1
                Dim rowscount As Integer
                Dim colscount As Integer
                rowscount = 0
                colscount = 0
                ''moving DataTable's Columns name to the excel workbook.
                For Each dc As DataColumn In .Columns
                    colscount = colscount + 1
                    ' excelApp.Cells addresses the active sheet of the active workbook, which is
                    ' the workbook just added.
                    excelApp.Cells(1, colscount) = dc.ColumnName
                Next
                ''moving DataTable's all records to the excel workbook.
                For Each dr As DataRow In .Rows
                    rowscount = rowscount + 1
                    colscount = 0
                    For Each dc As DataColumn In .Columns
                        colscount = colscount + 1
                        excelApp.Cells(rowscount + 1, colscount) = dr(dc.ColumnName)
                    Next
                Next
                '' saving the excel workbook.
                excelWorkSheet.Columns.AutoFit()
                Try
                    ' OpenWrite creates the file if it is missing, and any error from it is
                    ' ignored. If another process holds the file, the Delete below then throws
                    ' into the outer catch, and the method reports the message and returns False.
                    File.OpenWrite(filename).Close()
                Catch ex As Exception
                End Try
                If File.Exists(filename) Then
                    File.Delete(filename)
                End If
                excelWorkBook.SaveAs(filename, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)
                excelWorkBook.Close()
                excelApp.Workbooks.Close()
                Return True
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        Finally
            ' DisplayAlerts is turned off before Quit so that Excel does not stop to ask about the
            ' unsaved workbook left open on the failure path.
            excelApp.DisplayAlerts = False
            excelApp.Quit()
        End Try
    End Function
    ''' <summary>
    ''' Builds the whole table as one tab-and-CRLF text block and pastes it into A1 through the
    ''' clipboard, instead of writing cells one by one. The sheet is renamed after the table. The
    ''' file is saved as xlExcel8 for a .xls extension and in the default workbook format otherwise.
    ''' With ShowExcelSheet the saved file is reopened and Excel is left visible and running;
    ''' otherwise Excel is closed. Any error shows a message, quits Excel and returns False.
    ''' </summary>
    Function ExportDatatableToExcelNew(ByVal filename As String, ByVal dt1 As DataTable, Optional ByVal ShowExcelSheet As Boolean = True) As Boolean
        Dim excelApp As New Microsoft.Office.Interop.Excel.Application
        Try
            Dim excelWorkBook As Microsoft.Office.Interop.Excel.Workbook = excelApp.Workbooks.Add()
            Dim excelWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = excelWorkBook.ActiveSheet
            With dt1
                Dim rowscount As Integer = 0
                Dim colscount As Integer = 0

                Dim R_or_c As String = ""
                Dim S As String = ""

                For colscount = 0 To dt1.Columns.Count - 1
                    If colscount > 0 Then S = S & vbTab
                    S = S & dt1.Columns(colscount).ColumnName
                Next
                R_or_c = S
                ' For two columns and one row (1, "A"), R_or_c becomes "Id" & vbTab & "Name" &
                ' vbNewLine & "1" & vbTab & "A". A value that itself holds a tab or line break
                ' spreads into extra cells or rows when the text is pasted.
                For rowscount = 0 To dt1.Rows.Count - 1
                    RaiseEvent RowsCopied(rowscount)
                    S = ""
                    For colscount = 0 To dt1.Columns.Count - 1
                        If colscount > 0 Then S = S & vbTab
                        S = S & dt1.Rows(rowscount)(colscount).ToString
                    Next
                    R_or_c = R_or_c & vbNewLine & S
                Next
                excelApp.Cells.Select()
                ' Setting every cell's NumberFormat to "@" (Text) before pasting keeps values such
                ' as "007" or "1-2" as typed, instead of Excel turning them into numbers or dates.
                excelApp.Selection.NumberFormat = "@"
                excelApp.Cells(1, 1).select
                ' Clipboard access needs an STA thread, so this method has to be called from the
                ' UI thread or another STA thread.
                Clipboard.SetText(R_or_c)
                excelWorkSheet.Paste()
                ' A single space replaces the copied table on the clipboard, because
                ' Clipboard.SetText rejects an empty string.
                Clipboard.SetText(" ")
                excelWorkSheet.Columns.AutoFit()
                ' Excel rejects sheet names longer than 31 characters or containing characters
                ' such as / or ?, and the resulting exception goes to the catch block.
                excelWorkSheet.Name = dt1.TableName
                Try
                    File.OpenWrite(filename).Close()
                Catch ex As Exception
                End Try
                If File.Exists(filename) Then
                    File.Delete(filename)
                End If
                excelWorkBook.SaveAs(filename, If(Path.GetExtension(filename).ToLower = ".xls", Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8, Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookDefault))
                If ShowExcelSheet Then
                    excelApp.Workbooks.Open(filename)
                    excelApp.Visible = True
                Else
                    excelApp.Workbooks.Close()
                    excelApp.Quit()
                End If
                Return True
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
            excelApp.DisplayAlerts = False
            excelApp.Quit()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the table in one COM call by assigning a two-dimensional string array to a range
    ''' anchored at A1. For 3 rows and 2 columns the range is resized to 4x2, covering A1:B4 with
    ''' the header in row 1. The sheet takes the table's name and the file is saved as xlExcel7.
    ''' </summary>
    Function SaveAsDatatableToExcel(ByVal filename As String, ByVal DT As DataTable) As Boolean
        Dim xlApp As New Microsoft.Office.Interop.Excel.ApplicationClass()

        Dim xlWB As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Add()
        Dim xlWS As Microsoft.Office.Interop.Excel.Worksheet = xlWB.Worksheets(1)
        xlWS.Name = DT.TableName
        Dim strArray As String(,) = convertDataTableToDataArray(DT)
        xlWS.Range("A1").Resize(DT.Rows.Count + 1, DT.Columns.Count).Value = strArray
        xlWB.SaveAs(filename, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel7)
        xlApp.Quit()
        Return True
    End Function
    ''' <summary>
    ''' FileInfo.Delete does nothing when the file is absent, so the call is safe for new paths. Any
    ''' existing file is removed before SaveAs, so Excel never meets an existing target. The result
    ''' is True whenever no exception escapes.
    ''' </summary>
    Function SaveDatatableToExcel(ByVal filename As String, ByVal DT As DataTable) As Boolean
        Dim F As New FileInfo(filename)
        F.Delete()
        SaveAsDatatableToExcel(filename, DT)
        Return True

    End Function

    ''' <summary>
    ''' Opens a workbook in Excel and copies one sheet (the named one, or the first) into a
    ''' DataTable of string columns named after the sheet. A blank file name, or a failure while
    ''' opening the file or finding the sheet, returns an empty table after quitting Excel, with a
    ''' message box in the failure case.
    ''' </summary>
    Function ImportFromExcel(ByVal Filename As String, Optional ByVal SheetName As String = "") As System.Data.DataTable
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWB As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWS As New Microsoft.Office.Interop.Excel.Worksheet
        Dim ExcelTotalrows As Integer
        Dim ExcelTotalColumns As Integer

        ' open Excel routines as urban legend has it this is the best way to ensure
        '  only one instance of excel is remaining in task manager

        Dim dtImportExcel As New DataTable

        If Filename.Trim = "" Then xlApp.Quit() : Return dtImportExcel


        Try
            xlApp.Workbooks.Open(Filename, Format:=Microsoft.Office.Interop.Excel.XlFileFormat.xlAddIn)


            xlWB = xlApp.Workbooks(1)
            If SheetName <> "" Then
                xlWS = xlWB.Worksheets(SheetName)
            Else
                xlWS = xlWB.Worksheets(1)
            End If
            dtImportExcel.TableName = xlWS.Name

        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & "Filename: " & Filename)
            xlApp.Workbooks.Close()
            xlApp.Quit()
            Return dtImportExcel
        End Try


        ' create column names from header ( we could probably make some checks to see if we actually have a header row)
        ' then store into datatable so the incoming data can be added into the varying column names
        For RCount As Int32 = 1 To xlWS.Columns.Count
            ' Header cells from row 1 become columns until the first empty cell, so headers Id,
            ' Name and an empty C1 give two columns. A repeated header text makes Columns.Add
            ' throw, and nothing here catches that.
            Dim ColumnName As String = xlWS.Cells(1, RCount).Value
            If ColumnName Is Nothing Then Exit For

            dtImportExcel.Columns.Add(ColumnName)
        Next

        ExcelTotalrows = xlWS.Rows.Count

        ExcelTotalColumns = dtImportExcel.Columns.Count

        For rownum As Int32 = 2 To ExcelTotalrows

            ' Data starts at row 2 and stops at the first row whose column A is empty, even if
            ' later rows hold data.
            If xlWS.Cells(rownum, 1).value Is Nothing Then Exit For
            dtImportExcel.Rows.Add(dtImportExcel.NewRow())

            ' fill the row we just added to the DataTable
            For COLnum As Int32 = 1 To ExcelTotalColumns
                Dim str As String
                Try
                    ' An empty cell has a Value of Nothing, so ToString throws and the cell is
                    ' stored as "****". For example, a row holding 1 and an empty cell becomes
                    ' ("1","****").
                    str = xlWS.Cells(rownum, COLnum).value.ToString
                Catch ex As Exception
                    str = "****"
                End Try


                ' Sheet row 2 maps to table row 0, so the row just added is always at index rownum
                ' - 2.
                dtImportExcel.Rows(rownum - 2).Item(COLnum - 1) = str
            Next

        Next


        ' cleanup my old friend
        xlWS = Nothing
        xlWB = Nothing

        ' we are done with this
        xlApp.Workbooks.Close()
        xlApp.Quit()
        xlApp = Nothing

        Return dtImportExcel
    End Function

    ''' <summary>
    ''' Calls Swap on each pair of values in columns 0 to FieldsCount - 1, leaving any later columns
    ''' in place.
    ''' </summary>
    Sub SwapDataTableRows(ByRef Dr1 As DataRow, ByRef Dr2 As DataRow, ByVal FieldsCount As Int16)
        For i As Int16 = 0 To FieldsCount - 1
            Swap(Dr1(i), Dr2(i))
        Next
    End Sub

    Function convertDataTableToDataArray(ByVal DT As DataTable) As String(,)
        ' The first bound is Rows.Count rather than Rows.Count - 1, which gives one extra row: row
        ' 0 holds the headers and table row R goes to array row R + 1. A 3x2 table gives
        ' Strs(0..3, 0..1).
        Dim Strs(DT.Rows.Count, DT.Columns.Count - 1) As String
        For c As Int32 = 0 To DT.Columns.Count - 1
            Strs(0, c) = DT.Columns.Item(c).ColumnName.ToString.Replace(vbNewLine, " ")
        Next
        For R As Int32 = 0 To DT.Rows.Count - 1
            For c As Int32 = 0 To DT.Columns.Count - 1
                Strs(R + 1, c) = DT.Rows.Item(R).Item(c).ToString
            Next
        Next
        Return Strs
    End Function
    ''' <summary>
    ''' Renames an existing file so that the spaces in its name, not in its folder, become
    ''' underscores, and returns the new full path. For C:\a b\x y.txt the file is renamed to
    ''' x_y.txt and C:\a b\x_y.txt is returned. A missing file, or a name with no spaces, returns
    ''' the input unchanged.
    ''' </summary>
    Function ReplaceSpaceWith_(ByVal FileName As String) As String
        Dim fi As New FileInfo(FileName)
        If fi.Exists = False Then Return FileName
        ' The return value is set to the original path before the rename, so a failed rename, for
        ' example when the target name already exists, shows a message and still returns the old
        ' path.
        ReplaceSpaceWith_ = FileName
        Dim dirName As String = fi.DirectoryName
        Dim Name As String = fi.Name
        Try

            If Name.Contains(" ") Then
                FileIO.FileSystem.RenameFile(FileName, Name.Replace(" ", "_"))
                ReplaceSpaceWith_ = dirName & "\" & Name.Replace(" ", "_")
            End If
        Catch ex As Exception
            MsgBox("ReplaceSpaceWith_ " & vbNewLine & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Reads the layout written by ConvertDataTableToStringWithoutTypes: a tab-separated header
    ''' line, then data lines, all loaded as String columns. The text is split on CRLF, and on LF if
    ''' that leaves one line. Text that is still a single line, such as a header with no rows,
    ''' returns Nothing instead of an empty table.
    ''' </summary>
    Function ConvertStringToDataTableWithoutTypes(ByVal AllText As String) As System.Data.DataTable
        If AllText.ToString = "" Then Return Nothing
        Dim dt As New DataTable()
        Dim lines() As String
        lines = Split(AllText, vbNewLine)
        If lines.Length = 1 Then
            lines = Split(AllText, vbLf)

        End If
        If lines.Length = 1 Then Return Nothing

        'Create dispaly columns in grid
        Dim cols() As String
        cols = Split(lines(0), vbTab)

        For i As Int32 = 0 To UBound(cols)
            If i > 0 Then
                ' Only a name equal to the one just before it gets an "A" suffix, so "X", "X"
                ' becomes "X", "XA". A repeat that is not adjacent still makes Columns.Add throw.
                If cols(i) = cols(i - 1) Then cols(i) &= "A"
            End If

            Dim Tp As Type
            Tp = Type.GetType("System.String")

            dt.Columns.Add(cols(i), Tp)

        Next

        Dim R As Int32
        For R = 1 To lines.Length - 1
            If lines(R).Trim <> "" Then
                Dim Values() As String
                Values = Split(lines(R), vbTab)
                ' A line whose field count differs from the header is skipped silently, and the
                ' rows after it are still read.
                If Values.Length <> cols.Length Then
                    Values = Values
                Else
                    Dim NewRow As DataRow
                    NewRow = dt.NewRow()
                    For i As Int32 = 0 To cols.Length - 1
                        ' Reverses the writer's markers: "^^" becomes an empty string and "$$"
                        ' becomes an embedded CRLF.
                        If Values(i) = "^^" Then Values(i) = ""
                        Values(i) = Values(i).Replace("$$", vbNewLine)
                        NewRow.Item(i) = Values(i)
                    Next
                    dt.Rows.Add(NewRow)
                End If
            End If
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Parses comma-separated text into String columns. Tabs are turned into commas first, so
    ''' tab-separated input parses the same way. Lines split on CRLF, or on CR as a fallback, and
    ''' input that is still one line returns Nothing.
    ''' </summary>
    Public Function ConvertStringToDataTable_Csv(ByVal AllText As String) As System.Data.DataTable
        If AllText.ToString = "" Then Return Nothing

        Dim dt As New DataTable()
        ' for each new line
        AllText = AllText.Replace(vbTab, ",")

        Dim lines() As String
        lines = Split(AllText, vbNewLine)
        If lines.Length = 1 Then
            lines = Split(AllText, vbCr)
            If lines.Length = 1 Then Return Nothing
        End If

        Dim cols() As String

        Dim delimiter As String = ","
        'For each row
        cols = SplitOutsideQuotes(lines(0), delimiter)  'and comma delimited
        Dim c As Int16
        For c = 0 To cols.Length - 1
            dt.Columns.Add()
            If cols(c) <> "" Then
                ' A header already used by an earlier column gets its position appended, so a
                ' second "Name" at index 2 becomes "Name2".
                If dt.Columns.Contains(cols(c).Trim) Then cols(c) = cols(c) & c.ToString
                Dim Test() As String = Split(cols(c), """")
                ' A header that is exactly one quoted token splits on quotes into three parts, and
                ' the middle part is kept, so "Id" in quotes becomes Id.
                If Test.Length = 3 Then cols(c) = Test(1)


                dt.Columns(c).ColumnName = cols(c).Trim
            Else

                ' An empty header at position c is named with c spaces (three spaces at index 3),
                ' which keeps later blank headers distinct from each other.
                dt.Columns(c).ColumnName = StrDup(c, " ")

            End If
        Next


        Dim R As Int16
        For R = 1 To lines.Length - 1
            If lines(R).Trim <> "" Then
                ' Bold tags are removed from the whole line before it is split.
                lines(R) = lines(R).Replace("<b>", "")
                lines(R) = lines(R).Replace("</b>", "")
                Dim Values() As String
                Values = SplitOutsideQuotes(lines(R), delimiter)
                Dim NewRow As DataRow
                NewRow = dt.NewRow()
                For i As Int16 = 0 To cols.Length - 1
                    Try
                        If Values(i).Length > 0 Then
                            ' Strips one leading and one trailing quote only, so the field "a""b"
                            ' comes out as a""b with its doubled quotes kept.
                            If CStr(Values(i)(0)) = """" Then Values(i) = Values(i).Substring(1)
                            If CStr(Values(i)(Values(i).Length - 1)) = """" Then Values(i) = Values(i).Substring(0, Values(i).Length - 1)
                        End If
                        NewRow.Item(i) = Values(i)
                    Catch ex As Exception
                        ' A line with fewer values than columns makes Values(i) throw for the
                        ' missing positions, which are stored as "". Values beyond the column
                        ' count are ignored.
                        NewRow.Item(i) = ""
                    End Try
                Next
                dt.Rows.Add(NewRow)
            End If
        Next

        Return dt
    End Function


    ''' <summary>
    ''' Splits Line on Delimiter except inside quoted runs. A quote opens a quoted run only at the
    ''' start of a field or right after another quote, and any quote closes an open run. So
    ''' 1,"a,b",x gives 1, "a,b" and x with the quotes kept, while a quote in the middle of a field
    ''' stays literal. The last piece is always added, so "" gives one empty part and "a," gives "a"
    ''' and "".
    ''' </summary>
    Private Function SplitOutsideQuotes(ByVal Line As String, ByVal Delimiter As String) As String()
        Dim Parts As New List(Of String)
        Dim Start As Integer = 0
        Dim InQuotes As Boolean = False
        For k As Integer = 0 To Line.Length - 1
            If Line.Chars(k) = """"c AndAlso (InQuotes OrElse k = Start OrElse Line.Chars(k - 1) = """"c) Then
                InQuotes = Not InQuotes
            ElseIf Not InQuotes AndAlso String.CompareOrdinal(Line, k, Delimiter, 0, Delimiter.Length) = 0 Then
                Parts.Add(Line.Substring(Start, k - Start))
                Start = k + Delimiter.Length
            End If
        Next
        Parts.Add(Line.Substring(Start))
        Return Parts.ToArray()
    End Function

    Public Function ConvertStringToDataTable_Old(ByVal AllText As String) As System.Data.DataTable
        If AllText.ToString = "" Then Return Nothing
        Dim dt As New DataTable()
        Dim lines() As String
        lines = Split(AllText, vbNewLine)
        If lines.Length = 1 Then
            Return Nothing
        End If

        'Create dispaly columns in grid


        Dim cols() As String
        cols = Split(lines(0), vbTab)
        Dim Type_Str As String()
        Type_Str = Split(lines(1), vbTab)
        Dim i As Int16
        Dim j As Int16
        ' If the first column is not empty then add  columns
        For i = 0 To UBound(cols)
            If cols(i).Trim <> "" Then
                If i > 0 Then If cols(i) = cols(i - 1) Then cols(i) &= "A"
                Dim Tp As Type
                Tp = Type.GetType("System.String")
                Try
                    Tp = Type.GetType("System." & Type_Str(i))
                Catch ex As Exception
                    Tp = Type.GetType("System.String")
                End Try
                If Tp Is Nothing Then
                    Tp = Type.GetType("System.String")
                End If
                dt.Columns.Add(cols(i), Tp)
            End If
        Next

        'Fill data in datagrid from string

        For i = 2 To UBound(lines)
            Try
                If lines(i).Trim = "" Then
                    Exit For
                End If
                Dim Values() As String
                Values = Split(lines(i), vbTab)
                ' Data stops for good at the first blank line or at the first line with fewer
                ' fields than headers.
                If UBound(Values) < UBound(cols) Then Exit For
                Dim NewRow As DataRow
                NewRow = dt.NewRow()
                For j = 0 To cols.Length - 1
                    If j <= dt.Columns.Count - 1 Then
                        Dim DataTp As String = dt.Columns(j).DataType.ToString
                        ' A value that is empty after removing "^" characters, which includes the
                        ' "^^" marker, becomes False in Boolean columns and 0 in Int16 columns. In
                        ' any other column it is left as DBNull.
                        If Values(j).ToString.Replace("^", "") = "" Then
                            Select Case DataTp
                                Case "System.Boolean"
                                    Values(j) = "False"
                                    NewRow.Item(j) = CBool(Values(j))

                                Case "System.Int16"
                                    Values(j) = "0"
                                    NewRow.Item(j) = 0

                                Case Else

                            End Select


                        Else

                            'Other types

                            Dim TheType As System.Type = dt.Columns(j).DataType
                            If TheType Is GetType(DateTime) Then
                                NewRow.Item(j) = ConvertStrToDate(Values(j), "dmy")
                            Else

                                If Values(j) = "^^" Then Values(j) = ""
                                Values(j) = Values(j).Replace("$$", vbNewLine)
                                NewRow.Item(j) = Values(j)
                            End If
                        End If 'Not empty cell
                        ' Every non-null value is written back as its ToString text, and the
                        ' column converts it again to its own DataType.
                        If Not IsDBNull(NewRow.Item(j)) Then NewRow.Item(j) = NewRow.Item(j).ToString

                    End If ' column Ubound

                Next
                dt.Rows.Add(NewRow)
            Catch ex As Exception
                ex = ex
            End Try
        Next ' hext Row
        Return dt

    End Function

    ''' <summary>
    ''' Produces the _WithoutTab text and then turns "~~" into tabs and "&gt;&gt;" into CRLFs,
    ''' giving for example "Days&lt;&lt;Table Name&gt;&gt;Id" &amp; vbTab &amp; "Name" &amp;
    ''' vbNewLine &amp; "1" &amp; vbTab &amp; "A". A value that itself contains "~~" or "&gt;&gt;"
    ''' also becomes a tab or line break.
    ''' </summary>
    Public Function ConvertDataTableToString_WithTab(ByVal DT As DataTable) As String
        Return ConvertDataTableToString_WithoutTab(DT).Replace(sTab, vbTab).Replace(sNewLine, vbNewLine)
    End Function
    ''' <summary>
    ''' Returns "" for Nothing. Otherwise it writes the table name, SepTableName, a header, and one
    ''' "&gt;&gt;"-prefixed line per row, skipping rows in the Deleted state. A table "Days" with a
    ''' row (1, "") gives "Days&lt;&lt;Table Name&gt;&gt;Id~~Name&gt;&gt;1~~^^".
    ''' </summary>
    Public Function ConvertDataTableToString_WithoutTab(ByVal DT As DataTable) As String
        Dim str As String = ""
        Dim row_Str As String = ""
        Dim col_Str As String = ""
        If DT Is Nothing Then Return ""
        Dim R As Int16, c As Int16
        For c = 0 To DT.Columns.Count - 1

            col_Str = col_Str & DT.Columns(c).ColumnName

            If c < DT.Columns.Count - 1 Then col_Str = col_Str & sTab
        Next
        str = str & col_Str
        For R = 0 To DT.Rows.Count - 1
            If DT.Rows(R).RowState <> DataRowState.Deleted Then
                row_Str = ""
                str = str & sNewLine
                For c = 0 To DT.Columns.Count - 1
                    Dim newStr As String
                    If DT.Columns(c).DataType Is GetType(DateTime) Then
                        Try
                            ' DateTime values go through ConvertDateToStr with "dmy". A DBNull
                            ' fails CDate and is written as an empty field, not as "^^".
                            newStr = ConvertDateToStr(CDate(DT.Rows(R).Item(c)), "dmy")
                        Catch ex As Exception
                            newStr = ""
                        End Try

                    Else
                        newStr = DT.Rows(R)(c).ToString
                        newStr = newStr.Replace(vbNewLine, "$$")
                        If newStr = "" Then newStr = "^^"
                    End If
                    row_Str = row_Str & newStr
                    If c < DT.Columns.Count - 1 Then row_Str = row_Str & sTab
                Next
                str = str & row_Str
            End If
        Next
        Return DT.TableName & SepTableName & str
    End Function
    ''' <summary>
    ''' Reverses the _WithTab form by turning tabs and CRLFs back into "~~" and "&gt;&gt;" before
    ''' parsing, so text from ConvertDataTableToString_WithTab round-trips.
    ''' </summary>
    Public Function ConvertStringToDataTable_WithTab(ByVal AllText As String, Optional ByVal ColumnsTypesDic As Dictionary(Of String, Type) = Nothing) As System.Data.DataTable
        AllText = AllText.Replace(vbTab, sTab)
        AllText = AllText.Replace(vbNewLine, sNewLine)
        Return ConvertStringToDataTable_WithoutTab(AllText, ColumnsTypesDic)
    End Function


    ''' <summary>
    ''' Parses the _WithoutTab layout. The table name is taken only when the text splits on
    ''' SepTableName into exactly two parts. Column types come from ColumnsTypesDic by header name,
    ''' and String is used for names the dictionary does not have. Empty text returns Nothing.
    ''' </summary>
    Public Function ConvertStringToDataTable_WithoutTab(ByVal AllText As String, Optional ByVal ColumnsTypesDic As Dictionary(Of String, Type) = Nothing) As System.Data.DataTable
        If AllText.ToString = "" Then Return Nothing
        Dim dt As New DataTable()


        Dim lines() As String
        Dim Tabl_Name_Values() As String = Split(AllText, SepTableName)
        If Tabl_Name_Values.Length = 2 Then
            dt.TableName = Tabl_Name_Values(0)
            AllText = Tabl_Name_Values(1)
        End If
        lines = Split(AllText, sNewLine)
        If lines.Length = 0 Then Return Nothing

        'Create dispaly columns in grid


        Dim cols() As String
        cols = Split(lines(0), sTab)
        Dim i As Int16
        Dim j As Int16
        ' If the first column is not empty then add  columns
        For i = 0 To UBound(cols)

            If i > 0 Then If cols(i) = cols(i - 1) Then cols(i) &= "A"
            Dim Tp As Type
            Tp = GetType(String)
            If ColumnsTypesDic IsNot Nothing Then
                If ColumnsTypesDic.ContainsKey(cols(i)) Then
                    Tp = ColumnsTypesDic.Item(cols(i))
                End If
            End If

            dt.Columns.Add(cols(i), Tp)

        Next

        'Fill data in datagrid from string

        For i = 1 To UBound(lines)
            Dim Values() As String
            Values = Split(lines(i), sTab)
            ' Rows stop at the first line with fewer fields than the header. A header-only text
            ' therefore yields a table with columns and no rows.
            If UBound(Values) < UBound(cols) Then Exit For
            Dim NewRow As DataRow
            NewRow = dt.NewRow()
            For j = 0 To cols.Length - 1
                ' Markers are decoded before conversion, so "^^" in an Integer, Single or Byte
                ' column becomes "" and is then stored as 0.
                If Values(j) = "^^" Then Values(j) = ""
                Values(j) = Values(j).Replace("$$", vbNewLine)
                Try

                    Select Case dt.Columns(j).DataType
                        Case GetType(Single)
                            If Values(j) = "" Then
                                NewRow.Item(j) = 0
                            Else
                                NewRow.Item(j) = CSng(Values(j))
                            End If
                        Case GetType(Integer)
                            If Values(j) = "" Then
                                NewRow.Item(j) = 0
                            Else
                                NewRow.Item(j) = CInt(Values(j))
                            End If
                        Case GetType(Byte)
                            If Values(j) = "" Then
                                NewRow.Item(j) = 0
                            Else
                                NewRow.Item(j) = CByte(Values(j))
                            End If
                        ' Boolean is True only for "true" in any letter case. Any other text,
                        ' including "1" or "yes", gives False.
                        Case GetType(Boolean)
                            Dim strTF As String = Values(j).ToLower
                            If strTF = "true" Then
                                NewRow.Item(j) = True
                            Else
                                NewRow.Item(j) = False
                            End If
                        Case Else
                            NewRow.Item(j) = Values(j)
                    End Select

                Catch ex As Exception
                    ex = ex
                End Try


            Next
            dt.Rows.Add(NewRow)
        Next ' hext Row
        Return dt

    End Function

    Public Function ConvertStringToDataTable_New(ByVal AllText As String) As System.Data.DataTable
        Dim dt As New DataTable()
        Dim lines() As String
        lines = Split(AllText, vbNewLine)
        Dim cols() As String
        cols = Split(lines(0), vbTab)
        Dim cols_Name() As String
        cols_Name = Split(lines(1), vbTab)

        If cols.Length = cols_Name.Length Then
            AllText = "<Table Name:> blablabla" & vbNewLine & AllText
            lines = Split(AllText, vbNewLine)
        End If


        Dim TabName As String = lines(0).Replace("<Table Name:>", "")
        dt.TableName = TabName


        'Create dispaly columns in grid

        Dim cols_Name_f() As String
        cols_Name_f = Split(lines(1), vbTab)

        cols = Split(lines(2), vbTab)
        Dim i As Int16
        Dim j As Int16

        'Add  columns
        For i = 0 To UBound(cols_Name_f)

            If i > 0 Then If cols_Name_f(i) = cols_Name_f(i - 1) Then cols_Name_f(i) &= "A"
            Dim Tp As Type
            Tp = Type.GetType("System.String")
            Try
                ' Type names are resolved as "System." plus the name, so only types in the System
                ' namespace round-trip. Anything unresolved becomes String.
                Tp = Type.GetType("System." & cols(i))
            Catch ex As Exception
                Tp = Type.GetType("System.String")
            End Try
            If Tp Is Nothing Then
                Tp = Type.GetType("System.String")
            End If
            dt.Columns.Add(cols_Name_f(i), Tp)
        Next

        'Fill data in datagrid from string

        For i = 3 To UBound(lines)
            Dim Values() As String
            Values = Split(lines(i), vbTab)
            If UBound(Values) < UBound(cols_Name_f) Then Exit For
            Dim NewRow As DataRow
            NewRow = dt.NewRow()

            For j = 0 To UBound(cols_Name_f)

                'Boolean
                Dim DataTp As String = dt.Columns(j).DataType.ToString
                ' Empty fields become False or 0 in Boolean or Int16 columns and stay DBNull in
                ' others. There is no Try around the conversion, so a bad value in a typed column
                ' throws to the caller.
                If Values(j).ToString = "" Then
                    Select Case DataTp
                        Case "System.Boolean"
                            Values(j) = "False"
                            NewRow.Item(j) = CBool(Values(j))
                        Case "System.Int16"
                            Values(j) = "0"
                            NewRow.Item(j) = 0
                        Case Else

                    End Select
                Else
                    If Values(j) = "^^" Then Values(j) = ""
                    Values(j) = Values(j).Replace("$$", vbNewLine)
                    NewRow.Item(j) = Values(j)
                End If
            Next ' hext column

            dt.Rows.Add(NewRow)
        Next
        Return dt
    End Function
    ''' <summary>
    ''' Writes nothing when the table is Nothing or has no columns. The text is saved through
    ''' SaveUnicodeTextFile only when it is not blank.
    ''' </summary>
    Public Sub SaveSimpleDataTable_Old(ByVal Filename As String, ByVal DT As DataTable)
        If DT Is Nothing Then Exit Sub
        If DT.Columns.Count = 0 Then Exit Sub
        Dim Str As String = ConvertDataTableToString_Old(DT)
        If Str.Trim.Length <> 0 Then
            SaveUnicodeTextFile(Filename, Str)
        End If
    End Sub
    ''' <summary>
    ''' Has no Nothing check, so a Nothing table throws inside ConvertDataTableToString_New.
    ''' </summary>
    Public Sub SaveSimpleDataTable_New(ByVal Filename As String, ByVal DT As DataTable)
        Dim Str As String = ConvertDataTableToString_New(DT)
        If Str.Trim.Length <> 0 Then
            SaveUnicodeTextFile(Filename, Str)
        End If
    End Sub
    ''' <summary>
    ''' Writes "&lt;Table Name:&gt;Days", then "Id" &amp; vbTab &amp; "Name", then "Int32" &amp;
    ''' vbTab &amp; "String", then one line per non-deleted row. DataType.Name is the short type
    ''' name, which the readers turn back into a type by prepending "System.". Empty values stay
    ''' empty rather than becoming "^^", so the readers give them type defaults.
    ''' </summary>
    Public Function ConvertDataTableToString_New(ByVal DT As DataTable) As String
        Dim str As String = "<Table Name:>" & DT.TableName & vbNewLine
        Dim row_Str As String = ""

        Dim col_Str As String = ""
        Dim DataTypes_Str As String = ""
        Dim R As Int16, c As Int16

        For c = 0 To DT.Columns.Count - 1
            col_Str = col_Str & DT.Columns(c).ColumnName
            Dim coltp As String = DT.Columns(c).DataType.Name
            Dim new_col_type As String = coltp
            DataTypes_Str = DataTypes_Str & new_col_type
            If c < DT.Columns.Count - 1 Then
                col_Str = col_Str & vbTab
                DataTypes_Str = DataTypes_Str & vbTab
            End If
        Next
        str = str & col_Str & vbNewLine & DataTypes_Str
        For R = 0 To DT.Rows.Count - 1
            If DT.Rows(R).RowState <> DataRowState.Deleted Then
                row_Str = ""
                str = str & vbNewLine
                For c = 0 To DT.Columns.Count - 1
                    Dim newStr As String
                    newStr = DT.Rows(R)(c).ToString
                    newStr = newStr.Replace(vbNewLine, "$$")
                    If newStr = "" Then newStr = ""
                    row_Str = row_Str & newStr
                    If c < DT.Columns.Count - 1 Then row_Str = row_Str & vbTab
                Next
                str = str & row_Str
            End If
        Next
        Return str
    End Function

    ''' <summary>
    ''' Writes a header and tab-separated rows with no name or types line, skipping Deleted rows.
    ''' ConvertStringToDataTableWithoutTypes reads this layout.
    ''' </summary>
    Public Function ConvertDataTableToStringWithoutTypes(ByVal DT As DataTable) As String
        Dim str As String = ""
        Dim row_Str As String = ""
        Dim col_Str As String = ""

        Dim R As Int16, c As Int16

        For c = 0 To DT.Columns.Count - 1
            col_Str = col_Str & DT.Columns(c).ColumnName
            If c < DT.Columns.Count - 1 Then
                col_Str = col_Str & vbTab
            End If
        Next
        str = str & col_Str

        For R = 0 To DT.Rows.Count - 1
            If DT.Rows(R).RowState <> DataRowState.Deleted Then
                row_Str = ""
                str = str & vbNewLine
                For c = 0 To DT.Columns.Count - 1
                    Dim newStr As String
                    ' DateTime values are written with ConvertDateToStr in "dmy" order. Other
                    ' values have CRLFs turned into "$$", and an empty result becomes "^^".
                    If DT.Columns(c).DataType Is GetType(DateTime) AndAlso Not IsDBNull(DT.Rows(R)(c)) Then
                        newStr = ConvertDateToStr(CDate(DT.Rows(R)(c)), "dmy")
                    Else
                        newStr = DT.Rows(R)(c).ToString
                        newStr = newStr.Replace(vbNewLine, "$$")
                        If newStr = "" Then newStr = "^^"
                    End If
                    row_Str = row_Str & newStr
                    If c < DT.Columns.Count - 1 Then row_Str = row_Str & vbTab
                Next
                str = str & row_Str
            End If
        Next
        Return str
    End Function


    ''' <summary>
    ''' Writes a names line, a line of short type names and the data rows, with no table name line,
    ''' which is the layout ConvertStringToDataTable_Old expects.
    ''' </summary>
    Public Function ConvertDataTableToString_Old(ByVal DT As DataTable) As String
        Dim str As String = ""
        Dim row_Str As String = ""
        Dim col_Str As String = ""
        Dim DataTypes_Str As String = ""
        Dim R As Int16, c As Int16

        For c = 0 To DT.Columns.Count - 1
            col_Str = col_Str & DT.Columns(c).ColumnName
            DataTypes_Str = DataTypes_Str & DT.Columns(c).DataType.Name
            If c < DT.Columns.Count - 1 Then
                col_Str = col_Str & vbTab
                DataTypes_Str = DataTypes_Str & vbTab
            End If
        Next
        str = str & col_Str & vbNewLine & DataTypes_Str

        For R = 0 To DT.Rows.Count - 1
            If DT.Rows(R).RowState <> DataRowState.Deleted Then
                row_Str = ""
                str = str & vbNewLine
                For c = 0 To DT.Columns.Count - 1
                    Dim newStr As String
                    If DT.Columns(c).DataType Is GetType(DateTime) AndAlso Not IsDBNull(DT.Rows(R)(c)) Then
                        newStr = ConvertDateToStr(CDate(DT.Rows(R)(c)), "dmy")
                    Else
                        newStr = DT.Rows(R)(c).ToString
                        newStr = newStr.Replace(vbNewLine, "$$")
                        If newStr = "" Then newStr = "^^"
                    End If
                    row_Str = row_Str & newStr
                    If c < DT.Columns.Count - 1 Then row_Str = row_Str & vbTab
                Next
                str = str & row_Str
            End If
        Next
        Return str
    End Function
    ''' <summary>
    ''' Gives the same output as ConvertDataTableToStringWithoutTypes, except that line breaks in
    ''' header names become spaces. It uses Int32 counters, so tables with more rows than the Int16
    ''' range can be written.
    ''' </summary>
    Public Function ConvertDataTableToSimpleString(ByVal DT As DataTable) As String
        Dim str As String = ""
        Dim row_Str As String = ""
        Dim col_Str As String = ""

        Dim R As Int32, c As Int32

        For c = 0 To DT.Columns.Count - 1
            col_Str = col_Str & DT.Columns(c).ColumnName.Replace(vbNewLine, " ")
            If c < DT.Columns.Count - 1 Then
                col_Str = col_Str & vbTab
            End If
        Next
        str = str & col_Str

        For R = 0 To DT.Rows.Count - 1
            If DT.Rows(R).RowState <> DataRowState.Deleted Then
                row_Str = ""
                str = str & vbNewLine
                For c = 0 To DT.Columns.Count - 1
                    Dim newStr As String
                    If DT.Columns(c).DataType Is GetType(DateTime) AndAlso Not IsDBNull(DT.Rows(R)(c)) Then
                        newStr = ConvertDateToStr(CDate(DT.Rows(R)(c)), "dmy")
                    Else
                        newStr = DT.Rows(R)(c).ToString
                        newStr = newStr.Replace(vbNewLine, "$$")
                        If newStr = "" Then newStr = "^^"
                    End If
                    row_Str = row_Str & newStr
                    If c < DT.Columns.Count - 1 Then row_Str = row_Str & vbTab
                Next
                str = str & row_Str
            End If
        Next
        Return str
    End Function
    ''' <summary>
    ''' When the file is missing or empty, OpenUnicodeTextFile returns "" and DT is left as it was.
    ''' </summary>
    Public Sub OpenCsvDataTable(ByVal Filename As String, ByRef DT As DataTable)
        Dim Str As String = OpenUnicodeTextFile(Filename)
        If Str = "" Or Str Is Nothing Then Exit Sub
        DT = ConvertStringToDataTable_Csv(Str)
    End Sub
    Public Sub OpenSimpleDataTable_Old(ByVal Filename As String, ByRef DT As DataTable)
        Dim Str As String = OpenUnicodeTextFile(Filename)
        If Str = "" Or Str Is Nothing Then Exit Sub
        DT = ConvertStringToDataTable_Old(Str)
    End Sub
    ''' <summary>
    ''' Replaces the existing table of that name in the DataSet with one parsed from the file in the
    ''' _Old layout. DataTableCollection.Remove throws when no table has that name, so the table
    ''' must already be present. A file with only one line parses to Nothing, and the rename below
    ''' then throws after the old table has been removed.
    ''' </summary>
    Public Sub Open_Simple_DataTable_in_DataSet(ByVal Filename As String, ByRef DS As DataSet, ByVal TableName As String)
        Dim Str As String = OpenUnicodeTextFile(Filename)
        If Str = "" Or Str Is Nothing Then Exit Sub
        Dim DT As System.Data.DataTable = ConvertStringToDataTable_Old(Str)
        DS.Tables.Remove(TableName)
        DT.TableName = TableName
        DS.Tables.Add(DT)
    End Sub

    Public Sub OpenSimpleDataTable_New(ByVal Filename As String, ByRef DT As DataTable)
        Dim Str As String = OpenUnicodeTextFile(Filename)
        If Str = "" Or Str Is Nothing Then Exit Sub
        DT = ConvertStringToDataTable_New(Str)
    End Sub
    ''' <summary>
    ''' Returns True when the file does not exist or when the user answers Yes to replacing it.
    ''' </summary>
    Function AlaramReplace(ByVal Filename As String) As Boolean
        Dim fi As New FileInfo(Filename)
        If Not fi.Exists Then
            Return True
        End If
        If MsgBox("File already exist . do you want to replace?", MsgBoxStyle.YesNo, fi.Name) = MsgBoxResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Does nothing if the column name already exists. Otherwise it adds the column and writes
    ''' DefaultValue into each existing row only. The column's own DefaultValue is not set, so rows
    ''' added later get DBNull.
    ''' </summary>
    Public Sub AddColumnToTable(ByRef Dt As System.Data.DataTable, ByVal NewColumnName As String, ByVal NewType As System.Type, ByVal DefaultValue As Object)
        If Dt.Columns.Contains(NewColumnName) Then Exit Sub
        Dt.Columns.Add(NewColumnName, NewType)
        Dim R As Int16
        For R = 0 To Dt.Rows.Count - 1
            Dt.Rows(R)(NewColumnName) = DefaultValue
        Next
    End Sub

    ''' <summary>
    ''' Loads header-plus-rows text into String columns and names the table "None". No "^^" or "$$"
    ''' decoding is done, so markers stay literal. Reading stops at the first short line. With
    ''' several columns, a trailing empty line ends the loop; with a single column, it is added as
    ''' an empty row.
    ''' </summary>
    Public Function ConvertSimpleTextToDataTable(ByVal AllText As String) As System.Data.DataTable
        Dim dt As New DataTable()
        Dim lines() As String
        lines = Split(AllText, vbNewLine)
        dt.TableName = "None"
        Dim cols() As String
        cols = Split(lines(0), vbTab)

        Dim i As Int16
        For i = 0 To cols.Length - 1
            If i > 0 AndAlso cols(i) = cols(i - 1) Then cols(i) &= "A"
            Dim Tp As Type
            Tp = Type.GetType("System.String")

            dt.Columns.Add(cols(i), Tp)
        Next
        Dim j As Int16
        'Fill data in datagrid from string
        For i = 1 To lines.Length - 1
            Dim Val() As String
            Val = Split(lines(i), vbTab)
            If UBound(Val) < UBound(cols) Then
                Val = Val
                Exit For
            End If
            Dim NewRow As DataRow
            NewRow = dt.NewRow()

            For j = 0 To UBound(cols)
                Dim DataTp As String = dt.Columns(j).DataType.ToString
                NewRow.Item(j) = Val(j)
            Next
            i = i
            dt.Rows.Add(NewRow)
        Next
        Return dt
    End Function
    Public Function ConvertTextToDataTable(ByVal AllText As String) As System.Data.DataTable
        Dim dt As New DataTable()
        Dim lines() As String
        lines = Split(AllText, vbNewLine)
        Dim cols() As String
        cols = Split(lines(0), vbTab)
        Dim cols_Name() As String
        cols_Name = Split(lines(1), vbTab)

        If cols.Length = cols_Name.Length And False Then
            AllText = "<Table Name:> blablabla" & vbNewLine & AllText
            lines = Split(AllText, vbNewLine)
        End If


        Dim TabName As String = lines(0).Replace("<Table Name:>", "")
        dt.TableName = TabName


        'Create dispaly columns in grid

        Dim cols_Name_f() As String
        cols_Name_f = Split(lines(1), vbTab)

        cols = Split(lines(2), vbTab)
        Dim i As Int32
        Dim j As Int32

        'Add  columns
        For i = 0 To UBound(cols_Name_f)

            If i > 0 Then If cols_Name_f(i) = cols_Name_f(i - 1) Then cols_Name_f(i) &= "A"
            Dim Tp As Type
            Tp = Type.GetType("System.String")
            Try
                Tp = Type.GetType("System." & cols(i))
            Catch ex As Exception
                Tp = Type.GetType("System.String")
            End Try
            If Tp Is Nothing Then
                Tp = Type.GetType("System.String")
            End If
            dt.Columns.Add(cols_Name_f(i), Tp)
        Next

        'Fill data in datagrid from string

        For i = 3 To UBound(lines)
            Dim Values() As String
            Values = Split(lines(i), vbTab)
            ' SaveUnicodeTextFile ends the file with a CRLF, so the last split line is empty. With
            ' more than one column it has too few fields and ends the loop here.
            If UBound(Values) < UBound(cols_Name_f) Then
                Values = Values
                Exit For
            End If
            Dim NewRow As DataRow
            NewRow = dt.NewRow()

            For j = 0 To UBound(cols_Name_f)
                Dim DataTp As String = dt.Columns(j).DataType.ToString
                If Values(j).ToString = "" Then
                    Select Case DataTp
                        Case "System.Boolean"
                            Values(j) = "False"
                            NewRow.Item(j) = CBool(Values(j))
                        Case "System.Int16"
                            Values(j) = "0"
                            NewRow.Item(j) = 0
                        Case Else

                    End Select
                Else
                    If Values(j) = "^^" Then Values(j) = ""
                    Values(j) = Values(j).Replace("$$", vbNewLine)
                    NewRow.Item(j) = Values(j)
                End If
            Next
            i = i
            dt.Rows.Add(NewRow)
        Next
        Return dt
    End Function
    ''' <summary>
    ''' Writes "&lt;Table Name:&gt;" plus the name, a tab-separated names line, a line of short type
    ''' names and one line per non-deleted row, with CRLFs in values written as "$$". Empty values
    ''' are written as empty fields. SaveSimpleDataTable stores this text and ConvertTextToDataTable
    ''' reads it back.
    ''' </summary>
    Public Function ConvertDataTableToString(ByVal DT As DataTable) As String
        Dim str As String = "<Table Name:>" & DT.TableName & vbNewLine
        Dim row_Str As String = ""
        Dim col_Str As String = ""
        Dim DataTypes_Str As String = ""
        Dim R As Int16, c As Int16

        For c = 0 To DT.Columns.Count - 1
            col_Str = col_Str & DT.Columns(c).ColumnName
            Dim coltp As String = DT.Columns(c).DataType.Name

            Dim new_col_type As String = coltp
            DataTypes_Str = DataTypes_Str & new_col_type
            If c < DT.Columns.Count - 1 Then
                col_Str = col_Str & vbTab
                DataTypes_Str = DataTypes_Str & vbTab
            End If
        Next
        str = str & col_Str & vbNewLine & DataTypes_Str

        For R = 0 To DT.Rows.Count - 1
            If DT.Rows(R).RowState <> DataRowState.Deleted Then
                row_Str = ""
                str = str & vbNewLine
                For c = 0 To DT.Columns.Count - 1
                    Dim newStr As String
                    newStr = DT.Rows(R)(c).ToString
                    newStr = newStr.Replace(vbNewLine, "$$")
                    If newStr = "" Then newStr = ""
                    row_Str = row_Str & newStr
                    If c < DT.Columns.Count - 1 Then row_Str = row_Str & vbTab
                Next
                str = str & row_Str
            End If
        Next
        Return str
    End Function
    ''' <summary>
    ''' Writes the CSV bytes from csvBytesWriter to the file, replacing any existing file. Failures
    ''' are shown in a message box and are not rethrown.
    ''' </summary>
    Public Sub SaveDataTableAsCsv(ByVal Filename As String, ByVal DT As DataTable)
        Try
            Dim CsvBytes() As Byte
            CsvBytes = csvBytesWriter(DT)
            IO.File.WriteAllBytes(Filename, CsvBytes)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Quotes every header and value and doubles any inner quote, so A "x" becomes "A ""x""". The
    ''' last field of each line is followed by a space instead of a comma, then a CRLF.
    ''' Encoding.UTF8.GetBytes returns no byte-order mark.
    ''' </summary>
    Private Function csvBytesWriter(ByVal dTable As DataTable) As Byte()
        ''Start off with a new, empty StringBuilder
        Dim csvBuild As New StringBuilder


        Dim colCount As Integer = dTable.Columns.Count

        ''For the header, iterate through the columns and add each name to the string, delimited by commas
        For ColIndex = 0 To colCount - 1
            'surrounds the header field names with quotes to make them text, in case they begin with numbers
            'this could probably miss hidden characters and such...check file newly created in a text editor to be safe
            csvBuild.Append(Chr(34) & dTable.Columns(ColIndex).ColumnName.ToString & Chr(34))

            'separate each field with a comma, unless it's the last column
            If ColIndex = colCount - 1 Then
                csvBuild.Append(" ")
            Else
                csvBuild.Append(",")
            End If
        Next
        csvBuild.Append(vbCrLf)

        ''Now iterate through each row in the dataTable passed 
        For Each dRow As DataRow In dTable.Rows
            For ColIndex = 0 To colCount - 1
                ''And append the values for the columns in order
                csvBuild.Append(Chr(34) & dRow.Item(ColIndex).ToString.Replace(Chr(34), Chr(34) & Chr(34)) & Chr(34))

                ''With commas delimiting columns
                If ColIndex = colCount - 1 Then
                    csvBuild.Append(" ")
                Else
                    csvBuild.Append(",")
                End If
            Next

            ''Tack on a line break to move to the next line after each row of data
            csvBuild.Append(vbCrLf)
        Next

        Return Encoding.UTF8.GetBytes(csvBuild.ToString)
    End Function

    ''' <summary>
    ''' Saves the ConvertDataTableToString layout, which OpenSimpleDataTable and
    ''' ImportSimpleDataTable read back.
    ''' </summary>
    Public Sub SaveSimpleDataTable(ByVal Filename As String, ByVal DT As DataTable)

        Dim Str As String = ConvertDataTableToString(DT)
        SaveUnicodeTextFile(Filename, Str)
    End Sub
    ''' <summary>
    ''' Writes the header first and then appends each non-deleted row separately, so the whole table
    ''' is never built as one string. Each append opens and closes the file again. The row format
    ''' matches ConvertDataTableToSimpleString, except that every line, including the last, ends
    ''' with a CRLF.
    ''' </summary>
    Public Sub SaveLargeSimpleDataTable(ByVal Filename As String, ByVal DT As DataTable)
        Dim row_Str As String = ""
        Dim col_Str As String = ""

        Dim R As Int32, c As Int32

        For c = 0 To DT.Columns.Count - 1
            col_Str = col_Str & DT.Columns(c).ColumnName.Replace(vbNewLine, " ")
            If c < DT.Columns.Count - 1 Then
                col_Str = col_Str & vbTab
            End If
        Next
        ' The file is deleted first because every later write only appends.
        File.Delete(Filename)
        File.AppendAllText(Filename, col_Str + vbNewLine, System.Text.Encoding.UTF8)
        For R = 0 To DT.Rows.Count - 1
            If DT.Rows(R).RowState <> DataRowState.Deleted Then
                row_Str = ""
                For c = 0 To DT.Columns.Count - 1
                    Dim newStr As String
                    If DT.Columns(c).DataType Is GetType(DateTime) AndAlso Not IsDBNull(DT.Rows(R)(c)) Then
                        newStr = ConvertDateToStr(CDate(DT.Rows(R)(c)), "dmy")
                    Else
                        newStr = DT.Rows(R)(c).ToString
                        newStr = newStr.Replace(vbNewLine, "$$")
                        If newStr = "" Then newStr = "^^"
                    End If
                    row_Str = row_Str & newStr
                    If c < DT.Columns.Count - 1 Then row_Str = row_Str & vbTab
                Next
                row_Str = row_Str & vbNewLine
                File.AppendAllText(Filename, row_Str, System.Text.Encoding.UTF8)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Unlike OpenSimpleDataTable, this returns an empty DataTable rather than Nothing when the
    ''' file is missing or empty.
    ''' </summary>
    Public Function ImportSimpleDataTable(ByVal Filename As String) As System.Data.DataTable
        Dim Dt As New DataTable
        Dim Str As String = OpenUnicodeTextFile(Filename)
        If Str = "" Or Str Is Nothing Then Return Dt
        Dt = ConvertTextToDataTable(Str)
        Return Dt
    End Function
    Public Sub OpenSimpleDataTable(ByVal Filename As String, ByRef DT As DataTable)
        Dim Str As String = OpenUnicodeTextFile(Filename)
        If Str = "" Or Str Is Nothing Then Exit Sub
        ' Clear empties the table object the caller passed in before the reference is replaced, so
        ' any other reference to that object also sees it emptied.
        If DT IsNot Nothing Then DT.Clear()
        DT = ConvertTextToDataTable(Str)
    End Sub
    Public Sub ReadDataFileTabDelimited(ByVal FileName As String, ByRef DataArr As String(,), ByRef ErrorCase As Boolean)

        ReDim DataArr(35, 14)
        On Error GoTo L0
        ErrorCase = False
        Dim lines As String()
        Dim col As String()
        lines = Split(OpenUnicodeTextFile(FileName), vbNewLine)
        Dim NumberRow As Int16 = 0
        Dim r As Int16 = 0
        Dim NumberCol As Int16 = 0


        For NumberRow = 0 To 10
            If InStr(1, lines(NumberRow), "אלול") > 0 Then
                Exit For
            End If
        Next
        For r = 1 To 30
            col = Split(lines(r + NumberRow), vbTab)
            For NumberCol = 0 To UBound(col)
                ' Fields are stored in reverse order: the line a, b, c gives DataArr(r,0) = "c",
                ' DataArr(r,1) = "b" and DataArr(r,2) = "a".
                DataArr(r, NumberCol) = col(UBound(col) - NumberCol)
                On Error GoTo L0
            Next
        Next
        Exit Sub
' Any error, such as a file with too few lines or a line with more than 15 fields, lands here. It
' optionally shows a message, sets ErrorCase, and keeps the rows already filled.
L0:


        If ShowMsgBox Then MsgBox(Str(Err().Number) & " " & Err().Description & vbNewLine & FileName, MsgBoxStyle.MsgBoxRight, "Read Data File Tab Delimited")
        ErrorCase = True

    End Sub

    Public Function ListAllDrives() As String()
        Return Directory.GetLogicalDrives
    End Function

    ''' <summary>
    ''' A missing trailing backslash is added to Dir. Nothing happens when the source already is the
    ''' target. A missing target is copied, with errors shown in a message. An existing target is
    ''' replaced only when ShowMsgBox is set and the user answers Yes, and is otherwise left as it
    ''' is.
    ''' </summary>
    Sub CopyFileToSelectDir(ByVal Filename As String, ByVal Dir As String)
        Dim f As New FileInfo(Filename)
        If Right(Dir, 1) <> "\" Then Dir = Dir & "\"
        If Filename = Dir & f.Name Then Exit Sub
        If Not FileExist(Dir & f.Name) Then
            Try
                FileCopy(Filename, Dir & f.Name)
            Catch ex As Exception
                MsgBox(ex.Message & vbNewLine & Filename & vbNewLine & Dir & f.Name)
            End Try

        ElseIf ShowMsgBox = True Then
            If MsgBox("File already exist . do you want to replace?", MsgBoxStyle.YesNo, f.Name) = MsgBoxResult.Yes Then
                FileCopy(Filename, Dir & f.Name)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns a digit string that sorts between the IDs of view rows ind and ind + 1, for
    ''' inserting a row between them. ind = -1 returns "0". After the last row it returns ID + 1
    ''' while the length stays the same, otherwise ID &amp; "0", so "41" gives "42" and "99" gives
    ''' "990".
    ''' </summary>
    Public Function NewID(ByVal ind As Int32, ByRef selDV As DataView, ByVal ID_Field As String) As String
        If ind = -1 Then Return "0"
        Dim ID As String = selDV(ind).Item(ID_Field)
        If ind < selDV.Count - 1 Then
            Dim NNewid As String = selDV(ind + 1).Item(ID_Field)
            ' The shorter ID is padded on the right with zeros. The padded values are written back
            ' into both view rows before the result is returned, so those stored IDs can grow
            ' longer.
            If ID.Length < NNewid.Length Then ID = ID & StrDup(NNewid.Length - ID.Length, "0")
            If ID.Length > NNewid.Length Then NNewid = NNewid & StrDup(ID.Length - NNewid.Length, "0")
            Do
                For i As Int16 = 0 To ID.Length - 1
                    Dim n As Int32 = Val(ID.Chars(i))
                    Dim nn As Int32 = Val(NNewid.Chars(i))
                    ' The first position where the next ID's digit exceeds this one by more than 1
                    ' gets their integer midpoint, with zeros after it. For "12" and "15",
                    ' position 1 compares 2 with 5 and returns "13".
                    If nn - n > 1 Then
                        Dim LeftStr As String = Left(ID, i)
                        Dim midStr As String = Chr(CInt(48 + Int((nn + n) / 2)))
                        Dim Rightstr As String = StrDup(ID.Length - i - 1, "0")
                        selDV(ind).Item(ID_Field) = ID
                        selDV(ind).EndEdit()
                        selDV(ind + 1).Item(ID_Field) = NNewid
                        selDV(ind + 1).EndEdit()
                        Return LeftStr & midStr & Rightstr
                    End If
                Next
                ' Without such a gap, both strings are lengthened and the scan repeats. "12" and
                ' "13" become "120" and "139", and the result is "124".
                ID = ID & "0"
                NNewid = NNewid & "9"
            Loop


        Else
            selDV(ind).Item(ID_Field) = ID
            selDV(ind).EndEdit()

            Dim tmp As String = (CLng(ID) + 1).ToString
            If tmp.Length = ID.Length Then
                Return tmp
            Else
                Return ID & "0"
            End If

        End If
    End Function

    ''' <summary>
    ''' Pads to four integer digits and two decimals, so 12.5 gives "0012.50".
    ''' </summary>
    Public Function Id_Format(ByVal id As Single) As String
        Return Format(id, "0000.00")
    End Function


    Public Function FileExist(ByVal Filename As String) As Boolean


        Dim Ans As Boolean
        Ans = FileIO.FileSystem.FileExists(Filename)

        Return Ans


    End Function

    Public Function DirExist(ByVal DirPath As String) As Boolean
        Return FileIO.FileSystem.DirectoryExists(DirPath)

    End Function

    ''' <summary>
    ''' Returns "" for "", and otherwise the last path segment, so C:\x\y.txt gives y.txt.
    ''' </summary>
    Public Function FileNameOnly(ByVal FileName As String) As String
        If FileName = "" Then Return ""

        Dim F As New FileInfo(FileName)
        Return F.Name

    End Function

    ''' <summary>
    ''' Returns "" when the file is missing. Otherwise it tries to read the file up to three times,
    ''' waiting one second between failures. After the third failure, if ShowMsgBox is set and the
    ''' user answers Yes, GoTo L0 restarts the three attempts; if not, "" is returned. StreamReader
    ''' detects the encoding from a byte-order mark and otherwise reads UTF-8.
    ''' </summary>
    Function OpenUnicodeTextFile(ByVal FileName As String) As String
        Dim str As String = ""
        If FileExist(FileName) = False Then
            Return ""
        End If
L0:
        For i As Int32 = 1 To 3
            Dim tfs As FileStream
            Try
                tfs = New FileStream(FileName, FileMode.Open, FileAccess.Read)
                Dim tr As New StreamReader(tfs)
                str = tr.ReadToEnd
                tfs.Close()
                tr.Close()
                tfs = Nothing
                Exit For
            Catch ex As Exception

                If i = 3 Then
                    If ShowMsgBox = True Then
                        If MsgBox(ex.Message & vbNewLine & FileName & vbNewLine & "Try again?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then GoTo L0
                    End If

                Else
                    ' Sleep is Thread.Sleep, reached through the System.Threading.Thread import,
                    ' and it blocks the calling thread for a second.
                    Sleep(1000)
                End If
            End Try
        Next
        Return str
    End Function
    ''' <summary>
    ''' Blank or whitespace-only text is not written, so an existing file keeps its old contents.
    ''' FileMode.Create truncates the file. WriteLine adds a final CRLF, which the text readers see
    ''' as an empty last line. On failure the user may retry repeatedly, and without ShowMsgBox the
    ''' method gives up silently.
    ''' </summary>
    Sub SaveUnicodeTextFile(ByVal FileName As String, ByVal Str As String)
        If Str.Trim.Length = 0 Then Exit Sub


        While True
            Try
                Dim tfs As New FileStream(FileName, FileMode.Create, FileAccess.Write)
                Dim tr As New StreamWriter(tfs)
                tr.NewLine = vbCrLf
                tr.WriteLine(Str)
                tr.Close()
                tfs.Close()
                tfs = Nothing
                Exit While
            Catch ex As Exception
                If ShowMsgBox Then
                    If MsgBox(ex.Message & vbNewLine & "SaveUnicodeTextFile" & vbNewLine & FileName & vbNewLine & "Try again?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit While
                Else
                    Exit While
                End If
            End Try
        End While

    End Sub


    ''' <summary>
    ''' Changes the process's current directory to Path, which affects later relative paths, and
    ''' then lists the file names matching *.Ext. Res(0) holds the first match, or "" when there is
    ''' none, so the array always has at least one element, for example {"a.txt","b.txt"} or {""}.
    ''' </summary>
    Public Function FileList(ByVal Path As String, ByVal Ext As String) As String()
        Dim filename As String = ""


        ChDir(Path)

        filename = Dir("*." & Ext, FileAttribute.Normal)
        Dim i As Int16
        Dim Res(0) As String
        Res(0) = filename
        While filename <> ""
            filename = Dir()

            If filename = Nothing Then

                Exit While
            End If
            i = i + 1
            ReDim Preserve Res(i)
            Res(i) = filename

        End While
        Return Res


    End Function

    ''' <summary>
    ''' FileInfo.Extension includes the dot, so "a.txt" gives ".txt". A path FileInfo cannot accept
    ''' returns "".
    ''' </summary>
    Public Function Ext(ByVal Filename As String) As String


        Ext = ""


        Try


            Dim TestFile As New FileInfo(Filename)
            Ext = TestFile.Extension


        Catch ex As Exception
        End Try


    End Function


End Module
