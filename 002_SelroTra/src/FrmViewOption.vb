''' <summary>
''' Lets the user pick one display option from radio buttons spread over several tab pages, and
''' writes the choice as "page tag/button tag" into FrmEditZmanimTable.txtViewOption and into a
''' label. The constructor routes every button's mouse release, and the checked changes of buttons
''' placed directly on a tab page, to one handler. That handler unchecks every other button on every
''' page, so only one option stays selected across all tabs. On load the form sets its captions for
''' the interface language, parses the value already in the editing form and restores the matching
''' tab and button. A panel of three rounding buttons is enabled for only four of the options, and
''' its choice is exposed as a string through prRoundRule.
''' </summary>
Public Class FrmViewOption
    ''' <summary>
    ''' Tag of the tab page holding the selected option; it becomes the part of the stored value
    ''' before the slash.
    ''' </summary>
    Private ViewOptionClass As String
    ''' <summary>
    ''' Tag of the selected radio button; it becomes the part of the stored value after the slash.
    ''' </summary>
    Private ViewOptionProperty As String

    ''' <summary>
    ''' The code only reacts to "Closest", "Previos" and "Next", spelled exactly so, both here and
    ''' in the three rounding handlers below.
    ''' </summary>
    Private myRoundRule As String = "Closest"
    Public Property prRoundRule() As String
        Get
            Return myRoundRule
        End Get
        Set(ByVal value As String)
            myRoundRule = value
            ' Any other string is still stored but leaves the three buttons as they were. Checking
            ' a button here raises its CheckedChanged handler, which writes the same value back
            ' into myRoundRule.
            Select Case myRoundRule
                Case "Closest"
                    rbnClosest.Checked = True
                Case "Previos"
                    rbnPrevios.Checked = True
                Case "Next"
                    rbnRoundNext.Checked = True
            End Select
        End Set
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        AddHandler RadioButton01.MouseUp, AddressOf rbnObjMouseUp
        ' Together with the line above, every button from RadioButton01 to RadioButton93 sends its
        ' mouse release to rbnObjMouseUp, whatever container it sits in.
        AddHandler RadioButton02.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton03.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton04.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton05.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton06.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton07.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton08.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton09.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton10.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton11.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton12.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton13.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton14.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton15.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton16.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton17.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton18.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton19.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton20.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton21.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton22.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton23.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton24.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton25.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton26.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton27.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton28.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton29.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton30.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton31.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton32.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton33.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton34.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton35.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton36.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton37.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton38.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton39.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton40.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton41.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton42.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton43.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton44.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton45.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton46.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton47.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton48.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton49.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton50.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton51.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton52.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton53.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton54.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton55.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton56.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton57.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton58.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton59.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton60.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton61.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton62.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton63.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton64.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton65.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton66.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton67.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton68.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton69.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton70.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton71.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton72.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton73.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton74.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton75.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton76.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton77.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton78.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton79.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton80.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton81.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton82.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton83.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton84.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton85.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton86.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton87.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton88.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton89.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton90.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton91.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton92.MouseUp, AddressOf rbnObjMouseUp
        AddHandler RadioButton93.MouseUp, AddressOf rbnObjMouseUp

        ' These Tags equal the English captions. The other buttons get their Tags from the
        ' designer. Tags, not captions, make up the stored value, so the value is the same in
        ' either interface language.
        RadioButton73.Tag = "12h Closest minute Plus Sign"
        RadioButton74.Tag = "24h Closest minute Plus Sign"
        RadioButton77.Tag = "Pirke Avot"
        RadioButton81.Tag = "End Kiddush 15"
        RadioButton82.Tag = "Molad_0"
        RadioButton24.Tag = "Weeks numbers"
        RadioButton83.Tag = "Week Number Heb"
        RadioButton84.Tag = "Civil Month Title"
        ' A Tag is a plain string, so both ampersands are kept here, while the caption of the same
        ' button shows a single one.
        RadioButton85.Tag = "Heb Month && Year Weekly"
        RadioButton86.Tag = "Otiyot_Hayom"
        RadioButton87.Tag = "PrayChanges"
        RadioButton88.Tag = "Chumash"
        RadioButton89.Tag = "Tanya"
        RadioButton90.Tag = "Tehilim"
        RadioButton91.Tag = "Tzadikim"
        RadioButton92.Tag = "Amood_Yomi_Bably"
        RadioButton93.Tag = "Dirshu_Daf_Yomi_BaHalacha"

        ' Only RadioButtons placed directly on a tab page get this handler, so keyboard selection
        ' reaches rbnObjMouseUp only for those buttons.
        For Each ctp As TabPage In tcViewOption.TabPages
            For Each it As Object In ctp.Controls
                ' The type name is compared exactly, so a control derived from RadioButton is
                ' skipped.
                If Not it.GetType.ToString = GetType(RadioButton).ToString Then Continue For
                AddHandler CType(it, RadioButton).CheckedChanged, AddressOf rbnObjCheckedChanged
            Next
        Next
    End Sub

    Private Sub rbnObjCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Both conditions must hold, so only a change the user makes on the focused button, by
        ' click or arrow key, is passed on. The Checked changes that Load and rbnObjMouseUp make
        ' on unfocused buttons do not come back here, which keeps them from looping. Passing
        ' Nothing is harmless because rbnObjMouseUp never reads e. A mouse click can run
        ' rbnObjMouseUp twice, once from here and once from MouseUp, and the second pass gives the
        ' same result.
        If sender.Checked AndAlso sender.Focused Then rbnObjMouseUp(sender, Nothing)
    End Sub

    ''' <summary>
    ''' WinForms keeps radio buttons exclusive only within one container, so this loop enforces a
    ''' single selection over all pages. It looks only at buttons placed directly on a tab page.
    ''' </summary>
    Private Sub rbnObjMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        For Each ctp As TabPage In tcViewOption.TabPages
            For Each it As Object In ctp.Controls
                If Not it.GetType.ToString = GetType(RadioButton).ToString Then Continue For
                ' Buttons are matched by Name through late binding, so the sender can be any
                ' control that has a name equal to a button's name.
                If Not sender.name = it.name Then
                    it.Checked = False
                Else
                    it.Checked = True
                    ' For a button with Tag "Pirke Avot" on a page whose Tag is T, the stored
                    ' value becomes "T/Pirke Avot".
                    ViewOptionClass = ctp.Tag
                    ViewOptionProperty = (it.tag)
                    ' The value goes straight into the editing form's default instance, so the
                    ' choice is in place before OK or Close is pressed.
                    FrmEditZmanimTable.txtViewOption.Text = ViewOptionClass & "/" & ViewOptionProperty
                    lblSelectedViewOption.Text = FrmEditZmanimTable.txtViewOption.Text
                End If
            Next
        Next
    End Sub

    Private Sub SetLanguage()
        ' Interface languages 1 and 5 get Hebrew captions and right-to-left layout. Every other
        ' value gets English.
        If ModPublics.InterfaceLanguage = 1 Or ModPublics.InterfaceLanguage = 5 Then

            btnClose.Text = "סגור"
            btnOK.Text = "אשר"
            Me.Text = "בחר אפשרות תצוגה"

            tpCivil.Text = "לועזי"
            tpHebrew.Text = "עברית"
            tpLimudim.Text = "לימודים"
            tpAstronomy.Text = "אסטרונומיה"
            tpTime.Text = "זמן"
            tpTokachinsky.Text = "הרב טוקצינסקי"

            ' Buttons 39 to 46, 57, 58, 66 and 67 get no caption in either branch and keep the
            ' text set in the designer.
            RadioButton01.Text = "24 שעות - דקה הקרובה"
            RadioButton02.Text = "24 שעות - דקה מוקדמת"
            RadioButton03.Text = "שנה"
            RadioButton04.Text = "חודש"
            RadioButton05.Text = "יום בחודש"
            RadioButton06.Text = "יום וחודש"
            RadioButton07.Text = "יום חודש ושנה"
            RadioButton08.Text = "יום בשבוע"
            RadioButton09.Text = "יום בשבוע"
            RadioButton10.Text = "יום חודש ושנה"
            RadioButton11.Text = "יום וחודש"
            RadioButton12.Text = "שנה"
            RadioButton13.Text = "חודש"
            RadioButton14.Text = "יום בחודש"
            RadioButton15.Text = "חודש ויום"
            RadioButton16.Text = "חודש יום ושנה"
            RadioButton17.Text = "יום יוליאני"
            RadioButton18.Text = "דף יומי ירושלמי"
            RadioButton19.Text = "דף יומי בבלי"
            RadioButton20.Text = "תיאור היום"
            RadioButton21.Text = "פרשת השבוע"
            RadioButton22.Text = "ספירת העומר"
            RadioButton23.Text = "ימים מתחילת השנה"
            RadioButton24.Text = "מספר השבוע"
            RadioButton25.Text = "24 שעות דקה הבאה"
            RadioButton26.Text = "12 שעות - דקה הקרובה"
            RadioButton27.Text = "12 שעות - דקה מוקדמת"
            RadioButton28.Text = "12 שעות - דקה הבאה"
            RadioButton29.Text = "24 שעות עם שניות"
            RadioButton30.Text = "12 שעות עם שניות"
            RadioButton31.Text = "תאריכון אישי"
            RadioButton32.Text = "הפטרה אשכנזים"
            RadioButton33.Text = "הפטרה ספרדים"
            RadioButton34.Text = "מספר ימים"
            RadioButton35.Text = "מולד"
            RadioButton36.Text = "תחנון"
            RadioButton37.Text = "שעה זמנית"
            RadioButton38.Text = "דף יומי שבועי"
            RadioButton47.Text = "משנה יומית"
            RadioButton48.Text = "משנה יומית שבועי"
            RadioButton49.Text = "קידוש לבנה 3 ימים"
            RadioButton50.Text = "קידוש לבנה 7 ימים"
            RadioButton51.Text = "ס״ז קידוש לבנה"
            RadioButton52.Text = "תיאור היום ופרשה"
            RadioButton53.Text = "קריאת התורה"
            RadioButton54.Text = "טקסט קבוע"
            RadioButton55.Text = "פרשה קודם הבר מצוה"
            RadioButton56.Text = "פרשה אחר הבר מצוה"
            RadioButton59.Text = "תחנון במנחה"
            RadioButton60.Text = "ברך עלינו"
            RadioButton61.Text = "משיב הרוח"
            RadioButton62.Text = "זריחת הירח"
            RadioButton63.Text = "שקיעת הירח"
            RadioButton64.Text = "צהירת הירח"
            RadioButton65.Text = "תקופה אמיתית"
            RadioButton68.Text = "זמני הלבנה"
            RadioButton69.Text = "חג או חול"
            RadioButton70.Text = "הפרשה הבאה אם חג"
            RadioButton71.Text = "חודש ושנה"
            RadioButton72.Text = "חודש ושנה"
            RadioButton73.Text = "12 שעות - דקה הקרובה+"
            RadioButton74.Text = "24 שעות - דקה הקרובה+"
            ' A doubled quote inside a string literal shows as a single quote character in the
            ' caption.
            RadioButton75.Text = "רמב""ם ג' פרקים"
            RadioButton76.Text = "רמב""ם ספר המצוות"
            RadioButton77.Text = "פרקי אבות"
            RadioButton78.Text = "הלכה יומית"
            RadioButton79.Text = "פרק יומי ברמב""ם"
            RadioButton80.Text = "הלכה יומית שבועי"
            RadioButton81.Text = "ס״ז קידוש לבנה 15"
            RadioButton82.Text = "זמן המולד בשעות"
            RadioButton83.Text = "מספר השבוע"
            RadioButton84.Text = "כותרת חודש לועזי"
            RadioButton85.Text = "חודש ושנה שבועי"
            RadioButton86.Text = "אותיות היום"
            RadioButton87.Text = "שינויים בתפילה"
            RadioButton88.Text = "חומש"
            RadioButton89.Text = "תניא"
            RadioButton90.Text = "תהלים"
            RadioButton91.Text = "צדיקים"
            RadioButton92.Text = "עמוד יומי בבלי"
            RadioButton93.Text = "דף יומי בהלכה"

            For Each ctp As TabPage In tcViewOption.TabPages
                For Each it As Object In ctp.Controls
                    If Not it.GetType.ToString = GetType(RadioButton).ToString Then Continue For
                    ' Only direct children of the tab pages are switched to right-to-left. Buttons
                    ' in nested containers keep their own setting.
                    it.RightToLeft = RightToLeft.Yes
                Next
            Next
        Else
            For Each ctp As TabPage In tcViewOption.TabPages
                For Each it As Object In ctp.Controls
                    If Not it.GetType.ToString = GetType(RadioButton).ToString Then Continue For
                    ' This resets the direction, so the layout is correct after a switch from
                    ' Hebrew even if the same instance is shown again.
                    it.RightToLeft = RightToLeft.No
                Next
            Next

            tpTime.Text = "Time"
            btnClose.Text = "Close"
            btnOK.Text = "OK"
            Me.Text = "Select View Option"

            tpCivil.Text = "Civil"
            tpHebrew.Text = "Hebrew"
            tpLimudim.Text = "Limudim"
            tpAstronomy.Text = "Astronomy"
            tpTokachinsky.Text = "Rav Tokachinsky"

            RadioButton01.Text = "24h Closest minute"
            RadioButton02.Text = "24h Previous mintue"
            RadioButton03.Text = "Year"
            RadioButton04.Text = "Month"
            RadioButton05.Text = "Day of month"
            ' A single ampersand in a caption marks an access key, so "&&" is needed to display
            ' one ampersand.
            RadioButton06.Text = "Day && Month"
            RadioButton07.Text = "Day && Month && Year"
            RadioButton08.Text = "Day of week"
            RadioButton09.Text = "Day of week"
            RadioButton10.Text = "Day && Month && Year"
            RadioButton11.Text = "Day && Month"
            RadioButton12.Text = "Year"
            RadioButton13.Text = "Month"
            RadioButton14.Text = "Day of month"
            RadioButton15.Text = "Month && Day"
            RadioButton16.Text = "Month && Day && Year"
            RadioButton17.Text = "Julian Day"
            RadioButton18.Text = "Daf Yerushalmi"
            RadioButton19.Text = "Daf Yomi Bably"
            RadioButton20.Text = "Description"
            RadioButton21.Text = "Parasha"
            RadioButton22.Text = "Sefirat Haomer"
            RadioButton23.Text = "Days from year start"
            RadioButton24.Text = "Weeks numbers"
            RadioButton25.Text = "24h Next minute"
            RadioButton26.Text = "12h Closest minute"
            RadioButton27.Text = "12h Previous mintue"
            RadioButton28.Text = "12h Next minute"
            RadioButton29.Text = "24h with seconds"
            RadioButton30.Text = "12h with seconds"
            RadioButton31.Text = "Personal"
            RadioButton32.Text = "Haftara Ashkenazim"
            RadioButton33.Text = "Haftara Sepharadim"
            RadioButton34.Text = "Days Num"
            RadioButton35.Text = "Molad"
            RadioButton36.Text = "Tachanun"
            RadioButton37.Text = "Relative Hour"
            RadioButton38.Text = "Weekly Daf Yomi"
            RadioButton47.Text = "Mishna Yomit"
            RadioButton48.Text = "Weekly Mishna Yomit"
            RadioButton49.Text = "Begin Kiddush 3"
            RadioButton50.Text = "Begin Kiddush 7"
            RadioButton51.Text = "End Kiddush"
            RadioButton52.Text = "Description && Parasha"
            RadioButton53.Text = "Kriat Hatora"
            RadioButton54.Text = "Fixed Text"
            RadioButton55.Text = "Bar Mitzva Before"
            RadioButton56.Text = "Bar Mitzva After"
            RadioButton59.Text = "Tachanun Mincha"
            RadioButton60.Text = "Barech Alenu"
            RadioButton61.Text = "Mashiv Haruach"
            RadioButton62.Text = "Moon Rising"
            RadioButton63.Text = "Moon Setting"
            RadioButton64.Text = "Moon Transit"
            RadioButton65.Text = "Real Tkufa"
            RadioButton68.Text = "Levana Zmanim"
            RadioButton69.Text = "ChagOrChol"
            RadioButton70.Text = "Next Parasha If Chag"
            RadioButton71.Text = "Heb Month && Year"
            RadioButton72.Text = "Civil Month && Year"
            RadioButton73.Text = "12h Closest minute Plus Sign"
            RadioButton74.Text = "24h Closest minute Plus Sign"
            RadioButton75.Text = "Rambam 3 pereq"
            RadioButton76.Text = "Rambam 613"
            RadioButton77.Text = "Pirke Avot"
            RadioButton78.Text = "Halacha Yomit"
            RadioButton79.Text = "Rambam daily pereq"
            RadioButton80.Text = "Halacha Yomit Weekly"
            RadioButton81.Text = "End Kiddush 15"
            RadioButton82.Text = "Molad_0"
            RadioButton83.Text = "Week Number Heb"
            RadioButton84.Text = "Civil Month Title"
            RadioButton85.Text = "Heb Month && Year Weekly"
            RadioButton86.Text = "Otiyot_Hayom"
            RadioButton87.Text = "PrayChanges"
            RadioButton88.Text = "Chumash"
            RadioButton89.Text = "Tanya"
            RadioButton90.Text = "Tehilim"
            RadioButton91.Text = "Tzadikim"
            RadioButton92.Text = "Amood_Yomi_Bably"
            RadioButton93.Text = "Dirshu_Daf_Yomi_BaHalacha"
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' DialogResult is set before Close so that a ShowDialog caller receives it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FrmViewOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SetLanguage changes only captions and text direction, never Tags, so the matching below
        ' is the same in both languages.
        SetLanguage()
        ' This reads the same text box that rbnObjMouseUp writes, on the editing form's default
        ' instance.
        Dim strViewOption As String = FrmEditZmanimTable.txtViewOption.Text
        Try
            If strViewOption.Contains("/") Then
                ' A value such as "A/B/C" gives class "A" and property "B". Anything after the
                ' second slash is ignored.
                Dim ViewOption() As String = Split(strViewOption, "/")
                ViewOptionClass = ViewOption(0)
                ' The page is looked up by Name as "Tp" followed by the class. The restore
                ' therefore relies on each page's Name being "Tp" plus its Tag.
                tcViewOption.SelectTab("Tp" & ViewOptionClass)

                ViewOptionProperty = ViewOption(1)
                lblSelectedViewOption.Text = strViewOption
            End If

        Catch ex As Exception
            ' Any exception is swallowed. If SelectTab throws, the property and the label are left
            ' unset, and the loop below runs with whatever the fields held before.
            ex = ex
        End Try
        'put selected radio on

        For Each ctp As TabPage In tcViewOption.TabPages
            ' The tab is selected again, here by comparing Name directly. If the value had no
            ' slash, ViewOptionClass keeps its earlier value.
            If "Tp" & ViewOptionClass = ctp.Name Then tcViewOption.SelectedTab = ctp
            For Each it As Object In ctp.Controls
                If Not it.GetType.ToString = GetType(RadioButton).ToString Then Continue For
                ' Both the page Tag and the button Tag must match, so a button is restored only on
                ' the page it was stored from. Every other button is explicitly unchecked.
                If ViewOptionClass = ctp.Tag AndAlso ViewOptionProperty = (it.tag) Then
                    ' These buttons are not focused, so rbnObjCheckedChanged does not write back.
                    ' RadioButton_CheckedChanged still runs for the buttons it handles and updates
                    ' pnlRound to match the restored option.
                    it.Checked = True
                Else
                    it.Checked = False
                End If
            Next
        Next
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Closing does not undo anything: the choice already written to txtViewOption stays there.
        Me.Close()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' This only closes the form, like the Close button, and does not set DialogResult.
        Me.Close()
    End Sub

    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs) _
      Handles RadioButton01.CheckedChanged, RadioButton02.CheckedChanged, RadioButton25.CheckedChanged, RadioButton30.CheckedChanged, RadioButton29.CheckedChanged, RadioButton28.CheckedChanged, RadioButton27.CheckedChanged, RadioButton26.CheckedChanged, RadioButton45.CheckedChanged, RadioButton46.CheckedChanged, RadioButton67.CheckedChanged, RadioButton66.CheckedChanged, RadioButton37.CheckedChanged, RadioButton74.CheckedChanged, RadioButton73.CheckedChanged

        ' The handler runs when any of its fifteen buttons is checked or unchecked. Only
        ' RadioButton45, 46, 66 and 67 enable the rounding panel; the other eleven only trigger a
        ' recheck. When rbnObjMouseUp unchecks 45 because the user picked a button elsewhere, 45's
        ' event runs this check and disables the panel.
        If RadioButton45.Checked OrElse RadioButton46.Checked OrElse RadioButton66.Checked OrElse RadioButton67.Checked Then
            pnlRound.Enabled = True
        Else
            pnlRound.Enabled = False
        End If
    End Sub

    Private Sub rbnPrevios_CheckedChanged(sender As Object, e As EventArgs) Handles rbnPrevios.CheckedChanged
        ' Only the newly checked button acts. The unchecked events of the other two are ignored,
        ' so myRoundRule always follows the last button checked.
        If rbnPrevios.Checked Then
            myRoundRule = "Previos"
        End If
    End Sub
    Private Sub rbnClosest_CheckedChanged(sender As Object, e As EventArgs) Handles rbnClosest.CheckedChanged
        ' Same rule as the handler above, for the "Closest" value.
        If rbnClosest.Checked Then
            myRoundRule = "Closest"
        End If
    End Sub
    Private Sub rbnRoundNext_CheckedChanged(sender As Object, e As EventArgs) Handles rbnRoundNext.CheckedChanged
        ' Same rule as the handlers above, for the "Next" value.
        If rbnRoundNext.Checked Then
            myRoundRule = "Next"
        End If
    End Sub
End Class
