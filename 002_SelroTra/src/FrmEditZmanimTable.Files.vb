' Editor for the zmanim table held in dtZmanim: each row's columns are bound to the form's
' controls, and the toolbar adds, deletes, copies and pastes rows, starts a new table, and opens
' or saves tables in the ZmanimTables folder under MainPath. The shared flag ZmanimTableChangedDll
' records unsaved changes. Row events, adds, deletes and location edits set it, and UpdateTitle
' reads it to build the caption and enable Save. Whenever dtZmanim is replaced or reloaded,
' RefreshBinding must run again, and the callers around it save and restore the flag so that
' rebinding alone does not mark the table as changed.
Imports System.Windows.Forms.ListBox
Imports System.Windows.Forms.ImageList
Imports System.Windows.Forms.TabControl
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Data
Imports System.Management
Imports System.IO

Imports Zmanim_Info_2016.ModCalculateZmanim

Partial Public Class FrmEditZmanimTable
    Inherits System.Windows.Forms.Form

    Dim myFixedLocation = False
    ''' <summary>
    ''' Created at field initialization, so it already exists when the constructor's SetLanguage
    ''' writes prInterfaceLanguage into it, before it is docked into pnlLocation.
    ''' </summary>
    Private ucFileLocation1 As ucSelectLocation = New ucSelectLocation()

    Public Sub New()
        InitializeComponent()
        ' SetLanguage runs here and again in the Load handler, after RefreshBinding has bound the
        ' combo boxes whose item lists it clears and refills.
        SetLanguage()
        ucFileLocation1.Dock = DockStyle.Fill
        pnlLocation.Controls.Add(ucFileLocation1)
        ' Each location change made in the user control rebuilds the table name through
        ' FileInfoChanged_Sub and marks the table as changed.
        AddHandler ucFileLocation1.LocationInfoChanged, AddressOf FileInfoChanged_Sub
    End Sub

