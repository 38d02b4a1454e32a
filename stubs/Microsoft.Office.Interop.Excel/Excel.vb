' A small stand-in for the Office Excel interop assembly (Microsoft.Office.Interop.Excel), which is not
' available here. It holds only the members ModFiles.vb uses. Cells live in memory and nothing is ever
' shown. SaveAs writes the active sheet as TAB-separated text with CRLF line ends, whatever the file's
' extension, and Workbooks.Open reads such text back. Every value is kept as given, never converted.

''' <summary>
''' The file formats ModFiles.vb names, with Excel's numbers. All of them are saved as TAB-separated text.
''' </summary>
Public Enum XlFileFormat
    xlAddIn = 18
    xlExcel7 = 39
    xlExcel8 = 56
    xlWorkbookDefault = 51
End Enum

''' <summary>
''' The application: its open workbooks, and the cells and selection of the active sheet. The active
''' workbook is the one added or opened last.
''' </summary>
Public Class Application
    Private ReadOnly OpenBooks As New Workbooks

    ''' <summary>There is no window, so this is only remembered.</summary>
    Public Property Visible As Boolean

    ''' <summary>There are no alerts to show, so this is only remembered.</summary>
    Public Property DisplayAlerts As Boolean

    Public ReadOnly Property Workbooks As Workbooks
        Get
            Return OpenBooks
        End Get
    End Property

    Public ReadOnly Property Cells As Range
        Get
            Return ActiveSheet.Cells
        End Get
    End Property

    Public ReadOnly Property Selection As Range
        Get
            Return ActiveSheet.Selection
        End Get
    End Property

    Private ReadOnly Property ActiveSheet As Worksheet
        Get
            If OpenBooks.Count = 0 Then Throw New InvalidOperationException("No workbook is open.")
            Return OpenBooks(OpenBooks.Count).ActiveSheet
        End Get
    End Property

    Public Sub Quit()
        OpenBooks.Close()
    End Sub
End Class

Public Class ApplicationClass
    Inherits Application
End Class

Public Class Workbooks
    Private ReadOnly Books As New List(Of Workbook)

    Public ReadOnly Property Count As Integer
        Get
            Return Books.Count
        End Get
    End Property

    ''' <summary>Counted from 1, in the order the workbooks were added or opened.</summary>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As Workbook
        Get
            Return Books(Index - 1)
        End Get
    End Property

    ''' <summary>A new workbook with one empty sheet, Sheet1.</summary>
    Public Function Add() As Workbook
        Dim WB As New Workbook(Me)
        WB.Worksheets.Add(New Worksheet)
        Books.Add(WB)
        Return WB
    End Function

    ''' <summary>
    ''' Reads TAB-separated text into a new workbook with one sheet, named after the file as Excel
    ''' names a sheet read from text. Format is accepted for the callers' sake: fields are always
    ''' TAB-separated.
    ''' </summary>
    Public Function Open(ByVal Filename As String, Optional ByVal Format As Object = Nothing) As Workbook
        Dim WS As New Worksheet
        WS.SheetName = Strings.Left(Path.GetFileNameWithoutExtension(Filename), 31)
        WS.PutText(File.ReadAllText(Filename), 1, 1)
        Dim WB As New Workbook(Me)
        WB.Worksheets.Add(WS)
        Books.Add(WB)
        Return WB
    End Function

    ''' <summary>Closes every workbook, without saving.</summary>
    Public Sub Close()
        Books.Clear()
    End Sub

    Friend Sub Remove(ByVal WB As Workbook)
        Books.Remove(WB)
    End Sub
End Class

Public Class Workbook
    Private ReadOnly Owner As Workbooks
    Private ReadOnly Sheets As New Sheets

    Friend Sub New(ByVal Owner As Workbooks)
        Me.Owner = Owner
    End Sub

    Public ReadOnly Property Worksheets As Sheets
        Get
            Return Sheets
        End Get
    End Property

    ''' <summary>Nothing here activates another sheet, so the active sheet is always the first.</summary>
    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            Return Sheets(1)
        End Get
    End Property

    ''' <summary>
    ''' Writes the active sheet as UTF-8 text, TAB between cells and CRLF after each row, as Excel saves
    ''' a sheet as text (only the active sheet). The format is not looked at. An existing file is replaced.
    ''' </summary>
    Public Sub SaveAs(ByVal Filename As String, Optional ByVal FileFormat As Object = Nothing)
        File.WriteAllText(Filename, ActiveSheet.ToText(), System.Text.Encoding.UTF8)
    End Sub

    Public Sub Close()
        Owner.Remove(Me)
    End Sub
End Class

