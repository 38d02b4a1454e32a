' Shows the shared DtLocations table through its default view dvLocations, filtered to the region
' chosen in tsCmbSortRegion, and returns the chosen row as a PlaceProperties through prLoaction.
' Clicks record a view index in SelRowIndex, and GetTP reads that row back, falling back to
' FrmMain.conMainLocation when nothing is selected. Adding, pasting and deleting change
' DtLocations, accept the changes at once, rebind and set the shared LocationTableChanged flag.
' UpdateTitle shows that flag in the caption and enables Save from it. Closing, opening another
' file or starting a new list first calls AlramAboutChange, which can save through
' FrmMain.SaveLocationsDt.
Imports Zmanim_Info_2016.CSS
Imports Zmanim_Info_2016.ModFiles
Imports Zmanim_Info_2016.ModCalculateZmanim
Imports SelroTra.ModPublics
Imports Zmanim_Info_2016.ModAstroFunction

Public Class FrmLocationsList
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Filled by Copy from the selected row and added as a new row by Paste; Load clears its Hebrew
    ''' name.
    ''' </summary>
    Dim TpCopy As PlaceProperties

    ''' <summary>
    ''' The getter rebuilds the value from the current selection on every read and caches it in
    ''' myLocation, so a value given to the setter is replaced by the next read.
    ''' </summary>
    Friend Property prLoaction As PlaceProperties
        Get
            myLocation = GetTP()
            Return myLocation
        End Get
        Set(TP As PlaceProperties)
            myLocation = TP
        End Set
    End Property
    ''' <summary>
    ''' Marks the locations table as changed and refreshes the caption; being Shared, it reaches the
    ''' form through its default instance.
    ''' </summary>
    Private Shared Sub OnRowDeleted(sender As Object, args As DataRowChangeEventArgs)
        LocationTableChanged = True
        FrmLocationsList.UpdateTitle()
    End Sub

    ''' <summary>
    ''' Index into the filtered dvLocations, not into DtLocations; -1 means no selection, as set
    ''' when the region filter changes or a header is clicked.
    ''' </summary>
    Public SelRowIndex As Short

    Private Sub DG1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DG1.CellClick
        SelRowIndex = e.RowIndex
    End Sub
    ''' <summary>
    ''' Records the row before closing, so a caller reading prLoaction afterwards gets the
    ''' double-clicked place.
    ''' </summary>
    Private Sub DG1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DG1.CellDoubleClick
        SelRowIndex = e.RowIndex
        Me.Close()
    End Sub

    Private Sub DG1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DG1.CellContentClick

        SelRowIndex = e.RowIndex
    End Sub


    ''' <summary>
    ''' Switches the region filter to the place's region, then scans the rows for a matching name.
    ''' The first match becomes the current cell and SelRowIndex. If nothing matches, the selection
    ''' is left unchanged.
    ''' </summary>
    Public Sub SignSelectPlace(TP As PlaceProperties)
        tsCmbSortRegion.Text = TP.sRegion
        Dim Col As String = ""
        Dim sPlaceName As String = ""

        ' Yiddish shares the Hebrew column. A Yiddish interface therefore matches TP.HebName
        ' against the "Hebrew" column.
        Select Case InterfaceLanguage
            Case cLanguage.Hebrew, cLanguage.Yiddish
                Col = "Hebrew"
                sPlaceName = TP.HebName
            Case Else
                Col = "English"
                sPlaceName = TP.EngName
        End Select
        Dim K As Short
        For K = 0 To DG1.Rows.Count - 1
            If DG1.Item(Col, K).Value = sPlaceName Then
                DG1.CurrentCell = DG1(Col, K)
                SelRowIndex = K
                Exit Sub
            End If
        Next
    End Sub
    Private DatabaseSaved As Boolean = True
    Private PlaceIndex As Short


    Private Sub FrmPlaceProperties_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        AlramAboutChange()
    End Sub

    ''' <summary>
    ''' Binding must come before SetLanguage, because the header captions are looked up by column
    ''' name on the bound columns.
    ''' </summary>
    Private Sub FrmPlaceProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TpCopy.HebName = ""
        RefreshBinding()
        DG1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        SetLanguage()
        SignSelectPlace(FrmMain.conMainLocation)
        UpdateTitle()
    End Sub

    ''' <summary>
    ''' Copies the place's Hebrew name and region into the DtZmanim row picked in
    ''' FrmEditZmanimTable's list, then enables that form's Apply button.
    ''' </summary>
    Private Sub SetToladotData_OLD(TP As PlaceProperties)
        Dim DR As DataRow = DtZmanim.Rows(FrmEditZmanimTable.lstZmanim.SelectedIndex)
        DR("Hebrew") = TP.HebName
        DR("Region") = TP.sRegion
        DtZmanim.AcceptChanges()
        FrmEditZmanimTable.tsbApply.Enabled = True
    End Sub
    Private myLocation As PlaceProperties

    ''' <summary>
    ''' With no selection this returns the main location object itself. Otherwise it copies the view
    ''' row field by field. Numeric fields go through Val, so text with a numeric prefix such as
    ''' "31.77abc" gives 31.77, and non-numeric text gives 0.
    ''' </summary>
    Private Function GetTP() As PlaceProperties
        Dim TP As PlaceProperties = New PlaceProperties
        If SelRowIndex = -1 Then Return FrmMain.conMainLocation
        With dvLocations(SelRowIndex)
            TP.HebName = .Item("Hebrew").ToString
            TP.EngName = .Item("English").ToString
            TP.iHeight = CInt(Val(.Item("PlaceHeight").ToString))
            TP.nLatitude = CSng(Val(.Item("Latitude")))
            TP.nLongitude = CSng(Val(.Item("Longitude")))
            TP.nTimeZone = CSng(Val(.Item("TimeZone")))
            TP.sRegion = .Item("Region")
            TP.ConsiderHeightOnSunset = .Item("Consider_Height_On_Sunset")
            TP.Candle_Light_Time = .Item("Candle_Light_Time")
        End With
        Return TP
    End Function

    ''' <summary>
    ''' Indexes DtLocations.Rows directly, so Index must be a table position, not a SelRowIndex
    ''' taken from the filtered view.
    ''' </summary>
    Private Sub Update_dsPlaces(Index As Short, TP As PlaceProperties)
        Dim DR As DataRow = DtLocations.Rows(Index)
        DR("Hebrew") = TP.HebName
        DR("English") = TP.EngName
        DR("PlaceHeight") = TP.iHeight
        DR("Consider_Height_On_Sunset") = TP.ConsiderHeightOnSunset
        DR("Candle_Light_Time") = TP.Candle_Light_Time
        DR("Latitude") = TP.nLatitude
        DR("Longitude") = TP.nLongitude
        DR("TimeZone") = TP.nTimeZone
        DR("Region") = TP.sRegion
    End Sub

    ''' <summary>
    ''' Returns a row created from DtLocations that is not yet in the table; the caller must add it.
    ''' </summary>
    Private Function Place_Pro_To_DataRow(TP As PlaceProperties) As DataRow
        Dim DR As DataRow = DtLocations.NewRow
        DR("Hebrew") = TP.HebName
        DR("English") = TP.EngName
        DR("PlaceHeight") = TP.iHeight
        DR("Consider_Height_On_Sunset") = TP.ConsiderHeightOnSunset
        DR("Candle_Light_Time") = TP.Candle_Light_Time
        DR("Latitude") = TP.nLatitude
        DR("Longitude") = TP.nLongitude
        DR("TimeZone") = TP.nTimeZone
        DR("Region") = TP.sRegion
        Return DR
    End Function

    Private Sub QuitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both Hebrew and Yiddish get the Hebrew captions; every other language gets English. The
    ''' header lookups by name need RefreshBinding to have created the columns.
    ''' </summary>
    Private Sub SetLanguage()
        If (InterfaceLanguage = cLanguage.Hebrew) Or (InterfaceLanguage = cLanguage.Yiddish) Then
            tsbEdit.Text = "ערוך רשומה"
            tsbOK.Text = "אשר"
            tsbNew.Text = "חדש"
            tsbImport.Text = "פתח"
            tsbSave.Text = "שמור"
            tsbSaveAs.Text = "שמור בשם"
            tsbCopy.Text = "העתק"
            tsbPaste.Text = "הדבק"
            tsbDeleteLocation.Text = "מחק מקום"
            tsbAddLocation.Text = "הוסף מקום"
            tslSortRegion.Text = "סינון איזור"

            Me.tsbOK.ToolTipText = "שמור את רשימת המקומות וסגור את הטופס"
            Me.tsbNew.ToolTipText = "פתח רשימת מקומות חדשה"
            Me.tsbImport.ToolTipText = "פתח רשימת מקומות קיימת"
            Me.tsbSave.ToolTipText = "שמור את רשימת המקומות הנוכחית"
            Me.tsbSaveAs.ToolTipText = "שמור את רשימת המקומות הנוכחית בשם חדש"
            Me.tsbDeleteLocation.ToolTipText = "מחק את המקום הנבחר"
            Me.tsbAddLocation.ToolTipText = "הוסף מקום חדש"


            DG1.Columns("Hebrew").HeaderText = "עברית"
            DG1.Columns("English").HeaderText = "אנגלית"
            DG1.Columns("Region").HeaderText = "איזור"
            DG1.Columns("Longitude").HeaderText = "מעלת אורך"
            DG1.Columns("Latitude").HeaderText = "מעלת רוחב"
            DG1.Columns("TimeZone").HeaderText = "הפרש שעות"
            DG1.Columns("PlaceHeight").HeaderText = "גובה"
            DG1.Columns("Consider_Height_On_Sunset").HeaderText = "התחשב בגובה בשקיעה"
            DG1.Columns("Candle_Light_Time").HeaderText = "זמן הדלקת נרות"
        Else
            tsbEdit.Text = "Edit Record"
            tsbOK.Text = "OK"
            tsbCopy.Text = "Copy"
            tsbPaste.Text = "Paste"
            tsbNew.Text = "New"
            tsbImport.Text = "Open"
            tsbSave.Text = "Save"
            tsbSaveAs.Text = "Save As"
            tsbDeleteLocation.Text = "Delete item"
            tsbAddLocation.Text = "Add item"

            Me.tsbOK.ToolTipText = "Save locations list and close form"
            Me.tsbNew.ToolTipText = "Open new locations list"
            Me.tsbImport.ToolTipText = "Open existing locations list"
            Me.tsbSave.ToolTipText = "Save Current locations list"
            Me.tsbSaveAs.ToolTipText = "Save Current locations list with new filename"
            Me.tsbDeleteLocation.ToolTipText = "Delete selected item"
            Me.tsbAddLocation.ToolTipText = "Add new item"
            tslSortRegion.Text = "Sort Region"

            DG1.Columns("Hebrew").HeaderText = "Hebrew"
            DG1.Columns("English").HeaderText = "English"
            DG1.Columns("Region").HeaderText = "Region"
            DG1.Columns("Longitude").HeaderText = "Longitude"
            DG1.Columns("Latitude").HeaderText = "Latitude"
            DG1.Columns("TimeZone").HeaderText = "Time Zone"
            DG1.Columns("PlaceHeight").HeaderText = "Height"
            DG1.Columns("Consider_Height_On_Sunset").HeaderText = "Consider_Height_On_Sunset"
            DG1.Columns("Candle_Light_Time").HeaderText = "Candle_Light_Time"
        End If

    End Sub

    ''' <summary>
    ''' Rebinds DG1 to the default view and reapplies the region filter. Single quotes are doubled
    ''' so a region text such as O'X becomes the literal 'O''X'. Columns are found by name; if one
    ''' is absent, the Catch ends the method and the later columns stay unformatted.
    ''' </summary>
    Public Sub RefreshBinding()
        Try
            dvLocations = DtLocations.DefaultView
            Dim uMode As DataSourceUpdateMode = DataSourceUpdateMode.Never
            DG1.DataSource = dvLocations
            dvLocations.RowFilter = "Region = '" & tsCmbSortRegion.Text.Replace("'", "''") & "'"

            DG1.Columns("Russian").Visible = False
            DG1.Columns("French").Visible = False
            DG1.Columns("Spanish").Visible = False
            DG1.Columns("Yiddish").Visible = False
            DG1.Columns("ID").Visible = False
            DG1.Columns("Hebrew").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Every column the loop sets is six times the measured width of "A" in DG1's font. For
            ' example, a 9-pixel "A" gives 54-pixel columns.
            Dim Scal As SizeF = Me.CreateGraphics.MeasureString("A", DG1.Font)
            ' K from 0 to 4 picks the five numeric and region columns, centring both their cells
            ' and their headers.
            For K As Int16 = 0 To 4
                Dim ColumnName As String = ""
                Select Case K
                    Case 0
                        ColumnName = "Longitude"
                    Case 1
                        ColumnName = "Latitude"
                    Case 2
                        ColumnName = "TimeZone"
                    Case 3
                        ColumnName = "PlaceHeight"
                    Case 4
                        ColumnName = "Region"
                End Select
                DG1.Columns(ColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DG1.Columns(ColumnName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DG1.Columns(ColumnName).Width = Scal.Width * 6
            Next
        Catch ex As Exception
            ex = ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills the region choices and selects the main location's region before the first binding, so
    ''' the list opens filtered to that region.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        With tsCmbSortRegion.Items
            .Add("Israel")
            .Add("US")
            .Add("Canada")
            .Add("Europe")
            .Add("Australasia")
            .Add("Cairo")
            .Add("Brazil")
            .Add("Mexico")
            .Add("Else")
        End With

        tsCmbSortRegion.Text = FrmMain.conMainLocation.sRegion

        RefreshBinding()

    End Sub
    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click
        FrmMain.SaveLocationsDt()
        UpdateTitle()
    End Sub

    Private Sub tsbNewPlace_Click(sender As Object, e As EventArgs) Handles tsbAddLocation.Click
        tsbNewPlace_Click_SUB(False)
    End Sub

    Private Sub tsbPaste_Click(sender As Object, e As EventArgs) Handles tsbPaste.Click
        tsbNewPlace_Click_SUB(True)
    End Sub

    ''' <summary>
    ''' A new place comes from PlaceDataByNumber(-1) and takes the current filter region. A pasted
    ''' place keeps the copied region, so SignSelectPlace may switch the filter. The row is added
    ''' and accepted, then reselected by name, and the edit dialog opens on it.
    ''' </summary>
    Private Sub tsbNewPlace_Click_SUB(bPaste As Boolean)
        Dim TP As PlaceProperties
        If Not bPaste Then
            TP = PlaceDataByNumber(-1)
            TP.sRegion = tsCmbSortRegion.Text
        Else
            TP = TpCopy
        End If
        Dim DRTP As DataRow = Place_Pro_To_DataRow(TP)
        DtLocations.Rows.Add(DRTP)

        DtLocations.AcceptChanges()
        RefreshBinding()
        SignSelectPlace(TP)

        LocationTableChanged = True

        UpdateTitle()
        frmEditLocationRec.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prompts in English for every language but Hebrew, using the English name as the caption. The
    ''' delete goes through the filtered view, and AcceptChanges removes the row outright.
    ''' </summary>
    Private Sub tsbDeletePlace_Click(sender As Object, e As EventArgs) Handles tsbDeleteLocation.Click
        If SelRowIndex < 0 Then Exit Sub
        Dim token As Int32
        If InterfaceLanguage <> cLanguage.Hebrew Then
            token = MsgBox("The select location will delete!", MsgBoxStyle.YesNo, dvLocations.Item(SelRowIndex).Item("English"))
        Else
            token = MsgBox("המיקום הנבחר ימחק!", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxRtlReading, dvLocations.Item(SelRowIndex).Item("Hebrew"))

        End If
        If token <> MsgBoxResult.Yes Then Exit Sub

        dvLocations.Item(SelRowIndex).Delete()
        DtLocations.AcceptChanges()
        ' Moves the selection to the previous row; deleting row 0 leaves SelRowIndex at -1, and
        ' then no cell is set.
        SelRowIndex -= 1
        If SelRowIndex >= 0 Then DG1.CurrentCell = DG1(0, SelRowIndex)
        RefreshBinding()
        LocationTableChanged = True

    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Offers to save the old list before removing every row, then marks the now empty table as
    ''' changed.
    ''' </summary>
    Private Sub tsbNew_Click(sender As Object, e As EventArgs) Handles tsbNew.Click
        AlramAboutChange()
        UpdateTitle()
        DtLocations.Rows.Clear()
        LocationTableChanged = True
        RefreshBinding()
    End Sub
    ''' <summary>
    ''' Asks only when the changed flag is set. Answering No just returns, so the caller's action
    ''' goes ahead either way.
    ''' </summary>
    Sub AlramAboutChange()
        If LocationTableChanged Then
            Dim token As MsgBoxResult
            If InterfaceLanguage <> cLanguage.Hebrew Then
                token = MsgBox("Locations file was changed. to you want to save it?", MsgBoxStyle.YesNo)
            Else
                token = MsgBox("קובץ רשימת המקומות שונה. האם ברצונך לאחסנו בכונן?", MsgBoxStyle.YesNo)

            End If
            If token = MsgBoxResult.Yes Then
                FrmMain.SaveLocationsDt()
            End If
        End If
    End Sub
    ''' <summary>
    ''' SelectFileName gives a name relative to the GeneralData folder, and an empty result cancels
    ''' without rebinding. After loading, both this form and FrmMain.cmbLocations are rebound to the
    ''' view of whatever table DtLocations now holds.
    ''' </summary>
    Private Sub tsbOpen_Click(sender As Object, e As EventArgs) Handles tsbImport.Click
        AlramAboutChange()
        Dim sFileName As String
        sFileName = SelectFileName(My.Settings.LocationFileName, "Plc", MainPath + "GeneralData\", OpenFileDialog1, "הקובץ הנבחר הוא מספריה אחרת. העתק לספריית טבלאות המקומות?")
        If sFileName <> "" Then
            My.Settings.LocationFileName = sFileName
            sFileName = MainPath & "GeneralData\" & sFileName
            FrmMain.OpenLocationsTable(sFileName)
            dvLocations = DtLocations.DefaultView

            FrmMain.cmbLocations.DataSource = dvLocations
        Else
            Exit Sub
        End If
        RefreshBinding()
        UpdateTitle()
    End Sub

    ''' <summary>
    ''' Only Hebrew gets the Hebrew caption; Yiddish and other languages get the English one, which
    ''' shows the flag as True or False.
    ''' </summary>
    Sub UpdateTitle()
        Select Case InterfaceLanguage
            Case cLanguage.Hebrew
                Dim sChanged As String = "לא"
                If LocationTableChanged Then sChanged = "כן"
                Me.Text = "קובץ רשימת המקומות:     עבר שינויים: " & sChanged & "  " & My.Settings.LocationFileName
            Case Else
                Me.Text = "Locations filename:     file changed: " & LocationTableChanged.ToString & "  " & My.Settings.LocationFileName
        End Select
        tsbSave.Enabled = LocationTableChanged
    End Sub

    ''' <summary>
    ''' Only files inside GeneralData are accepted. The stored setting is the path with the folder
    ''' text removed; for example, a file North.Plc saved there is stored as "\North.Plc". A
    ''' successful save clears the changed flag.
    ''' </summary>
    Private Sub tsbSaveAs_Click(sender As Object, e As EventArgs) Handles tsbSaveAs.Click
        With SaveFileDialog1
            .Filter = "Locations Files (*.Plc)|*.Plc"
            .InitialDirectory = MainPath + "GeneralData"
            If .ShowDialog() = DialogResult.OK Then
                If Not .FileName.Contains(.InitialDirectory) Then
                    MsgBox("שמור רק בספריה שנבחרה")
                    Exit Sub
                End If
                My.Settings.LocationFileName = .FileName.Replace(.InitialDirectory, "")
                SaveSimpleDataTable(.FileName, DtLocations)

                LocationTableChanged = False
                UpdateTitle()

            Else
                Exit Sub
            End If

        End With
    End Sub

    Private Sub txtHebrewName_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub lstLocations_DoubleClick(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub txtEnglishName_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://earth.google.com/")
    End Sub

    ''' <summary>
    ''' Hides the list while the edit dialog is modal and shows it again once the dialog closes.
    ''' </summary>
    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click
        Me.Visible = False
        frmEditLocationRec.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub tsCmbSortRegion_Click(sender As Object, e As EventArgs) Handles tsCmbSortRegion.Click
    End Sub
    ''' <summary>
    ''' A new filter changes which rows the view indexes refer to, so the current cell and
    ''' SelRowIndex are cleared.
    ''' </summary>
    Private Sub tsCmbSortRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tsCmbSortRegion.SelectedIndexChanged
        dvLocations.RowFilter = "Region = '" & tsCmbSortRegion.Text.Replace("'", "''") & "'"
        DG1.CurrentCell = Nothing
        SelRowIndex = -1
    End Sub

    ''' <summary>
    ''' SelRowIndex is set before the header check, so a header click leaves it at -1. A right click
    ''' on a cell makes it current and opens the edit dialog for that row.
    ''' </summary>
    Private Sub DG1_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DG1.CellMouseClick
        SelRowIndex = e.RowIndex

        If e.ColumnIndex = -1 Or e.RowIndex = -1 Then Exit Sub
        DG1.CurrentCell = DG1(e.ColumnIndex, e.RowIndex)
        If e.Button = MouseButtons.Right Then
            frmEditLocationRec.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Needs a selected row. The names become placeholders built from the current view count, so
    ''' with 12 visible rows the copy is named Heb_12 and Eng_12. The other fields come from the
    ''' selected row, and Paste is enabled.
    ''' </summary>
    Private Sub tsbCopy_Click(sender As Object, e As EventArgs) Handles tsbCopy.Click
        If Me.SelRowIndex < 0 Then Exit Sub
        With TpCopy
            .HebName = "Heb_" & dvLocations.Count.ToString
            .EngName = "Eng_" & dvLocations.Count.ToString
            .iHeight = dvLocations.Item(Me.SelRowIndex).Item("PlaceHeight")
            .ConsiderHeightOnSunset = dvLocations.Item(Me.SelRowIndex).Item("Consider_Height_On_Sunset")
            .Candle_Light_Time = dvLocations.Item(Me.SelRowIndex).Item("Candle_Light_Time")
            .nLatitude = dvLocations.Item(Me.SelRowIndex).Item("Latitude")
            .nLongitude = dvLocations.Item(Me.SelRowIndex).Item("Longitude")
            .nTimeZone = dvLocations.Item(Me.SelRowIndex).Item("TimeZone")
            .sRegion = dvLocations.Item(Me.SelRowIndex).Item("Region")
        End With
        tsbPaste.Enabled = True

    End Sub

End Class
