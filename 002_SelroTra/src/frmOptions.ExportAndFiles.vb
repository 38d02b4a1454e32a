' Exports zmanim tables to text or Excel files, checks the export date range, shows Hebrew dates
' for the range pickers, picks the zmanim method file and handles several option toggles for the
' main form. Export takes one of two paths. When the license stage is 2 or the advanced setting is
' on, AdvanceExport builds a new table for the picked range through cContent.Content_SomeDays.
' Otherwise the table already bound to the main form's grid is written as it is. Both paths share
' SaveFileDialog1 and keep the target path in lblFileName, which the file-type radio buttons also
' rewrite. Several handlers set a module-level flag and then call frmMain.aaRefresh.
Imports Zmanim_Info_2016.ModStrings
Imports Zmanim_Info_2016.CSS
Imports Zmanim_Info_2016.ModFiles
Imports Zmanim_Info_2016.ModCivilDate
Imports Zmanim_Info_2016.ModHebDate
Imports Zmanim_Info_2016


Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a fresh table for the range between dtpStart and dtpEnd rather than copying the grid,
    ''' then writes it in the format chosen by the radio buttons. Errors are reported through
    ''' message boxes.
    ''' </summary>
    Private Sub AdvanceExport()
        Dim saf = SaveFileDialog1
        Dim strDefFileType = ""
        ' Select Case True runs the first branch whose radio button is checked. When neither the
        ' text nor the 2003 button is checked, the xlsx filter is used, so the dialog offers only
        ' one file type.
        Select Case True
            Case rbnTxtFile.Checked
                saf.Filter = "Text Files (*.txt)|*.txt"
                strDefFileType = "txt"
            Case rbnExcelFile2003.Checked
                saf.Filter = "Excel Files (*.xls)|*.xls"
                strDefFileType = "xls"
            Case Else
                saf.Filter = "Excel Files (*.xlsx)|*.xlsx"
                strDefFileType = "xlsx"
        End Select
        With saf
            ' Opening the dialog on the last used path lets repeated exports overwrite or rename
            ' the same file.
            .FileName = lblFileName.Text

            If .ShowDialog() = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                lblFileName.Text = .FileName
                ' The range is checked only after a file is picked, so lblFileName already holds
                ' the new name even when the range is rejected.
                If CheckStartEndDate(dtpStart.Value, dtpEnd.Value) = False Then
                    Exit Sub
                End If
                Dim csd As New cContent
                With frmMain.conFileLocation
                    ' The start date is rebuilt at 12:00 so the time part of the picker does not
                    ' shift the start value passed to Content_SomeDays.
                    Dim nStartDateJD As Double = DateToJD(New Date(dtpStart.Value.Year, dtpStart.Value.Month, dtpStart.Value.Day, 12, 0, 0), .nTimeZone)
                    ' The Julian-day difference plus one counts both ends. For example, the 1st to
                    ' the 3rd of a month gives 2 + 1 = 3 days.
                    Dim nDayNums As Integer = DateToJD(dtpEnd.Value, .nTimeZone) - DateToJD(dtpStart.Value, .nTimeZone) + 1
                    Dim boolSabboth = False
                    Dim boolFlag As Boolean = False
                    If boolSabboth Then boolFlag = MsgBox("שבתות בלבד", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                    ' ShowLinesWithoutTimes carries the checkbox option below into the exported
                    ' table, and nDayNums sets how many days the table covers.
                    Dim dt1 As DataTable = csd.Content_SomeDays(nStartDateJD, frmMain.conFileLocation, TextLanguage, frmMain.conDtZmanim, DtLocations, 562949953421312, nDayNums, boolFlag, ShowLinesWithoutTimes)

                    If boolSabboth Then
                        Dim strFinal As String = ""

                        For i As Int16 = 0 To dt1.Rows.Count - 1
                            Dim dtStart As Date = CDate(dt1.Rows(i).Item(2))
                            Dim dtEnd As Date = CDate(dt1.Rows(i).Item(3))
                            Dim strName As String = CStr(dt1.Rows(i).Item(4))
                            strName = strName.Replace("שובה", "")
                            strName = strName.Replace("חנוכה", "")
                            strName = strName.Replace("שירה", "")
                            strName = strName.Replace("שקלים", "")
                            strName = strName.Replace("זכור", "")
                            strName = strName.Replace("פרה", "")
                            strName = strName.Replace("החודש", "")
                            strName = strName.Replace("הגדול", "")
                            strName = strName.Replace("חזון", "")
                            dt1.Rows(i).Item(4) = strName
                            If dtStart.Year < dtEnd.Year Then
                                If dtStart.Month = 12 Then
                                    strFinal &= dtStart.Day.ToString & " - " & "31" & " " & LmonthNameHeb(dtStart.Month)
                                    strFinal &= " = פרשת " & dt1.Rows(i).Item(4) & vbNewLine
                                    strFinal &= " --- " & dtEnd.Year.ToString & " --- " & vbNewLine
                                    dtStart = New Date(dtEnd.Year, 1, 1)
                                End If
                            End If
                            If dtStart.Month = dtEnd.Month Then
                                strFinal &= dtStart.Day.ToString & " - " & dtEnd.Day.ToString & " " & LmonthNameHeb(dtStart.Month)
                            Else
                                strFinal &= dtStart.Day.ToString & " " & LmonthNameHeb(dtStart.Month) & " - " &
                                        dtEnd.Day.ToString & " " & LmonthNameHeb(dtEnd.Month)
                            End If
                            If dt1.Rows(i).Item(5) = "" Then
                                strFinal &= " =  פרשת " & dt1.Rows(i).Item(4) & vbNewLine
                            Else
                                strFinal &= " = " & dt1.Rows(i).Item(4) & " + " & " פרשת " & dt1.Rows(i).Item(5) & vbNewLine
                            End If
                            If dtEnd.Month = 12 And dtEnd.Day = 31 Then
                                strFinal &= " --- " & (dtEnd.Year + 1).ToString & " --- " & vbNewLine
                            End If
                        Next
                    End If


                    Try
                        ' The extension picks the writer. Because the filter forces one type, a
                        ' name typed with any other extension matches no case and no file is
                        ' written.
                        Select Case ModFiles.Ext(saf.FileName).ToLower
                            Case ".txt"
                                Dim sbResult As String
                                sbResult = ConvertDataTableToSimpleString(dt1)
                                ' Removes every "^^" marker from the text before it is saved as
                                ' Unicode text.
                                sbResult = sbResult.Replace("^^", "")
                                SaveUnicodeTextFile(lblFileName.Text, sbResult)

                            Case ".xls", ".xlsx"
                                Dim strTableName As String = dt1.TableName
                                For i As Int16 = 0 To dt1.Columns.Count - 1
                                    ' Line breaks in column names become spaces, so multi-line
                                    ' grid headers turn into single-line Excel headers.
                                    dt1.Columns(i).ColumnName = dt1.Columns(i).ColumnName.Replace(vbNewLine, " ")
                                Next
                                ' Double quotes and apostrophes are dropped and the name is cut to
                                ' 30 characters. Strings.Left returns shorter names whole, so no
                                ' length check is needed here.
                                strTableName = strTableName.Replace(Chr(34), "")
                                strTableName = strTableName.Replace("'", "")
                                strTableName = Strings.Left(strTableName, 30)
                                dt1.TableName = strTableName
                                ModFiles.ExportDatatableToExcelNew(saf.FileName, dt1, True)
                        End Select
                        Cursor.Current = Cursors.Default
                    Catch ex As Exception
                        ' A missing interop assembly is recognised only by the text of the
                        ' exception message. If the user accepts, the download page opens, and End
                        ' then shuts the whole program down so it can be restarted with the file
                        ' in place.
                        If ex.Message.Contains("Office.Interop.Excel") Then
                            Dim nAns As Integer = MsgBox("חסר קובץ מערכת כדי לבצע פעולה זו, האם להורידו עכשיו", MsgBoxStyle.YesNo)
                            If nAns = MsgBoxResult.Yes Then
                                Dim proc As Process = Process.Start("http://www.maker-site.example/downloads/Microsoft.Office.Interop.Excel.dll")
                                MsgBox("וודא שהקובץ נמצא בספריה של התוכנה והפעל התוכנה מחדש")
                                End
                            End If
                        Else
                            ' Any other failure, including file access errors, is shown as the
                            ' bare exception message.
                            MsgBox(ex.Message)
                        End If
                    End Try
                End With
            Else
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        End With
        saf = Nothing
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Export entry point. It warns about the fixed clock, then sends licensed or advanced users to
    ''' AdvanceExport and everyone else to a copy of the grid's table.
    ''' </summary>
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ' With a fixed winter or summer clock the user is told that all times follow it, and
        ' Cancel stops the export before any dialog opens.
        Select Case frmMain.conClock
            Case cClock.Winter
                Beep()
                If MsgBox("הזמנים הם תמיד לפי שעון חורף", MsgBoxStyle.OkCancel) = vbCancel Then
                    Exit Sub
                End If
            Case cClock.Summer
                Beep()
                If MsgBox("הזמנים הם תמיד לפי שעון קיץ", MsgBoxStyle.OkCancel) = vbCancel Then
                    Exit Sub
                End If
        End Select
        If frmMain.conLicense_Stage = 2 Or My.Settings.zalvaria = True Then
            ' The error slot is reset to "OK" before the export, so only a message set during this
            ' run is shown afterwards.
            modLuchotChay.LuchotChayErr = "OK"
            AdvanceExport()
            If modLuchotChay.LuchotChayErr <> "OK" Then
                MsgBox(modLuchotChay.LuchotChayErr)
            End If
        Else
            Dim SFD = SaveFileDialog1
            With SFD 'Create string for make SaveFileDialog that easy to use and copy.
                ' Only this path starts the dialog in the user's documents folder. The later
                ' FileName assignment can still carry a full path from lblFileName.
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                Dim strDefFileType = ""
                Select Case True
                    Case rbnTxtFile.Checked
                        .Filter = "Text Files (*.txt)|*.txt"
                        strDefFileType = "txt"
                    Case rbnExcelFile2003.Checked
                        .Filter = "Excel Files (*.xls)|*.xls"
                        strDefFileType = "xls"
                    Case Else
                        .Filter = "Excel Files (*.xlsx)|*.xlsx"
                        strDefFileType = "xlsx"
                End Select
                .FileName = lblFileName.Text

                If .ShowDialog() = DialogResult.OK Then
                    lblFileName.Text = .FileName
                    Dim dt1 As New DataTable
                    ' The new table from the line above is replaced by the grid's own data source,
                    ' so the column renames below also change the headers the main grid shows.
                    dt1 = frmMain.ucTables1.dgTable.DataSource
                    Try

                        Select Case ModFiles.Ext(.FileName).ToLower
                            Case ".txt"
                                Dim sbResult As String
                                sbResult = ConvertDataTableToSimpleString(dt1)
                                sbResult = sbResult.Replace("^^", "")
                                SaveUnicodeTextFile(lblFileName.Text, sbResult)

                            Case ".xls", ".xlsx"
                                Dim strTableName As String = dt1.TableName
                                For i As Int16 = 0 To dt1.Columns.Count - 1
                                    dt1.Columns(i).ColumnName = dt1.Columns(i).ColumnName.Replace(vbNewLine, " ")
                                Next
                                strTableName = strTableName.Replace(Chr(34), "")
                                strTableName = strTableName.Replace("'", "")
                                ' Substring throws when the start and length run past the end of
                                ' the string, which is why shorter names skip the cut here.
                                If strTableName.Length > 30 Then
                                    strTableName = strTableName.Substring(0, 30)
                                End If
                                dt1.TableName = strTableName
                                ModFiles.ExportDatatableToExcelNew(.FileName, dt1, True)
                        End Select
                        ' Only this path confirms success. AdvanceExport ends silently apart from
                        ' restoring the cursor.
                        MsgBox("הקובץ יוצא בהצלחה")
                    Catch ex As Exception
                        If ex.Message.Contains("Office.Interop.Excel") Then
                            Dim nAns As Integer = MsgBox("חסר קובץ מערכת כדי לבצע פעולה זו, האם להורידו עכשיו", MsgBoxStyle.YesNo)
                            If nAns = MsgBoxResult.Yes Then
                                Dim proc As Process = Process.Start("http://www.maker-site.example/downloads/Microsoft.Office.Interop.Excel.dll")
                                MsgBox("וודא שהקובץ נמצא בספריה של התוכנה והפעל התוכנה מחדש")
                                End
                            End If
                        Else
                            ' The method name is put before the message so the source of the error
                            ' is visible in the box.
                            MsgBox("btnExport_Click" & vbNewLine & ex.Message)
                        End If
                    End Try
                Else
                    Exit Sub
                End If
            End With
            SFD = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The Focused check limits the update to user edits, so setting the value in code leaves the
    ''' Hebrew label untouched.
    ''' </summary>
    Private Sub dtpStart_ValueChanged(sender As Object, e As EventArgs) Handles dtpStart.ValueChanged
        If dtpStart.Focused Then
            Dim dt As Date
            ' Moves the time to noon of the same day. For example, 08:30 plus 3.5 hours gives
            ' 12:00, and 18:00 plus -6 hours also gives 12:00.
            dt = dtpStart.Value.AddHours(12 - dtpStart.Value.TimeOfDay.TotalHours)
            lblHebStart.Text = DateToHebDateStr(dt, 1, True)
        End If
    End Sub

    ''' <summary>
    ''' Returns False after showing a message when the range is empty or too long. Callers must stop
    ''' on False, as AdvanceExport does.
    ''' </summary>
    Public Function CheckStartEndDate(StartDate As Date, EndDate As Date) As Boolean

        With frmMain.conFileLocation
            ' The comparison includes the time of day, so an end equal to the start is rejected,
            ' and the same calendar date is too unless the end time is later.
            If EndDate <= StartDate Then
                MsgBox("תאריך הסיום חייב להיות גדול מתאריך ההתחלה")
                CheckStartEndDate = False
                Exit Function
            Else
                Dim nDayNums As Integer = DateToJD(EndDate, .nTimeZone) - DateToJD(StartDate, .nTimeZone)
                If frmMain.conLicense_Stage = 2 Then
                Else
                    ' Without license stage 2 the span is capped at 10950 days (30 × 365). Stage 2
                    ' skips the cap.
                    If nDayNums > 10950 Then '30 years ;)
                        MsgBox("אין לייצא יותר מ-30 שנה ")
                        CheckStartEndDate = False
                        Exit Function
                    End If
                End If
            End If
            CheckStartEndDate = True
        End With
    End Function

    ''' <summary>
    ''' Same noon adjustment and focus guard as the start picker, for the end label.
    ''' </summary>
    Private Sub dtpEnd_ValueChanged(sender As Object, e As EventArgs) Handles dtpEnd.ValueChanged
        With dtpEnd
            If .Focused Then
                Dim dt As Date
                dt = .Value.AddHours(12 - dtpEnd.Value.TimeOfDay.TotalHours)
                lblHebEnd.Text = DateToHebDateStr(dt, 1, True)
            End If
        End With
    End Sub

    Private Sub btnOpenProcess_Click(sender As Object, e As EventArgs) Handles btnOpenProcess.Click
        Try
            ' Opens the last export file with the program registered for its extension. A missing
            ' file or missing association is shown as a message.
            Process.Start(lblFileName.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub rbnTxtFile_CheckedChanged(sender As Object, e As EventArgs) Handles rbnTxtFile.CheckedChanged
        ' The whole path is lower-cased first so the extension replacements match. .xlsx is
        ' replaced before .xls, because the other order would turn "a.xlsx" into "a.txtx".
        If sender.checked Then
            lblFileName.Text = lblFileName.Text.ToLower
            lblFileName.Text = lblFileName.Text.Replace(".xlsx", ".txt")

            lblFileName.Text = lblFileName.Text.Replace(".xls", ".txt")
        End If
    End Sub

    Private Sub rbnExcelFile_CheckedChanged(sender As Object, e As EventArgs) Handles rbnExcelFile2003.CheckedChanged
        If sender.checked Then
            ' Replacing .xlsx first turns "a.xlsx" into "a.xls" in one step. A .txt name then
            ' becomes .xls.
            lblFileName.Text = lblFileName.Text.ToLower
            lblFileName.Text = lblFileName.Text.Replace(".xlsx", ".xls")
            lblFileName.Text = lblFileName.Text.Replace(".txt", ".xls")
        End If
    End Sub

    Private Sub lblCopyright_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("https://www.maker-home.example/")
    End Sub

    Private Sub chkShowIcon_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowIcon.CheckedChanged
        ' Controls whether the main window appears in the taskbar, and takes effect at once.
        frmMain.ShowInTaskbar = chkShowIcon.Checked
    End Sub

    Private Sub lblObnoLia_Click(sender As Object, e As EventArgs) Handles lblObnoLia.Click

    End Sub
    Private Sub lblDavidSofer_Click(sender As Object, e As EventArgs) Handles lblDavidSofer.Click

    End Sub
    Private Sub lblDavidSofer_DoubleClick(sender As Object, e As EventArgs) Handles lblDavidSofer.DoubleClick
        ' Marks with "*" a zman whose time and name repeat the row above; not saved.
        דוד_סופר = Not דוד_סופר
        frmMain.aaRefresh()
    End Sub
    ''' <summary>
    ''' Wired to the double-click of lblObnoLia. The expected entry ends with the current minute as
    ''' two digits, so it matches only within that minute. Any other entry, including an empty one
    ''' from Cancel, turns the advanced setting off.
    ''' </summary>
    Private Sub lblt2_DoubleClick(sender As Object, e As EventArgs) Handles lblObnoLia.DoubleClick
        Dim strPass = InputBox("Password mm")
        If strPass = "2w4d8x78u" & Format(Now.Minute, "00") Then
            MsgBox("זוהית כר' ישראל ישראלי")
            My.Settings.zalvaria = True
        Else
            MsgBox("הזיהוי בוטל")
            My.Settings.zalvaria = False
        End If
        ' The export panel is enabled whatever the result. The advanced panel follows the setting,
        ' which is saved so it persists.
        pnlExport.Enabled = True
        pnlAdvanceExport.Visible = My.Settings.zalvaria
        My.Settings.Save()
    End Sub

    Private Sub lblLastMessage_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' One handler serves six buttons and tells them apart by Name. The main form is alerted before
    ''' its file name changes, and the label always shows the resulting name.
    ''' </summary>
    Private Sub btnOpen_Click(btn As Button, e As EventArgs) Handles btnOpenOtherMetod.Click, btnOpenLevana.Click, btnOpenTokachinski.Click, btnOpenEurope.Click, btnOpenSefardi.Click, btnOpenAshkenzi.Click
        With frmMain
            .ZmanimTableAlramAboutChange()
            Select Case btn.Name
                Case btnOpenAshkenzi.Name
                    .conZmanimFileName = "רגיל.UniZman"
                Case btnOpenEurope.Name
                    .conZmanimFileName = "אירופאי.UniZman"
                Case btnOpenLevana.Name
                    .conZmanimFileName = "זמני לבנה.UniZman"
                Case btnOpenSefardi.Name
                    .conZmanimFileName = "ספרדי.UniZman"
                Case btnOpenTokachinski.Name
                    .conZmanimFileName = "טוקצינסקי.UniZman"
                Case btnOpenOtherMetod.Name
                    ' The picker looks in the ZmanimTables folder under MainPath. An empty result
                    ' leaves the current file name unchanged.
                    Dim strZmanimFileName As String = modZmanim.SelectZmanimFilenameShort(.conZmanimFileName, "UniZman", MainPath & "ZmanimTables\")
                    If strZmanimFileName <> "" Then
                        .conZmanimFileName = strZmanimFileName
                    End If
            End Select
            lblZmanimFileName.Text = .conZmanimFileName
        End With
    End Sub


    Private Sub Label8_Click_1(sender As Object, e As EventArgs) Handles Label8.Click
        ' After the modal order form closes, the license tab is redrawn for whatever stage the
        ' main form now holds.
        frmOrder.ShowDialog()
        tpLicenseUpdates_Selected(frmMain.conLicense_Stage)
    End Sub

    Private Sub btnEditRefTable_Click(sender As Object, e As EventArgs) Handles btnEditRefTable.Click
        frmEditDailyRefraction.ShowDialog()
    End Sub


    Private Sub chk_Return_Midnight_If_No_Setting_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Return_Midnight_If_No_Setting.CheckedChanged
        ' The focus guard keeps code that sets Checked during loading from writing the flag and
        ' refreshing the main form.
        If chk_Return_Midnight_If_No_Setting.Focused Then
            Return_Midnight_If_No_Setting = chk_Return_Midnight_If_No_Setting.Checked
            frmMain.aaRefresh()
        End If
    End Sub

    Private Sub btnEditLuchotChay_Click(sender As Object, e As EventArgs) Handles btnEditLuchotChay.Click
        With frmCreate_Real_Sunrise_Set_Data
            ' The editor gets the main form's location and the Hebrew year of its current civil
            ' date in that time zone. These are set before ShowDialog so the modal form opens with
            ' them.
            Dim h2 = CivilDateToHebrew_Date(frmMain.ConCivilDate, frmMain.conFileLocation.nTimeZone)
            .prLocation = frmMain.conFileLocation
            .prHebYear = h2.Year
            .frmSunMode = "Sunrise"
            .ShowDialog()
        End With
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Try
            ' Any failure to start the browser is shown as a message instead of being raised.
            Process.Start("http://www.partner-site.example")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        Try
            Process.Start("http://www.partner-site.example")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub chkShowLinesWithoutTimes_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowLinesWithoutTimes.CheckedChanged
        ' This flag is also passed to Content_SomeDays in AdvanceExport, so it changes advanced
        ' exports as well as the main display.
        If chkShowLinesWithoutTimes.Focused Then
            ShowLinesWithoutTimes = chkShowLinesWithoutTimes.Checked
            frmMain.aaRefresh()
        End If
    End Sub

    Private Sub lblExplanation_MouseClick(sender As Object, e As MouseEventArgs) Handles lblExplanation.MouseClick
        ' A right click drops the license stage to 0 on both the main form and its table control
        ' and selects the free option button.
        If e.Button = MouseButtons.Right Then
            frmMain.conLicense_Stage = 0
            frmMain.ucTables1.conLicense_Stage = 0
            rbnFree.Checked = True
        End If
    End Sub

    Private Sub btnSunrise22_Click(sender As Object, e As EventArgs) Handles btnSunrise22.Click
        Dim ofD As New OpenFileDialog

        ' The prompt offers to copy a file picked outside the GeneralData folder into it. The
        ' returned name is treated as relative, because it is joined to that folder below.
        Dim strFileName = SelectFileName(My.Settings.Sunrise22, "Txt", MainPath & "GeneralData\", ofD, "הקובץ הנבחר הוא מספריה אחרת. העתק לספרייה הכללית?")
        If strFileName <> "" Then
            ' The short name is kept in settings for the label, and the full path goes to the
            ' zmanim gateway. An empty result only hides the label and keeps the previous setting
            ' and path.
            My.Settings.Sunrise22 = strFileName
            strFileName = MainPath & "GeneralData\" & strFileName
            frmMain.GateToZmanim.prSpecialSunriseFileName22 = strFileName
            lblSunrise22.Visible = True
            lblSunrise22.Text = My.Settings.Sunrise22
        Else
            lblSunrise22.Visible = False
        End If
    End Sub
End Class