Public Class Sheets
    Private ReadOnly List As New List(Of Worksheet)

    Public ReadOnly Property Count As Integer
        Get
            Return List.Count
        End Get
    End Property

    ''' <summary>By number, counted from 1, or by name, in any case.</summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
        Get
            If TypeOf Index Is String Then
                For Each WS As Worksheet In List
                    If String.Equals(WS.Name, Index, StringComparison.OrdinalIgnoreCase) Then Return WS
                Next
                Throw New ArgumentException("There is no sheet named " & Index & ".")
            End If
            Return List(CInt(Index) - 1)
        End Get
    End Property

    Friend Sub Add(ByVal WS As Worksheet)
        List.Add(WS)
    End Sub
End Class

Public Class Worksheet
    ''' <summary>The size of an Excel sheet.</summary>
    Friend Const MaxRows As Integer = 1048576, MaxColumns As Integer = 16384

    Friend SheetName As String = "Sheet1"
    Friend Selection As Range
    ''' <summary>Each format given, with its range. The last one given for a cell is the cell's format.</summary>
    Friend ReadOnly Formats As New List(Of KeyValuePair(Of Range, String))
    ''' <summary>Only cells that hold something, keyed by their place.</summary>
    Private ReadOnly Values As New Dictionary(Of Long, Object)

    Public Sub New()
        Selection = New Range(Me, 1, 1, 1, 1)
    End Sub

    ''' <summary>Excel's rules: 1 to 31 characters, none of : \ / ? * [ ].</summary>
    Public Property Name As String
        Get
            Return SheetName
        End Get
        Set(ByVal value As String)
            If value = "" OrElse value.Length > 31 OrElse value.IndexOfAny(":\/?*[]".ToCharArray) >= 0 Then
                Throw New ArgumentException("A sheet cannot be named """ & value & """.")
            End If
            SheetName = value
        End Set
    End Property

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, 1, 1, MaxRows, MaxColumns)
        End Get
    End Property

    Public ReadOnly Property Columns As Range
        Get
            Return New Range(Me, 1, 1, MaxRows, MaxColumns, CountBy.Columns)
        End Get
    End Property

    Public ReadOnly Property Rows As Range
        Get
            Return New Range(Me, 1, 1, MaxRows, MaxColumns, CountBy.Rows)
        End Get
    End Property

    ''' <summary>One cell in A1 style, such as "A1" or "$C$12".</summary>
    Public Function Range(ByVal Cell1 As String) As Range
        Dim Ref As String = Cell1.Replace("$", "").ToUpperInvariant
        Dim i As Integer = 0, Col As Integer = 0
        Do While i < Ref.Length AndAlso Ref(i) >= "A"c AndAlso Ref(i) <= "Z"c
            Col = Col * 26 + AscW(Ref(i)) - AscW("A"c) + 1
            i += 1
        Loop
        Return New Range(Me, CInt(Ref.Substring(i)), Col, 1, 1)
    End Function

    ''' <summary>Puts the clipboard's text in at the selected cell, and selects what was pasted.</summary>
    Public Sub Paste()
        PutText(Clipboard.GetText(), Selection.Row, Selection.Column)
    End Sub

    ''' <summary>
    ''' Text to cells from (Row, Column) on: each line is a row, TABs part its cells, and an empty field
    ''' leaves its cell empty. A line break at the very end starts no row.
    ''' </summary>
    Friend Sub PutText(ByVal Text As String, ByVal Row As Integer, ByVal Column As Integer)
        Dim Lines() As String = Split(Replace(Text, vbCrLf, vbLf), vbLf)
        Dim RowsIn As Integer = Lines.Length
        If Lines(RowsIn - 1) = "" Then RowsIn -= 1
        Dim ColumnsIn As Integer = 0
        For r As Integer = 0 To RowsIn - 1
            Dim Fields() As String = Split(Lines(r), vbTab)
            ColumnsIn = Math.Max(ColumnsIn, Fields.Length)
            For c As Integer = 0 To Fields.Length - 1
                SetValue(Row + r, Column + c, Fields(c))
            Next
        Next
        If RowsIn > 0 Then Selection = New Range(Me, Row, Column, RowsIn, ColumnsIn)
    End Sub

    ''' <summary>From A1 to the last row and column that hold something; TAB between cells, CRLF after rows.</summary>
    Friend Function ToText() As String
        Dim LastRow As Integer = 0, LastColumn As Integer = 0
        For Each Key As Long In Values.Keys
            LastRow = Math.Max(LastRow, CInt(Key \ MaxColumns) + 1)
            LastColumn = Math.Max(LastColumn, CInt(Key Mod MaxColumns) + 1)
        Next
        Dim SB As New System.Text.StringBuilder
        For r As Integer = 1 To LastRow
            For c As Integer = 1 To LastColumn
                If c > 1 Then SB.Append(vbTab)
                SB.Append(Convert.ToString(GetValue(r, c)))
            Next
            SB.Append(vbCrLf)
        Next
        Return SB.ToString
    End Function

    ''' <summary>Nothing for an empty cell.</summary>
    Friend Function GetValue(ByVal Row As Integer, ByVal Column As Integer) As Object
        Dim V As Object = Nothing
        Values.TryGetValue(Key(Row, Column), V)
        Return V
    End Function

    ''' <summary>Nothing, DBNull and "" empty the cell, as in Excel.</summary>
    Friend Sub SetValue(ByVal Row As Integer, ByVal Column As Integer, ByVal value As Object)
        If value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso value = "") Then
            Values.Remove(Key(Row, Column))
        Else
            Values(Key(Row, Column)) = value
        End If
    End Sub

    Private Function Key(ByVal Row As Integer, ByVal Column As Integer) As Long
        If Row < 1 OrElse Row > MaxRows OrElse Column < 1 OrElse Column > MaxColumns Then
            Throw New ArgumentOutOfRangeException("Row, Column", "No cell at row " & Row & ", column " & Column & ".")
        End If
        Return CLng(Row - 1) * MaxColumns + Column - 1
    End Function