#Region "Initializations"
    ''' <summary>
    ''' Sets caption texts and fills the three special-day combo boxes for the interface language.
    ''' Those combo boxes are bound through SelectedIndex to the Today_Is, Tommorow_Is and
    ''' Special_Day columns, so the position of each item is the value stored in the row, and
    ''' reordering or inserting items changes what existing files mean.
    ''' </summary>
    Private Sub SetLanguage()
        ucFileLocation1.prInterfaceLanguage = InterfaceLanguage

        ' Values 1 and 5 both get the right-to-left Hebrew layout, and every other value falls
        ' through to the English texts in the Else branch.
        If InterfaceLanguage = 1 Or InterfaceLanguage = 5 Then '1 = Hebrew
            Me.RightToLeft = RightToLeft.Yes
            lblMinutesAddition.Text = "תוספת דקות קבועות"
            lblBaseTime.Text = "זמן יסודי"
            lblDisplayOption.Text = "אופן התצוגה"
            lblEndTime.Text = "זמן אחרון"
            lblRelativeHours.Text = "תוספת שעות זמניות"
            lblRelHoursForDay.Text = "מספר השעות הזמניות ביום"
            lblStartTime.Text = "זמן ראשון"
            lblTimeName.Text = "שם הזמן"
            lblWarning.Text = "שים לב! שינוי לא מוסמך של ההגדרות האלו יכול לגרום טעות חמורה בזמנים"
            lblZmanimList.Text = "רשימת הזמנים"
            lblToday.Text = "היום"
            lblTommorow.Text = "מחר"
            lblDisplay.Text = "תצוגה"
            lblDetails.Text = "פרטים"
            lblSpecialDay.Text = "יום מיוחד"
            lblEarliest.Text = "המוקדם ביותר"

            tsbOK.Text = "אשר"
            tsbApply.Text = "יישם"
            tsbNew.Text = "חדש"
            tsbOpen.Text = "פתח"
            tsbSave.Text = "שמור"
            tsbSaveAs.Text = "שמור בשם"
            tsbCopy.Text = "העתק"
            tsbPaste.Text = "הדבק"
            tsbDeleteZman.Text = "מחק"
            tsbAddZman.Text = "הוסף"
            tsbView.Text = "הצג"
            tsbOK.ToolTipText = "שמור את רשימת הזמנים וסגור את הטופס"
            tsbApply.ToolTipText = "יישם את השינויים בטבלת הזמנים"
            tsbNew.ToolTipText = "פתח רשימת זמנים חדשה"
            tsbOpen.ToolTipText = "פתח רשימת זמנים קיימת"
            tsbSave.ToolTipText = "שמור את רשימת הזמנים הנוכחית"
            tsbSaveAs.ToolTipText = "שמור את רשימת הזמנים הנוכחית בשם חדש"
            tsbDeleteZman.ToolTipText = "מחק את הזמן הנבחר"
            tsbAddZman.ToolTipText = "הוסף זמן חדש"
            tsbCopy.ToolTipText = "העתק זמן"
            tsbPaste.ToolTipText = "הדבק זמן"
            tsbView.ToolTipText = "הצג טבלה"

            btnEditBaseTime.Text = "ערוך"
            btnEditStartTime.Text = "ערוך"
            btnEditEndTime.Text = "ערוך"
            btnViewOption.Text = "ערוך"
            btnDetails.Text = "ערוך"

            grpTodayTommorow.Text = "תנאי התצוגה"
            grpLocation.Text = "מיקום גיאוגרפי"
            grpProperties.Text = "מאפייני הזמן"
            grpRelativeHour.Text = "מאפייני השעה הזמנית"
            grpSpecialDay.Text = "קישור ליום  מסויים בשבוע"

            chkSubtractMinutesByPlaceDT.Text = "מטבלת המקומות"

            With CmbSpDayToday
                .Items.Clear()
                .Items.Add("יום חול") '0
                .Items.Add("חוה״מ") '1
                .Items.Add("יום חול\חוה״מ") '2
                .Items.Add("יום שבת") '3
                .Items.Add("יום טוב") '4
                .Items.Add("יום טוב\שבת") '5
                .Items.Add("כל יום") '6
                .Items.Add("צום דרבנן") '7
                .Items.Add("לא יום טוב\שבת") '8
                .Items.Add("יום הדלקת נרות") '9
                .Items.Add("ערב פסח")
                .Items.Add("ראש חודש בחול")
                ' The three "-----" entries fill indexes 12 to 14, which keeps the items after
                ' them at 15, 16 and 17.
                .Items.Add("-----")
                .Items.Add("-----")
                .Items.Add("-----")
                .Items.Add("מוצאי שבת\חג")
                .Items.Add("שבת מברכין")
                .Items.Add("שבת ראשונה בחודש")
            End With

            With CmbSpDayTomorrow
                .Items.Clear()
                .Items.Add("יום חול") '0
                .Items.Add("חוה״מ") '1
                .Items.Add("יום חול\חוה״מ") '2
                .Items.Add("יום שבת") '3
                .Items.Add("יום טוב") '4
                .Items.Add("יום טוב\שבת") '5
                .Items.Add("כל יום") '6
                .Items.Add("צום דרבנן") '7
                .Items.Add("לא יום טוב\שבת") '8
                .Items.Add("יום הדלקת נרות") '9
                .Items.Add("ערב פסח")
                .Items.Add("ראש חודש בחול")
                .Items.Add("-----")
                .Items.Add("-----")
                .Items.Add("-----")
                .Items.Add("מוצאי שבת\חג")
                .Items.Add("שבת מברכין")
                .Items.Add("שבת ראשונה בחודש")
            End With

            ' Item positions 0 to 9 are the values stored in the Special_Day column.
            With cmbSpecialDay.Items
                .Clear()
                .Add("אין") '0
                .Add("ראשון") '1
                .Add("שני") '2
                .Add("שלישי") '3
                .Add("רביעי") '4
                .Add("חמישי") '5
                .Add("ערב שבת") '6
                .Add("שבת") '7
                .Add("הד""נ הקרובה") '8
                .Add("מוצאי .. הקרוב") '9
            End With
        Else
            Me.RightToLeft = RightToLeft.No
            lblMinutesAddition.Text = "Minutes Addition"
            lblBaseTime.Text = "Base Zman"
            lblDisplayOption.Text = "Display Option"
            lblEndTime.Text = "Last Zman"
            lblRelativeHours.Text = "Relative Hours Addition"
            lblRelHoursForDay.Text = "Relative Hours for Day"
            lblStartTime.Text = "First Zman"
            lblTimeName.Text = "Zman Name"
            lblWarning.Text = "Warning! If you don't know all the properties , don't change nothing!"
            lblZmanimList.Text = "Zamnim List"
            lblToday.Text = "Today"
            lblTommorow.Text = "Tommorow"
            lblDisplay.Text = "Display"
            lblDetails.Text = "Details"
            lblSpecialDay.Text = "Special day binding"
            lblEarliest.Text = "Earliest"

            tsbOK.Text = "OK"
            tsbApply.Text = "Apply"
            tsbNew.Text = "New"
            tsbOpen.Text = "Open"
            tsbSave.Text = "Save"
            tsbSaveAs.Text = "Save As"
            tsbCopy.Text = "Copy"
            tsbPaste.Text = "Paste"
            tsbDeleteZman.Text = "Del."
            tsbAddZman.Text = "Add"
            tsbView.Text = "View Tab."
            tsbOK.ToolTipText = "Save Zmanim list and close form"
            tsbApply.ToolTipText = "Apply changes on main form"
            tsbNew.ToolTipText = "Open new Zmanim list"
            tsbOpen.ToolTipText = "Open existing Zmanim list"
            tsbSave.ToolTipText = "Save Current Zmanim list"
            tsbSaveAs.ToolTipText = "Save Current Zmanim list with new filename"
            tsbDeleteZman.ToolTipText = "Delete selected Zman"
            tsbAddZman.ToolTipText = "Add new Zman"
            tsbCopy.ToolTipText = "Copy Zman"
            tsbPaste.ToolTipText = "Paste Zman"
            tsbView.ToolTipText = "View table"

            btnEditBaseTime.Text = "Edit"
            btnEditStartTime.Text = "Edit"
            btnEditEndTime.Text = "Edit"
            btnViewOption.Text = "Edit"
            btnDetails.Text = "Edit"

            grpTodayTommorow.Text = "View Conditions"
            grpLocation.Text = "Special Location"
            grpProperties.Text = "Zman properties"
            grpRelativeHour.Text = "Relative Hour properties"
            grpSpecialDay.Text = "Special Day"

            chkSubtractMinutesByPlaceDT.Text = "By Locations DT"


            With cmbSpecialDay.Items
                .Clear()
                .Add("None") '0
                .Add("Sunday") '1
                .Add("Monday") '2
                .Add("Tuesday") '3
                .Add("Wednesday") '4
                .Add("Thursday") '5
                .Add("Friday") '6
                .Add("Shabat") '7
                .Add("Erev Chag") '8
                .Add("Chag") '9
            End With

            With CmbSpDayToday
                .Items.Clear()
                .Items.Add("Chol") '0
                .Items.Add("חוה״מ") '1
                .Items.Add("חול\חוה״מ\לא צום") '2
                .Items.Add("Shabath") '3
                .Items.Add("יום טוב") '4
                .Items.Add("יום טוב\שבת") '5
                .Items.Add("כל יום") '6
                .Items.Add("צום דרבנן") '7
                .Items.Add("לא יום טוב\שבת") '8
                .Items.Add("יום הדלקת נרות") '9
                .Items.Add("ערב פסח")
                .Items.Add("Rosh Chodesh")
                .Items.Add("-----")
                .Items.Add("-----")
                .Items.Add("-----")
                .Items.Add("מוצאי שבת\חג")
                .Items.Add("Mevarchin")
            End With

            With CmbSpDayTomorrow
                .Items.Clear()
                .Items.Add("Chol") '0
                .Items.Add("חוה״מ") '1
                .Items.Add("חול\חוה״מ\לא צום") '2
                .Items.Add("Shabath") '3
                .Items.Add("יום טוב") '4
                .Items.Add("יום טוב\שבת") '5
                .Items.Add("כל יום") '6
                .Items.Add("צום דרבנן") '7
                .Items.Add("לא יום טוב\שבת") '8
                .Items.Add("יום הדלקת נרות") '9
                .Items.Add("ערב פסח")
                .Items.Add("Rosh Chodesh")
                .Items.Add("-----")
                .Items.Add("-----")
                .Items.Add("-----")
                .Items.Add("מוצאי שבת\חג")
                .Items.Add("Mevarchin")
            End With
        End If
        ' The file name label stays left-to-right in both languages because it shows a file name
        ' rather than Hebrew text.
        lblFileName.RightToLeft = RightToLeft.No
        ' The licence warning replaces the earlier warning only for languages 1 and 0, and only
        ' while the toolbar is disabled. Language 5 keeps the Hebrew warning set above.
        If ToolStrip1.Enabled = False Then
            Select Case InterfaceLanguage
                Case 1 'Hebrew
                    lblWarning.Text = "בגירסא החינמית אין אפשרות לעריכת הזמנים. רכוש את גירסת הפרימיום!"
                Case 0 'English
                    lblWarning.Text = "On free version you disable to edit Zmanim. Please purchase Premium version!"
            End Select
        End If
    End Sub
