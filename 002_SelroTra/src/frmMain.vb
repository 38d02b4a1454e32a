''' <summary>
''' The main window: a strip of view buttons, the calendar toggle, the view list, the places list
''' and the date picker above the daily view (ucDailyCal), with a status line below. The other
''' screens reach it as the default instance frmMain, so nothing that refers to frmMain runs in
''' the constructor: the controls are made and joined in Load.
''' </summary>
Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays False until Load has built and set up the controls. The location and clock setters,
    ''' aaRefresh, SetLblStateText and the view combo handler check it so they do not redraw too
    ''' early.
    ''' </summary>
    Public AfterLoad As Boolean = False
    ''' <summary>
    ''' Filled in Load with one digit per character of the machine name followed by the user name:
    ''' each character code mod 10. For example, "AB" gives 65 mod 10 = 5 and 66 mod 10 = 6, so
    ''' "56".
    ''' </summary>
    Public MyIdInfo As String
    Public GateToZmanim As Gate
    Friend WithEvents ucDailyCal1 As ucDailyCal
    Friend WithEvents UcHebGreDatePicker1 As UcHebGreDatePicker
    Friend WithEvents cmbLocations As ComboBox
    Friend WithEvents cmbViews As ComboBox
    Private lblState As Label
    Private ucBtnHebrew, ucBtnCivil As ucBtn

    ''' <summary>
    ''' Used as the index into the three stage names in SetLblStateText, so it is read as 0, 1 or 2.
    ''' </summary>
    Private myLicense_Stage As Byte
    Private myCivilDate As CSS.Civil_Date
    ''' <summary>
    ''' Re-entry guard for the ConCivilDate setter.
    ''' </summary>
    Private InCivilDate As Boolean = False
    Private myViewOption As String
    Private myRightToLeft As String = "RightToLeft"
    Private myDayNameProperties As String = DayNameProToString(StringToDayNamePro("x"))

    Public ReadOnly Property ucTables1 As ucTables
        Get
            ' Taken from inside the daily control, so it can only be used after CreateControls has
            ' made ucDailyCal1.
            Return ucDailyCal1.ucTables1
        End Get
    End Property

    Public Property conMainLocation As CSS.PlaceProperties
        Get
            Return ML
        End Get
        Set(value As CSS.PlaceProperties)
            ' The incoming place takes the summer offset already in ML, so picking a new place
            ' keeps the current clock choice.
            value.nSummer = ML.nSummer
            ML = value
            ' Before Load finishes, the new place is only stored and nothing is redrawn.
            If AfterLoad Then RefreshZmanim()
        End Set
    End Property

    Public ReadOnly Property conFileLocation As CSS.PlaceProperties
        Get
            Return FL
        End Get
    End Property

    ''' <summary>
    ''' 0 Free, 1 Premium, 2 Advance.
    ''' </summary>
    Public Property conLicense_Stage As Byte
        Get
            Return myLicense_Stage
        End Get
        Set(value As Byte)
            myLicense_Stage = value
            ' Both controls get the stage before the status line is rewritten. This setter must
            ' not run before CreateControls.
            ucTables1.conLicense_Stage = value
            ucDailyCal1.ConLicense_Stage = value
            SetLblStateText()
        End Set
    End Property

    ''' <summary>
    ''' The name of the zmanim file under ZmanimTables\. Setting it loads that file when it exists.
    ''' </summary>
    Public Property conZmanimFileName As String
        Get
            Return My.Settings.ZmanimFileName
        End Get
        Set(value As String)
            ' The name is saved even when the file is missing. The table and the display are only
            ' reloaded when the file exists under MainPath, which Load sets first.
            My.Settings.ZmanimFileName = value
            If IO.File.Exists(MainPath & dirName_ZmanimTables & value) Then
                DtZmanim = GetDtZmanim(value)
                RefreshZmanim()
            End If
        End Set
    End Property

    Public Property ConInterfaceLanguage As Byte
        Get
            Return InterfaceLanguage
        End Get
        Set(value As Byte)
            InterfaceLanguage = value
            ' The text language follows the interface language. The places combo then shows the
            ' Hebrew or English column to match.
            TextLanguage = value
            ucDailyCal1.ConInterfaceLanguage = value
            cmbLocations.DisplayMember = If(value = cLanguage.Hebrew, "Hebrew", "English")
        End Set
    End Property

    Public Property conDayNameProperties As String
        Get
            Return myDayNameProperties
        End Get
        Set(value As String)
            myDayNameProperties = value
            ucDailyCal1.conDayNameProperties = value
            ' Each day cell of the monthly view gets the value as well, and the month is redrawn
            ' once after the loop.
            For Each D As ucOneDay In ucDailyCal1.ucMonthlyCal1.DaysArr
                D.conDayNameProperties = value
            Next
            ucDailyCal1.ucMonthlyCal1.Refresh_Monthly_Sch()
        End Set
    End Property

    ''' <summary>
    ''' 0 winter, 1 summer, 2 automatic (cClock).
    ''' </summary>
    Public Property conClock As Byte
        Get
            Return My.Settings.Clock
        End Get
        Set(value As Byte)
            My.Settings.Clock = value
            ucTables1.clsContent1.prDllClock = value
            ' A fixed clock value is written as the summer offset of both places. Auto leaves
            ' their offsets as they are, and SetLblStateText works it out per date instead.
            If value <> cClock.Auto Then
                ML.nSummer = value
                FL.nSummer = value
            End If
            ' Before load, only the setting and the tables content get the value.
            If AfterLoad Then
                ucDailyCal1.conClock = value
                For Each D As ucOneDay In ucDailyCal1.ucMonthlyCal1.DaysArr
                    D.conClock = value
                Next
                SetLblStateText()
            End If
        End Set
    End Property

    Public Property conViewOption As String
        Get
            Return myViewOption
        End Get
        Set(value As String)
            myViewOption = value
            ucDailyCal1.ConViewOption = value
        End Set
    End Property

    Public ReadOnly Property conDtZmanim As DataTable
        Get
            Return DtZmanim
        End Get
    End Property

    Public Property ConCivilDate As CSS.Civil_Date
        Get
            Return myCivilDate
        End Get
        Set(value As CSS.Civil_Date)
            ' Pushing the date into the daily view and the picker can raise their change events,
            ' which call this setter again. The flag makes that nested call return at once, so no
            ' loop forms.
            If InCivilDate Then Exit Property
            InCivilDate = True
            myCivilDate = value
            ucDailyCal1.conCivilDate = value
            ' The picker's JD value is computed with ML's time zone plus its summer offset.
            UcHebGreDatePicker1.prJD = CivilDateToJD(value, ML.nTimeZone + ML.nSummer)
            SetLblStateText()
            InCivilDate = False
        End Set
    End Property

    Public Property conRightToLeft As String
        Get
            Return myRightToLeft
        End Get
        Set(value As String)
            myRightToLeft = value
            ucDailyCal1.conRightToLeft = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the file's properties (its name line) into the library, works out the file's place,
    ''' and redraws.
    ''' </summary>
    Public Sub RefreshZmanim()
        Dim Err As Boolean
        ' The table's name is the text from which every file property below is read.
        Dim P As String = DtZmanim.TableName
        SelMoladotTimeMode = GetZmanimFileProperty(PR_MoladotTimeMode, P, Err)
        ShortTimeString = CBool(GetZmanimFileProperty(PR_ShortTimeString, P, Err))
        Special_altitude_Sunrise_Sunset = CBool(GetZmanimFileProperty(PR_SpecialAlt, P, Err))
        Consider_Sun_Distance = CBool(GetZmanimFileProperty(PR_Consider_Sun_Distance, P, Err))
        ' These two values come from the user settings on every refresh, not from the file.
        Return_Midnight_If_No_Setting = My.Settings.Return_Midnight_If_No_Setting
        ModPublics.ShowLinesWithoutTimes = My.Settings.ShowLinesWithoutTimes
        ' The special sunrise file is passed on only when a name has been saved. Otherwise the
        ' gate keeps whatever it held.
        If My.Settings.Sunrise22 <> "" Then GateToZmanim.prSpecialSunriseFileName22 = MainPath & "GeneralData\" & My.Settings.Sunrise22
        ucTables1.clsContent1.prDllClock = conClock
        ' A file with its own place gets FL from the place and region names stored in it, with
        ' ML's summer offset. Otherwise FL is set to ML.
        If CBool(GetZmanimFileProperty(PR_SpecialLocation, P, Err)) Then
            FL = NameToLocationProperties(GetZmanimFileProperty(PR_Location, P, Err), GetZmanimFileProperty(PR_Region, P, Err), False, DtLocations)
            FL.nSummer = ML.nSummer
        Else
            FL = ML
        End If
        aaRefresh()
        SetLblStateText()
    End Sub

    Public Sub aaRefresh()
        If Not AfterLoad Then Exit Sub
        ' Only the visible view is refreshed, the daily caption or the tables. The monthly
        ' schedule is redrawn either way.
        If ucDailyCal1.Visible Then
            ucDailyCal1.Refresh_Daily_Caption()
        Else
            ucTables1.aaRefresh()
        End If
        ucDailyCal1.ucMonthlyCal1.Refresh_Monthly_Sch()
    End Sub

    Public Sub SetLblStateText()
        If Not AfterLoad Then Exit Sub
        Dim Clock As Byte = conClock
        ' Auto is resolved for the current civil date using FL's zone, so the status line shows
        ' the clock actually in force for that day.
        If Clock = cClock.Auto Then Clock = AutoSummerTime(CivilDateToJD(myCivilDate, FL.nTimeZone), FL)
        Dim Stage() As String = {"גירסה חינמית", "גירסת פרימיום", "גירסה מתקדמת"}
        ' The status line reads: file name | place | clock name | license stage.
        lblState.Text = conZmanimFileName & " | " & FL.HebName & " | " & ucTables1.clsContent1.sSummerClockName(Clock, TextLanguage) & " | " & Stage(myLicense_Stage)
    End Sub

    Public Sub SaveLocationsDt()
        SaveSimpleDataTable(MainPath & "GeneralData\" & My.Settings.LocationFileName, DtLocations)
        ' Clearing the flag stops FormClosing from asking to save the places again.
        LocationTableChanged = False
    End Sub

    ''' <summary>
    ''' FileName is a full path. Without the file, the library's own places are used.
    ''' </summary>
    Public Sub OpenLocationsTable(FileName As String)
        If IO.File.Exists(FileName) Then
            OpenSimpleDataTable(FileName, DtLocations)
        Else
            DtLocations = GateToZmanim.GetDtLocations()
        End If
        ' dvLocations is rebuilt from whichever table was loaded. Load binds cmbLocations to it
        ' afterwards.
        dvLocations = DtLocations.DefaultView
    End Sub

    ''' <summary>
    ''' The five standard files are written anew from the library's templates; any file is then
    ''' read again if it is the one in use.
    ''' </summary>
    Public Sub RestoreZmanimSettings(FileName As String)
        Dim Method As String = ""
        ' Only the five standard names map to a library template. For any other name Method stays
        ' empty and nothing is written.
        Select Case FileName
            Case "רגיל.UniZman" : Method = Gate.M_Ashkenazi
            Case "ספרדי.UniZman" : Method = Gate.M_Sefaradi
            Case "אירופאי.UniZman" : Method = Gate.M_Europe
            Case "זמני לבנה.UniZman" : Method = Gate.M_Levana
            Case "טוקצינסקי.UniZman" : Method = Gate.M_Tokatzinski
        End Select
        If Method <> "" Then
            ZmanimTable_Save_Or_Open(MainPath & dirName_ZmanimTables & FileName, OpenMode.Output, GateToZmanim.ZmanimTable(Method))
        End If
        ' Assigning the current name to itself runs the setter, which reloads the file just
        ' written and refreshes. A restore of a file that is not in use changes nothing on screen.
        If FileName = conZmanimFileName Then conZmanimFileName = FileName
    End Sub

    Public Sub ZmanimTableAlramAboutChange()
        ' The question is only asked when the library reports a change. Yes writes DtZmanim over
        ' the current file.
        If ZmanimTableChangedDll Then
            If MsgBox("טבלת הזמנים שונתה. האם ברצונך לאחסנה בכונן?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ZmanimTable_Save_Or_Open(MainPath & dirName_ZmanimTables & conZmanimFileName, OpenMode.Output, DtZmanim)
            End If
        End If
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Controls are made first because the property setters called below reach into them.
        CreateControls()
        ' MainPath must be set before any path below is built, including the one inside the
        ' conZmanimFileName setter.
        MainPath = Application.StartupPath & "\"
        IO.Directory.CreateDirectory(MainPath & dirName_ZmanimTables)
        IO.Directory.CreateDirectory(MainPath & "GeneralData\")
        IO.Directory.CreateDirectory(MainPath & "LuchotChay\")
        modLuchotChay.LuchotChayPath = MainPath & "LuchotChay\"
        ' No key: the library's computations stay locked.
        GateToZmanim = New Gate("")

        Dim LocationsFile As String = MainPath & "GeneralData\" & My.Settings.LocationFileName
        ' Whether the file exists is checked before opening, because OpenLocationsTable then falls
        ' back to the library's places. A file is written from them so the next start finds one.
        Dim NewLocationsFile As Boolean = Not IO.File.Exists(LocationsFile)
        OpenLocationsTable(LocationsFile)
        If NewLocationsFile Then SaveLocationsDt()
        ' Bound only after DtLocations and dvLocations have been filled.
        cmbLocations.DataSource = dvLocations
        If IO.File.Exists(MainPath & DtRefTableFileName) Then
            OpenSimpleDataTable(MainPath & DtRefTableFileName, modRef.dtRef)
        Else
            modRef.dtRef = Create_Ref_Table_From_Local_Resource()
        End If
        ' ML is set before the zmanim file loads, because RefreshZmanim copies ML into FL.
        ML = PlaceDataByNumber(0)
        For Each Standard As String In {"רגיל.UniZman", "ספרדי.UniZman", "אירופאי.UniZman", "זמני לבנה.UniZman", "טוקצינסקי.UniZman"}
            ' Only missing standard files are written. Existing ones, edited or not, are left
            ' alone.
            If Not IO.File.Exists(MainPath & dirName_ZmanimTables & Standard) Then RestoreZmanimSettings(Standard)
        Next
        ' Going through the setter loads the saved table and runs RefreshZmanim while AfterLoad is
        ' still False, so the redraw and the status line are skipped.
        conZmanimFileName = My.Settings.ZmanimFileName

        LoadClientDataFromSettings()
        MyIdInfo = ""
        For Each C As Char In Environment.MachineName & Environment.UserName
            MyIdInfo &= (AscW(C) Mod 10).ToString
        Next
        ' Premium only when the stored manager code equals the code built from MyIdInfo. Any
        ' mismatch gives the free stage.
        conLicense_Stage = If(Licenese_ManagerCode = Create_Client_Code_20_Letters(MyIdInfo), License_Stage_Premium, License_Stage_Free)

        ConInterfaceLanguage = cLanguage.Hebrew
        conRightToLeft = myRightToLeft
        ucDailyCal1.conCalendarType = "Hebrew"
        ucDailyCal1.ucMonthlyCal1.AfterLoad = True
        ' From here on, the setters below also redraw and update the status line.
        AfterLoad = True

        Dim NowDate As Date = Now
        UcHebGreDatePicker1.Init(5600, DateToJD(NowDate, ML.nTimeZone + ML.nSummer))
        ' Today is passed with the time of day as fractional hours, for example 14:30 gives 14.5.
        ConCivilDate = CivilDate(NowDate.Year, NowDate.Month, NowDate.Day, NowDate.TimeOfDay.TotalHours)
        ' The saved clock is assigned again now that AfterLoad is True, so the day cells and the
        ' status line receive it too.
        conClock = My.Settings.Clock
        conDayNameProperties = myDayNameProperties
        ' The option is set before the combo text, so the combo's change handler sees equal text
        ' and does not set it a second time.
        conViewOption = "זמנים יומי"
        cmbViews.Text = conViewOption
        ucDailyCal1.Visible = True
        ucDailyCal1.setSplitterDistances()
        SetLblStateText()
    End Sub

    Private Sub CreateControls()
        Text = "SelroTra"
        Size = New Size(1200, 780)
        RightToLeft = RightToLeft.Yes
        Dim pnlTop As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft, .BackColor = Sel_Back_Color}
        Dim Buttons = {({"btnDaily", "יומי"}), ({"btnWeekly", "שבועי"}), ({"btnMonthly", "חודשי"}), ({"btnTables", "טבלאות"}), ({"btnPlaces", "מקומות"}), ({"btnOptions", "אפשרויות"})}
        Dim Images = {({My.Resources.btnDaily_Press, My.Resources.btnDaily_Hover, My.Resources.btnDaily_active}),
                      ({My.Resources.btnWeekly_Press, My.Resources.btnWeekly_Hover, My.Resources.btnWeekly_Active}),
                      ({My.Resources.btnMonthly_Press, My.Resources.btnMonthly_Hover, My.Resources.btnMonthly_Active}),
                      ({My.Resources.btn_Tables_Press, My.Resources.btn_Tables_Hover, My.Resources.btn_Tables_Active}),
                      ({My.Resources.Cities_Normal, My.Resources.Cities_Hover, My.Resources.Cities_Active}),
                      ({My.Resources.option_press, My.Resources.option_hover, My.Resources.option_Active})}
        For I As Integer = 0 To Buttons.Length - 1
            pnlTop.Controls.Add(NewStripButton(Buttons(I)(0), Buttons(I)(1), Images(I)(0), Images(I)(1), Images(I)(2)))
        Next
        ' The calendar toggle starts on Hebrew. Each of these two buttons uses one bitmap for all
        ' three states, and StripButton_Click swaps their normal bitmap.
        ucBtnHebrew = NewStripButton("btnHebrew", "עברי", My.Resources.Evri_Btn_On, My.Resources.Evri_Btn_On, My.Resources.Evri_Btn_On)
        ucBtnCivil = NewStripButton("btnCivil", "לועזי", My.Resources.Loazi_btn_Off, My.Resources.Loazi_btn_Off, My.Resources.Loazi_btn_Off)
        pnlTop.Controls.AddRange({ucBtnHebrew, ucBtnCivil})

        ' DropDownList means setting Text only selects an exact list entry. The texts set in Load
        ' and StripButton_Click must match the items character for character.
        cmbViews = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 190, .Margin = New Padding(3, 20, 3, 3)}
        cmbViews.Items.AddRange({"זמנים יומי", "זמנים שבועי", "זמנים חודש עברי", "זמנים חודש לועזי", "זמנים שנה עברית", "זמנים שנה לועזית",
                                 "מספר ימים", "זמנים שבתות וחגים", "זמני שבתות וחגים בא״י", "זמנים המודיע יומי", "המודיע בצרפתית יומי",
                                 "המודיע בצרפתית שבועי", "המודיע בצרפתית שנתי", "לוח חב״ד יומי", "לוח חב״ד שנתי", "הראיות הראשונות",
                                 "נתוני הזמן המיטבי", "נתונים אסטרונומיים", "תכונות השנה", "מולדות השנה - עברית", "מולדות השנה - אנגלית",
                                 "מולדות קלסי", "תקופה אמיתית", "תקופת רב אדא", "תקופת שמואל", "צדיקים"})
        cmbLocations = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 150, .Margin = New Padding(3, 20, 3, 3)}
        UcHebGreDatePicker1 = New UcHebGreDatePicker
        pnlTop.Controls.AddRange({cmbViews, cmbLocations, UcHebGreDatePicker1})

        lblState = New Label With {.Name = "lblState", .Dock = DockStyle.Bottom, .Height = 22, .TextAlign = ContentAlignment.MiddleRight}
        ucDailyCal1 = New ucDailyCal With {.Dock = DockStyle.Fill}
        ' WinForms docks controls in reverse z-order. ucDailyCal1, added first, is docked last and
        ' fills what the top strip and the status label leave.
        Controls.AddRange({ucDailyCal1, pnlTop, lblState})
    End Sub

    Private Function NewStripButton(Name As String, Text As String, Normal As Bitmap, Hover As Bitmap, Active As Bitmap) As ucBtn
        Dim B As New ucBtn(Normal, Hover, Active, New Rectangle(0, 0, 70, 56))
        B.Name = Name
        B.Font = New Font("Arial", 11, FontStyle.Bold)
        B.ForeColor = sel_Fore_Color
        B.prText = Text
        ' The button's click event hands over the button's Name, and that is all StripButton_Click
        ' uses.
        AddHandler B.btn_Click, AddressOf StripButton_Click
        Return B
    End Function

    Private Sub StripButton_Click(Name As String)
        Select Case Name
            Case "btnDaily" : cmbViews.Text = "זמנים יומי"
            Case "btnWeekly" : cmbViews.Text = "זמנים שבועי"
            ' The month view follows the calendar toggle: civil month when the type is "Civil",
            ' otherwise Hebrew month.
            Case "btnMonthly" : cmbViews.Text = If(ucDailyCal1.conCalendarType = "Civil", "זמנים חודש לועזי", "זמנים חודש עברי")
            Case "btnTables" : cmbViews.DroppedDown = True
            Case "btnPlaces"
                ' The dialog starts on the current place. Whatever prLoaction holds after it
                ' closes goes through the conMainLocation setter, which keeps the summer offset
                ' and refreshes.
                FrmLocationsList.prLoaction = conMainLocation
                FrmLocationsList.ShowDialog()
                conMainLocation = FrmLocationsList.prLoaction
            Case "btnOptions" : frmOptions.ShowDialog()
            Case "btnHebrew", "btnCivil"
                ' The civil button turns civil on and Hebrew off. The Hebrew button does the
                ' reverse, and the daily view's calendar type follows.
                Dim Civil As Boolean = Name = "btnCivil"
                ucBtnHebrew.prNormalBitmap = If(Civil, My.Resources.Evri_Btn_Off, My.Resources.Evri_Btn_On)
                ucBtnCivil.prNormalBitmap = If(Civil, My.Resources.Loazi_btn_On, My.Resources.Loazi_btn_Off)
                ucDailyCal1.conCalendarType = If(Civil, "Civil", "Hebrew")
        End Select
    End Sub

    Private Sub cmbViews_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbViews.SelectedIndexChanged
        ' Runs only after load, and only when the text differs. This keeps Load's own assignment
        ' from running twice.
        If AfterLoad AndAlso cmbViews.Text <> conViewOption Then conViewOption = cmbViews.Text
    End Sub

    Private Sub cmbLocations_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbLocations.SelectionChangeCommitted
        ' The selected row view is turned into place data by the tables content, then applied
        ' through the same setter as the places dialog.
        conMainLocation = ucTables1.clsContent1.LocationByRowView(cmbLocations.SelectedItem)
    End Sub

    Private Sub ucDailyCal1_CivilDate_Changed(selCivilDate As CSS.Civil_Date, UcName As String) Handles ucDailyCal1.CivilDate_Changed
        ConCivilDate = selCivilDate
    End Sub

    Private Sub UcHebGreDatePicker1_JD_Changed(selJD As Double) Handles UcHebGreDatePicker1.JD_Changed
        Dim Y, M, D As Short, H As Double
        NJDTLD(selJD, ML.nTimeZone, ML.nSummer, Y, M, D, H)
        ConCivilDate = CivilDate(Y, M, D, H)
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Both save questions come before My.Settings.Save, so answering them never affects what
        ' the settings hold.
        ZmanimTableAlramAboutChange()
        If LocationTableChanged AndAlso MsgBox("קובץ רשימת המקומות שונה. האם ברצונך לאחסנו בכונן?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then SaveLocationsDt()
        My.Settings.Save()
    End Sub
End Class
