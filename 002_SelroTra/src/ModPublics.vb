Imports System.Drawing.Text
Imports System.Drawing.Text.PrivateFontCollection
Imports System.Windows.Forms
Imports Zmanim_Info_2016

Module ModPublics
    Public Const VersionNum As Single = 14
    Public Const dirName_ZmanimTables As String = "ZmanimTables\"
    Public DtLocations As New DataTable
    Public ML As Zmanim_Info_2016.CSS.PlaceProperties
    Public FL As Zmanim_Info_2016.CSS.PlaceProperties
    Public DtZmanim As DataTable
    Friend pfc As New PrivateFontCollection


    Public PersonalTableChanged As Boolean = False


    Public Const License_Stage_Free As Byte = 0
    Public Const License_Stage_Premium As Byte = 1
    Public Const License_Stage_Advance As Byte = 2


    Public TextLanguage As Byte

    Public TempTp As CSS.PlaceProperties
    Public dvLocations As DataView

    Public InterfaceLanguage As Byte
    Public ConsiderHeightOnSunrise As Boolean
    Public ConsiderHeightOnSunset As Boolean

    ''' <summary>
    ''' Used as a bare prefix, with "FixedTexts/" and "ZmanimTables\" appended directly, so it must
    ''' end with a path separator.
    ''' </summary>
    Public MainPath As String

    Public MethodName As String

    ''' <summary>
    ''' Only 1 selects the Hebrew name, and any other value gives the English one. The result has
    ''' the form " (name)" with a leading space.
    ''' </summary>
    Public Function PlaceNameAddition(ByVal InterfaceLanguage As Byte, ByVal Place As CSS.PlaceProperties) As String
        Select Case InterfaceLanguage
            Case 1
                Return " (" & Place.HebName & ")"
        End Select
        Return " (" & Place.EngName & ")"
    End Function
    Public Sel_Back_Color As Color = Color.FromArgb(255, 255, 255)
    Public sel_Fore_Color As Color = Color.FromArgb(71, 89, 106)
    Public Shabat_Chag_BackColor As Color = Color.FromArgb(148, 168, 186)
    Public Shabat_Chag_ForeColor As Color = Color.FromArgb(35, 44, 55)
    Public ShowLinesWithoutTimes As Boolean = True
    Public Hamodia As Boolean = False
    Public Chabad As Boolean = False

    ''' <summary>
    ''' Fits the columns to their content; the header text counts only when IncludeHeader is True.
    ''' </summary>
    Public Sub Set_Columns_Width(dg As DataGridView, IncludeHeader As Boolean)
        dg.AutoResizeColumns(If(IncludeHeader, DataGridViewAutoSizeColumnsMode.AllCells, DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader))
    End Sub

    Public Sub SetDisplayIndex(dg As DataGridView)
        For Each C As DataGridViewColumn In dg.Columns
            C.DisplayIndex = C.Index
        Next
    End Sub

    Public Sub DataGridFontSizePlus(dg As DataGridView)
        With dg.DefaultCellStyle
            .Font = New Font(.Font.Name, .Font.Size * 1.1F, .Font.Style)
        End With
        FitTableToFont(dg)
    End Sub

    ''' <summary>
    ''' Mono keeps the rows' height and the columns' width when the font changes (its row autosize is
    ''' a few pixels lower than the font's line) and then draws no text in the rows.
    ''' </summary>
    Private Sub FitTableToFont(dg As DataGridView)
        dg.RowTemplate.Height = dg.DefaultCellStyle.Font.Height + 6
        For Each R As DataGridViewRow In dg.Rows
            R.Height = dg.RowTemplate.Height
        Next
        If dg.ColumnCount > 2 Then Set_Columns_Width(dg, False)
    End Sub

    Public Sub DataGridFontSizeMinus(dg As DataGridView)
        With dg.DefaultCellStyle
            .Font = New Font(.Font.Name, .Font.Size / 1.1F, .Font.Style)
        End With
        FitTableToFont(dg)
    End Sub

    ''' <summary>
    ''' An item of FrmEditZmanimTable.CmbSpDayToday.
    ''' </summary>
    Public Enum eSpecialDay
        Shabbat_New_Year = 5
    End Enum

    ''' <summary>
    ''' ucOneDay.conPeriod: 3 draws the compact cell of a month grid.
    ''' </summary>
    Public Enum dcPeriodType
        cycleMonth = 3
    End Enum



End Module