#End Region

#Region "FormLoad and Closing"
    ''' <summary>
    ''' Tells the main form about the table when this editor closes, whatever the user did inside
    ''' it.
    ''' </summary>
    Private Sub FrmEditZmanimTable_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.ZmanimTableAlramAboutChange()
    End Sub
    Private Sub FrmEditZmanimTable_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim tmpZmanimTableChanged As Boolean
        ' The flag is saved here and restored at the end of Load, because setting up bindings and
        ' refilling bound combo boxes can raise RowChanged, and OnRowChanged sets the flag to
        ' True.
        tmpZmanimTableChanged = ZmanimTableChangedDll

        Panel1.Enabled = True
        ToolStrip1.Enabled = Panel1.Enabled

        ' The location control gets its own DataView over dtLocations, so filtering or sorting
        ' inside it does not affect other views of that table.
        ucFileLocation1.prDv = New DataView(dtLocations)

        ' The table name is the properties string that FileInfoChanged_Sub builds from the
        ' location and option settings, and it is handed to prFileInfo here.
        prFileInfo = dtZmanim.TableName

        With cmbSelectionMode
            ' Selection mode is forced to a single item, and only licence stage 2 lets the user
            ' change it through the combo box.
            prSelectionMode = System.Windows.Forms.SelectionMode.One
            Select Case frmMain.conLicense_Stage
                Case 2 'Premium
                    .Enabled = True
                Case Else 'Free
                    .Enabled = False
            End Select
        End With

        RefreshBinding()
        SetLanguage()
        UpdateTitle()
        ZmanimTableChangedDll = tmpZmanimTableChanged

        ' Stages 2 and 1 unlock the same controls. Any other stage makes the view option read-only
        ' and disables the location and special-day groups.
        Select Case frmMain.conLicense_Stage
            Case 2 'Premium
                txtViewOption.ReadOnly = False
                pnlLocation.Enabled = True
                grpLocation.Enabled = True 'if is free -> select location and region = disabled
                grpSpecialDay.Enabled = True
            Case 1 'Trial
                txtViewOption.ReadOnly = False
                pnlLocation.Enabled = True
                grpLocation.Enabled = True 'if is free -> select location and region = disabled
                grpSpecialDay.Enabled = True
            Case Else 'Free
                txtViewOption.ReadOnly = True
                pnlLocation.Enabled = False
                grpLocation.Enabled = False 'if is free -> select location and region = disabled
                grpSpecialDay.Enabled = False
        End Select
    End Sub
