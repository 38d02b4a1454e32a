' Shows one tabular view at a time for a chosen civil date in a grid, and gates copying and
' printing by a license stage. The host sets conCivilDate, conViewOption and conLicense_Stage; the
' first two setters call aaRefresh, which picks a content builder on clsContent1 by view name,
' drops rows that hold no time unless the view shows every line, binds the DataTable to dgTable,
' then sets column widths and the title. CopyTable and btnCopyAdv_Click read the bound grid back
' into the clipboard, and PrintingSub hands the same DataSource to a print form. The NoEvents flag
' stops aaRefresh from re-entering itself while it runs.
Option Explicit On


Imports Zmanim_Info_2016
Imports Zmanim_Info_2016.CSS

Public Class ucTables
    ''' <summary>
    ''' Re-entry guard for aaRefresh. It is set True for the length of a refresh and reset before
    ''' every normal exit after that point.
    ''' </summary>
    Dim NoEvents As Boolean = False
    ''' <summary>
    ''' Builds every table shown here. Its ProgressStage event is wired in the constructor to drive
    ''' ProgressBar1.
    ''' </summary>
    Friend clsContent1 As New cContent
    '---------------------------------------- 
    '   הנתונים הנבחרים כרגע תחת טיפול
    Dim myCivilDate As Civil_Date
    ''' <summary>
    ''' The view name is matched literally by the Select Case branches in aaRefresh, Copy_Enable,
    ''' CopyTable and PrintingSub, so a new or renamed view must be added to each of them.
    ''' </summary>
    Dim myViewOption As String = "זמנים יומי"
    ''' <summary>
    ''' Day count used only by the multi-day view. Setting it does not refresh, so a new value shows
    ''' on the next aaRefresh.
    ''' </summary>
    Dim mySomeDays As Integer = 987
    '-------------------
    Dim myLicense_Stage As Byte = 2
    '----------
    Event UserChangeFont()
    Dim myInterfaceLanguage As Byte
    '-------------------------------------------

    Private Function Title_Str(selCivilDate As Civil_Date) As String
        Dim JD As Double = ModCivilDate.CivilDateToJD(selCivilDate, ModPublics.FL.nTimeZone)
        Dim MonthName As String = ModCivilDate.LangLoaziMonthName(selCivilDate.Month, 1)
        Dim YearStr As String = selCivilDate.Year.ToString
        Dim DayStr As String = selCivilDate.Day.ToString
        Dim SelHebDate As Hebrew_Date = ModHebDate.JdToHebDate(JD, ModPublics.FL.nTimeZone)
        Dim DayNum As Short = ModHebDate.HebDateToDay(SelHebDate, ModPublics.FL.nTimeZone)
        Dim DayDesc As String = ModHebDate.HebDayDescription(SelHebDate, DayNum, ModCivilDate.IsChool(ModPublics.FL), "אשכנז", frmMain.conDayNameProperties, "")
        Dim TitleStr As String = ModHebDate.HebDate(JD, ModPublics.FL, 0, True, False, True)
        TitleStr = TitleStr & " \ " & DayDesc & " \ " & DayStr & " " & MonthName & " " & YearStr
        Return TitleStr
    End Function

    ''' <summary>
    ''' The getter reads the size of the grid's default cell font. The setter replaces that font,
    ''' keeping its family but always setting Regular style, so bold or italic is lost.
    ''' </summary>
    Public Property prFontSize As Single
        Get
            Return dgTable.DefaultCellStyle.Font.Size
        End Get
        Set(value As Single)
            With dgTable
                .DefaultCellStyle.Font = New Font(.DefaultCellStyle.Font.Name, value, FontStyle.Regular)
            End With
        End Set
    End Property

    Private Sub btnSmart_Al_Click(sender As Object, e As EventArgs) Handles btnSmart_Al.Click
        Explore("http://www.bell-maker.example/")
    End Sub

    Private Sub btnSmartControl_Click(sender As Object, e As EventArgs) Handles btnSmartControl.Click
        Explore("http://www.power-maker.example/")
    End Sub

    Private Sub btnCleverSign_Click(sender As Object, e As EventArgs) Handles btnCleverSign.Click
        Explore("http://www.display-maker.example/")
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Explore("http://www.luach-site.example/Excel_Files.aspx")
    End Sub

    Private Sub btnLuchot_Click(sender As Object, e As EventArgs) Handles btnLuchot.Click
        Explore("http://www.luach-site.example/Calendars_Show/gallery.html")
    End Sub

    ''' <summary>
    ''' Opens the address with the system's default handler. Any failure is shown as a request to
    ''' check the internet connection, with the address as the caption.
    ''' </summary>
    Private Sub Explore(URL As String)
        Try
            Process.Start(URL)
        Catch ex As Exception
            MsgBox("בדוק את החיבור לאינטרנט", MsgBoxStyle.OkOnly, URL)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking the label hides the links panel until the license setter runs again.
    ''' </summary>
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.DoubleClick
        pnlLinks.Visible = False
    End Sub

    Public Property ConInterfaceLanguage As Byte
        Get
            Return myInterfaceLanguage
        End Get
        Set(value As Byte)
            myInterfaceLanguage = value
        End Set
    End Property

    Public Property conSomeDay As Integer
        Get
            Return mySomeDays
        End Get
        Set(value As Integer)
            mySomeDays = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a date refreshes the table at once. Until then myCivilDate is the structure's
    ''' default value.
    ''' </summary>
    Public Property conCivilDate As Civil_Date
        Get
            Return myCivilDate
        End Get
        Set(value As Civil_Date)
            myCivilDate = value
            aaRefresh()
        End Set
    End Property

    ''' <summary>
    ''' Applies grid and button state for the stage, re-evaluates the copy button for the current
    ''' view, and shows the links panel whenever the main form's stage is not 2.
    ''' </summary>
    Public Property conLicense_Stage As Byte
        Get
            Return myLicense_Stage
        End Get
        Set(value As Byte)
            myLicense_Stage = value
            SetLicense_Stage(myLicense_Stage)
            Copy_Enable(myViewOption, myLicense_Stage)
            pnlLinks.Visible = Not (frmMain.conLicense_Stage = 2)
        End Set
    End Property

    ''' <summary>
    ''' The grid is read-only in every stage. Only the advanced-copy button differs: it is shown for
    ''' stages 1 and 2 and hidden otherwise.
    ''' </summary>
    Private Sub SetLicense_Stage(License_Stage As Byte)
        Select Case License_Stage
            Case 2
                dgTable.ReadOnly = True
                btnCopyAdv.Visible = True
            Case 1
                dgTable.ReadOnly = True
                btnCopyAdv.Visible = True
            Case Else
                dgTable.ReadOnly = True
                btnCopyAdv.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' The best-time view is laid out left to right and every other view right to left. The
    ''' direction is set before the refresh so the new table binds in the right layout.
    ''' </summary>
    Public Property conViewOption As String
        Get
            Return myViewOption
        End Get
        Set(value As String)
            myViewOption = value
            If conViewOption = "נתוני הזמן המיטבי" Then
                dgTable.RightToLeft = RightToLeft.No
            Else
                dgTable.RightToLeft = RightToLeft.Yes
            End If
            Copy_Enable(myViewOption, myLicense_Stage)
            aaRefresh()
            ' A two-column table is sized by SetTable2ColumnsWidth instead, so wider tables are
            ' the only ones resized here.
            If dgTable.ColumnCount > 2 Then Set_Columns_Width(dgTable, False)
        End Set
    End Property

    ''' <summary>
    ''' The daily-times view can always be copied. Any other view needs license stage 1 or 2; for
    ''' example, stage 0 on the weekly view disables the button.
    ''' </summary>
    Private Sub Copy_Enable(ViewOption As Object, License_Stage As Object)
        Select Case ViewOption
            Case "זמנים יומי"
                btnCopy.Enabled = True
            Case Else
                Select Case License_Stage
                    Case 2, 1
                        btnCopy.Enabled = True
                    Case Else
                        btnCopy.Enabled = False
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Does nothing until the main form reports it has loaded, or while a refresh is already
    ''' running. Both exits come before NoEvents is set, so they leave the flag unchanged.
    ''' </summary>
    Public Sub aaRefresh()
        Dim dt As New DataTable
        If Not frmMain.AfterLoad Then Exit Sub
        If NoEvents Then Exit Sub
        NoEvents = True

        ' The Julian day includes the daylight-saving offset currently held in FL. The astronomy
        ' branch below changes nSummer only after this value has been computed.
        Dim JD As Double = ModCivilDate.CivilDateToJD(conCivilDate, ModPublics.FL.nTimeZone + ModPublics.FL.nSummer)
        ' ShowAll starts from the global setting, and the astronomy, year-data and molad branches
        ' force it to True so their rows are never filtered out.
        Dim ShowAll As Boolean = ModPublics.ShowLinesWithoutTimes

        ' A view name with no matching case leaves dt as the empty table created above.
        With clsContent1
            Select Case conViewOption
                Case "זמנים המודיע יומי"
                    dt = .Content_Daily_Privolia(JD, ModPublics.DtZmanim, ModPublics.DtLocations, 1125899906842624, 0)
                Case "המודיע בצרפתית יומי"
                    dt = .Content_Daily_Privolia(JD, ModPublics.DtZmanim, ModPublics.DtLocations, 1125899906842624, 3)
                Case "המודיע בצרפתית שנתי"
                    dt = .Content_HebrewYear_French(JD, ModPublics.FL, ModPublics.DtZmanim, ModPublics.DtLocations, 18014398509481984)
                Case "המודיע בצרפתית שבועי"
                    dt = .Content_Weekly_Privolia(JD, ModPublics.FL, 1, ModPublics.DtZmanim, ModPublics.DtLocations, 9007199254740992)
                Case "לוח חב״ד יומי"
                    dt = .Content_Daily_Chabad(JD, ModPublics.DtZmanim, ModPublics.DtLocations, 1125899906842624)
                Case "לוח חב״ד שנתי"
                    dt = .Content_Yearly_Chabad(JD, ModPublics.DtZmanim, ModPublics.DtLocations, 1125899906842624)
                Case "זמנים יומי"
                    dt = .Content_DailyTimes(JD, ModPublics.FL, ModPublics.DtZmanim, ModPublics.TextLanguage, ModPublics.DtLocations, 1099511627776, False, False, "")
                Case "זמנים חודש עברי"
                    dt = .Content_HebrewMonth(JD, ModPublics.FL, ModPublics.TextLanguage, ModPublics.DtZmanim, ModPublics.DtLocations, 1125899906842624)
                Case "זמנים שבועי"
                    dt = .Content_Weekly(JD, ModPublics.FL, ModPublics.TextLanguage, ModPublics.DtZmanim, ModPublics.DtLocations, 9007199254740992)
                Case "זמנים חודש לועזי"
                    dt = .Content_GregorianMonth(JD, ModPublics.FL, ModPublics.TextLanguage, ModPublics.DtZmanim, ModPublics.DtLocations, 4503599627370496)
                Case "זמנים שנה עברית"
                    dt = .Content_HebrewYear(JD, ModPublics.FL, ModPublics.TextLanguage, ModPublics.DtZmanim, ModPublics.DtLocations, 18014398509481984)
                Case "זמנים שנה לועזית"
                    dt = .Content_GregorianYear(JD, ModPublics.FL, ModPublics.TextLanguage, ModPublics.DtZmanim, ModPublics.DtLocations, 9007199254740992)
                Case "מספר ימים"
                    dt = .Content_SomeDays(JD, ModPublics.FL, ModPublics.TextLanguage, ModPublics.DtZmanim, ModPublics.DtLocations, 562949953421312, mySomeDays, False, ModPublics.ShowLinesWithoutTimes)
                Case "זמנים שבתות וחגים"
                    dt = .Content_Shabatot_Chagim(JD, ModPublics.FL, ModPublics.TextLanguage, ModPublics.DtZmanim, ModPublics.DtLocations, 4503599627370496, My.Settings.DisplayYomTov)
                Case "הראיות הראשונות"
                    dt = .Content_NewViews(JD, ModPublics.FL, ModPublics.TextLanguage, "YOUR_CONTENT_KEY")
                Case "נתוני הזמן המיטבי"
                    dt = .Content_BetterViewData(JD, ModPublics.FL, ModPublics.TextLanguage, "YOUR_CONTENT_KEY")
                Case "זמני שבתות וחגים בא״י"
                    dt = .Content_Shabatot_Chagim_CandlesLight_4_Cities(JD, 562949953421312, ModPublics.TextLanguage)
                Case "נתונים אסטרונומיים"
                    ' A DLL clock value of 2 means the daylight-saving offset is worked out from
                    ' the date. Any other value is written straight into FL.nSummer, which later
                    ' calls also read.
                    If frmMain.ucTables1.clsContent1.prDllClock = 2 Then
                        ModPublics.FL.nSummer = ModCivilDate.AutoSummerTime(JD, ModPublics.FL)
                    Else
                        ModPublics.FL.nSummer = frmMain.ucTables1.clsContent1.prDllClock
                    End If
                    dt = .Content_Astronomy(JD, ModPublics.FL)
                    ShowAll = True
                Case "תכונות השנה"
                    dt = .Content_YearData(JD, ModPublics.FL)
                    ShowAll = True
                Case "מולדות השנה - עברית"
                    dt = .Content_Moladot(JD, ModPublics.FL, ModPublics.TextLanguage, False)
                    ShowAll = True
                Case "מולדות השנה - אנגלית"
                    dt = .Content_Moladot(JD, ModPublics.FL, 0, True)
                    ShowAll = True
                Case "מולדות קלסי"
                    dt = .Content_Moladot_Classic(JD, ModPublics.FL, ModPublics.TextLanguage)
                    ShowAll = True
                Case "תקופה אמיתית"
                    ' The tekufa and tzadikim views are keyed by the Hebrew date, so the Julian
                    ' day is turned into a Hebrew date first.
                    Dim HebDateNow As Hebrew_Date = ModHebDate.JdToHebDate(JD, ModPublics.FL.nTimeZone)
                    dt = .Content_RealTkufut(HebDateNow.Year, ModPublics.FL, ModPublics.TextLanguage)
                Case "תקופת רב אדא"
                    Dim HebDateNow As Hebrew_Date = ModHebDate.JdToHebDate(JD, ModPublics.FL.nTimeZone)
                    dt = .Content_RavAda_Tkufut(HebDateNow.Year, ModPublics.FL, ModPublics.TextLanguage)
                Case "תקופת שמואל"
                    Dim HebDateNow As Hebrew_Date = ModHebDate.JdToHebDate(JD, ModPublics.FL.nTimeZone)
                    dt = .Content_Shemuel_Tkufut(HebDateNow.Year, ModPublics.FL, ModPublics.TextLanguage)
                Case "צדיקים"
                    Dim HebDateNow As Hebrew_Date = ModHebDate.JdToHebDate(JD, ModPublics.FL.nTimeZone)
                    dt = .Content_Tzadikim(HebDateNow, "*")
            End Select
        End With

        ' Every row is tested before any is deleted, so deleting cannot affect the tests. Rows are
        ' then deleted from the last index down, so a removal never shifts rows still waiting to
        ' be checked. For example, with rows 0 to 4 and rows 1 and 3 timeless, row 3 goes first,
        ' then row 1.
        If Not ShowAll AndAlso dt IsNot Nothing Then
            Dim RowHasTime(dt.Rows.Count - 1) As Boolean
            Dim R As Short
            For R = 0 To dt.Rows.Count - 1
                RowHasTime(R) = StringsFunctions.HasTimeInDataRow(dt.Rows(R))
            Next
            For R = dt.Rows.Count - 1 To 0 Step -1
                If Not RowHasTime(R) Then dt.AsEnumerable.ElementAtOrDefault(R).Delete()
            Next
        End If

        ' At the free stage, a date more than 600 days from today in either direction is not
        ' bound. For example, 700 days ahead shows only the premium message and leaves the
        ' previous table in the grid.
        If myLicense_Stage = 0 And Math.Abs(JD - ModCivilDate.DateToJD(Now, ModPublics.FL.nTimeZone)) > 600 Then
            LblTitle.Text = "רכוש רישיון הפרמיום !"
        Else
            Try
                ' Returns to cell selection before binding, so new columns are not added while
                ' whole-column selection from a header click is still active.
                dgTable.SelectionMode = DataGridViewSelectionMode.CellSelect
                dgTable.DataSource = dt
                ' The tzadikim view left-aligns its second column, which overrides the centring
                ' that dgTable_ColumnAdded gives columns after the first.
                If conViewOption = "צדיקים" Then dgTable.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Catch ex As Exception
            End Try

            ' A missing table must reset the guard here, or every later refresh would return at
            ' once.
            If dt Is Nothing Then
                NoEvents = False
                Exit Sub
            End If

            ' Column display order is rearranged only for tables under 100 rows.
            If dt.Rows.Count < 100 Then SetDisplayIndex(dgTable)
            ' Mono sizes AllCells columns only when they are made, before the rows come in.
            If dgTable.ColumnCount > 2 Then Set_Columns_Width(dgTable, False)

            ' The builder's table name becomes the visible title, which copy and print read back
            ' as the heading.
            LblTitle.Text = dt.TableName
        End If

        NoEvents = False
    End Sub

    ''' <summary>
    ''' The progress handler is attached after InitializeComponent because it writes to
    ''' ProgressBar1, which that call creates.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        AddHandler clsContent1.ProgressStage, AddressOf ProgressStage

    End Sub


    ''' <summary>
    ''' Maximum is set before Value, so the new value is checked against the new range. Refresh
    ''' repaints the bar at once instead of waiting for the next paint message.
    ''' </summary>
    Private Sub ProgressStage(value As Integer, Max As Integer, Visible As Boolean)
        With ProgressBar1
            .Visible = Visible
            .Maximum = Max
            .Value = value
            .Refresh()

        End With
    End Sub

    ''' <summary>
    ''' Applies fixed grid styling once on load: no row headers, single-cell selection, auto-sized
    ''' rows and no column reordering by the user.
    ''' </summary>
    Private Sub SetupDataGridView(ByRef dg As DataGridView)

        With dg
            .Name = "dataGridView1"
            .AllowUserToOrderColumns = False
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = SystemColors.ActiveBorder
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = False

        End With

    End Sub

    Private Sub ucTables_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetupDataGridView(dgTable)


        btnCopy.Visible = True
        btnPreviewPrint.Visible = True

        ' Assigning through the properties runs their setters, so loading applies the license
        ' state to the grid, buttons and links panel.
        conLicense_Stage = frmMain.conLicense_Stage
        ConInterfaceLanguage = frmMain.ConInterfaceLanguage


    End Sub


    ''' <summary>
    ''' Resizing, becoming visible, and a default-cell-style change all re-split a two-column grid,
    ''' so it stays at half the width per column.
    ''' </summary>
    Private Sub ucTables_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        SetTable2ColumnsWidth()
    End Sub


    Private Sub ucTables_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Visible Then
            SetTable2ColumnsWidth()
            If dgTable.ColumnCount > 2 Then Set_Columns_Width(dgTable, False)
        End If

    End Sub

    ''' <summary>
    ''' UserChangeFont lets the host react to a font change made by the user, for example by saving
    ''' the new size.
    ''' </summary>
    Private Sub BtnPlus_Click(sender As Object, e As EventArgs) Handles BtnPlus.Click
        DataGridFontSizePlus(dgTable)
        RaiseEvent UserChangeFont()
    End Sub

    Private Sub BtnMinus_Click(sender As Object, e As EventArgs) Handles BtnMinus.Click
        DataGridFontSizeMinus(dgTable)
        RaiseEvent UserChangeFont()
    End Sub


    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click

        CopyTable()

    End Sub

    ''' <summary>
    ''' At the free stage, the Chabad daily and French daily views set CopyFree, which makes
    ''' SelectString scramble some cells. Every other view copies normally but first shows a
    ''' no-commercial-use notice.
    ''' </summary>
    Sub CopyTable()
        Dim CopyFree As Boolean = False
        '------------------------
        If frmMain.conLicense_Stage = 0 Then

            Select Case conViewOption
                Case "לוח חב״ד יומי", "המודיע בצרפתית יומי"

                    CopyFree = True

                Case Else
                    CopyFree = False
            End Select

            If CopyFree Then
                Select Case myInterfaceLanguage
                    Case 1
                        MsgBox("זוהי גירסת חינמית, הנתונים לא יועתקו בצורה נכונה", MsgBoxStyle.OkOnly, "אופק זמנים")
                    Case Else
                        MsgBox("This is free Version. This data will not copy correctly !")
                End Select
            Else
                Select Case myInterfaceLanguage
                    Case 1
                        MsgBox("זוהי גירסה חינמית ואין לעשות שימוש מסחרי בנתונים אלו", MsgBoxStyle.OkOnly, "אופק זמנים")
                    Case Else
                        MsgBox("This is Demo Version. No commercial use allowed.")
                End Select

            End If


        End If

        '--------------------
        Dim TitleStr As String

        ' The clipboard is cleared before the new text is built, so a failed build leaves it empty
        ' rather than holding stale data.
        Clipboard.Clear()

        If My.Settings.CopyMainTitle Then
            TitleStr = LblTitle.Text & vbCrLf
        Else
            TitleStr = ""
        End If

        Try
            Clipboard.SetText(TitleStr & SelectString(My.Settings.CopyColumnsNames, CopyFree))

            ' Stage 2 gets a beep instead of the confirmation box.
            If frmMain.conLicense_Stage <> 2 Then
                MsgBox("הטבלה הועתקה ללוח המחשב." & vbCrLf & "אתה יכול להדביק הנתונים בכל תוכנה אחרת.", MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, "אופק זמנים")
            Else
                Beep()
            End If


        Catch ex As Exception
            MsgBox("נוצרה בעיה בהעתקה" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly)
        End Try


    End Sub

    ''' <summary>
    ''' Produces tab-separated text with one line per grid row, optionally preceded by a header line
    ''' of column names. Line breaks inside names and cells become spaces, so each record stays on
    ''' one line.
    ''' </summary>
    Private Function SelectString(CopyColumnsNames As Boolean, Less10 As Boolean) As String
        Dim R, C, CR As Integer
        Dim str As String
        Dim RowStr As String
        Dim Rstr As String
        SelectString = ""

        With dgTable
            If CopyColumnsNames Then
                For C = 0 To .Columns.Count - 1
                    str = .Columns(C).Name

                    SelectString += Replace(str, vbCrLf, " ")
                    If C < .Columns.Count - 1 Then SelectString += vbTab
                Next

                SelectString += vbCrLf
            End If

            Rstr = ""
            CR = 0
            ' Seeds Rnd from the clock, so the cells that get scrambled differ on each copy.
            Randomize(Now.Ticks)

            For R = 0 To .Rows.Count - 1
                RowStr = ""
                For C = 0 To .Columns.Count - 1
                    str = .Rows(R).Cells(C).Value.ToString
                    If str Is Nothing Then str = ""
                    str = str.Replace(vbCrLf, " ")

                    Dim RndNum As Int16
                    ' Rnd()*8 lies in [0, 8) and is rounded when stored in the Int16, so it falls
                    ' near 2 or near 5 about a quarter of the time. For example, 4.7 rounds to 5
                    ' and that cell becomes "Please".
                    If Less10 Then
                        RndNum = Rnd() * 8
                        If RndNum = 5 Or RndNum = 2 Then
                            str = "Please"
                        End If
                    End If
                    RowStr += str
                    If C < .Columns.Count - 1 Then RowStr += vbTab

                Next

                ' Rows are gathered in blocks and added to the result every 100 rows, with the
                ' remainder added at the end. For example, 250 rows are added as 100, 100 and then
                ' 50.
                Rstr += RowStr & vbCrLf

                CR += 1
                If CR = 100 Then
                    CR = 0
                    SelectString += Rstr
                    Rstr = ""
                End If

            Next

            SelectString += Rstr

        End With
    End Function


    Private Sub dgTable_DefaultCellStyleChanged(sender As Object, e As EventArgs) Handles dgTable.DefaultCellStyleChanged
        SetTable2ColumnsWidth()
    End Sub

    Dim RowIndex As Int16
    Dim ColIndex As Int16

    Private Sub dgTable_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgTable.CellContentClick
        RowIndex = e.RowIndex
        ColIndex = e.ColumnIndex


    End Sub

    ''' <summary>
    ''' Applies only when the table has exactly two columns. For example, a 600-pixel-wide grid gets
    ''' two 300-pixel columns.
    ''' </summary>
    Private Sub SetTable2ColumnsWidth()
        With dgTable
            If .Columns.Count = 2 Then
                .Columns(0).Width = .Size.Width * 1 / 2
                .Columns(1).Width = .Size.Width * 1 / 2
            End If
        End With

    End Sub




    Sub PrintingSub()

        ' Views in the first case print freely, and views not listed fall through and print too.
        ' The second group is blocked at the free stage, the third asks for OK at that stage, and
        ' the fourth can never print.
        Select Case conViewOption

            Case "זמנים יומי", "זמנים יומי עמודה אחת", "מולדות השנה - עברית", "נתונים אסטרונומיים"

            Case "זמנים חודש עברי", "זמנים חודש לועזי", "זמנים שבתות וחגים", "זמני שבתות וחגים בא״י",
                 "הראיות הראשונות", "תכונות השנה"

                If frmMain.conLicense_Stage = 0 Then
                    MsgBox("הדפסת טבלה זו אפשרית רק בגירסת הפרמיום")
                    Exit Sub
                End If

            Case "זמנים שבועי", "נתוני הזמן המיטבי"
                If frmMain.conLicense_Stage = 0 Then
                    If MsgBox("אין לעשות שימוש מסחרי בתדפיס", vbOKCancel) = MsgBoxResult.Cancel Then Exit Sub
                End If

            Case "זמנים שנה עברית", "זמנים שנה לועזית", "מספר ימים"
                MsgBox("לא ניתן להדפסה")
                Exit Sub


        End Select

        '-------------------------

        frmPrint.DT = dgTable.DataSource
        ' The print form gets the bound table itself and the title with its line breaks flattened
        ' to spaces. The dialog is modal, so this method returns only after it closes.
        frmPrint.Title = LblTitle.Text.Replace(vbCrLf, " ")

        frmPrint.ShowDialog()
        '-------------------------

    End Sub
    Private Sub btnPreviewPrint_Click(sender As Object, e As EventArgs) Handles btnPreviewPrint.Click

        PrintingSub()

    End Sub

    '----------------------------------------
    ' Advanced Copy
    '-------------------
    Private Sub btnCopyAdv_Click(sender As Object, e As EventArgs) Handles btnCopyAdv.Click
        ' Writes each selected column as a block, with its name followed by one value per line, so
        ' columns are stacked vertically rather than side by side. Columns become selected only
        ' after a header click switches the grid to whole-column selection.
        With dgTable
            Dim str As String = ""
            If My.Settings.CopyMainTitle Then
                str = LblTitle.Text & vbCrLf
            Else
                str = ""
            End If

            Dim col As Int16
            Dim row As Int16

            For col = 0 To .SelectedColumns.Count - 1
                Dim s As String
                s = .SelectedColumns(col).Name
                str = str & s & vbCrLf

                For row = 0 To .Rows.Count - 1
                    s = .Rows(row).Cells(.SelectedColumns(col).Index).Value.ToString
                    If s Is Nothing Then s = ""
                    str = str & s & vbCrLf
                Next
            Next

            ' With no title and no selected column the text stays empty and the clipboard is left
            ' unchanged.
            If str <> "" Then
                Clipboard.SetText(str)
                Beep()
            End If
        End With


    End Sub
    '------------------------------
    Private Sub dgTable_ColumnAdded(sender As Object, e As DataGridViewColumnEventArgs) Handles dgTable.ColumnAdded

        ' The first column is left-aligned and the rest are centred. Every column is made
        ' non-sortable, which keeps rows in the order the builder produced and lets the grid
        ' switch to whole-column selection.
        With e.Column
            If .Index > 0 Then
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Else
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End If
            .SortMode = DataGridViewColumnSortMode.NotSortable

        End With
    End Sub


    ''' <summary>
    ''' Clicking a header enables whole-column selection for the advanced copy. The next aaRefresh
    ''' switches back to single-cell selection.
    ''' </summary>
    Private Sub dgTable_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgTable.ColumnHeaderMouseClick
        dgTable.SelectionMode = DataGridViewSelectionMode.FullColumnSelect
    End Sub

End Class
