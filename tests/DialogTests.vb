''' <summary>
''' The zmanim editor, its dialogs opened by their buttons, and the options' hidden switch.
''' </summary>
Public Class DialogTests

    ''' <summary>
    ''' The project's default form instances: each call reaches the same form objects the program's
    ''' own code uses, and a default form that was closed and disposed is created anew on the next
    ''' access.
    ''' </summary>
    Private Shared Function Forms() As SelroTra.My.MyProject.MyForms
        Return SelroTra.My.MyProject.Forms
    End Function

    ''' <summary>Runs Check with the editor open on the main form's table, then closes it unchanged.</summary>
    Private Shared Sub WithEditor(Check As Action(Of SelroTra.FrmEditZmanimTable))
        ' The editor is opened with licence stage 1 already set on the main form, so it is built
        ' and shown under that stage.
        Ui.Run(Sub()
                   Dim F = Ui.Main()
                   F.conLicense_Stage = 1
                   Dim Editor = Forms.FrmEditZmanimTable
                   Editor.Show()
                   Ui.Pump()
                   Try
                       ' Index 1 is selected before Check runs, which is why the tests below read
                       ' and write row 1 of conDtZmanim: it is the zman the editor has open.
                       Editor.lstZmanim.SelectedIndex = 1
                       Check(Editor)
                   Finally
                       ' The changed-table flag is cleared before Close, so closing sees the table
                       ' as unchanged whatever Check did to it.
                       ModCalculateZmanim.ZmanimTableChangedDll = False
                       Editor.Close()
                       ' Assigning the property to itself still runs its setter, so whatever the
                       ' setter does for a file happens once more after Check's edits.
                       F.conZmanimFileName = F.conZmanimFileName
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub LocationDialogPutsTheChosenPlaceInTheZmanRow()
        WithEditor(Sub(Editor)
                       ' The special-location box is checked first, so the row gets its own place;
                       ' without it the chosen place has no row field to land in.
                       Editor.chkSpecialLocation.Checked = True
                       Ui.WhenShown(Of SelroTra.frmSelectLocation)(Sub(D)
                                                                       D.ucZmanLocation1.prRegion = "US"
                                                                       D.ucZmanLocation1.prLocation = "ניו יורק"
                                                                       D.btnOK.PerformClick()
                                                                   End Sub)
                       ' PerformClick returns only after the location dialog has been answered and
                       ' closed, so Row can be read at once.
                       Editor.btnEditLocation.PerformClick()
                       ' Row 1 is the zman selected in WithEditor, so this is the row the dialog
                       ' wrote to.
                       Dim Row = Forms.frmMain.conDtZmanim.Rows(1)
                       Assert.Equal({"ניו יורק", "US"}, {Row("Hebrew").ToString, Row("Region").ToString})
                       ' Cancel brings nothing back.
                       Ui.WhenShown(Of SelroTra.frmSelectLocation)(Sub(D)
                                                                       D.ucZmanLocation1.prRegion = "Europe"
                                                                       D.ucZmanLocation1.prLocation = "לונדון"
                                                                       D.btnCancel.PerformClick()
                                                                   End Sub)
                       Editor.btnEditLocation.PerformClick()
                       ' Only the Hebrew name is checked again: had Cancel brought the second
                       ' choice back, it would now differ.
                       Assert.Equal("ניו יורק", Row("Hebrew").ToString)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ViewDialogShowsTheRowsOfTheTableBeingEdited()
        WithEditor(Sub(Editor)
                       ' Starts at -1 so the final assert fails if the view dialog never ran,
                       ' because a row count is never negative.
                       Dim Shown As Integer = -1
                       Ui.WhenShown(Of SelroTra.FrmViewZmanimFile)(Sub(D)
                                                                       Shown = D.dgZmanim.Rows.Count
                                                                       Assert.True(D.dgZmanim.ReadOnly)
                                                                       D.Close()
                                                                   End Sub)
                       Editor.tsbView.PerformClick()
                       ' The read-only grid must hold exactly as many rows as the main form's
                       ' table, so the view shows the table being edited and no other.
                       Assert.Equal(Forms.frmMain.conDtZmanim.Rows.Count, Shown)
                   End Sub)
    End Sub

    <Fact>
    Public Sub RefractionDialogSetsTheAltitudeOfTheBaseTime()
        Ui.Run(Sub()
                   Ui.Main()
                   ' The base time starts with an altitude of -0.5, so the -0.833 asserted
                   ' afterwards can only have come from the refraction dialog.
                   ModCalculateZmanim.SelBaseTime = ModCalculateZmanim.Convert_String_To_BaseTime("Sunrise/0/-0.5/Unchecked/False/0")
                   Dim Base = Forms.FrmEditBaseZman
                   Base.Show()
                   Ui.Pump()
                   Try
                       ' 34' of refraction and 16' of semidiameter.
                       Ui.WhenShown(Of SelroTra.FrmRefraction)(Sub(D)
                                                                   D.txtRefraction.Text = "0.567"
                                                                   D.btnOK.PerformClick()
                                                               End Sub)
                       Base.btnEditAltitude.PerformClick()
                       Assert.Equal(-0.833F, ModCalculateZmanim.SelBaseTime.SetOrRiseAltitude)
                       Ui.WhenShown(Of SelroTra.FrmRefraction)(Sub(D)
                                                                   D.txtRefraction.Text = "1"
                                                                   D.btnCancel.PerformClick()
                                                               End Sub)
                       Base.btnEditAltitude.PerformClick()
                       ' The Cancel above entered 1, yet the altitude stays at the value the OK
                       ' gave.
                       Assert.Equal(-0.833F, ModCalculateZmanim.SelBaseTime.SetOrRiseAltitude)
                   Finally
                       Base.Close()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickOnDavidSoferSwitchesTheRepeatMark()
        Ui.Run(Sub()
                   Ui.Main()
                   Dim Label = Forms.frmOptions.lblDavidSofer
                   ' The switch sits on the Others tab page, not directly on the form.
                   Assert.Same(Forms.frmOptions.tpOthers, Label.Parent)
                   Dim Before = ModCalculateZmanim.דוד_סופר
                   ' OnDoubleClick is protected, so reflection on Control raises DoubleClick as a
                   ' user's double-click would, without the options form being shown.
                   GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Label, {EventArgs.Empty})
                   Assert.Equal(Not Before, ModCalculateZmanim.דוד_סופר)
                   ' A second double-click flips the module-wide flag back, leaving it as it was
                   ' for the tests that follow.
                   GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Label, {EventArgs.Empty})
               End Sub)
    End Sub

    <Fact>
    Public Sub EditorKeepsTheFileSettingsItDoesNotTouch()
        WithEditor(Sub(Editor)
                       ' The file info is set directly as the editor holds it: fields separated by
                       ' " | ", all flags False.
                       Editor.prFileInfo = "ירושלים | Israel | False | Fixed | False | False | False"
                       Assert.False(Editor.chkConsiderSunDistance.Checked)
                       ' The box takes focus before it changes, as it would from a user's click.
                       Editor.chkShortTimeString.Focus()
                       Editor.chkShortTimeString.Checked = True
                       Dim Err As Boolean
                       ' Only the short-time field becomes True; the sun-distance field, which the
                       ' user did not touch, keeps the False it was given.
                       Assert.Equal({"True", "False"}, {ModCalculateZmanim.GetZmanimFileProperty("4_ShortTimeString", Editor.prFileInfo, Err), ModCalculateZmanim.GetZmanimFileProperty("6_Consider_Sun_Distance", Editor.prFileInfo, Err)})
                   End Sub)
    End Sub

    <Fact>
    Public Sub AddedZmanIsTheSelectedOne()
        WithEditor(Sub(Editor)
                       Dim Count = Editor.lstZmanim.Items.Count
                       Editor.tsbAddZman.PerformClick()
                       Assert.Equal(Count + 1, Editor.lstZmanim.Items.Count)
                       ' With index 1 selected, the new zman lands at index 2, just after the
                       ' selection rather than at the end of the list (the two coincide only if
                       ' the list had two items).
                       Assert.Equal(2, Editor.lstZmanim.SelectedIndex)
                   End Sub)
    End Sub

    <Fact>
    Public Sub TodayAndTomorrowConditionsAreNumberedAlike()
        ' The arrays are compared item by item in order, so both lists must hold the same
        ' conditions at the same positions.
        WithEditor(Sub(Editor) Assert.Equal(Editor.CmbSpDayToday.Items.Cast(Of Object).ToArray(), Editor.CmbSpDayTomorrow.Items.Cast(Of Object).ToArray()))
    End Sub

    Private Shared Sub StripButton(F As SelroTra.frmMain, Name As String)
        ' StripButton_Click is non-public and takes the button's name as its only argument; one
        ' handler serves several strip buttons, chosen by that name.
        GetType(SelroTra.frmMain).GetMethod("StripButton_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(F, {Name})
    End Sub

    <Fact>
    Public Sub PlacesListMarksTheMainPlaceInAHebrewLikeLanguage()
        Ui.Run(Sub()
                   Dim F = Ui.Main()
                   ' The language is switched before the list opens; the Finally block switches it
                   ' back.
                   F.ConInterfaceLanguage = cLanguage.Yiddish
                   Try
                       Dim Marked As String = Nothing
                       Ui.WhenShown(Of SelroTra.FrmLocationsList)(Sub(D)
                                                                      ' The list's current row on opening is the main
                                                                      ' place; its Hebrew name is read before the dialog
                                                                      ' closes.
                                                                      Marked = D.DG1.CurrentRow.Cells("Hebrew").Value.ToString
                                                                      D.Close()
                                                                  End Sub)
                       StripButton(F, "btnPlaces")
                       Assert.Equal("ירושלים", Marked)
                   Finally
                       F.ConInterfaceLanguage = cLanguage.Hebrew
                       ' The list's region filter also filters the main window's places.
                       SelroTra.ModPublics.dvLocations.RowFilter = ""
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub TokachinskiButtonOpensItsOwnTable()
        Ui.Run(Sub()
                   Dim F = Ui.Main()
                   Try
                       Ui.WhenShown(Of SelroTra.frmOptions)(Sub(D)
                                                                D.btnOpenTokachinski.PerformClick()
                                                                D.Close()
                                                            End Sub)
                       StripButton(F, "btnOptions")
                       ' After the options dialog's button, the main form is on that method's
                       ' file, and its table has as many rows as the library's template for the
                       ' method.
                       Assert.Equal("טוקצינסקי.UniZman", F.conZmanimFileName)
                       Assert.Equal(F.GateToZmanim.ZmanimTable(Gate.M_Tokatzinski).Rows.Count, F.conDtZmanim.Rows.Count)
                   Finally
                       ' The default file is put back, so later tests start on the usual table.
                       F.conZmanimFileName = "רגיל.UniZman"
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub HaftaraDialogKeepsTheVersesChoice()
        Ui.Run(Sub()
                   Using D As New SelroTra.frmHaftara
                       D.prHaftara = "Shabat_Haftara Psukim"
                       ' The value set reads back unchanged; Using disposes the form afterwards.
                       Assert.Equal("Shabat_Haftara Psukim", D.prHaftara)
                   End Using
               End Sub)
    End Sub
End Class