#End Region

#Region "Buttons Code"
    ''' <summary>
    ''' Round trip through the shared SelBaseTime: the text is parsed into it, the modal
    ''' FrmEditBaseZman edits it, and the result is written back as text. The new text is then
    ''' passed with its column name to UpdateOtherRecords. The start and end time buttons below
    ''' follow the same steps for their own columns.
    ''' </summary>
    Private Sub btnEditBaseTime_Click(sender As System.Object, e As System.EventArgs) Handles btnEditBaseTime.Click
        SelBaseTime = Convert_String_To_BaseTime(txtBaseTime.Text)
        FrmEditBaseZman.ShowDialog()
        txtBaseTime.Text = Convert_BaseTime_To_String(SelBaseTime)
        UpdateOtherRecords("BaseTime_Properties", txtBaseTime.Text)
        ' Uses the list's SelectedIndex as the row index, which holds because the list is bound
        ' straight to dtZmanim with no sort. With nothing selected (-1), the row is not touched.
        If lstZmanim.SelectedIndex >= 0 Then DtZmanim.Rows(lstZmanim.SelectedIndex).AcceptChanges()
    End Sub

    Private Sub btnEditStartTime_Click(sender As System.Object, e As System.EventArgs) Handles btnEditStartTime.Click
        SelBaseTime = Convert_String_To_BaseTime(txtStartTime.Text)
        FrmEditBaseZman.ShowDialog()
        txtStartTime.Text = Convert_BaseTime_To_String(SelBaseTime)
        UpdateOtherRecords("StartTime_Properties", txtStartTime.Text)
        If lstZmanim.SelectedIndex >= 0 Then DtZmanim.Rows(lstZmanim.SelectedIndex).AcceptChanges()
    End Sub

    Private Sub btnEditEndTime_Click(sender As System.Object, e As System.EventArgs) Handles btnEditEndTime.Click
        SelBaseTime = Convert_String_To_BaseTime(txtEndTime.Text)
        FrmEditBaseZman.ShowDialog()
        txtEndTime.Text = Convert_BaseTime_To_String(SelBaseTime)
        UpdateOtherRecords("EndTime_Properties", txtEndTime.Text)
        If lstZmanim.SelectedIndex >= 0 Then DtZmanim.Rows(lstZmanim.SelectedIndex).AcceptChanges()
    End Sub

    Private Sub BtnNewZman_Click(sender As Object, e As EventArgs) Handles tsbAddZman.Click
        ' With nothing selected, SelectedIndex is -1 and the new row goes to position 0. Otherwise
        ' it lands just below the selection: with row 2 selected, the new row goes to 3.
        ' The new row is then selected by its index (Mono's list drops the selection on InsertAt).
        Dim NewIndex As Integer = lstZmanim.SelectedIndex + 1
        dtZmanim.Rows.InsertAt(ModCalculateZmanim.GetDefaultZmanimRow(dtZmanim), NewIndex)
        lstZmanim.SelectedIndex = NewIndex
        ZmanimTableChangedDll = True
    End Sub

    ''' <summary>
    ''' With nothing selected, RemoveAt(-1) throws, and the Catch only beeps, so the changed flag is
    ''' not set.
    ''' </summary>
    Private Sub BtnDeleteZman_Click(sender As Object, e As EventArgs) Handles tsbDeleteZman.Click
        Try
            Dim I As Int16
            I = lstZmanim.SelectedIndex
            dtZmanim.Rows.RemoveAt(I)
            ' Moves the selection back inside the list. Example: with 5 rows and index 4 deleted,
            ' 4 items remain, I = 4 is not below 4, so index 3 is selected. With one row or none
            ' left, the selection is left to the list itself.
            If lstZmanim.Items.Count > 1 Then
                If I >= lstZmanim.Items.Count Then I = CShort(lstZmanim.Items.Count - 1)
                lstZmanim.SelectedIndex = I
            Else
            End If
            ZmanimTableChangedDll = True
        Catch ex As Exception
            Beep()
        End Try
    End Sub
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles tsbNew.Click
        ' Unsaved changes are offered for saving under the current file name before the table is
        ' discarded. Answering No drops them.
        If ZmanimTableChangedDll = True Then
            If MsgBox("Save Zmanim Table!", vbYesNo, dtZmanim.TableName) = vbYes Then
                ZmanimTable_Save_Or_Open(MainPath & "ZmanimTables\" & frmMain.conZmanimFileName, OpenMode.Output, dtZmanim, True)
            End If
        End If
        ' The default name is set and the title refreshed before the table is replaced, so
        ' UpdateTitle still reads the flag as it stood for the old table.
        frmMain.conZmanimFileName = "New Zmanim Table.UniZman"
        frmOptions.lblZmanimFileName.Text = frmMain.conZmanimFileName
        frmMain.SetLblStateText()
        UpdateTitle()
        ' A fresh table object needs all bindings and row-event handlers attached again, which
        ' RefreshBinding does.
        dtZmanim = CreateNewDtZmanim()
        RefreshBinding()
    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds dtZmanim.TableName from the location control's location, region and
    ''' special-location values, the cycle type and three checkboxes. The cycle type is
    ''' "Tokachinsky" when that radio button is checked and "Fixed" otherwise.
    ''' </summary>
    Private Sub FileInfoChanged_Sub()
        Dim TypeCycle As String
        With ucFileLocation1
            If rbnTokachinsky.Checked = True Then
                TypeCycle = "Tokachinsky"
            Else
                TypeCycle = "Fixed"
            End If
            DtZmanim.TableName = ZmanimFileProperties(.prLocation, .prRegion, .prSpecialLocation, TypeCycle, chkShortTimeString.Checked, chkSpecialAlt.Checked, chkConsiderSunDistance.Checked)
        End With
        ZmanimTableChangedDll = True
        UpdateTitle()
    End Sub

    ''' <summary>
    ''' Swaps the zmanim list box for a new one with the same layout. The old list's DataSource is
    ''' cleared first so that it lets go of dtZmanim.
    ''' </summary>
    Private Sub NewLst()
        Me.Controls.Remove(lstZmanim)
        lstZmanim.DataSource = Nothing
        lstZmanim = New System.Windows.Forms.ListBox
        'lstZmanim
        Me.lstZmanim.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lstZmanim.FormattingEnabled = True
        Me.lstZmanim.ItemHeight = 16
        Me.lstZmanim.Location = New System.Drawing.Point(4, 157)
        Me.lstZmanim.Name = "lstZmanim"
        Me.lstZmanim.ScrollAlwaysVisible = True
        Me.lstZmanim.SelectionMode = Global.System.Windows.Forms.SelectionMode.One
        Me.lstZmanim.Size = New System.Drawing.Size(225, 372)
        Me.lstZmanim.TabIndex = 24

        ' The new list has no DataSource. RefreshBinding must run afterwards to bind it to
        ' dtZmanim, and only SelectedIndexChanged is hooked again here.
        Me.Controls.Add(lstZmanim)
        AddHandler lstZmanim.SelectedIndexChanged, AddressOf lstZmanim_SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Each control is bound to the same dtZmanim object the list uses, so they share one position
    ''' manager: selecting a list item moves every bound control to that row.
    ''' </summary>
    Private Sub RefreshBinding()
        'Setup binding of the list text to it's selected item
        Try


            With DtZmanim
                ' OnPropertyChanged writes each control change into the current row at once, not
                ' only when the control loses focus.
                Dim SourceUpdateMode As DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged

                lstZmanim.DataSource = DtZmanim
                lstZmanim.DisplayMember = "ZmanName"

                ' Clearing before adding keeps one binding per property. Adding a second binding
                ' for a property already bound throws, and the Catch below would then skip every
                ' binding after it.
                chkDisplay.DataBindings.Clear()
                chkDisplay.DataBindings.Add(New Binding("Checked", dtZmanim, "ZmanDisplay", True, SourceUpdateMode))

                chkFilterByRealZman.DataBindings.Clear()
                chkFilterByRealZman.DataBindings.Add(New Binding("Checked", dtZmanim, "FilterByRealZman", True, SourceUpdateMode))


                chkEarliest.DataBindings.Clear()
                chkEarliest.DataBindings.Add(New Binding("Checked", dtZmanim, "Earliest", True, SourceUpdateMode))

                chkFrom_1_to_7.DataBindings.Clear()
                chkFrom_1_to_7.DataBindings.Add(New Binding("Checked", dtZmanim, "From_1_to_7", True, SourceUpdateMode))

                chkSubtractMinutesByPlaceDT.DataBindings.Clear()
                chkSubtractMinutesByPlaceDT.DataBindings.Add(New Binding("Checked", dtZmanim, "SubtractMinutesByPlaceDT", True, SourceUpdateMode))

                txtZmanName.DataBindings.Clear()
                txtZmanName.DataBindings.Add(New Binding("Text", dtZmanim, "ZmanName", True, SourceUpdateMode))
                txtText.DataBindings.Clear()
                txtText.DataBindings.Add(New Binding("Text", dtZmanim, "Text", True, SourceUpdateMode))
                txtDetails.DataBindings.Clear()
                txtDetails.DataBindings.Add(New Binding("Text", dtZmanim, "Details", True, SourceUpdateMode))
                txtComments.DataBindings.Clear()
                txtComments.DataBindings.Add(New Binding("Text", dtZmanim, "Comments", True, SourceUpdateMode))
                lblRoundRule.DataBindings.Clear()
                lblRoundRule.DataBindings.Add(New Binding("Text", dtZmanim, "RoundRule", True, SourceUpdateMode))
                txtBaseTime.DataBindings.Clear()
                txtBaseTime.DataBindings.Add(New Binding("Text", dtZmanim, "BaseTime_Properties", True, SourceUpdateMode))
                txtRelativeHoursAddition.DataBindings.Clear()
                txtRelativeHoursAddition.DataBindings.Add(New Binding("Text", dtZmanim, "RelativeHoursAddition", True, SourceUpdateMode))
                txtStartTime.DataBindings.Clear()
                txtStartTime.DataBindings.Add(New Binding("Text", dtZmanim, "StartTime_Properties", True, SourceUpdateMode))
                txtEndTime.DataBindings.Clear()
                txtEndTime.DataBindings.Add(New Binding("Text", dtZmanim, "EndTime_Properties", True, SourceUpdateMode))
                nudRelHoursForDay.DataBindings.Clear()
                nudRelHoursForDay.DataBindings.Add(New Binding("Text", dtZmanim, "RelHoursForDay", True, SourceUpdateMode))
                txtFixedMinutesAddition.DataBindings.Clear()
                txtFixedMinutesAddition.DataBindings.Add(New Binding("Text", dtZmanim, "FixedMinutesAddition", True, SourceUpdateMode))
                txtViewOption.DataBindings.Clear()
                txtViewOption.DataBindings.Add(New Binding("Text", dtZmanim, "ViewOption", True, SourceUpdateMode))

                'Display details of City and location
                txtLocation.DataBindings.Clear()
                txtLocation.DataBindings.Add(New Binding("Text", dtZmanim, "Hebrew", True, SourceUpdateMode))
                txtRegion.DataBindings.Clear()
                txtRegion.DataBindings.Add(New Binding("Text", dtZmanim, "Region", True, SourceUpdateMode))

                chkSpecialLocation.DataBindings.Clear()
                chkSpecialLocation.DataBindings.Add(New Binding("Checked", dtZmanim, "SpecialLoaction", True, SourceUpdateMode))


                'Display Language
                cmbLang.DataBindings.Clear()
                ' Binding to SelectedIndex means the Lang value in each row must be a valid item
                ' position in cmbLang.
                cmbLang.DataBindings.Add(New Binding("SelectedIndex", DtZmanim, "Lang", True, SourceUpdateMode))


                'Special Days
                CmbSpDayToday.DataBindings.Clear()
                CmbSpDayToday.DataBindings.Add(New Binding("SelectedIndex", DtZmanim, "Today_Is", True, SourceUpdateMode))
                CmbSpDayTomorrow.DataBindings.Clear()
                CmbSpDayTomorrow.DataBindings.Add(New Binding("SelectedIndex", DtZmanim, "Tommorow_Is", True, SourceUpdateMode))
                cmbSpecialDay.DataBindings.Clear()
                cmbSpecialDay.DataBindings.Add(New Binding("SelectedIndex", DtZmanim, "Special_Day", True, SourceUpdateMode))

                ' Removing before adding keeps exactly one subscription to dtZmanim, however many
                ' times RefreshBinding runs on the same table.
                RemoveHandler .RowChanged, AddressOf OnRowChanged
                RemoveHandler .RowDeleted, AddressOf OnRowDeleted
                AddHandler .RowChanged, AddressOf OnRowChanged
                AddHandler .RowDeleted, AddressOf OnRowDeleted
            End With


        Catch ex As Exception
            ' Any exception, such as a column name absent from the table, ends the binding
            ' sequence at that point and is discarded.
            Dim temp As Exception
            temp = ex
        End Try

    End Sub

    ''' <summary>
    ''' Shared handlers that reach the form through its default instance, so the title is refreshed
    ''' on that instance after any row change or deletion.
    ''' </summary>
    Private Shared Sub OnRowChanged(sender As Object, args As DataRowChangeEventArgs)
        ZmanimTableChangedDll = True
        FrmEditZmanimTable.UpdateTitle()
    End Sub
    Private Shared Sub OnRowDeleted(sender As Object, args As DataRowChangeEventArgs)
        ZmanimTableChangedDll = True
        FrmEditZmanimTable.UpdateTitle()
    End Sub

    ''' <summary>
    ''' The flag is captured after the file is chosen and restored after RefreshBinding, so that
    ''' binding events do not mark the newly opened table as changed.
    ''' </summary>
    Private Sub BtnOpen_Click(sender As Object, e As EventArgs) Handles tsbOpen.Click
        frmMain.conZmanimFileName = OpenZmanimFileFun(frmMain.conZmanimFileName)
        Dim tmpZmanimTableChanged As Boolean = ZmanimTableChangedDll
        prFileInfo = DtZmanim.TableName
        RefreshBinding()
        ZmanimTableChangedDll = tmpZmanimTableChanged
        UpdateTitle()
        tsbApply.Enabled = True
        UpdateTitle()
        With My.Settings
            frmMain.SetLblStateText()
        End With
    End Sub
    ''' <summary>
    ''' The filter is built from the extension. For example, "UniZman" gives "UniZman Files
    ''' (*.UniZman)|*.UniZman". The FileName argument is not read.
    ''' </summary>
    Public Function GetFilenameForSaveAs(FileName As String, Filter As String, InitialDirectory As String) As String
        With SaveFileDialog1
            .InitialDirectory = InitialDirectory
            .Filter = Filter & " Files (*." & Filter & ")|*." & Filter

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' This is a substring test on the chosen path, so any path that contains
                ' InitialDirectory passes. Otherwise the user is told to save in Main
                ' Path\ZmanimTables, and "" is returned.
                If .FileName.Contains(.InitialDirectory) = False Then
                    Beep()
                    MsgBox("אתה מחוייב לשמור בספריה" & vbNewLine & "Main Path\ZmanimTables\", MsgBoxStyle.Critical)
                    Return ""
                End If
                Dim File As FileInfo
                File = New FileInfo(.FileName)
                ' Only the bare file name is returned, because callers put MainPath &
                ' "ZmanimTables\" in front of it themselves.
                Return File.Name
            Else
                Return ""
            End If
        End With
    End Function
    ''' <summary>
    ''' The main form is alerted before the file dialog opens. If the selection returns "", the name
    ''' passed in is kept, and the options and state labels are refreshed either way.
    ''' </summary>
    Public Function OpenZmanimFileFun(ZmanimFileName As String) As String
        Dim Ret As String
        frmMain.ZmanimTableAlramAboutChange()
        Ret = modZmanim.SelectZmanimFilenameShort(ZmanimFileName, "UniZman", MainPath + "ZmanimTables\")
        If Ret <> "" Then
            ZmanimFileName = Ret
        End If

        frmOptions.lblZmanimFileName.Text = ZmanimFileName
        frmMain.SetLblStateText()
        Return ZmanimFileName
    End Function
    ''' <summary>
    ''' Language 1 shows a Hebrew caption with a yes or no answer, and every other language shows an
    ''' English caption with True or False.
    ''' </summary>
    Private Sub UpdateTitle()
        Select Case InterfaceLanguage
            Case 1 'Hebrew
                Dim Str As String
                Str = "לא"
                If ZmanimTableChangedDll = True Then
                    Str = "כן"
                End If
                Text = "עריכת הזמנים  \ הקובץ עבר שינויים - " & Str
            Case Else
                Text = "Edit zmanim / file changed: " & ZmanimTableChangedDll.ToString
        End Select
        lblFileName.Text = "Filename: " & frmMain.conZmanimFileName

        ' Apply is always enabled, while Save follows the changed flag.
        tsbApply.Enabled = True
        tsbSave.Enabled = ZmanimTableChangedDll

        Try
            ' Paste is enabled only when the clipboard text splits on tabs into exactly twice as
            ' many parts as the table has columns. With 20 columns, that means 40 parts.
            Dim tmpStr As String = Clipboard.GetText
            Dim Arr = Split(tmpStr, vbTab)
            tsbPaste.Enabled = Arr.Length = dtZmanim.Columns.Count * 2
        Catch ex As Exception
            Dim temp As Exception
            temp = ex
        End Try
    End Sub
    Private Sub BtnSaveAs_Click(sender As Object, e As EventArgs) Handles tsbSaveAs.Click
        Dim tmpZmanimFileName As String = GetFilenameForSaveAs("", "UniZman", MainPath & "ZmanimTables\")
        ' An empty name means the dialog was cancelled or the path was rejected, and nothing is
        ' saved. Otherwise the table is written under ZmanimTables, and that name becomes the
        ' current file name shown on the main and options forms.
        If tmpZmanimFileName <> "" Then
            ZmanimTable_Save_Or_Open(MainPath & "ZmanimTables\" & tmpZmanimFileName, OpenMode.Output, dtZmanim, True)
            frmMain.conZmanimFileName = tmpZmanimFileName
            frmOptions.lblZmanimFileName.Text = tmpZmanimFileName
            frmMain.SetLblStateText()
            UpdateTitle()
        End If
    End Sub

End Class
