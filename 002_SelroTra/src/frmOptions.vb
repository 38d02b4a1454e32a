Imports VB = Microsoft.VisualBasic


Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkShowLinesWithoutTimes As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' lblSunrise22 is filled from My.Settings.Sunrise22 when the form loads; no other code here
    ''' reads it back.
    ''' </summary>
    Friend WithEvents btnSunrise22 As System.Windows.Forms.Button
    Friend WithEvents lblSunrise22 As System.Windows.Forms.Label

    ''' <summary>
    ''' Type is byte, Range is 0-2 (Byte)
    ''' 0-Free Version
    ''' 1-Premmium
    ''' 2-Advance 
    ''' </summary>
    Private myLicense_Stage As Byte
    ''' <summary>
    ''' Setting this property does more than store the stage: it also updates the export button and
    ''' the license radio buttons to match. frmOptions_Load assigns it through the property rather
    ''' than the field so that this update runs. A value outside 0-2 is stored but changes no
    ''' control.
    ''' </summary>
    Public Property conLicense_Stage() As Byte
        Get
            Return myLicense_Stage
        End Get
        Set(ByVal value As Byte)
            myLicense_Stage = value

            ' ---------------------User Option------------------------'
            If My.Settings.zalvaria Then
                ucRbnExport.Visible = True
            Else
                ' ---------------------Developer Option------------------------'
                Select Case myLicense_Stage
                    Case 0
                        ucRbnExport.Visible = False
                    Case 1 ' PREMMIUM
                        ucRbnExport.Visible = False
                    Case 2 ' Developer
                        ucRbnExport.Visible = True
                End Select
            End If
            ' ---------------------Developer Option------------------------'
            Select Case myLicense_Stage
                Case 0
                    rbnFree.Checked = True
                    rbnAdvance.Visible = False
                Case 1 ' PREMMIUM
                    rbnPremium.Checked = True
                    rbnAdvance.Visible = False
                Case 2 ' Developer
                    rbnAdvance.Checked = True
                    rbnAdvance.Visible = True
            End Select
        End Set
    End Property
    ''' <summary>
    ''' The PDF path is built by plain concatenation, so MainPath must already end with a path
    ''' separator. Start passes the file to its shell association, and a missing file or missing
    ''' viewer ends up in the message box.
    ''' </summary>
    Private Sub btnProspect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProspect.Click
        Dim prs As New System.Diagnostics.Process
        Try
            prs.StartInfo.FileName = MainPath & "IxriVo.pdf"
            prs.Start()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The picture box and the button share this handler. The address is opened by the default
    ''' browser, and any launch error is shown instead of thrown.
    ''' </summary>
    Private Sub btnIxriVoWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click, btnIxriVoWebSite.Click
        Try
            Process.Start("http://www.display-vendor.example")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one ucBtn for each designer radio button. All of them share the same normal and
    ''' active images, and the second image slot is Nothing. It must run after InitializeComponent,
    ''' because it reads the designer controls. It must also run before any call to
    ''' All_Buttons_Click, which compares against these buttons' Name values.
    ''' </summary>
    Private Sub CreateSelViewButtons()

        Dim NormalImgRbnOptionNormal = My.Resources.rbnOption_Normal
        Dim NormalImgRbnOptionActive = My.Resources.RbnOptionActive__1_

        ucRbnExport = New ucBtn(NormalImgRbnOptionNormal, Nothing, NormalImgRbnOptionActive, rbnExport)
        ucRbnMethodZmanim = New ucBtn(NormalImgRbnOptionNormal, Nothing, NormalImgRbnOptionActive, rbnMethodZmanim)
        ucRbnSelectZmanim = New ucBtn(NormalImgRbnOptionNormal, Nothing, NormalImgRbnOptionActive, rbnSelectZmanim)
        ucRbnView_a_Accessibility = New ucBtn(NormalImgRbnOptionNormal, Nothing, NormalImgRbnOptionActive, rbnView_a_Accessibility)
        ucRbnLanguage = New ucBtn(NormalImgRbnOptionNormal, Nothing, NormalImgRbnOptionActive, rbnLanguage)
        ucRbnUpdates_License = New ucBtn(NormalImgRbnOptionNormal, Nothing, NormalImgRbnOptionActive, rbnLicense)
        ucRbnAbout = New ucBtn(NormalImgRbnOptionNormal, Nothing, NormalImgRbnOptionActive, rbnAbout)
        ucRbnShonot = New ucBtn(NormalImgRbnOptionNormal, Nothing, NormalImgRbnOptionActive, rbnShonot)
        ucRbnSummerTime = New ucBtn(NormalImgRbnOptionNormal, Nothing, NormalImgRbnOptionActive, rbnSummerTime)
        ucRbnLocation = New ucBtn(NormalImgRbnOptionNormal, Nothing, NormalImgRbnOptionActive, rbnLocation)
        ucRbnIxriVo = New ucBtn(NormalImgRbnOptionNormal, Nothing, NormalImgRbnOptionActive, rbnIxriVo)


        ' Each call adds its button to pnlRbnOptions, brings it to front and docks it Top.
        ' Changing the order of these calls therefore changes the order of the buttons in the
        ' panel.
        InitUcBtn(ucRbnExport, rbnExport)
        InitUcBtn(ucRbnMethodZmanim, rbnMethodZmanim)
        InitUcBtn(ucRbnSelectZmanim, rbnSelectZmanim)
        InitUcBtn(ucRbnView_a_Accessibility, rbnView_a_Accessibility)
        InitUcBtn(ucRbnLanguage, rbnLanguage)
        InitUcBtn(ucRbnUpdates_License, rbnLicense)
        InitUcBtn(ucRbnAbout, rbnAbout)
        InitUcBtn(ucRbnShonot, rbnShonot)
        InitUcBtn(ucRbnSummerTime, rbnSummerTime)
        InitUcBtn(ucRbnLocation, rbnLocation)
        InitUcBtn(ucRbnIxriVo, rbnIxriVo)

    End Sub
    ''' <summary>
    ''' The ucBtn takes its caption from the designer control. Its Name becomes "uc" plus the
    ''' control's name, so rbnExport gives "ucrbnExport". That Name is the key that
    ''' All_Buttons_Click matches and that the panel lookup uses.
    ''' </summary>
    Private Sub InitUcBtn(ByVal ucBtn1 As ucBtn, ByVal cnt As Control)

        With ucBtn1
            .Font = New Drawing.Font("Arial", 13, FontStyle.Regular)
            .ForeColor = Color.White
            .prText = cnt.Text


            .Name = "uc" & cnt.Name

            .prIsRbn = True
            .prTextAlign = ContentAlignment.MiddleRight
            .BackgroundImageLayout = ImageLayout.Stretch
        End With


        pnlRbnOptions.Controls.Add(ucBtn1)
        ucBtn1.BringToFront()
        ' btn_Click passes a string rather than sender. All_Buttons_Click treats that string as
        ' the button's Name.
        AddHandler ucBtn1.btn_Click, AddressOf All_Buttons_Click

        ' A button is hidden when its source control's Tag equals the marker string compared here.
        ' It is shown for any other Tag, including Nothing.
        ucBtn1.Visible = Not (cnt.Tag = "לא גמור")
        ucBtn1.Dock = DockStyle.Top
    End Sub
    ''' <summary>
    ''' Maps a button Name to the tab it shows, then stores the Name and highlights that button.
    ''' frmOptions_Load calls it with the stored Name, so the form reopens on the last tab used. The
    ''' license case also refreshes the license controls from frmMain's current stage.
    ''' </summary>
    Public Sub All_Buttons_Click(ByVal str As String)

        Select Case str
            Case ucRbnExport.Name
                Me.Tc1.SelectedTab = tpExport
            Case ucRbnMethodZmanim.Name
                Me.Tc1.SelectedTab = tpMethod
            Case ucRbnSelectZmanim.Name
                Me.Tc1.SelectedTab = tpSelectZmanim
            Case ucRbnView_a_Accessibility.Name
                Me.Tc1.SelectedTab = tpView_a_Accessibility
            Case ucRbnLanguage.Name
                Me.Tc1.SelectedTab = tpInterface
            Case ucRbnUpdates_License.Name
                Me.Tc1.SelectedTab = tpLicense
                tpLicenseUpdates_Selected(frmMain.conLicense_Stage)
            Case ucRbnAbout.Name
                Me.Tc1.SelectedTab = tpAbout
            Case ucRbnShonot.Name
                Me.Tc1.SelectedTab = tpOthers
            Case ucRbnSummerTime.Name
                Me.Tc1.SelectedTab = tpSummerTime
            Case ucRbnLocation.Name
                Me.Tc1.SelectedTab = TpLocation
            Case ucRbnIxriVo.Name
                Me.Tc1.SelectedTab = tpIxriVo
        End Select
        ' ControlCollection.Item(String) finds the child by Name. The result is passed where a
        ' ucBtn is expected, relying on the implicit conversion.
        My.Settings.ucRbnName = str.Trim
        SetUcBtnState(pnlRbnOptions.Controls.Item(My.Settings.ucRbnName))

    End Sub
    ''' <summary>
    ''' Gives exactly one button the active look. It walks every control in the panel and matches by
    ''' Name. The GetType Is check only accepts controls whose runtime type is exactly ucBtn, so
    ''' other controls in the panel are skipped.
    ''' </summary>
    Private Sub SetUcBtnState(ByVal SelUcBtn As ucBtn)
        Dim ucBtn As ucBtn
        For Each item As Control In Me.pnlRbnOptions.Controls
            If item.GetType Is GetType(ucBtn) Then
                ucBtn = item
                If ucBtn.Name = SelUcBtn.Name Then
                    ucBtn.SetActiveState()
                Else
                    ucBtn.SetNormalState()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' This is created as a field initializer, so it already exists when New attaches the OK_Press
    ''' handler. frmOptions_Load adds it to pnlSelectZmanim later.
    ''' </summary>
    Private ucSelect_Zmanim1 As New ucSelect_Zmanim
    ''' <summary>
    ''' The order of steps matters. The designer controls come first, then the ucBtn buttons that
    ''' read them, then the OK handler. AfterNew is raised last, so CheckedChanged events raised
    ''' while the designer sets initial values are ignored.
    ''' </summary>
    Public Sub New()


        InitializeComponent()

        CreateSelViewButtons()

        AddHandler ucSelect_Zmanim1.OK_Press, AddressOf OK_Press_Sub

        AfterNew = True
    End Sub
    ''' <summary>
    ''' OK in the embedded selector closes the whole form. Closing raises FormClosed, which saves
    ''' the settings.
    ''' </summary>
    Private Sub OK_Press_Sub()
        Me.Close()
    End Sub

    ''' <summary>
    ''' A field initializer runs before the constructor body, so this is False throughout
    ''' InitializeComponent. It becomes True only at the end of New.
    ''' </summary>
    Dim AfterNew As Boolean = False
    ''' <summary>
    ''' Writes 0 to frmMain and relabels this form. The handler for the other radio does the same
    ''' with 1.
    ''' </summary>
    Private Sub rbnEnglish_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnEnglish.CheckedChanged
        If Not AfterNew Then Exit Sub
        If rbnEnglish.Checked Then
            frmMain.ConInterfaceLanguage = 0
            SetLanguage(frmMain.ConInterfaceLanguage)
        End If
    End Sub

    Private Sub rbnHebrew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnHebrew.CheckedChanged
        If Not AfterNew Then Exit Sub
        If rbnHebrew.Checked Then
            frmMain.ConInterfaceLanguage = 1
            SetLanguage(frmMain.ConInterfaceLanguage)
        End If
    End Sub

    ''' <summary>
    ''' The handlers only change My.Settings in memory; this Save on close persists all of those
    ''' changes.
    ''' </summary>
    Private Sub frmOptions_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        My.Settings.Save()
    End Sub
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Single.ToString of 57.0 and 14.0 gives "57" and "14", so the label ends "57/14".
        lblVersion.Text = "גירסא " & (57.0F).ToString() & "/" & (14.0F).ToString()

        ' This restores the last selected tab and button before the other controls are filled.
        All_Buttons_Click(My.Settings.ucRbnName)

        SetLanguage(frmMain.ConInterfaceLanguage)

        'שעון קיץ
        Select Case My.Settings.Clock
            Case 2
                rbnSummerAuto.Checked = True
            Case 1
                rbnSummerAlways.Checked = True
            Case 0
                rbnWinterAlways.Checked = True
        End Select

        'לוח שנה
        lblHebStart.Text = Zmanim_Info_2016.ModHebDate.DateToHebDateStr(dtpStart.Value, 1, True)
        lblHebEnd.Text = Zmanim_Info_2016.ModHebDate.DateToHebDateStr(dtpEnd.Value, 1, True)

        'תפריט זמני היום
        chkDisplayYomTov.Checked = My.Settings.DisplayYomTov

        chkMainTitle.Checked = My.Settings.CopyMainTitle
        chkCopyColumnsNames.Checked = My.Settings.CopyColumnsNames
        ChkShowZmanimInCalendars.Checked = My.Settings.ShowZmanimInCalendars
        chkShowAstronomyData.Checked = My.Settings.ShowAstronomyData

        ' With focus checks in the handlers below, the Checked assignments in this section do not
        ' write the settings back again.
        lblSunrise22.Text = My.Settings.Sunrise22

        ' Only the exact strings "RightToLeft" and "LeftToRight" match. Any other value leaves
        ' both radios unchecked.
        Select Case frmMain.conRightToLeft
            Case "RightToLeft"
                rbnRTL.Checked = True
            Case "LeftToRight"
                rbnLTR.Checked = True
        End Select
        Select Case InterfaceLanguage
            Case 1
                rbnHebrew.Checked = True
            Case 0
                rbnEnglish.Checked = True
        End Select

        ' Falls back to the assembly name, without its extension, when the assembly has no title.
        If My.Application.Info.Title <> "" Then
            lblApplicationTitle.Text = My.Application.Info.Title
        Else
            lblApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Assigned through the property so that the export button and license radios follow the
        ' stage.
        conLicense_Stage = frmMain.conLicense_Stage

        txtUserName.Text = Licenese_User_Name
        txtEmail.Text = Licenese_Email
        txtManagerCode.Text = Licenese_ManagerCode
        ' This serial code is the input that btnActivate_Click passes to
        ' Create_Client_Code_20_Letters at stage 0.
        txtSerialCode.Text = frmMain.myIdInfo

        'zmanimfile

        ucSelect_Zmanim1.Dock = DockStyle.Fill
        pnlSelectZmanim.Controls.Add(ucSelect_Zmanim1)
        lblZmanimFileName.Text = My.Settings.ZmanimFileName

        ' Runs after the property setter. It sets the activate button, the manager code box and
        ' the export panels for the current stage.
        tpLicenseUpdates_Selected(frmMain.conLicense_Stage)


        Dim hasInternet As Boolean = False

        ' zalvaria overrides the stage gating for the advanced export panel, the export panel and
        ' the reference table editor.
        If My.Settings.zalvaria Then
            pnlAdvanceExport.Visible = True
            pnlExport.Enabled = True
            btnEditRefTable.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' The editor is modal, so RefreshZmanim only runs after it closes and then picks up any edits.
    ''' </summary>
    Private Sub btnEditZmanimFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditZmanimFile.Click
        FrmEditZmanimTable.ShowDialog()
        frmMain.RefreshZmanim()

    End Sub

    ''' <summary>
    ''' One handler serves all three license radios. CheckedChanged fires both for the radio losing
    ''' its check and the radio gaining it. The Checked test keeps only the newly selected radio,
    ''' and the Focused test ignores changes made from code. Val turns the Tag text into the stage:
    ''' a Tag of "2" gives 2, and a non-numeric Tag gives 0.
    ''' </summary>
    Private Sub rbnLicence_CheckedChanged(ByVal sender As System.Windows.Forms.RadioButton, ByVal e As System.EventArgs) Handles rbnAdvance.CheckedChanged, rbnPremium.CheckedChanged, rbnFree.CheckedChanged
        If Not (sender.Focused And sender.Checked) Then
            Exit Sub
        End If
        frmMain.conLicense_Stage = Val(sender.Tag)
    End Sub

    ''' <summary>
    ''' Follows the same focus-and-checked pattern as the license radios, writing the radio's Tag
    ''' value to frmMain.conClock.
    ''' </summary>
    Private Sub rbnSummer_CheckedChanged(ByVal sender As System.Windows.Forms.RadioButton, ByVal e As System.EventArgs) Handles rbnSummerAuto.CheckedChanged, rbnSummerAlways.CheckedChanged, rbnWinterAlways.CheckedChanged
        If Not (sender.Focused And sender.Checked) Then
            Exit Sub
        End If
        frmMain.conClock = Val(sender.Tag)
    End Sub
    ''' <summary>
    ''' Passes the current location in, then hides this form while the modal list is open. The form
    ''' is shown again once ShowDialog returns.
    ''' </summary>
    Private Sub btnGlob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlob.Click
        FrmLocationsList.prLoaction = frmMain.conMainLocation
        Me.Visible = False
        FrmLocationsList.ShowDialog()
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' The user's entries are saved before any check, so they persist even when activation fails.
    ''' TryCounts is Static and keeps its value across clicks. After 16 failed stage 0 attempts it
    ''' is 16, and further clicks only show the message. At stage 2 the button generates a manager
    ''' code from a typed serial code and copies it to the clipboard. Stage 1 does nothing here.
    ''' </summary>
    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        Static TryCounts As Byte = 0
        If TryCounts > 15 Then
            MsgBox("עברת את מספר הניסיונות האפשרי, פנה למחבר")
            Exit Sub
        End If

        Licenese_User_Name = txtUserName.Text
        Licenese_Email = txtEmail.Text
        Licenese_ManagerCode = txtManagerCode.Text
        SaveClientDataOnRegistry_A_Settings()


        Select Case frmMain.conLicense_Stage
            Case 2
                Dim myCode As String = Create_Client_Code_20_Letters(InputBox("Serial Code"))
                System.Windows.Forms.Clipboard.SetText(myCode)
                MsgBox("קוד המנהל נשמר בלוח המחשב", MsgBoxStyle.OkCancel)

            Case 1

            Case 0

                ' Activation succeeds when the trimmed manager code equals the code generated from
                ' the serial code. On success the stage moves to 1 and the license controls are
                ' refreshed.
                If txtManagerCode.Text.Trim = Create_Client_Code_20_Letters(txtSerialCode.Text) Then
                    frmMain.conLicense_Stage = 1
                    tpLicenseUpdates_Selected(frmMain.conLicense_Stage)
                    MsgBox("עברת בהצלחה לגירסת הפרמיום", MsgBoxStyle.OkCancel)
                Else
                    TryCounts += 1
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Sets the license and export controls for the given stage. Not every control is set in every
    ''' case: ReadOnly and btnSendMail are changed only at stage 1. The zalvaria check runs last, so
    ''' it overrides the export settings of any stage.
    ''' </summary>
    Public Sub tpLicenseUpdates_Selected(ByVal License_Stage As Byte)
        Select Case License_Stage
            Case 2
                btnActivate.Enabled = True
                btnActivate.Text = "יצר סיסמא"
                txtManagerCode.Enabled = True
                rbnAdvance.Checked = True
                pnlExport.Enabled = True
                pnlAdvanceExport.Visible = True
            Case 1
                btnActivate.Enabled = False
                btnSendMail.Enabled = False
                txtManagerCode.ReadOnly = True
                rbnPremium.Checked = True
                pnlExport.Enabled = True
                pnlAdvanceExport.Visible = False
            Case 0
                txtManagerCode.Enabled = True
                btnActivate.Enabled = True
                btnActivate.Text = "עבור למצב פרמיום"
                rbnFree.Checked = True
                pnlExport.Enabled = False
                pnlAdvanceExport.Visible = False
        End Select
        If My.Settings.zalvaria Then
            pnlAdvanceExport.Visible = True
            pnlExport.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Uses the Hebrew captions when the selected language is 1 or the shared InterfaceLanguage is
    ''' 5. Any other value gives the English captions.
    ''' </summary>
    Private Sub SetLanguage(ByVal SelInterfaceLanguage As Byte)


        If SelInterfaceLanguage = 1 Or InterfaceLanguage = 5 Then
            Me.Text = "אפשריות מתקדמות"
            lblAdvanceOptions.Text = "אפשרויות מתקדמות"
            Me.BtnOK.Text = "סגור"

        Else
            Me.Text = "Advance Options"
            lblAdvanceOptions.Text = "Advance Options"
            Me.BtnOK.Text = "Close"
        End If


    End Sub

    ''' <summary>
    ''' The email box must pass IsValidEmail, and the trimmed user name must be at least 8
    ''' characters long. For example, "abcdefg" (7 characters) is rejected and "abcdefgh" (8
    ''' characters) passes. On failure the user sees a message and the method returns False.
    ''' </summary>
    Private Function CheckLegalUserName_A_Email(ByVal UserName As String, ByVal Email As String) As Boolean


        If Not Zmanim_Info_2016.StringsFunctions.IsValidEmail(txtEmail.Text) Then
            MsgBox("כתובת דוא^ל לא חוקית")
            Return False
        End If
        If txtUserName.Text.Trim.Length < 8 Then
            MsgBox("שם משתמש לפחות 9 תווים")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' The body is the CopyForm text with only spaces, CRLF and tabs percent-encoded, so it
    ''' survives as a mailto query. For example, "Name" TAB "Bob" CRLF becomes "Name%09Bob%0d". If
    ''' the launch fails, the message tells the user to copy the form instead.
    ''' </summary>
    Private Sub btnSendMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendMail.Click
        If Not CheckLegalUserName_A_Email(txtUserName.Text, txtEmail.Text) Then Exit Sub

        Try

            ' Select Case 1 always takes its single branch, so the block runs once.
            Select Case 1
                Case 1

                    Dim sBody As String = CopyForm()
                    sBody = sBody.Replace(" ", "%20")
                    sBody = sBody.Replace(vbCrLf, "%0d")
                    sBody = sBody.Replace(vbTab, "%09")
                    SendMailByDefaultProgram("office@registration.example", "טופס הרשמה של " & txtUserName.Text, sBody)

            End Select
        Catch ex As Exception
            MsgBox("הטופס לא נשלח" & vbCrLf & ex.Message & vbCrLf & "לחץ על 'העתק טופס' ושלח באמצעות תוכנת המייל שלך!", MsgBoxStyle.MsgBoxRtlReading)
        End Try


    End Sub

    ''' <summary>
    ''' Runs the same validation as sending, then puts the form text on the clipboard.
    ''' </summary>
    Private Sub btnCopyForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyForm.Click
        If Not CheckLegalUserName_A_Email(txtUserName.Text, txtEmail.Text) Then Exit Sub
        Clipboard.Clear()

        Clipboard.SetText(CopyForm)
        MsgBox("הטופס הועתק בהצלחה ללוח המחשב." & vbCrLf & "אתה יכול להדביק את הטופס בכל תוכנה אחרת")
    End Sub
    ''' <summary>
    ''' Builds four lines of label, TAB and value, each ending in CRLF. The labels are read from the
    ''' form, so they follow the interface language. The date uses "dd/MMM/yyyy", so the month
    ''' abbreviation follows the current culture.
    ''' </summary>
    Public Function CopyForm() As String
        Dim strData As String = ""
        strData &= lblUserName.Text & vbTab & txtUserName.Text & vbCrLf
        strData &= lblEmail.Text & vbTab & txtEmail.Text & vbCrLf
        strData &= lblSerialCode.Text & vbTab & txtSerialCode.Text & vbCrLf
        strData &= "תאריך" & vbTab & VB.Format((VB.Now), "dd/MMM/yyyy") & vbCrLf
        Return strData
    End Function
    ''' <summary>
    ''' Builds the URI "mailto:address?subject=...&amp;body=...". Process.Start hands it to the
    ''' system's default mail handler.
    ''' </summary>
    Private Sub SendMailByDefaultProgram(ByVal Address As String, ByVal Subject As String, ByVal Body As String)
        Dim oStringBilder As New System.Text.StringBuilder
        With oStringBilder
            .Append("mailto:" & Address)
            .Append("?subject=" & Subject)
            .Append("&body=" & Body)
            Process.Start(.ToString)
        End With
    End Sub

    ''' <summary>
    ''' Restores the zmanim settings from the file named in My.Settings.ZmanimFileName.
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        frmMain.RestoreZmanimSettings(My.Settings.ZmanimFileName)
    End Sub

    ''' <summary>
    ''' Like the language radios, this is ignored until construction is done. Only the radio
    ''' becoming checked writes the direction string.
    ''' </summary>
    Private Sub rbnLTR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnLTR.CheckedChanged
        If Not AfterNew Then Exit Sub
        If rbnLTR.Checked Then
            frmMain.conRightToLeft = "LeftToRight"
        End If
    End Sub


    Private Sub rbnRTL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnRTL.CheckedChanged
        If Not AfterNew Then Exit Sub
        If rbnRTL.Checked Then
            frmMain.conRightToLeft = "RightToLeft"
        End If
    End Sub

    ''' <summary>
    ''' The value is copied into the dialog, and copied back unconditionally once ShowDialog
    ''' returns, whatever way the dialog was closed.
    ''' </summary>
    Private Sub btnDayNamePro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDayNamePro.Click

        With FrmEditDayNameProperties
            .conDayNameProperties = frmMain.conDayNameProperties

            .ShowDialog()
            frmMain.conDayNameProperties = .conDayNameProperties
        End With


    End Sub

    ''' <summary>
    ''' The focus check skips the assignment made in frmOptions_Load, so only a user click saves the
    ''' setting and refreshes frmMain.
    ''' </summary>
    Private Sub chkDisplayYomTov_CheckedChanged(ByVal sender As System.Windows.Forms.CheckBox, ByVal e As System.EventArgs) Handles chkDisplayYomTov.CheckedChanged
        If Not (sender.Focused) Then
            Exit Sub
        End If

        My.Settings.DisplayYomTov = chkDisplayYomTov.Checked

        frmMain.aaRefresh()

    End Sub

    ''' <summary>
    ''' Follows the same focus-guarded pattern, but does not refresh frmMain.
    ''' </summary>
    Private Sub chkMainTitle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMainTitle.CheckedChanged
        If Not (sender.Focused) Then
            Exit Sub
        End If
        My.Settings.CopyMainTitle = chkMainTitle.Checked
    End Sub

    Private Sub chkCopyColumnsNames_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCopyColumnsNames.CheckedChanged
        If Not (sender.Focused) Then
            Exit Sub
        End If
        My.Settings.CopyColumnsNames = chkCopyColumnsNames.Checked

    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.Close()

    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click

    End Sub

    ''' <summary>
    ''' Double-clicking this label enables the language panel.
    ''' </summary>
    Private Sub Label15_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.DoubleClick
        pnlLanguage.Enabled = True

    End Sub

    ''' <summary>
    ''' Saves the setting only when the user changed it, then repaints frmMain.
    ''' </summary>
    Private Sub ChkShowZmanimInCalendars_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShowZmanimInCalendars.CheckedChanged
        If Not (sender.Focused) Then Exit Sub
        My.Settings.ShowZmanimInCalendars = ChkShowZmanimInCalendars.Checked
        frmMain.Refresh()

    End Sub

    Private Sub lblClientCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the download address in the default browser.
    ''' </summary>
    Private Sub lnkUpdate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUpdate.LinkClicked
        Process.Start("http://www.downloads-site.example/STORAGE/Hazon_Net_7_Zmanim.exe")

    End Sub

    Private Sub chkShowAstronomyData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowAstronomyData.CheckedChanged
        If Not (sender.Focused) Then Exit Sub

        My.Settings.ShowAstronomyData = chkShowAstronomyData.Checked
        frmMain.Refresh()

    End Sub

    ''' <summary>
    ''' Despite its name, this handles Label8.DoubleClick, the same event as Label8_DoubleClick, so
    ''' a single double-click runs both.
    ''' </summary>
    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.DoubleClick
        frmOrder.ShowDialog()


    End Sub

    ''' <summary>
    ''' On Yes, the stage drops to 0, the license controls are refreshed and only the user name box
    ''' is cleared. The email and manager code boxes keep their text.
    ''' </summary>
    Private Sub Label8_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.DoubleClick
        If MsgBox("עבור למצב חינמי" & vbCrLf & "כל הרישום ימחק", vbYesNoCancel) = MsgBoxResult.Yes Then
            frmMain.conLicense_Stage = 0

            tpLicenseUpdates_Selected(frmMain.conLicense_Stage)
            txtUserName.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' Opens a new message in the default mail program.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("mailto:contact@support-desk.example")

    End Sub

End Class
