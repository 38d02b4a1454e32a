' Draws one calendar day cell as a user control, showing civil and Hebrew day numbers, a day
' description and optional sunrise, sunset and related times. Setting conCivilDate or conClock
' runs SetCaption, which computes the Hebrew day, description, holiday flag and time strings and
' caches them in fields. The Paint handler and conBitmap both pass those cached values to PaintMe.
' PaintMe picks a layout from conPeriod (3, 2 or 1) or from max-letter mode, fills the background,
' and places each string through DrawTextOnRectangle, which fits a font to its rectangle. Mouse
' clicks raise events carrying the cell's date, and ConvertTextToDataTable is a standalone parser
' of tab-separated text into a DataTable.
Imports Zmanim_Info_2016
Imports Zmanim_Info_2016.CSS
Partial Public Class ucOneDay
#Region "Publics Variables"
    ''' <summary>
    ''' The caption strings and the holiday flag below are filled by SetCaption and read by PaintMe
    ''' on each paint. They stay unchanged if the date's hours change through SetHours or SetTime
    ''' without SetCaption running.
    ''' </summary>
    Private sHebDay As String
    Private sHebDate As String
    Private sDescription As String
    Private sTimes As String
    Private sTitle As String
    Private bIsChagOrShabat As Boolean
    Private FontSize As Single = 14
    Private Rectangles() As RectangleF
    Private RectBrushs() As Brush
    Private RctTollTip() As String
    Private P As String = "٠١٢٣٤٥٦٧٨٩"
    Private clcShabatName As Collection
    Private CmbHmonth As Collection
    Private InterfaceLanguage As Byte
    Private MyColRow As Point
    Private Password_Is_True As Boolean = True
    Private Wd As Short
    Private NumWeeks As Short
    Private NoEvents As Boolean = True
    Private MyMonthlyColRow As Point
    Public dvDailyEvents As DataView
    Public SelIndex As Short
#End Region

#Region "Languages"
    Private Const lEnglish As Byte = 0
    Private Const lHebrew As Byte = 1
    Private Const lRussian As Byte = 2
    Private Const lFrench As Byte = 3
    Private Const lSpanish As Byte = 4
    Private Const lYiddish As Byte = 5
    Private Const lPersian As Byte = 6
#End Region

#Region "Events"
    Event ucOneDay_Click(ByVal selCivilDate As Civil_Date, ByVal UcName As String)
    Event uc_DoubleClick(ByVal selCivilDate As Civil_Date)

#End Region
    Private myOutOfMonth As Boolean
    Private myCivilDate As Civil_Date
    Private myCalendarType As String = "Hebrew"
    ''' <summary>
    ''' Stored as the text "1". Comparisons such as conPeriod = 3 and Select Case myPeriod rely on
    ''' VB converting the string to a number.
    ''' </summary>
    Private myPeriod As String = CByte(1)
    Private myShabat_Chag_BackColor As Color
    Private myShabat_Chag_ForeColor As Color
    Private myIsSelected As Boolean
    Private myIsDrawDividerLines As Boolean
    Private myIsMaxLetterSize As Boolean = False
    Private myHebAndCivil As Boolean = True
    Private myClock As Byte
    Private myDayNameProStr As String

    Public Property conDayNameProperties() As String
        Get
            Return myDayNameProStr
        End Get
        Set(value As String)
            myDayNameProStr = value
        End Set
    End Property

    Public Property conClock As Byte
        Get
            Return myClock
        End Get
        Set(value As Byte)
            myClock = value
            ' Changing the clock mode changes the summer offset that SetCaption uses, so the
            ' captions are rebuilt and the cell repainted at once.
            SetCaption()
            Me.Refresh()
        End Set
    End Property

    Public Property conHebAndCivil As Boolean
        Get
            Return myHebAndCivil
        End Get
        Set(value As Boolean)
            myHebAndCivil = value
        End Set
    End Property


    Public Property conShabat_Chag_BackColor As Color
        Get
            Return myShabat_Chag_BackColor
        End Get
        Set(value As Color)
            myShabat_Chag_BackColor = value
        End Set
    End Property

    Public Property conShabat_Chag_ForeColor As Color
        Get
            Return myShabat_Chag_ForeColor
        End Get
        Set(value As Color)
            myShabat_Chag_ForeColor = value
        End Set
    End Property

    Public Sub New(ByVal PasswordNum As Long)
        Password_Is_True = (PasswordNum = 2345604793847321)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


    Public Property conCalendarType() As String
        Get
            Return myCalendarType
        End Get
        Set(ByVal value As String)
            myCalendarType = value
            If Me.Visible Then Me.Refresh()
        End Set
    End Property
    Public Property conPeriod As String
        Get
            Return myPeriod
        End Get
        Set(ByVal value As String)
            myPeriod = value
        End Set
    End Property

    Property conMonthlyRowCol() As Point
        Get
            Return MyMonthlyColRow
        End Get
        Set(ByVal value As Point)
            MyMonthlyColRow = value
        End Set
    End Property
    Public Property conColRow() As Point
        Get
            Return MyColRow
        End Get
        Set(ByVal value As Point)
            MyColRow = value
        End Set
    End Property


    Public Property conOutOfMonth() As Boolean
        Get
            Return myOutOfMonth
        End Get
        Set(ByVal value As Boolean)
            myOutOfMonth = value
            If myOutOfMonth Then

            End If
            ' With period 3 the cell is always shown. Otherwise an out-of-month day is hidden
            ' unless it sits in row 0 (conColRow.Y = 0), which keeps its first-row cell visible.
            If conPeriod = 3 Then
                Me.Visible = True
            Else
                If conColRow.Y > 0 Then
                    Me.Visible = Not value
                Else
                    Me.Visible = True
                End If
            End If
            Me.Refresh()
        End Set
    End Property
    Public Property conIsMaxLetterSize As Boolean
        Get
            Return myIsMaxLetterSize
        End Get
        Set(ByVal value As Boolean)
            myIsMaxLetterSize = value

        End Set
    End Property
    Public Property conIsDrawDividerLines As Boolean
        Get
            Return myIsDrawDividerLines
        End Get
        Set(ByVal value As Boolean)
            myIsDrawDividerLines = value

        End Set
    End Property

    Public Property conIsSelected As Boolean
        Get
            Return myIsSelected
        End Get
        Set(ByVal value As Boolean)
            ' Returning early when the value is unchanged skips a repaint.
            If myIsSelected = value Then Exit Property
            myIsSelected = value
            ' r0, r1, c0 and c1 are visible only while selected, and PaintMe forces their
            ' thickness to 1 on every paint.
            r0.Visible = value
            r1.Visible = value
            c0.Visible = value
            c1.Visible = value
            Me.Refresh()
        End Set
    End Property

    Public Property conForeColor As Color
        Get
            Return ForeColor
        End Get
        Set(ByVal value As Color)
            ForeColor = value

        End Set
    End Property

    Private mySelColor As Color
    Public Property conSelColor As Color
        Get
            Return mySelColor
        End Get
        Set(ByVal value As Color)
            mySelColor = value
        End Set
    End Property

    Public ReadOnly Property conBitmap() As Bitmap
        Get
            ' Renders the cell off screen through the same PaintMe path with the cached caption
            ' fields. The caller owns the returned bitmap and must dispose it.
            Dim bm As New Bitmap(Width, Height)
            Dim gr As Graphics = Graphics.FromImage(bm)
            PaintMe(gr, sHebDay, sDescription, bIsChagOrShabat)
            gr.Dispose()
            Return bm
        End Get
    End Property


    Public Property conFont As Font
        Get
            Return Font
        End Get
        Set(ByVal value As Font)
            Font = value
        End Set
    End Property

    Dim clrLine As Color = SystemColors.ControlDark
    ''' <summary>
    ''' Changes only the hour part of the stored date. Unlike conCivilDate it does not rerun
    ''' SetCaption, so the cached captions keep the values of the last caption build.
    ''' </summary>
    Public Sub SetHours(ByVal Hours As Double)
        myCivilDate.Hours = Hours
    End Sub
    Public Property conCivilDate As Civil_Date
        Get
            Return myCivilDate
        End Get
        Set(ByVal value As Civil_Date)
            myCivilDate = value
            ' Recomputes the cached captions but does not repaint by itself.
            SetCaption()

        End Set
    End Property
    ''' <summary>
    ''' Builds every cached string for myCivilDate: the Hebrew day and full Hebrew date, the day
    ''' description and holiday flag, then sunrise and sunset times, with a third line added when
    ''' JdToDay gives 6 or 7. sTitle and sTimes are built line for line in parallel, so line n of
    ''' the labels matches line n of the times when PaintMe draws them side by side.
    ''' </summary>
    Private Sub SetCaption()
        Dim sRise, sSunSet As String
        Dim sTakfa As String
        With ML
            ' The Hebrew date uses the offset from frmMain.conFileLocation, while the Julian days
            ' below use ML. Both are read before .nSummer is reassigned further down.
            Dim Sod As Hebrew_Date = CivilDateToHebrew_Date(myCivilDate, frmMain.conFileLocation.nSummer + frmMain.conFileLocation.nTimeZone)
            ' Strips the marks ׳ and ״ for the compact cell number, while sHebDate keeps them.
            sHebDay = Gim(Sod.Day, True).Replace("׳", "").Replace("״", "")
            sHebDate = Gim(Sod.Day, True) + " " + HebMonthNameHeb(Sod.Year, Sod.Month, False) + " " + Gim(Sod.Year, True)
            Dim dJd As Double = CivilDateToJD(myCivilDate, ML.nSummer + ML.nTimeZone)
            Dim DayShaa As Short = JdToDay(dJd, ML.nSummer + ML.nTimeZone)
            If DayShaa = 7 Then
                sDescription = Parasha(Sod, IsChool(ML), False)
                ' Descriptions shorter than 7 characters get the prefix, and PaintMe removes the
                ' same prefix again in period 3.
                If sDescription.Length < 7 Then sDescription = "פרשת " + sDescription
                bIsChagOrShabat = True
            Else
                sDescription = HebDayDescription(Sod, DayShaa, IsChool(ML), "אשכנז", conDayNameProperties, "")
                ' On other days the flag is set only when ModHebDate.Chag returns exactly the
                ' string "חג".
                bIsChagOrShabat = ModHebDate.Chag(Sod.Year, Sod.Month, Sod.Day, IsChool(ML)) = "חג"
            End If
            Dim dSetJD As Double
            Dim dRiseJD As Double

            ' -0.833 degrees is the usual altitude of the sun's centre at apparent rise and set.
            Dim DegSun As Single = -0.833
            Dim dAdd As Single
            If .ConsiderHeightOnSunset = True Then
                ' The correction scales with the square root of the absolute height and takes the
                ' height's sign. A height of 100 gives 0.0353 × 10 = 0.353, so DegSun becomes
                ' -1.186; a height of -100 gives -0.353, so DegSun becomes -0.48.
                dAdd = (Math.Sign(.iHeight) * 0.0353) * Math.Sqrt(Math.Sign(.iHeight) * .iHeight)
                DegSun = DegSun - dAdd
            End If


            Dim SelJd As Double = CivilDateToJD(myCivilDate, .nSummer + .nTimeZone)
            ' Clock mode 2 picks the summer offset from the date, and any other value is used
            ' directly as the offset in hours.
            If conClock = 2 Then
                .nSummer = AutoSummerTime(SelJd, ML)
            Else
                .nSummer = conClock
            End If
            If .nSummer = 1 Then .nSummer = 1
            If .nSummer = 0 Then .nSummer = 0
            ' Rise and set are searched nearest SelJd and formatted with the time zone plus the
            ' summer offset just chosen.
            dRiseJD = Set_Rise_JD(SelJd, ML, "Sun", DegSun, "Rising", "Nearest")
            dSetJD = Set_Rise_JD(SelJd, ML, "Sun", DegSun, "Setting", "Nearest")
            sRise = JdToTime(dRiseJD, .nTimeZone + .nSummer, "H:mm")
            sSunSet = JdToTime(dSetJD, .nTimeZone + .nSummer, "H:mm")
            sTitle = "זריחה " + vbNewLine
            sTitle += "שקיעה "
            sTimes = sRise + vbNewLine
            sTimes += sSunSet
            If DayShaa = 6 Then
                ' Candle_Light_Time is taken as minutes and converted to days before subtracting:
                ' 18 minutes is 18 / 60 / 24 = 0.0125 day before sunset.
                sTakfa = JdToTime(dSetJD - .Candle_Light_Time / 60 / 24, .nTimeZone + .nSummer, "H:mm")
                sTitle = "זריחה " + vbNewLine
                sTitle += "הד״נ" + vbNewLine
                sTitle += "שקיעה "
                sTimes = sRise + vbNewLine
                sTimes += sTakfa + vbNewLine
                sTimes += sSunSet
            End If
            If DayShaa = 7 Then
                ' dSetJD is reused for the sun at -8.5 degrees only after sSunSet was formatted,
                ' so the ordinary sunset line keeps its -0.833-based time.
                dSetJD = Set_Rise_JD(SelJd, ML, "Sun", -8.5, "Setting", "Nearest")
                Dim sLight As String = JdToTime(dSetJD, .nTimeZone + .nSummer, "H:mm")
                sTitle = "זריחה " + vbNewLine
                sTitle += "שקיעה " + vbNewLine
                sTitle += "מוצ״ש "
                sTimes = sRise + vbNewLine
                sTimes += sSunSet + vbNewLine
                sTimes += sLight
            End If

        End With
    End Sub

    Public Sub SetTime(ByVal SelHours As Double)
        myCivilDate.Hours = SelHours


    End Sub
    Public Function ConvertTextToDataTable(ByVal AllText As String) As DataTable

        Dim dt As DataTable = New DataTable()
        'For Version
        Dim Rows() As String = Split(AllText, vbNewLine)
        Dim TmpRow() As String = Split(Rows(0), vbTab)
        Dim TmpTp() As String = Split(Rows(1), vbTab)
        If TmpRow.Length = TmpTp.Length And 1 = 0 Then
            AllText = "<Table Name:> blablabla" + vbNewLine + AllText
            Rows = Split(AllText, vbNewLine)
        End If
        Dim TableName As String = Rows(0).Replace("<Table Name:>", "")
        dt.TableName = TableName
        Dim Clmns() As String = Split(Rows(1), vbTab)
        Dim Tps() As String = Split(Rows(2), vbTab)
        Dim col, MyRow, pos As Short
        Dim ColType As Type
        For col = 0 To UBound(Clmns)
            If col > 0 Then
                ' Only the previous name is compared, so two adjacent equal names become Name and
                ' NameA. Duplicates that are not adjacent are not renamed.
                If Clmns(col) = Clmns(col - 1) Then Clmns(col) = Clmns(col) & "A"
            End If
            ColType = Type.GetType("System.String")
            ' Type names are prefixed with "System.", so Int16 maps to System.Int16. A missing
            ' type entry, when there are fewer types than columns, throws inside the Try, and an
            ' unknown name yields Nothing; both cases fall back to String.
            Try
                ColType = Type.GetType("System." & Tps(col))
            Catch ex As Exception
                ColType = Type.GetType("System.String")
            End Try
            If ColType Is Nothing Then ColType = Type.GetType("System.String")
            dt.Columns.Add(Clmns(col), ColType)
        Next

        For MyRow = 3 To UBound(Rows)
            Dim NewRow() As String = Split(Rows(MyRow), vbTab)
            ' A line with fewer fields than columns ends all parsing, not just that line, so a
            ' trailing empty line after the last newline stops here. Fields beyond the column
            ' count are ignored.
            If UBound(NewRow) < UBound(Clmns) Then
                NewRow = NewRow
                Exit For
            End If
            Dim dr As DataRow = dt.NewRow()
            For pos = 0 To UBound(Clmns)
                Dim sColType As String = dt.Columns(pos).DataType.ToString
                ' An empty field becomes False in a Boolean column and 0 in an Int16 column. In
                ' columns of any other type the cell keeps its default null.
                If NewRow(pos).ToString = "" Then
                    Select Case sColType
                        Case "System.Boolean"
                            NewRow(pos) = "False"
                            dr(pos) = CBool(NewRow(pos))
                        Case "System.Int16"
                            NewRow(pos) = "0"
                            dr(pos) = CShort(0)
                    End Select
                Else
                    ' ^^ marks an explicit empty string and $$ an embedded line break. The text is
                    ' then converted by the DataRow to the column type, which throws if it does
                    ' not parse.
                    If NewRow(pos) = "^^" Then NewRow(pos) = ""
                    NewRow(pos) = NewRow(pos).Replace("$$", vbNewLine)
                    dr(pos) = NewRow(pos)
                End If
            Next
            MyRow = MyRow
            dt.Rows.Add(dr)
        Next
        Return dt
    End Function

    Private Sub ucDayView_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Every mouse button raises the same event with the date and this control's Name, so a handler
    ''' can tell which cell was clicked.
    ''' </summary>
    Private Sub ucDayView_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                RaiseEvent ucOneDay_Click(conCivilDate, Me.Name)
            Case Else
                RaiseEvent ucOneDay_Click(conCivilDate, Me.Name)
        End Select
    End Sub

    ''' <summary>
    ''' Any button raises the double-click event with the cell's date.
    ''' </summary>
    Private Sub ucOneDay_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Me.MouseDoubleClick
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                RaiseEvent uc_DoubleClick(conCivilDate)
            Case Else
                RaiseEvent uc_DoubleClick(conCivilDate)
        End Select
    End Sub
    Private Sub ucDayView_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Paints from the cached captions, so SetCaption must already have run for the current
        ' date.
        PaintMe(e.Graphics, sHebDay, sDescription, bIsChagOrShabat)
    End Sub
    ''' <summary>
    ''' Draws one string scaled to a rectangle. The font size is the smaller of MaxFontSize × height
    ''' / 60 and 1.4 × MaxFontSize × width / 120, clamped to the given range; for example, a maximum
    ''' of 30 in an 80 × 40 rectangle gives 20 and 28, so 20 is used. The text is drawn at a point
    ''' derived from Alignment and is not clipped to the rectangle.
    ''' </summary>
    Private Sub DrawTextOnRectangle(ByRef grObj As Graphics, _
                                    ByVal Rect As RectangleF, _
                                    ByVal Txt As String, _
                                    ByVal MinFontSize As Single, _
                                    ByVal MaxFontSize As Single, _
                                    ByVal FontName As String, _
                                    ByVal Rtl As Boolean, _
                                    ByVal Alignment As ContentAlignment, _
                                    ByVal Bold As Boolean, _
                                    ByVal SelForeColor As Color)

        Dim TextFontStyle As FontStyle
        If Bold = True Then
            TextFontStyle = FontStyle.Bold
        Else
            TextFontStyle = FontStyle.Regular
        End If

        Dim TextSize As SizeF
        Using mfont As New Font(FontName, MaxFontSize, TextFontStyle)
            TextSize = grObj.MeasureString(Txt, mfont)
        End Using

        Dim NewFontSize As Single
        Dim NewFontSize1 As Single


        NewFontSize = (MaxFontSize * Rect.Height) / 60
        NewFontSize1 = (1.4 * MaxFontSize * Rect.Width) / 120
        If NewFontSize1 < NewFontSize Then NewFontSize = NewFontSize1
        NewFontSize = CheckMinMax(NewFontSize, MinFontSize, MaxFontSize)
        Dim dfont As New Font(FontName, NewFontSize, TextFontStyle)
        TextSize = grObj.MeasureString(Txt, dfont)

        Dim strform As New StringFormat
        Dim XDraw, YDraw As Single

        If Rtl Then strform.FormatFlags = StringFormatFlags.DirectionRightToLeft

        Select Case Alignment
            Case ContentAlignment.BottomLeft, ContentAlignment.MiddleLeft, ContentAlignment.TopLeft
                strform.Alignment = StringAlignment.Near
                ' Offsets of a fraction of the text height push left-aligned and right-aligned
                ' text slightly outward past the rectangle edge.
                XDraw = Rect.Left - TextSize.Height / 4
            Case ContentAlignment.BottomRight, ContentAlignment.MiddleRight, ContentAlignment.TopRight
                ' With right-to-left text, Near alignment anchors at the right, so right-aligned
                ' RTL text ends at XDraw just as Far alignment does for left-to-right text.
                If Rtl Then
                    strform.Alignment = StringAlignment.Near
                Else
                    strform.Alignment = StringAlignment.Far
                End If
                XDraw = Rect.Right + TextSize.Height / 5
            Case ContentAlignment.BottomCenter, ContentAlignment.MiddleCenter, ContentAlignment.TopCenter
                strform.Alignment = StringAlignment.Center
                XDraw = Rect.Left + Rect.Width / 2 - 1
        End Select

        Select Case Alignment
            Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                YDraw = Rect.Top
            Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                YDraw = Rect.Top + (Rect.Height - TextSize.Height) / 2
            Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                YDraw = Rect.Bottom - TextSize.Height
        End Select
        ' Text whose fitted size is 6 points or less is not drawn at all unless max-letter mode is
        ' on.
        If dfont.Size > 6 Or myIsMaxLetterSize = True Then
            Using br As New SolidBrush(SelForeColor)
                grObj.DrawString(Txt, dfont, br, XDraw, YDraw, strform)
            End Using
        End If
        dfont.Dispose()
        strform.Dispose()
    End Sub
    ''' <summary>
    ''' Clamps NewFontSize into the range from MinFontSize to MaxFontSize.
    ''' </summary>
    Private Function CheckMinMax(ByVal NewFontSize As Single, ByVal MinFontSize As Single, ByVal MaxFontSize As Single) As Single
        If NewFontSize > MaxFontSize Then Return MaxFontSize
        If NewFontSize < MinFontSize Then Return MinFontSize
        Return NewFontSize
    End Function
    ''' <summary>
    ''' Lays out rectangles as fractions of the control size, clears the background, draws divider
    ''' lines, then draws text for the current layout. Out-of-month cells return after the
    ''' background and lines, so they show colour only.
    ''' </summary>
    Private Sub PaintMe(ByRef Gr As Graphics, ByVal Hd As String, ByVal Description As String, ByVal IsChagOrShabat As Boolean)
        Dim firstTime As Boolean = True
        ' This local shadows the control's ForeColor property, so the control's own colours are
        ' read through Me.
        Dim ForeColor As Color

        c0.Width = 1
        c1.Width = 1
        r0.Height = 1
        r1.Height = 1

        Dim HeightPanel As Single = Me.Height
        Dim WidthPanel As Single = Me.Width   '372
        Dim LeftPos As Single = 0

        Dim RctEngDay, RctDescription As RectangleF
        Dim RctHebDay, RctEngMonth As RectangleF
        Dim RctSunT, RctSunSetT As RectangleF
        ' Period 3 stacks the Hebrew day, the civil day and the description vertically. Period 2
        ' puts both numbers at the top, time columns in the middle and the description at the
        ' bottom, and period 1 lays everything out in one row.
        If Not myIsMaxLetterSize Then
            Select Case myPeriod
                Case 3
                    RctHebDay = New RectangleF(WidthPanel * 0.0, HeightPanel * -0.03, WidthPanel * 1, HeightPanel * 0.35)
                    RctEngDay = New RectangleF(WidthPanel * 0.0, HeightPanel * 0.28, WidthPanel * 1, HeightPanel * 0.35)
                    RctDescription = New RectangleF(WidthPanel * 0, HeightPanel * 0.5, WidthPanel * 1, HeightPanel * 0.3)

                Case 2
                    RctEngDay = New RectangleF(WidthPanel * 0.05, HeightPanel * 0.026, WidthPanel * 1, HeightPanel * 0.47)
                    RctHebDay = New RectangleF(WidthPanel * -0.07, HeightPanel * 0, WidthPanel * 1, HeightPanel * 0.5)
                    RctSunT = New RectangleF(WidthPanel * 0.52, HeightPanel * 0.27, WidthPanel * 0.17, HeightPanel * 0.4)
                    RctSunSetT = New RectangleF(WidthPanel * 0.74, HeightPanel * 0.27, WidthPanel * 0.17, HeightPanel * 0.4)
                    RctDescription = New RectangleF(WidthPanel * -0.05, HeightPanel * 0.78, WidthPanel * 1, HeightPanel * 0.18)
                Case 1
                    ' Period 1 places cells left to right through LeftPos. At width 372 the civil
                    ' day, Hebrew day, two time columns and description end at 26.04, 52.08,
                    ' 70.68, 89.28 and 327.36, and the weekday cell starts separately at 0.9 × 372
                    ' = 334.8.
                    RctEngDay = New RectangleF(LeftPos, HeightPanel * 0.0, WidthPanel * 0.07, HeightPanel * 1)
                    LeftPos += RctEngDay.Width
                    RctHebDay = New RectangleF(LeftPos, HeightPanel * 0.0, WidthPanel * 0.07, HeightPanel * 1)
                    LeftPos += RctHebDay.Width
                    RctSunT = New RectangleF(LeftPos, HeightPanel * 0.0, WidthPanel * 0.05, HeightPanel * 1)
                    LeftPos += RctSunT.Width + WidthPanel * 0.0
                    RctSunSetT = New RectangleF(LeftPos, HeightPanel * 0.0, WidthPanel * 0.05, HeightPanel * 1)
                    LeftPos += RctSunSetT.Width
                    RctDescription = New RectangleF(LeftPos, HeightPanel * 0, WidthPanel * 0.64, HeightPanel * 1)
                    LeftPos += RctDescription.Width
                    RctEngMonth = New RectangleF(WidthPanel * 0.9, HeightPanel * 0.05, WidthPanel * 0.08, HeightPanel * 1)


            End Select
        Else
            ' Max-letter mode shows only the day numbers. It splits the cell into halves when both
            ' calendars are wanted; otherwise both rectangles cover the whole cell and the
            ' calendar type picks one.
            If myHebAndCivil Then
                RctEngDay = New RectangleF(WidthPanel * 0.0, HeightPanel * 0.0, WidthPanel * 0.5, HeightPanel * 1)
                RctHebDay = New RectangleF(WidthPanel * 0.5, HeightPanel * 0.0, WidthPanel * 0.5, HeightPanel * 1)
            Else
                RctEngDay = New RectangleF(WidthPanel * 0.0, HeightPanel * 0.0, WidthPanel * 1, HeightPanel * 1)
                RctHebDay = New RectangleF(WidthPanel * 0.0, HeightPanel * 0.0, WidthPanel * 1, HeightPanel * 1)
            End If

        End If
        Dim sEngDay As String = myCivilDate.Day.ToString.Trim
        Dim MyDayShaa As Short = ModCivilDate.CivilDateToDay(myCivilDate, ML.nTimeZone)
        Dim sHebDayOfWeek As String = WeekDayNameLang(MyDayShaa, lHebrew) + " "
        Dim sEngDayOfWeek As String = WeekDayNameLang(MyDayShaa, lEnglish).Substring(0, 3) + " "
        Dim ShowZmanim As Boolean = My.Settings.ShowZmanimInCalendars
        ' A selected cell in period 3 is drawn inverted, with the fore colour as background and
        ' the back colour for text. Otherwise cells that SetCaption flagged use the conShabat_Chag
        ' colours.
        If conIsSelected And conPeriod = 3 Then
            Gr.Clear(Me.ForeColor)
            ForeColor = Me.BackColor
        Else
            Select Case IsChagOrShabat
                Case False
                    Gr.Clear(Me.BackColor)
                    ForeColor = Me.ForeColor
                Case True
                    Gr.Clear(conShabat_Chag_BackColor)
                    ForeColor = conShabat_Chag_ForeColor

            End Select
        End If
        If conIsDrawDividerLines Then
            ' Lines are drawn at the left edges of the Hebrew day, sunrise-time and weekday
            ' rectangles. A rectangle not assigned in the current layout has X 0, so its line
            ' falls on the left border.
            LeftPos = RctHebDay.X
            Dim pen1 As New Pen(Color.FromArgb(205, 212, 218))
            Gr.DrawLine(pen1, LeftPos, 0, LeftPos, HeightPanel)

            LeftPos = RctSunT.X
            Gr.DrawLine(pen1, LeftPos, 0, LeftPos, HeightPanel)

            LeftPos = RctEngMonth.X
            Gr.DrawLine(pen1, LeftPos, 0, LeftPos, HeightPanel)
            pen1.Dispose()


        End If
        If conOutOfMonth Then
            Exit Sub
        End If
        If Not myIsMaxLetterSize Then
            Select Case myPeriod
                Case 3
                    Dim HebDayStr, EngDayStr As String
                    HebDayStr = ""
                    EngDayStr = ""
                    Dim EngFont As Single = 40
                    Dim HebFont As Single = 30


                    ' The calendar type decides which number goes in which rectangle: Civil swaps
                    ' the Hebrew and civil day strings and lowers the Hebrew-day rectangle by 2.
                    Select Case conCalendarType
                        Case "Hebrew"
                            HebDayStr = Hd
                            EngDayStr = sEngDay
                            EngFont = 40
                            HebFont = 30
                            RctHebDay.Y = RctHebDay.Y + 0
                        Case "Civil"
                            EngDayStr = Hd
                            HebDayStr = sEngDay
                            EngFont = 35
                            HebFont = 30
                            RctHebDay.Y = RctHebDay.Y + 2
                    End Select
                    DrawTextOnRectangle(Gr, RctEngDay, EngDayStr, 3, HebFont, "Tahoma", False, ContentAlignment.MiddleCenter, False, ForeColor)
                    DrawTextOnRectangle(Gr, RctHebDay, HebDayStr, 3, EngFont, "Tahoma", True, ContentAlignment.MiddleCenter, True, ForeColor)
                    ' Spaces become line breaks, and only the first two words of the description
                    ' are drawn.
                    Description = Description.Replace("פרשת ", "")
                    Description = Description.Replace(" ", vbNewLine)
                    Dim Ds() As String = Description.Split(New String() {vbNewLine}, StringSplitOptions.None)
                    DrawTextOnRectangle(Gr, RctDescription, Ds(0), 3, 30, Font.Name, False, ContentAlignment.TopCenter, False, ForeColor)
                    RctDescription.Y = RctDescription.Y - RctDescription.Height * 0.15
                    If Ds.Length > 1 Then
                        DrawTextOnRectangle(Gr, RctDescription, Ds(1), 3, 30, Font.Name, False, ContentAlignment.TopCenter, False, ForeColor)
                    End If

                Case 2
                    DrawTextOnRectangle(Gr, RctEngDay, sEngDay, 3, 25, Font.Name, False, ContentAlignment.TopLeft, False, ForeColor)
                    DrawTextOnRectangle(Gr, RctHebDay, Hd, 3, 25, Font.Name, True, ContentAlignment.TopRight, False, ForeColor)
                    ' Whether times are shown is read from the application setting on each paint.
                    ' Labels go in RctSunSetT and times in RctSunT, matching line for line.
                    If ShowZmanim Then
                        DrawTextOnRectangle(Gr, RctSunSetT, sTitle, 3, 25, "Tahoma", False, ContentAlignment.TopRight, False, ForeColor)
                        DrawTextOnRectangle(Gr, RctSunT, sTimes, 3, 25, "Tahoma", False, ContentAlignment.TopRight, False, ForeColor)
                    End If

                    DrawTextOnRectangle(Gr, RctDescription, Description, 3, 25, Font.Name, False, ContentAlignment.MiddleRight, False, ForeColor)
                Case 1
                    DrawTextOnRectangle(Gr, RctEngDay, sEngDay, 3, 30, "Tahoma", False, ContentAlignment.MiddleCenter, False, ForeColor)
                    DrawTextOnRectangle(Gr, RctHebDay, Hd, 3, 30, "Tahoma", True, ContentAlignment.MiddleCenter, False, ForeColor)
                    If ShowZmanim Then
                        DrawTextOnRectangle(Gr, RctSunSetT, sTitle, 3, 17, "Tahoma", False, ContentAlignment.MiddleRight, False, ForeColor)
                        DrawTextOnRectangle(Gr, RctSunT, sTimes, 3, 17, "Tahoma", False, ContentAlignment.MiddleRight, False, ForeColor)
                    End If

                    DrawTextOnRectangle(Gr, RctDescription, Description, 3, 15, Font.Name, False, ContentAlignment.MiddleRight, False, ForeColor)

                    ' In period 1 the rectangle named for the month holds the Hebrew weekday name.
                    DrawTextOnRectangle(Gr, RctEngMonth, sHebDayOfWeek, 3, 22, Font.Name, True, ContentAlignment.MiddleRight, False, ForeColor)


            End Select
        Else
            If myHebAndCivil Then
                DrawTextOnRectangle(Gr, RctEngDay, sEngDay, 3, 40, "Tahoma", False, ContentAlignment.MiddleCenter, False, ForeColor)
                DrawTextOnRectangle(Gr, RctHebDay, Hd, 3, 45, "Tahoma", True, ContentAlignment.MiddleCenter, False, ForeColor)
            Else
                Select Case myCalendarType
                    Case "Civil"
                        DrawTextOnRectangle(Gr, RctEngDay, sEngDay, 3, 27, "Tahoma", False, ContentAlignment.MiddleCenter, False, ForeColor)
                    Case "Hebrew"
                        DrawTextOnRectangle(Gr, RctHebDay, Hd, 3, 32, "Tahoma", True, ContentAlignment.MiddleCenter, False, ForeColor)
                End Select

            End If
        End If
    End Sub


    ''' <summary>
    ''' Every rectangle and font size is proportional to the control size, so a resize needs a full
    ''' repaint.
    ''' </summary>
    Private Sub ucDayView_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Me.Refresh()

    End Sub


End Class