End Class

''' <summary>What Range.Count counts.</summary>
Friend Enum CountBy
    Cells
    Rows
    Columns
End Enum

''' <summary>
''' A block of cells on a sheet, from (Row, Column), RowCount high and ColumnCount wide. Made by
''' Worksheet.Rows or .Columns, its Count counts rows or columns; otherwise cells.
''' </summary>
Public Class Range
    Private ReadOnly Sheet As Worksheet
    Friend ReadOnly Row, Column, RowCount, ColumnCount As Integer
    Private ReadOnly Counted As CountBy

    Friend Sub New(ByVal Sheet As Worksheet, ByVal Row As Integer, ByVal Column As Integer, ByVal RowCount As Integer, ByVal ColumnCount As Integer, Optional ByVal Counted As CountBy = CountBy.Cells)
        Me.Sheet = Sheet
        Me.Row = Row
        Me.Column = Column
        Me.RowCount = RowCount
        Me.ColumnCount = ColumnCount
        Me.Counted = Counted
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Select Case Counted
                Case CountBy.Rows : Return RowCount
                Case CountBy.Columns : Return ColumnCount
                Case Else : Return RowCount * ColumnCount
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The cell at (RowIndex, ColumnIndex), counted from 1 within this range. Assigning to it sets the
    ''' cell's value, so that Cells(r, c) = x works.
    ''' </summary>
    Default Public Property Item(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Object
        Get
            Return New Range(Sheet, Row + RowIndex - 1, Column + ColumnIndex - 1, 1, 1)
        End Get
        Set(ByVal value As Object)
            Sheet.SetValue(Row + RowIndex - 1, Column + ColumnIndex - 1, value)
        End Set
    End Property

    ''' <summary>
    ''' One cell: its value, Nothing when empty. More cells: an array counted from 1, as Excel gives.
    ''' Setting a two-dimensional array fills the range from its top left (cells past the array's end
    ''' stay as they were); setting anything else puts it in every cell.
    ''' </summary>
    Public Property Value As Object
        Get
            If RowCount = 1 AndAlso ColumnCount = 1 Then Return Sheet.GetValue(Row, Column)
            Dim A As Array = Array.CreateInstance(GetType(Object), New Integer() {RowCount, ColumnCount}, New Integer() {1, 1})
            For r As Integer = 0 To RowCount - 1
                For c As Integer = 0 To ColumnCount - 1
                    A.SetValue(Sheet.GetValue(Row + r, Column + c), r + 1, c + 1)
                Next
            Next
            Return A
        End Get
        Set(ByVal value As Object)
            Dim A As Array = TryCast(value, Array)
            If A IsNot Nothing AndAlso A.Rank = 2 Then
                For r As Integer = 0 To Math.Min(RowCount, A.GetLength(0)) - 1
                    For c As Integer = 0 To Math.Min(ColumnCount, A.GetLength(1)) - 1
                        Sheet.SetValue(Row + r, Column + c, A.GetValue(A.GetLowerBound(0) + r, A.GetLowerBound(1) + c))
                    Next
                Next
            Else
                For r As Integer = 0 To RowCount - 1
                    For c As Integer = 0 To ColumnCount - 1
                        Sheet.SetValue(Row + r, Column + c, value)
                    Next
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' The format last given to a range holding this range's top-left cell, else "General". It is only
    ''' kept: values are never converted, so every cell acts as text ("@") does.
    ''' </summary>
    Public Property NumberFormat As Object
        Get
            For i As Integer = Sheet.Formats.Count - 1 To 0 Step -1
                Dim F As Range = Sheet.Formats(i).Key
                If Row >= F.Row AndAlso Row < F.Row + F.RowCount AndAlso Column >= F.Column AndAlso Column < F.Column + F.ColumnCount Then
                    Return Sheet.Formats(i).Value
                End If
            Next
            Return "General"
        End Get
        Set(ByVal value As Object)
            Sheet.Formats.Add(New KeyValuePair(Of Range, String)(Me, CStr(value)))
        End Set
    End Property

    ''' <summary>The same top-left cell, RowSize high and ColumnSize wide.</summary>
    Public Function Resize(ByVal RowSize As Integer, ByVal ColumnSize As Integer) As Range
        Return New Range(Sheet, Row, Column, RowSize, ColumnSize)
    End Function

    Public Sub [Select]()
        Sheet.Selection = Me
    End Sub

    ''' <summary>Nothing is shown, so there are no column widths to fit.</summary>
    Public Sub AutoFit()
    End Sub
End Class
