' Event handlers for a form that edits a table of zmanim rows held in DtZmanim, where the list box
' lstZmanim is indexed in step with the table's rows. Most control handlers copy the edited value
' into the same column of the other selected rows through UpdateOtherRecords, and most do so only
' when the control has focus, so programmatic changes to a control are not copied. Save, Apply and
' OK write the whole table to a file in the ZmanimTables folder under MainPath through
' ModCalculateZmanim, and Apply and OK then call frmMain.RefreshZmanim. Copy and paste move a row
' through the clipboard as tab-separated name/value pairs, and move up or down swaps column values
' between adjacent rows.
Imports Zmanim_Info_2016
Imports Calendar_Functions_2016

Partial Public Class FrmEditZmanimTable
    Inherits System.Windows.Forms.Form

#Region "Private Sub BtnSave_Click"
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click
        ' Writes every row of DtZmanim with OpenMode.Output to the file named by
        ' frmMain.conZmanimFileName, then refreshes the title.
        ModCalculateZmanim.ZmanimTable_Save_Or_Open(MainPath & "ZmanimTables\" & frmMain.conZmanimFileName, OpenMode.Output, DtZmanim, True)
        UpdateTitle()
    End Sub
#End Region 'ButtonClick


#Region "Private Sub tsbApply_Click"
    Private Sub tsbApply_Click(sender As Object, e As EventArgs) Handles tsbApply.Click
        ' The table is written to the file named in My.Settings only while tsbSave is enabled, but
        ' the main form is refreshed in both cases.
        If tsbSave.Enabled Then ModCalculateZmanim.ZmanimTable_Save_Or_Open(MainPath & "ZmanimTables\" & My.Settings.ZmanimFileName, OpenMode.Output, DtZmanim, True)
        frmMain.RefreshZmanim()
    End Sub
#End Region 'ButtonClick

#Region "Private Sub btnViewOption_Click"
    Private Sub btnViewOption_Click(sender As Object, e As EventArgs) Handles btnViewOption.Click
        ' The round rule goes into the modal FrmViewOption dialog and is read back after it
        ' closes, so the label shows whatever the dialog left in prRoundRule.
        FrmViewOption.prRoundRule = lblRoundRule.Text
        FrmViewOption.ShowDialog()
        lblRoundRule.Text = FrmViewOption.prRoundRule
        UpdateOtherRecords("ViewOption", txtViewOption.Text)
        UpdateOtherRecords("RoundRule", lblRoundRule.Text)
        ' Runs the details step so that the dialog matching the current view option opens, and the
        ' details text is copied to the other selected rows.
        btnDetails_Click_SUB()

    End Sub
#End Region 'ButtonClick

#Region "Private Sub UpdateOtherRecords"
    ''' <summary>
    ''' Copies Value into column Field_Name of each row that is selected in lstZmanim, except the
    ''' row at SelectedIndex, and only in MultiSimple or MultiExtended mode. For example, with rows
    ''' 1, 3 and 4 selected and SelectedIndex 1, only rows 3 and 4 change. The first assignment that
    ''' throws, for example for a missing column or a value the column cannot hold, shows its
    ''' message and stops the loop, so rows already set keep their new value.
    ''' </summary>
    Private Sub UpdateOtherRecords(Field_Name As String, Value As Object)
        '===================================================================
        ' Name:         UpdateOtherRecords
        ' Purpuse:      Apply the new value to other selected zmanim
        '
        ' Update:       07-Jan-13, Ver 1.001
        ' Finish        05-May-15
        '       Finish          . incule struct for initialize
        '       Finish          . Open Calculations
        '       
        '===================================================================
        Select Case prSelectionMode
            Case SelectionMode.MultiSimple, SelectionMode.MultiExtended
                For i As Int16 = 0 To DtZmanim.Rows.Count - 1
                    If lstZmanim.GetSelected(i) Then
                        If i <> lstZmanim.SelectedIndex Then
                            Try   ' Update other records
                                DtZmanim.Rows(i)(Field_Name) = Value
                            Catch ex As Exception
                                MsgBox(ex.Message)
                                Exit Sub
                            End Try
                        End If
                    End If
                Next
            ' In any other selection mode, nothing is copied to other rows.
            Case Else
                Dim NoCoding As Boolean = False
        End Select


    End Sub
#End Region ' SUB

#Region "Private Sub tsbOK_Click"
    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Does the same as Apply and then closes the form.
        If tsbSave.Enabled Then ModCalculateZmanim.ZmanimTable_Save_Or_Open(MainPath & "ZmanimTables\" & My.Settings.ZmanimFileName, OpenMode.Output, DtZmanim, True)
        frmMain.RefreshZmanim()
        Me.Close()
    End Sub
#End Region ' SUB
    Private Sub FrmMainRefresh()
    End Sub


    ''' <summary>
    ''' Stores the focused box's control name in BaseZmanSelected and marks that box yellow, while
    ''' the other two time boxes go back to the form's background colour.
    ''' </summary>
    Private Sub txtBaseTime_GotFocus(sender As Object, e As EventArgs) Handles txtBaseTime.GotFocus
        BaseZmanSelected = sender.Name
        txtBaseTime.BackColor = Color.Yellow
        txtEndTime.BackColor = Me.BackColor
        txtStartTime.BackColor = Me.BackColor

    End Sub

    ''' <summary>
    ''' Same as for the base time box, with the end time box marked.
    ''' </summary>
    Private Sub txtEndTime_GotFocus(sender As Object, e As EventArgs) Handles txtEndTime.GotFocus
        BaseZmanSelected = sender.Name
        txtEndTime.BackColor = Color.Yellow
        txtBaseTime.BackColor = Me.BackColor
        txtStartTime.BackColor = Me.BackColor
    End Sub

    ''' <summary>
    ''' Same as for the base time box, with the start time box marked.
    ''' </summary>
    Private Sub txtStartTime_GotFocus(sender As Object, e As EventArgs) Handles txtStartTime.GotFocus
        BaseZmanSelected = sender.Name
        txtStartTime.BackColor = Color.Yellow
        txtBaseTime.BackColor = Me.BackColor
        txtEndTime.BackColor = Me.BackColor

    End Sub

    ''' <summary>
    ''' Builds one line of alternating column names and values, all separated by tabs. For example,
    ''' columns ID and Name holding 0005 and X give "ID", tab, "0005", tab, "Name", tab, "X".
    ''' </summary>
    Private Function RowToString(ByVal row As DataRow) As String
        Dim str As String = ""
        For i As Int16 = 0 To row.Table.Columns.Count - 1
            If i > 0 Then str &= vbTab
            str &= row.Table.Columns(i).ColumnName & vbTab & row(i).ToString
        Next
        Return str
    End Function
    ''' <summary>
    ''' Parses the RowToString format into a new detached row that has DtZmanim's schema, looking up
    ''' each column by name. Any pair that fails is skipped silently: an unknown column, a value the
    ''' column rejects, or a trailing name with no value that makes data(i + 1) go out of range.
    ''' Malformed text therefore gives a partly filled row.
    ''' </summary>
    Private Function StringToRow(ByVal str As String) As DataRow
        Dim row As DataRow = DtZmanim.NewRow
        Dim data() As String = str.Split(vbTab)
        For i As Int16 = 0 To data.Length - 1 Step 2
            Try
                row(data(i)) = data(i + 1)
            Catch ex As Exception
            End Try
        Next
        Return row
    End Function

    Private Sub tsbCopy_Click(sender As Object, e As EventArgs) Handles tsbCopy.Click
        ' With no row selected, nothing is copied.
        If lstZmanim.SelectedIndex < 0 Then Exit Sub
        Dim str As String = RowToString(DtZmanim.Rows(lstZmanim.SelectedIndex))
        My.Computer.Clipboard.SetData(DataFormats.Text, str)
        UpdateTitle()
    End Sub

    Private Sub tsbPaste_Click(sender As Object, e As EventArgs) Handles tsbPaste.Click
        Dim str As String = CType(Clipboard.GetData(DataFormats.Text), String)
        ' GetData returns Nothing when the clipboard holds no text.
        If str Is Nothing Then Exit Sub
        Dim row As DataRow = StringToRow(str)
        ' The pasted row gets a fresh ID one above the current maximum, padded to four digits, so
        ' it does not repeat the copied row's ID. For example, a maximum of 12 gives "0013".
        Dim Max As Integer = ModCalculateZmanim.GetMaxID(DtZmanim)
        row("ID") = Format(Max + 1, "0000")
        ' With no selection the row is appended, otherwise it is inserted before the selected row.
        If lstZmanim.SelectedIndex < 0 Then
            DtZmanim.Rows.Add(row)
        Else
            DtZmanim.Rows.InsertAt(row, lstZmanim.SelectedIndex)
        End If

    End Sub

    Private Sub txtBaseTime_TextChanged(sender As Object, e As EventArgs) Handles txtBaseTime.TextChanged
        ' Each edit refreshes the matching view box with the text converted by ModCalculateZmanim
        ' for InterfaceLanguage. The start and end time boxes below work the same way.
        txtBaseTimeView.Text = ModCalculateZmanim.Convert_Eng_BaseTime_String_To_Hebrew(txtBaseTime.Text, InterfaceLanguage)
    End Sub

    Private Sub txtStartTime_TextChanged(sender As Object, e As EventArgs) Handles txtStartTime.TextChanged
        txtStartTimeView.Text = ModCalculateZmanim.Convert_Eng_BaseTime_String_To_Hebrew(txtStartTime.Text, InterfaceLanguage)
    End Sub


    Private Sub txtEndTime_TextChanged(sender As Object, e As EventArgs) Handles txtEndTime.TextChanged
        txtEndTimeView.Text = ModCalculateZmanim.Convert_Eng_BaseTime_String_To_Hebrew(txtEndTime.Text, InterfaceLanguage)
    End Sub

    Private Sub grpRelativeHour_Enter(sender As Object, e As EventArgs) Handles grpRelativeHour.Enter

    End Sub

    ''' <summary>
    ''' Moves the selected row down one place. There is a beep and no change when nothing is
    ''' selected or the last row is selected. For example, with five rows and index 4 it beeps; with
    ''' index 2 it swaps rows 2 and 3 and selects 3.
    ''' </summary>
    Sub SwapPlus()
        Dim i As Int16 = lstZmanim.SelectedIndex
        If i < 0 OrElse i >= (DtZmanim.Rows.Count - 1) Then
            Beep()
            Exit Sub
        End If

        SwapRows(i + 1, i)
        lstZmanim.SelectedIndex = i + 1

    End Sub

    ''' <summary>
    ''' Swaps the two rows by exchanging every column value, leaving the DataRow objects in place,
    ''' so both indexes must be valid rows of DtZmanim.
    ''' </summary>
    Private Sub SwapRows(Index1 As Int16, Index2 As Int16)
        With DtZmanim
            For i As Int16 = 0 To .Columns.Count - 1
                Dim a As Object = .Rows(Index1)(i)
                Dim b As Object = .Rows(Index2)(i)
                Swap(a, b)
                .Rows(Index1)(i) = a
                .Rows(Index2)(i) = b
            Next
        End With

    End Sub

    ''' <summary>
    ''' Exchanges the two arguments through ByRef, so the caller's variables receive each other's
    ''' values.
    ''' </summary>
    Friend Sub Swap(ByRef a As Object, ByRef b As Object)
        Dim A1 As Object = a
        a = b
        b = A1
    End Sub

    ''' <summary>
    ''' Moves the selected row up one place. Index 0, or no selection, gives a beep and no change.
    ''' </summary>
    Sub SwapMinus()
        Dim i As Int16 = lstZmanim.SelectedIndex
        If i <= 0 Then
            Beep()
            Exit Sub
        End If

        SwapRows(i, i - 1)
        lstZmanim.SelectedIndex = i - 1
    End Sub

    Private Sub txtViewOption_TextChanged(sender As Object, e As EventArgs) Handles txtViewOption.TextChanged
        ' txtDetails is enabled for every view option; "Civil/Fixed Text" also takes the form's
        ' RightToLeft setting and left alignment.
        With txtDetails
            Select Case txtViewOption.Text
                Case "Civil/Fixed Text"
                    .RightToLeft = Me.RightToLeft
                    .TextAlign = HorizontalAlignment.Left
                    .Enabled = True
                Case Else
                    .Enabled = True
            End Select
        End With
        ' Removing the "Hebrew/" prefix lets "Hebrew/Month" and "Month" match the same case. The
        ' Civil and Limudim options keep their prefix and are matched whole. The details button is
        ' enabled only for the listed options.
        Select Case txtViewOption.Text.Replace("Hebrew/", "")
            Case "Description && Parasha", "Description", "Month", "Heb Month && Year",
                "Heb Month && Year Weekly", "Day of month", "Year", "Day && Month",
                "Haftara Ashkenazim", "Haftara Sepharadim", "Sefirat Haomer", "Civil/Fixed Text", "Civil/Month",
                "Limudim/Pirke Avot"
                btnDetails.Enabled = True
            Case Else
                btnDetails.Enabled = False
        End Select
        ' Copied only when the user is typing in the box, so text set by code is not copied to
        ' other rows.
        If txtViewOption.Focused Then UpdateOtherRecords("ViewOption", txtViewOption.Text)

    End Sub

    Private Sub nudRelHoursForDay_MouseUp(sender As Object, e As MouseEventArgs) Handles nudRelHoursForDay.MouseUp
        ' Copied on mouse release only, so a value changed from the keyboard is not copied to
        ' other rows.
        UpdateOtherRecords("RelHoursForDay", nudRelHoursForDay.Text)

    End Sub

    Private Sub chkEarliest_MouseUp(sender As Object, e As MouseEventArgs) Handles chkEarliest.MouseUp
        ' CheckedChanged also copies this value when the box has focus, so a mouse click writes
        ' the same value twice.
        UpdateOtherRecords("Earliest", chkEarliest.Checked)
    End Sub


    Private Sub tsbView_Click(sender As Object, e As EventArgs) Handles tsbView.Click
        FrmViewZmanimFile.ShowDialog()

    End Sub

    Private Sub txtZmanName_KeyUp(sender As Object, e As KeyEventArgs) Handles txtZmanName.KeyUp
        ' Each key release in the name box calls AcceptChanges on the current row, which commits
        ' its pending edits and returns the row state to Unchanged.
        If txtZmanName.Focused AndAlso lstZmanim.SelectedIndex >= 0 Then
            DtZmanim.Rows(lstZmanim.SelectedIndex).AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Chooses a details dialog from the full view option text, prefix included. The dialog
    ''' receives the current details through a property, is shown modally, and its property is read
    ''' back into txtDetails. Options without a case leave the text as it is, but the details are
    ''' copied to the other selected rows in every case.
    ''' </summary>
    Private Sub btnDetails_Click_SUB()
        Select Case txtViewOption.Text
            Case "Hebrew/Description && Parasha", "Hebrew/Description"
                Dim frm As FrmEditDayNameProperties = FrmEditDayNameProperties
                frm.conDayNameProperties = txtDetails.Text
                frm.ShowDialog()
                txtDetails.Text = frm.conDayNameProperties
            Case "Hebrew/Sefirat Haomer"
                With frmOmer
                    .prOmerString = txtDetails.Text
                    .ShowDialog()
                    txtDetails.Text = .prOmerString
                End With
            Case "Hebrew/Haftara Ashkenazim"
                ' Both Haftara options use the same frmHaftara dialog and property.
                With frmHaftara
                    .prHaftara = txtDetails.Text
                    .ShowDialog()
                    txtDetails.Text = .prHaftara
                End With
            Case "Hebrew/Haftara Sepharadim"
                With frmHaftara
                    .prHaftara = txtDetails.Text
                    .ShowDialog()
                    txtDetails.Text = .prHaftara
                End With
            Case "Limudim/Pirke Avot"
                With frmMinhag
                    .prMinhag = txtDetails.Text
                    .ShowDialog()
                    txtDetails.Text = .prMinhag
                End With
            Case "Hebrew/Month", "Hebrew/Heb Month && Year", "Hebrew/Heb Month && Year Weekly",
             "Hebrew/Day of month", "Hebrew/Year", "Hebrew/Day && Month"
                With frmEditHebMonthDetails
                    .prDetails = txtDetails.Text
                    .ShowDialog()
                    txtDetails.Text = .prDetails
                End With

            Case "Civil/Month"
                With frmEditCivilMonthDetails
                    .prDetails = txtDetails.Text
                    .ShowDialog()
                    txtDetails.Text = .prDetails
                End With


        End Select
        UpdateOtherRecords("Details", txtDetails.Text)

    End Sub
    Private Sub btnDetails_Click(sender As Object, e As EventArgs) Handles btnDetails.Click
        btnDetails_Click_SUB()
    End Sub


    Private Sub chkFrom_1_to_7_CheckedChanged(sender As Object, e As EventArgs) Handles chkFrom_1_to_7.CheckedChanged

    End Sub


    Private Sub chkFrom_1_to_7_MouseUp(sender As Object, e As MouseEventArgs) Handles chkFrom_1_to_7.MouseUp
        UpdateOtherRecords("From_1_to_7", chkFrom_1_to_7.Checked)
        ' After copying the flag to other rows, the current row's edits are committed with
        ' AcceptChanges.
        If lstZmanim.SelectedIndex >= 0 Then DtZmanim.Rows(lstZmanim.SelectedIndex).AcceptChanges()
    End Sub


    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs) Handles btnMoveDown.Click
        SwapPlus()
    End Sub


    Private Sub btnMoveUp_Click(sender As Object, e As EventArgs) Handles btnMoveUp.Click
        SwapMinus()
    End Sub

    Private Sub txtRelativeHoursAddition_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRelativeHoursAddition.KeyPress

    End Sub

    Private Sub txtRelativeHoursAddition_TextChanged(sender As Object, e As EventArgs) Handles txtRelativeHoursAddition.TextChanged
        ' Non-numeric text is ignored. Otherwise the relative hour group is enabled only for a
        ' nonzero addition: "0.5" enables it and "0" disables it.
        If Not IsNumeric(txtRelativeHoursAddition.Text) Then Exit Sub
        grpRelativeHour.Enabled = Not (Val(txtRelativeHoursAddition.Text) = 0.0)
        ' Only typing by the user is copied to other rows.
        If Not txtRelativeHoursAddition.Focused Then Exit Sub


        ' Text such as "1." counts as numeric but ends in a period, so it is not copied until a
        ' digit follows.
        If Not IsNumeric(txtRelativeHoursAddition.Text(txtRelativeHoursAddition.Text.Length - 1)) Then
        Else
            UpdateOtherRecords("RelativeHoursAddition", txtRelativeHoursAddition.Text)
        End If


    End Sub

    Private Sub txtFixedMinutesAddition_TextChanged(sender As Object, e As EventArgs) Handles txtFixedMinutesAddition.TextChanged
        ' Follows the same numeric, focus and last-character checks as the relative hours box,
        ' without enabling any group.
        If Not IsNumeric(txtFixedMinutesAddition.Text) Then Exit Sub
        If Not txtFixedMinutesAddition.Focused Then Exit Sub


        If Not IsNumeric(txtFixedMinutesAddition.Text(txtFixedMinutesAddition.Text.Length - 1)) Then
        Else
            UpdateOtherRecords("FixedMinutesAddition", txtFixedMinutesAddition.Text)
        End If


    End Sub

    ''' <summary>
    ''' A KeyPress filter with no Handles clause. It allows digits, the period and the minus sign,
    ''' and suppresses every other character by setting e.Handled.
    ''' </summary>
    Private Sub TextBox_KeyPress(sender As Object, e As KeyPressEventArgs)

        Const vchar As String = "0123456789.-"

        Select Case e.KeyChar
            Case "."c
                Exit Sub
            Case Else
                If vchar.IndexOf(e.KeyChar) = -1 Then
                    e.Handled = True
                    Exit Sub
                End If
        End Select
    End Sub
    Private Sub txtDetails_TextChanged(sender As Object, e As EventArgs) Handles txtDetails.TextChanged
        ' Details text is copied to other rows only while the user edits the box.
        If txtDetails.Focused Then UpdateOtherRecords("Details", txtDetails.Text)

    End Sub

    Private Sub CmbSpDayToday_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSpDayToday.SelectedIndexChanged
        Select Case CmbSpDayToday.SelectedIndex
            Case -3
                CmbSpDayToday.SelectedIndex = eSpecialDay.Shabbat_New_Year
                Beep()
            Case Else
        End Select
        ' The selected index of the special-day combo is stored as the Today_Is value of the other
        ' selected rows.
        If sender.Focused Then UpdateOtherRecords("Today_Is", CmbSpDayToday.SelectedIndex)
    End Sub

    Private Sub chkSubtractMinutesByPlaceDT_CheckedChanged(sender As Object, e As EventArgs) Handles chkSubtractMinutesByPlaceDT.CheckedChanged
        ' Fixed minutes cannot be edited while minutes are subtracted by place.
        txtFixedMinutesAddition.Enabled = Not chkSubtractMinutesByPlaceDT.Checked
        If chkSubtractMinutesByPlaceDT.Focused Then UpdateOtherRecords("SubtractMinutesByPlaceDT", chkSubtractMinutesByPlaceDT.Checked)

    End Sub

    Private Sub chkEarliest_CheckedChanged(sender As Object, e As EventArgs) Handles chkEarliest.CheckedChanged
        ' The special-day combo is disabled whenever Earliest is checked.
        cmbSpecialDay.Enabled = Not chkEarliest.Checked
        If sender.Focused Then UpdateOtherRecords("Earliest", chkEarliest.Checked)
    End Sub

    Private Sub chk_Start_time_is_as_base_time_CheckedChanged(sender As Object, e As EventArgs)
        ' No Handles clause; uses the same nonzero rule as the relative hours box to enable the
        ' group.
        grpRelativeHour.Enabled = Not (Val(txtRelativeHoursAddition.Text) = 0.0)

    End Sub

    Private Sub chkSpecialLocation_CheckedChanged(sender As Object, e As EventArgs) Handles chkSpecialLocation.CheckedChanged
        ' The region, location and edit button are usable only while the special location box is
        ' checked.
        txtRegion.Enabled = chkSpecialLocation.Checked
        txtLocation.Enabled = chkSpecialLocation.Checked
        btnEditLocation.Enabled = chkSpecialLocation.Checked

        If sender.Focused Then UpdateOtherRecords("SpecialLoaction", chkSpecialLocation.Checked)

    End Sub
    Private Sub btnEditLocation_Click(sender As Object, e As EventArgs) Handles btnEditLocation.Click
        ' The location picker is loaded with the interface language, a new DataView over
        ' DtLocations and the current values before it is shown.
        With frmSelectLocation.ucZmanLocation1
            .prInterfaceLanguage = InterfaceLanguage
            .prDv = New DataView(DtLocations)
            .prLocation = txtLocation.Text
            .prRegion = txtRegion.Text
            .prSpecialLocation = chkSpecialLocation.Checked
        End With
        frmSelectLocation.ShowDialog()

        ' Only an OK result copies the chosen location and region back and validates them.
        If frmSelectLocation.DialogResult = System.Windows.Forms.DialogResult.OK Then
            txtLocation.Text = frmSelectLocation.ucZmanLocation1.cmbLocations.Text
            txtRegion.Text = frmSelectLocation.ucZmanLocation1.CmbRegion.Text
            CheckLocationName()
        End If

        ' These copies run whatever the dialog result was, and the location text goes into the
        ' Hebrew column.
        UpdateOtherRecords("Hebrew", txtLocation.Text)
        UpdateOtherRecords("Region", txtRegion.Text)

    End Sub
    ''' <summary>
    ''' Runs only with a row selected and a special location checked. It filters DtLocations to the
    ''' region and sorts by Hebrew, so that Find searches that column for the location text. Single
    ''' quotes are doubled for the filter literal, so O'Hara becomes 'O''Hara'. When the location is
    ''' not found, both boxes turn red and it beeps; otherwise both go back to ControlLight.
    ''' </summary>
    Private Sub CheckLocationName()
        If lstZmanim.SelectedIndex < 0 Then Exit Sub
        If Not chkSpecialLocation.Checked Then Exit Sub
        Dim dv As New DataView(DtLocations)

        dv.RowFilter = "Region = '" & txtRegion.Text.Replace("'", "''") & "'"
        dv.Sort = "Hebrew"
        Dim mIndex As Int16 = dv.Find(txtLocation.Text)

        If mIndex <> -1 Then
        Else
            txtLocation.BackColor = Color.Red
            txtRegion.BackColor = Color.Red
            Beep()
            Exit Sub
        End If
        txtLocation.BackColor = SystemColors.ControlLight
        txtRegion.BackColor = SystemColors.ControlLight


    End Sub
    Private Sub lstZmanim_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstZmanim.SelectedIndexChanged
        ' Revalidates the location each time the selected row changes.
        CheckLocationName()
    End Sub

    Private Sub btnSetDefault_Click(sender As Object, e As EventArgs) Handles btnSetDefault.Click
        ' Saves the current base, start and end times and the hours per day as defaults, and
        ' enables the button that restores them.
        btnGetDefault.Enabled = True
        myDefaultBaseZman = txtBaseTime.Text
        myDefaultFirstZman = txtStartTime.Text
        myDefaultLastZman = txtEndTime.Text
        myDefaultRelHoursForDay = nudRelHoursForDay.Value.ToString
        Beep()
    End Sub

    Private Sub btnGetDefault_Click(sender As Object, e As EventArgs) Handles btnGetDefault.Click
        txtBaseTime.Text = myDefaultBaseZman
        txtStartTime.Text = myDefaultFirstZman
        txtEndTime.Text = myDefaultLastZman
        ' Val parses the saved text and CDec converts it for the numeric control, so "12" becomes
        ' 12D.
        nudRelHoursForDay.Value = CDec(Val(myDefaultRelHoursForDay))
        Beep()
    End Sub

    Private Sub txtBaseTimeView_TextChanged(sender As Object, e As EventArgs) Handles txtBaseTimeView.TextChanged

    End Sub

    Private Sub CmbSpDayTomorrow_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSpDayTomorrow.SelectedIndexChanged
        Select Case CmbSpDayToday.SelectedIndex
            Case -3
                CmbSpDayToday.SelectedIndex = eSpecialDay.Shabbat_New_Year
                Beep()
            Case Else
        End Select
        ' Copies the tomorrow combo's selected index to the Tommorow_Is column of the other
        ' selected rows.
        If sender.Focused Then UpdateOtherRecords("Tommorow_Is", CmbSpDayTomorrow.SelectedIndex)

    End Sub

    Private Sub rbnTokachinsky_CheckedChanged(sender As Object, e As EventArgs) Handles rbnTokachinsky.CheckedChanged
        ' FileInfoChanged_Sub runs only for a user-driven change. The next two handlers work the
        ' same way.
        If rbnTokachinsky.Focused Then FileInfoChanged_Sub()

    End Sub

    Private Sub rbnFixed_CheckedChanged(sender As Object, e As EventArgs) Handles rbnFixed.CheckedChanged
        If rbnFixed.Focused Then FileInfoChanged_Sub()


    End Sub

    Private Sub chkShortTimeString_CheckedChanged(sender As Object, e As EventArgs) Handles chkShortTimeString.CheckedChanged
        If chkShortTimeString.Focused Then FileInfoChanged_Sub()
    End Sub

    Private Sub cmbSelectionMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSelectionMode.SelectedIndexChanged
        ' The combo index is cast straight to the WinForms SelectionMode enum, so index 2 gives
        ' MultiSimple. This mode decides whether UpdateOtherRecords copies anything.
        If cmbSelectionMode.Focused Then prSelectionMode = CType(cmbSelectionMode.SelectedIndex, SelectionMode)

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label2_DoubleClick(sender As Object, e As EventArgs) Handles Label2.DoubleClick
        ' Double-clicking the label sets the mode to One, which stops copying to other rows.
        prSelectionMode = SelectionMode.One
    End Sub

    Private Sub cmbLang_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLang.SelectedIndexChanged
        ' Copies the selected language index to the Lang column of the other selected rows.
        If cmbLang.Focused Then UpdateOtherRecords("Lang", cmbLang.SelectedIndex)
    End Sub

    Private Sub nudRelHoursForDay_ValueChanged(sender As Object, e As EventArgs) Handles nudRelHoursForDay.ValueChanged

    End Sub

    Private Sub chkDisplay_CheckedChanged(sender As Object, e As EventArgs) Handles chkDisplay.CheckedChanged
        ' Copies the display flag to the ZmanDisplay column, only when the user changes it.
        If sender.Focused Then UpdateOtherRecords("ZmanDisplay", chkDisplay.Checked)

    End Sub
End Class
