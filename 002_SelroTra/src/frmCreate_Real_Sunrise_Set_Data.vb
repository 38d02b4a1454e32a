' Builds a table of real sunrise or sunset times for one Hebrew year and one locality by reading a
' web page in an embedded browser. Choosing the year, locality and mode makes setWebAddress build
' a request and navigate. Copy_Sub then selects and copies the page, and Paste_Sub with
' CollectDataFrom parses the clipboard text into DtSunRiseOrSetData, with one column per Hebrew
' month and one row per day. Sunrise_set_File_Save_Or_Open writes that table to a .Luchot file or
' reads one back. The grid dg1 is bound to the table, and row events set TableChanged and refresh
' the title. A year must be chosen before pasting or saving, because UpdateTitle derives
' SunriseSetFilename from it.
Imports System.IO
Imports Zmanim_Info_2016
Imports Zmanim_Info_2016.CSS
Imports System.Windows.Forms
Imports Zmanim_Info_2016.modLuchotChay

''' <summary>
''' Editor form for one yearly sun table. Its bound DataTable is the single shared data store for
''' pasting, editing, saving and loading.
''' </summary>
Friend Class frmCreate_Real_Sunrise_Set_Data
    ''' <summary>
    ''' Rows are day-of-month minus one and columns are Hebrew month minus one. The same object is
    ''' cleared and refilled rather than replaced, so the grid binding and row handlers stay
    ''' attached.
    ''' </summary>
    Private DtSunRiseOrSetData As DataTable
    Private SunriseSetFilename As String
    ''' <summary>
    ''' Set by the shared row handlers, cleared after a file load or save, and checked by
    ''' AlramAboutChange to decide whether to prompt.
    ''' </summary>
    Private TableChanged As Boolean
    Private NoEvents As Boolean
    ''' <summary>
    ''' Result flag of the last Paste_Sub. BtnSave_Click reads it to skip writing after a failed
    ''' parse.
    ''' </summary>
    Private PasteFailed As Boolean
    ''' <summary>
    ''' Number of index buckets per degree of azimuth in Azimuth_To_Diff. MinIndex and MaxIndex
    ''' record the lowest and highest bucket reached there.
    ''' </summary>
    Private NumPerAzimuth As Integer
    Private MaxIndex, MinIndex As Integer
    ''' <summary>
    ''' Holds the zman-type combo text. It is compared to "Sunrise" and "Sunset" to pick the tab
    ''' caption and the computed event.
    ''' </summary>
    Public frmSunMode As String
    Private myLocation As PlaceProperties
    ''' <summary>
    ''' Bounds of the year combo, set in frm_Load. setWebAddress rejects any year outside them.
    ''' </summary>
    Private MinYear, MaxYear As Int16
    ''' <summary>
    ''' Reads the year combo text through Val, so the "None" entry yields 0. Setting it only
    ''' rewrites the combo text.
    ''' </summary>
    Public Property prHebYear As Int16
        Get
            Return Val(tscbSelectYear.Text)
        End Get
        Set
            tscbSelectYear.Text = Value.ToString
        End Set
    End Property
    ''' <summary>
    ''' Setting a location also shows its Hebrew name in the locations combo. Getting it returns the
    ''' stored object, not the combo text.
    ''' </summary>
    Public Property prLocation As PlaceProperties
        Get
            Return myLocation
        End Get
        Set
            myLocation = Value
            tscbLocations.Text = myLocation.HebName
        End Set
    End Property
    ''' <summary>
    ''' Blanks every cell but keeps the row and column layout. Each assignment raises RowChanged,
    ''' which marks the table changed.
    ''' </summary>
    Private Sub BtnClear_Click(sender As System.Object, e As System.EventArgs) Handles tsbClear.Click

        With DtSunRiseOrSetData
            Dim i, j As Int16
            For j = 0 To .Rows.Count - 1
                For i = 0 To .Columns.Count - 1
                    .Rows(j)(i) = ""
                Next
            Next
        End With

        RefreshBinding()
        UpdateTitle()
        ' OK stays disabled until a real year is chosen, because saving needs a year-based
        ' filename.
        tsbOK.Enabled = tscbSelectYear.Text <> "None"

    End Sub

    Private Sub tsbPaste_Click(sender As System.Object, e As System.EventArgs) Handles tsbPaste.Click
        Paste_Sub()
    End Sub
    ''' <summary>
    ''' Shows the data tab, checks that a year is chosen, then rebuilds the table from the
    ''' clipboard. Any exception from parsing is shown and only sets PasteFailed.
    ''' </summary>
    Private Sub Paste_Sub()
        PasteFailed = False
        TabControl1.SelectedTab = TabPage1
        ' Lets the tab switch repaint before the parse, which can take a while.
        Application.DoEvents()
        If tscbSelectYear.Text = "None" Then
            PasteFailed = True
            MsgBox("Select Year")
        Else
            Dim Hyear As Int16 = Val(tscbSelectYear.Text)
            Try

                CollectDataFrom(Hyear, tsbConsiderSummerTime.Checked)

                tsbPaste.Enabled = False
                tsbSave.Enabled = True

            Catch ex As Exception
                PasteFailed = True
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Parses clipboard text that lists each day as a day label, then one time per month, then the
    ''' same label again. Each such block becomes one table row.
    ''' </summary>
    Private Sub CollectDataFrom(Hyear As Int16, ConsiderSummerTime As Boolean)
        Dim RowIndex As Int16
        ' 100 means the clipboard language is unrecognized. Later it becomes 1 for Hebrew-script
        ' labels or 0 for numeric English-page labels.
        Dim FromMonth As Byte = 100
        Dim NumMonthsInHebYear As Byte
        ' Holds the highest column index, not the month count. A leap year has 13 months (0..12)
        ' and a plain year 12 (0..11).
        If IsLeap(Hyear) Then NumMonthsInHebYear = 12 Else NumMonthsInHebYear = 11
        Dim ChooseColumn As Byte   '0-Choose Line ; 1-Choose Day ; 2-Choose Time
        ChooseColumn = 0
        Dim CL As Byte = 0           'ChooseLine
        Dim CD As Byte = 1           'ChooseDay
        Dim CT As Byte = 2           'ChooseTime
        Dim TmpStr As String
        If My.Computer.Clipboard.ContainsText = True Then
            Dim AA As String

            AA = My.Computer.Clipboard.GetText()
            ' Language is detected by four month names appearing anywhere in the text. If both
            ' tests match, the English one runs last and wins with 0.
            If AA.Contains("אלול") And AA.Contains("שבט") And AA.Contains("טבת") And AA.Contains("ניסן") Then
                FromMonth = 1
            End If

            If AA.Contains("Adar") And AA.Contains("Nisan") And AA.Contains("Kislev") And AA.Contains("Elul") Then
                FromMonth = 0
            End If

            ' Anything other than 0 or 1 means neither month set was found, so the user is told to
            ' copy the whole page again.
            If FromMonth > 1 Then
                Select Case InterfaceLanguage
                    Case cLanguage.Hebrew
                        MsgBox("הכנס שוב לאתר נסה להקיש ^A ואח^כ ^C ולהדביק מחדש")
                    Case cLanguage.English
                        MsgBox("Explore Website. Press ^A ^C  and try to paste again.")
                End Select
                PasteFailed = True
                Exit Sub
            End If

            With DtSunRiseOrSetData
                .Rows.Clear()               'Clear the Rows in the Data Table
                .Columns.Clear()            'Clear the Columns.

                ' One string column is added per month, headed by its Hebrew name. The bound grid
                ' gets a matching column at the same index, and sorting is disabled there so rows
                ' stay in day order.
                For RowIndex = 1 To NumMonthsInHebYear + 1
                    'Add Column Header.
                    .Columns.Add(HebMonthNameHeb(Hyear, RowIndex, False), GetType(String))
                    dg1.Columns(RowIndex - 1).SortMode = DataGridViewColumnSortMode.NotSortable
                Next RowIndex
                Dim LineNum As Int16
                ChooseColumn = CL
                Dim ListOfLines() As String
                ' Only CRLF is used as the line separator.
                ListOfLines = Split(AA, vbCrLf)
                Dim HebDay As Int16 = 1
                Dim DayOfMonthStr As String
                DayOfMonthStr = DayOfMonthString(FromMonth, HebDay)
                Dim TempWholeMonthStr(NumMonthsInHebYear) As String

                For LineNum = 0 To ListOfLines.Length - 1
                    TmpStr = ListOfLines(LineNum)
                    ' The first copied line becomes the table name shown in the window title.
                    If LineNum = 0 Then .TableName = TmpStr
                    ' Only the label of the next expected day starts a row, so headers and other
                    ' page text are skipped. For example, after day 3 the parser waits for day 4's
                    ' label.
                    If TmpStr.Trim = DayOfMonthStr Then
                        .Rows.Add()
                        ChooseColumn = CT
                        Dim LineCount As Int16
                        ' The times between two labels run from the first month to the last when
                        ' right-to-left is checked. Otherwise they run from the last month down.
                        ' In a plain year the left-to-right order fills indexes 11, 10, …, 0.
                        If chkRightToLeft.Checked Then LineCount = 0 Else LineCount = NumMonthsInHebYear

                        Do
                            LineNum += 1
                            TmpStr = ListOfLines(LineNum)
                            ' The block ends at the repeated day label. If it never comes,
                            ' indexing past the last line throws and Paste_Sub reports the
                            ' failure.
                            If TmpStr.Trim = DayOfMonthStr Then Exit Do
                            TempWholeMonthStr(LineCount) = TmpStr
                            If chkRightToLeft.Checked Then LineCount += 1 Else LineCount -= 1
                        Loop
                        Dim Index As Int16
                        For Index = 0 To NumMonthsInHebYear
                            Dim TStr As String = TempWholeMonthStr(Index).ToString
                            If TStr.Trim <> "" Then
                                If ConsiderSummerTime Then
                                    ' The cell's Hebrew date at noon is turned into a Julian day,
                                    ' and the main location's summer-time hours for that day are
                                    ' taken off. For example, "06:40:00" with a 1-hour offset
                                    ' becomes "05:40:00".
                                    Dim ActJd As Double = HebDateToJd(HebrewDate(Hyear, Index + 1, HebDay, 12), 2)
                                    Dim TmpStSum As Int16 = AutoSummerTime(ActJd, frmMain.conMainLocation)
                                    Dim TempDate As Date = StringToTime(TStr) : TempDate = TempDate.AddHours(-TmpStSum) : TStr = Format(TempDate, "HH:mm:ss")
                                End If
                            End If
                            ' The row for day HebDay was just added, and rows are only added here,
                            ' so its index is HebDay - 1.
                            .Rows(HebDay - 1)(Index) = TStr
                        Next Index
                        HebDay += 1
                        DayOfMonthStr = DayOfMonthString(FromMonth, HebDay)
                    End If
                Next
            End With

        Else
            PasteFailed = True
            MsgBox("No text")
        End If
    End Sub
    ''' <summary>
    ''' Input refills the existing table from a file. Output needs a chosen year and writes the
    ''' current table. Both clear TableChanged on success.
    ''' </summary>
    Public Sub Sunrise_set_File_Save_Or_Open(Filename As String, OpenMode As OpenMode)
        Select Case OpenMode

            Case OpenMode.Input
                Dim subName As String = "SunriseFile_Save_Or_Open"

                Try
                    ' Clearing the existing table instead of making a new one keeps the grid
                    ' binding and event handlers attached to the same object.
                    If DtSunRiseOrSetData IsNot Nothing Then DtSunRiseOrSetData.Clear() Else DtSunRiseOrSetData = New DataTable

                    ' A missing file leaves the table empty and TableChanged unchanged, with no
                    ' message.
                    If Not FileExist(Filename) Then Exit Try

                    If FileExist(Filename) Then
                        OpenSimpleDataTable(Filename, DtSunRiseOrSetData)
                    Else
                        DtSunRiseOrSetData.Clear()
                    End If
                    TableChanged = False

                Catch ex As Exception
                    MsgBox(subName & vbNewLine & ex.Message)
                End Try


            Case OpenMode.Output
                If tscbSelectYear.Text = "None" Then

                    If InterfaceLanguage = cLanguage.Hebrew Then
                        MsgBox("בחר שנה!", MsgBoxStyle.MsgBoxRight)
                    Else
                        MsgBox("Select Year!")
                    End If

                    Exit Sub
                End If
                Try

                    ' Commits any cell still being edited into the table before it is written.
                    dg1.EndEdit()

                    DtSunRiseOrSetData.AcceptChanges() ' No DeletedRows 
                    SaveSimpleDataTable(Filename, DtSunRiseOrSetData)
                    TableChanged = False
                Catch ex As Exception
                    MsgBox("SunriseFile_Save_Or_Open" & vbNewLine & ex.Message)
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Builds the label the copied page shows for a day. Mode 1 gives the Hebrew-letter numeral
    ''' with its geresh and gershayim marks (U+05F3, U+05F4) removed. Any other mode gives the
    ''' decimal number, for example "5".
    ''' </summary>
    Private Function DayOfMonthString(LangState As Byte, DayOfMonth As Int16)
        Dim TStr As Object

        Select Case LangState
            Case 1
                TStr = Gim(DayOfMonth, True)
                TStr = TStr.Replace(ChrW(1523), "")
                TStr = TStr.Replace(ChrW(1524), "")
            Case Else
                TStr = DayOfMonth.ToString
        End Select
        Return TStr

    End Function

    Public Sub New()

        ' The table must exist before RefreshBinding, which in turn needs the controls built by
        ' InitializeComponent.
        DtSunRiseOrSetData = New DataTable
        NoEvents = True
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        RefreshBinding()

    End Sub
    Private Sub RefreshBinding()
        ' Removing before adding keeps repeated calls from attaching the handlers twice.
        RemoveHandler DtSunRiseOrSetData.RowChanged, AddressOf OnRowChanged
        RemoveHandler DtSunRiseOrSetData.RowDeleted, AddressOf OnRowDeleted
        AddHandler DtSunRiseOrSetData.RowChanged, AddressOf OnRowChanged
        AddHandler DtSunRiseOrSetData.RowDeleted, AddressOf OnRowDeleted
        dg1.DataSource = DtSunRiseOrSetData

        dg1.DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
    End Sub
    Private Sub UpdateTitle()
        Text = "Sun Mode: " & frmSunMode & " , Hyear: " & Val(tscbSelectYear.Text).ToString & " TableName: " & DtSunRiseOrSetData.TableName

        If frmSunMode = "Sunset" Then
            TabPage1.Text = "Yearly Sunset"
        Else
            TabPage1.Text = "Yearly Sunrise"
        End If

        ' The filename is only rebuilt when a year is chosen. Otherwise it keeps its previous
        ' value, which may still be Nothing.
        If tscbSelectYear.Text <> "None" Then
            SunriseSetFilename = Luchot_Chay_Table_Name(tscbLocations.Text, "Israel", tscbSelectYear.Text, frmSunMode) & ".Luchot"
        End If
        Text += ", Filename: " & SunriseSetFilename
        ' OK is usable only once some filename has been derived.
        tsbOK.Enabled = SunriseSetFilename IsNot Nothing
    End Sub

    ''' <summary>
    ''' These handlers are Shared and act on the default form instance reached through My.Forms.
    ''' They set its changed flag and refresh its title on every row change or delete.
    ''' </summary>
    Private Shared Sub OnRowChanged(sender As Object, args As DataRowChangeEventArgs)
        My.Forms.frmCreate_Real_Sunrise_Set_Data.TableChanged = True
        My.Forms.frmCreate_Real_Sunrise_Set_Data.UpdateTitle()
    End Sub
    Private Shared Sub OnRowDeleted(sender As Object, args As DataRowChangeEventArgs)
        My.Forms.frmCreate_Real_Sunrise_Set_Data.TableChanged = True
        My.Forms.frmCreate_Real_Sunrise_Set_Data.UpdateTitle()
    End Sub
    Private Sub BtnOpen_Click(sender As System.Object, e As System.EventArgs) Handles tsbOpen.Click
        With OpenFileDialog1
            .Filter = "Luchot_Chay (*.Luchot)|*.Luchot"
            .InitialDirectory = LuchotChayPath
            ' The file dialog starts on the current derived filename. Cancel leaves everything as
            ' it was.
            .FileName = SunriseSetFilename
            If .ShowDialog() = DialogResult.OK Then
            Else : Exit Sub
            End If
            Sunrise_set_File_Save_Or_Open(.FileName, OpenMode.Input)

            Dim TmpFiNa As New FileInfo(.FileName)
            Dim TmpStr As String = TmpFiNa.Name.Replace(".Luchot", "")
            Dim TmpStrArr() As String = Split(TmpStr, "_")
            ' Without ".Luchot", the file name splits on "_" as Luchot_Chay_Table_Name joins it. Part 0
            ' is the locality and part 2 is the year. With fewer parts this throws after the table
            ' has already loaded.
            tscbSelectYear.Text = TmpStrArr(2)
            tscbLocations.Text = TmpStrArr(0)

        End With


        RefreshBinding()
        UpdateTitle()
    End Sub

    Private Sub BtnSave_Click(sender As System.Object, e As System.EventArgs) Handles tsbSave.Click
        ' Saving always re-reads the browser page. Select all and copy fill the clipboard, and
        ' Paste_Sub rebuilds the table from it before writing. A failed parse is reported and
        ' nothing is written.
        Copy_Sub()
        Paste_Sub()
        If PasteFailed Then Exit Sub
        Try

            ' The file goes to LuchotChayPath under the derived name. It is then read back and
            ' added to the dataset under the same location, year and mode keys.
            Sunrise_set_File_Save_Or_Open(LuchotChayPath & SunriseSetFilename, OpenMode.Output)
            UpdateTitle()
            Luchot_Chay_Add_Table_to_Dataset_From_File(LuchotChayPath & SunriseSetFilename, tscbLocations.Text, "Israel", tscbSelectYear.Text, frmSunMode)
            tsbSave.Enabled = True
            Beep()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub SetLanguage()
        ' Yiddish shares the Hebrew captions, and the locations combo reads right-to-left in that
        ' case.
        If InterfaceLanguage = cLanguage.Hebrew Or InterfaceLanguage = cLanguage.Yiddish Then
            tsbOK.Text = "אשר"
            tsbClear.Text = "נקה"
            tsbOpen.Text = "פתח"
            tsbSave.Text = "שמור"
            tsbCopy.Text = "העתק"
            tsbPaste.Text = "הדבק"


            tsbOK.ToolTipText = "שמור את טבלת זמני הזריחה וסגור את הטופס"
            tsbClear.ToolTipText = "נקה את הטבלה"
            tsbOpen.ToolTipText = "פתח טבלת זריחה קיימת"
            tsbSave.ToolTipText = "שמור את טבלת זריחה הנוכחית"
            tsbPaste.ToolTipText = "הדבק טבלה מן האתר"

            tscbLocations.RightToLeft = RightToLeft.Yes

        Else
            tsbOK.Text = "OK"
            tsbClear.Text = "Clear"
            tsbOpen.Text = "Open"
            tsbSave.Text = "Save"
            tsbCopy.Text = "Copy"
            tsbPaste.Text = "Paste"


            tscbLocations.RightToLeft = RightToLeft.No

            tsbOK.ToolTipText = "Save Sunrise table and close form"
            tsbClear.ToolTipText = "Clear Sunrise table"
            tsbOpen.ToolTipText = "Open existing Sunrise list"
            tsbSave.ToolTipText = "Save Current Sunrise list"
            tsbPaste.ToolTipText = "Paste table from the Website"

        End If

    End Sub

    Public Sub AlramAboutChange()
        Dim Result As Int32
        ' Prompts only after an edit, paste or clear. Answering No drops the changes without
        ' touching the file.
        If Not TableChanged Then Exit Sub
        If InterfaceLanguage <> cLanguage.Hebrew Then
            Result = MsgBox(SunriseSetFilename & vbCrLf & "Sunrise file was changed. to you want to save it?", MsgBoxStyle.YesNo, SunriseSetFilename)
        Else
            Result = MsgBox(SunriseSetFilename & vbCrLf & "קובץ הזריחה שונה. האם ברצונך לאחסנו בכונן?", MsgBoxStyle.YesNo, SunriseSetFilename)
        End If
        If Result = vbYes Then Sunrise_set_File_Save_Or_Open(LuchotChayPath & SunriseSetFilename, OpenMode.Output)
    End Sub
    Private Sub frm_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The form is disposed once closed, so it must be created again before reuse.
        MyBase.Dispose()
    End Sub

    Private Sub frmCreate_Real_Sunrise_Set_Data_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

    End Sub

    Private Sub frm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        NoEvents = True
        UpdateTitle()
        ' Grid direction follows TextLanguage, while the captions follow InterfaceLanguage.
        If TextLanguage = cLanguage.Hebrew Then
            dg1.RightToLeft = RightToLeft.Yes
        Else
            dg1.RightToLeft = RightToLeft.No
        End If
        SetLanguage()
        NoEvents = False

        Dim NumOfYearsMask As Int16 = 2 'Master (*2)
        ' Licence stage 2 offers years 5777 to 5810 (5780 + 30). Any other stage offers 5779 to
        ' 5782 (5780 + 2).
        If frmMain.conLicense_Stage <> 2 Then
            NumOfYearsMask = 2
            MinYear = 5779
            MaxYear = 5780 + NumOfYearsMask
        Else
            MinYear = 5777 'Master          '(2017)
            NumOfYearsMask = 30 'Master (*2)
            MaxYear = 5780 + NumOfYearsMask
        End If

        tscbSelectYear.Items.Clear()
        Dim HebYear As Int16
        For HebYear = MinYear To MaxYear
            tscbSelectYear.Items.Add(HebYear.ToString)
        Next HebYear
        ' Navigation happens here only if both combos already hold values other than "None".
        setWebAddress()

    End Sub


    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles tsbOK.Click
        ' Saves without re-reading the page, unlike BtnSave_Click, then closes the form, which
        ' disposes it.
        Sunrise_set_File_Save_Or_Open(LuchotChayPath & SunriseSetFilename, OpenMode.Output)
        Me.Close()
    End Sub


    Private Sub dg1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick
    End Sub

    Private Sub dg1_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellEnter
        ' Commits the previous cell as soon as another cell is entered, so edits reach the table
        ' and set TableChanged at once.
        dg1.EndEdit()
    End Sub

    Private Sub dg1_CellFormatting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dg1.CellFormatting

        With dg1
            Dim LineNum As Int16
            ' Labels the first 30 row headers 1 to 30, matching day-of-month = row index + 1. This
            ' runs on every formatting event.
            For LineNum = 0 To 29
                .Rows(LineNum).HeaderCell.ValueType = GetType(String)
                .Rows(LineNum).HeaderCell.Value = (LineNum + 1).ToString
            Next
            .RowHeadersWidth = 80
            .RowHeadersDefaultCellStyle.Padding = New Padding(0)
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        End With
    End Sub

    Private Sub dg1_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellValueChanged

    End Sub

    ''' <summary>
    ''' For each day of the year, computes sunrise and sunset and buckets the day by the sun's
    ''' azimuth at sunrise. It then stores, per bucket, the difference in seconds between the table
    ''' time and the computed time.
    ''' </summary>
    Private Function Azimuth_To_Diff(Dt As DataTable, Hyear As Int16) As Int32()


        Dim I As Int16
        ' One slot per bucket across 180 degrees. Min and max tracking starts at the 90-degree
        ' bucket.
        Dim Sums(179 * NumPerAzimuth + 1) As Int32
        Dim AzimuthIndex2 As String = ""
        MinIndex = 90 * NumPerAzimuth
        MaxIndex = 90 * NumPerAzimuth
        For I = 0 To Sums.Length - 1
            Sums.SetValue(0, I)
        Next I
        Dim HebDate As Hebrew_Date
        HebDate.Year = Hyear
        HebDate.Hours = 12
        Dim HebMonth As Int16
        For HebMonth = 1 To HebMonthsCount(Hyear)
            HebDate.Month = HebMonth
            Dim HebDay As Int16
            For HebDay = 1 To HebMonthDaysCount(Hyear, HebMonth)
                HebDate.Day = HebDay
                Dim ActJd As Double = HebDateToJd(HebDate, TempTp.nTimeZone + TempTp.nSummer)
                Dim activeJD As Double
                HDTNJD(activeJD, TempTp.nTimeZone, 0, Hyear, HebMonth, HebDay, 12)
                ' Both events use the nearest event to local noon of that day.
                Dim SunSet_Jd As Double = Set_Rise_JD(ActJd, TempTp, "Sun", -0.78311, "Setting", "Nearest")
                Dim SunRise_Jd As Double = Set_Rise_JD(ActJd, TempTp, "Sun", -0.78311, "Rising", "Nearest")
                ' DeltaT is in seconds, so dividing by 86400 converts it to days before the sun
                ' position is taken.
                Dim Rise2JD As Double = SunRise_Jd + DeltaT(SunRise_Jd) / 86400
                Dim SunStarData As StarData
                SunData(Rise2JD, TempTp, SunStarData)
                ' The product is rounded to an Int32 bucket. For example, with 2 buckets per
                ' degree an azimuth of 65.3 lands in bucket 131.
                Dim AzimuthIndex As Int32 = NumPerAzimuth * SunStarData.Azimuth
                If AzimuthIndex > MaxIndex Then
                    MaxIndex = AzimuthIndex
                End If
                If AzimuthIndex < MinIndex Then
                    MinIndex = AzimuthIndex
                End If

                ' Reads the stored time for this day from row day-1, column month-1.
                Dim ConstSunriseTimeStr As String = Dt.Rows(HebDay - 1)(HebMonth - 1)

                Dim SunriseTimeStr As String = ""
                Select Case frmSunMode
                    Case "Sunrise"
                        SunriseTimeStr = JdToZman(SunRise_Jd, TempTp, "Time/12h with seconds", 0, "אשכנז")
                    Case "Sunset"
                        SunriseTimeStr = JdToZman(SunSet_Jd, TempTp, "Time/12h with seconds", 0, "אשכנז")
                End Select

                Dim SunriseTime As Date = ConstSunriseTimeStr
                Dim SunsetTime As Date = SunriseTimeStr
                ' A positive value means the table time is later. For example, 06:41:10 in the
                ' table against 06:40:00 computed gives 70.
                Dim SummerSec As Single = SunriseTime.TimeOfDay.TotalSeconds - SunsetTime.TimeOfDay.TotalSeconds
                ' A zero slot counts as empty. Later values are averaged pairwise with the stored
                ' one, so 40 then 20 gives 30.
                If Sums(AzimuthIndex) = 0 Then
                    Sums(AzimuthIndex) = CInt(SummerSec)
                Else
                    On Error Resume Next
                    Sums(AzimuthIndex) = (SummerSec + Sums(AzimuthIndex)) / 2
                    On Error GoTo 0
                End If

            Next HebDay
        Next HebMonth

        Return Sums
    End Function
    Private Sub tscbSelectYear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscbSelectYear.SelectedIndexChanged
        ' Navigation follows only user choices. Programmatic text changes, such as those in
        ' BtnOpen_Click, do not reload the page.
        If tscbSelectYear.Focused Then setWebAddress()
    End Sub

    Private Sub tscbSelectYear_Click(sender As Object, e As EventArgs) Handles tscbSelectYear.Click


    End Sub
    Private Sub tscbLocations_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscbLocations.SelectedIndexChanged
        If tscbLocations.Focused Then setWebAddress()
    End Sub

    Private Sub tscbLocations_Click(sender As Object, e As EventArgs) Handles tscbLocations.Click

    End Sub

    Private Sub setWebAddress(Optional webAddress As String = "")
        ' Does nothing while either combo still reads "None".
        If tscbLocations.Text = "None" Or tscbSelectYear.Text = "None" Then Exit Sub

        Dim tempint16 As Int16 = tscbSelectYear.Text

        ' A year outside MinYear..MaxYear is reset to the first listed year with a beep, and
        ' nothing is loaded.
        If tempint16 >= MinYear AndAlso tempint16 <= MaxYear Then
            If webAddress = "" Then 'Create New
                tstxtAddress.Text = GetRequestStr(tscbLocations.Text, tscbSelectYear.Text, tscbZmanType.SelectedIndex.ToString)
                WebBrowser1.Navigate(tstxtAddress.Text)
            Else
                WebBrowser1.Navigate(webAddress)
            End If

            TabControl1.SelectedTab = TabPage3
            tsbSave.Enabled = True
            UpdateTitle()
            Application.DoEvents()
        Else
            ' The reset sets the combo text while it is not focused, so the change handler does
            ' not navigate again.
            tscbSelectYear.Text = tscbSelectYear.Items(0)
            Beep()
        End If
    End Sub
    Private Function GetRequestStr(locationStr As String, year As String, Sunrise_Or_Sunset As String) As String
        Dim FindStr, RequestString As String

        ' The request template takes the converted location name, the zman-type combo index and
        ' the year in that order.
        FindStr = ChangeHebStrToCode(locationStr)

        RequestString = "http://www.chaitables.com/cgi-bin/ChaiTables.cgi/?cgi_TableType=BY&cgi_country=Eretz%20Yisroel&cgi_USAcities1=1&cgi_USAcities2=0&cgi_searchradius=&cgi_Placename=?&cgi_eroslatitude=0.0&cgi_eroslongitude=0.0&cgi_eroshgt=0.0&cgi_geotz=2&cgi_exactcoord=OFF&cgi_MetroArea={0}&cgi_types={1}&cgi_RoundSecond=1&cgi_24hr=&cgi_typezman=-1&cgi_yrheb={2}&cgi_optionheb=0&cgi_UserNumber=YOUR_USER_NUMBER&cgi_Language=Hebrew"
        Dim TmpRequestString As String = String.Format(RequestString, FindStr, Sunrise_Or_Sunset, year)
        Return TmpRequestString

    End Function

    ''' <summary>
    ''' Navigates without the "None" and year-range checks that setWebAddress applies.
    ''' </summary>
    Private Sub tsbExplorer_Click(sender As Object, e As EventArgs)

        tstxtAddress.Text = GetRequestStr(tscbLocations.Text, tscbSelectYear.Text, tscbZmanType.SelectedIndex.ToString)
        WebBrowser1.Navigate(tstxtAddress.Text)
        TabControl1.SelectedTab = TabPage3
        tsbSave.Enabled = True

    End Sub

    Private Sub tstxtAddress_KeyDown(sender As Object, e As KeyEventArgs) Handles tstxtAddress.KeyDown
        ' Enter loads the typed address as-is, without any combo checks.
        If e.KeyCode = Keys.Enter Then WebBrowser1.Navigate(tstxtAddress.Text)
    End Sub

    Private Sub tsbCopy_Click(sender As Object, e As EventArgs) Handles tsbCopy.Click
        Copy_Sub()

    End Sub
    Private Sub Copy_Sub()
        ' Select-all then copy puts the page's text on the clipboard in the line layout that
        ' CollectDataFrom parses.
        WebBrowser1.Document.ExecCommand("SelectAll", False, Nothing)
        WebBrowser1.Document.ExecCommand("Copy", False, Nothing)

    End Sub


    Private Sub tscbZmanType_Click(sender As Object, e As EventArgs) Handles tscbZmanType.Click

    End Sub

    Private Sub tscbZmanType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscbZmanType.SelectedIndexChanged
        ' The mode and title update on any change, but the page reloads only when the user changed
        ' the combo.
        frmSunMode = tscbZmanType.Text : UpdateTitle()
        If tscbZmanType.Focused Then setWebAddress()
    End Sub

    Private Sub tscbSelectYear_TextChanged(sender As Object, e As EventArgs) Handles tscbSelectYear.TextChanged

    End Sub

    Private Sub tsbTypeWebAddress_Click(sender As Object, e As EventArgs) Handles tsbTypeWebAddress.Click
        Dim InString As String
        InString = InputBox("Type Web Address!")
        ' A cancelled or empty input box gives "", so nothing loads. A typed address still needs a
        ' valid year and locality.
        If InString <> "" Then setWebAddress(InString)

    End Sub
End Class
