Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.lblT0 = New System.Windows.Forms.Label()
        Me.pnlLanguage = New System.Windows.Forms.Panel()
        Me.rbnHebrew = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.rbnEnglish = New System.Windows.Forms.RadioButton()
        Me.Tc1 = New System.Windows.Forms.TabControl()
        Me.tpAbout = New System.Windows.Forms.TabPage()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblApplicationTitle = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.tpInterface = New System.Windows.Forms.TabPage()
        Me.lblt1 = New System.Windows.Forms.Label()
        Me.tpNull = New System.Windows.Forms.TabPage()
        Me.tpMethod = New System.Windows.Forms.TabPage()
        Me.btnEditRefTable = New System.Windows.Forms.Button()
        Me.pnlOtherMethod = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnOpenLevana = New System.Windows.Forms.Button()
        Me.btnOpenTokachinski = New System.Windows.Forms.Button()
        Me.btnOpenEurope = New System.Windows.Forms.Button()
        Me.btnOpenSefardi = New System.Windows.Forms.Button()
        Me.btnOpenAshkenzi = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnOpenOtherMetod = New System.Windows.Forms.Button()
        Me.lblZmanimFileName = New System.Windows.Forms.Label()
        Me.lblt4 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnDayNamePro = New System.Windows.Forms.Button()
        Me.btnRestore = New System.Windows.Forms.Button()
        Me.btnEditZmanimFile = New System.Windows.Forms.Button()
        Me.tpLicense = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtManagerCode = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.btnCopyForm = New System.Windows.Forms.Button()
        Me.lblObnoLia = New System.Windows.Forms.Label()
        Me.btnSendMail = New System.Windows.Forms.Button()
        Me.btnActivate = New System.Windows.Forms.Button()
        Me.lblExplanation = New System.Windows.Forms.Label()
        Me.rbnAdvance = New System.Windows.Forms.RadioButton()
        Me.rbnPremium = New System.Windows.Forms.RadioButton()
        Me.rbnFree = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSerialCode = New System.Windows.Forms.TextBox()
        Me.lblSerialCode = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.lblManagerCode = New System.Windows.Forms.Label()
        Me.tpSelectZmanim = New System.Windows.Forms.TabPage()
        Me.pnlSelectZmanim = New System.Windows.Forms.Panel()
        Me.lblt5 = New System.Windows.Forms.Label()
        Me.tpSummerTime = New System.Windows.Forms.TabPage()
        Me.lblt7 = New System.Windows.Forms.Label()
        Me.rbnSummerAuto = New System.Windows.Forms.RadioButton()
        Me.rbnSummerAlways = New System.Windows.Forms.RadioButton()
        Me.rbnWinterAlways = New System.Windows.Forms.RadioButton()
        Me.TpLocation = New System.Windows.Forms.TabPage()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.btnEditLuchotChay = New System.Windows.Forms.Button()
        Me.lblt3 = New System.Windows.Forms.Label()
        Me.btnGlob = New System.Windows.Forms.Button()
        Me.tpView_a_Accessibility = New System.Windows.Forms.TabPage()
        Me.rbnLTR = New System.Windows.Forms.RadioButton()
        Me.lblt8 = New System.Windows.Forms.Label()
        Me.rbnRTL = New System.Windows.Forms.RadioButton()
        Me.tpOthers = New System.Windows.Forms.TabPage()
        Me.lblDavidSofer = New System.Windows.Forms.Label()
        Me.lblSunrise22 = New System.Windows.Forms.Label()
        Me.btnSunrise22 = New System.Windows.Forms.Button()
        Me.pnlShonot = New System.Windows.Forms.Panel()
        Me.chkCopyColumnsNames = New System.Windows.Forms.CheckBox()
        Me.chkShowIcon = New System.Windows.Forms.CheckBox()
        Me.chkDisplayYomTov = New System.Windows.Forms.CheckBox()
        Me.chkShowAstronomyData = New System.Windows.Forms.CheckBox()
        Me.chkMainTitle = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkUpdate = New System.Windows.Forms.LinkLabel()
        Me.lblt6 = New System.Windows.Forms.Label()
        Me.ChkShowZmanimInCalendars = New System.Windows.Forms.CheckBox()
        Me.tpExport = New System.Windows.Forms.TabPage()
        Me.pnlExport = New System.Windows.Forms.Panel()
        Me.pnlAdvanceExport = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblHebStart = New System.Windows.Forms.Label()
        Me.lblHebEnd = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbnExcelFile2003 = New System.Windows.Forms.RadioButton()
        Me.rbnTxtFile = New System.Windows.Forms.RadioButton()
        Me.btnOpenProcess = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblt9 = New System.Windows.Forms.Label()
        Me.tpIxriVo = New System.Windows.Forms.TabPage()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.btnProspect = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnIxriVoWebSite = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlRbnOptions = New System.Windows.Forms.Panel()
        Me.rbnIxriVo = New System.Windows.Forms.RadioButton()
        Me.rbnShonot = New System.Windows.Forms.RadioButton()
        Me.rbnMethodZmanim = New System.Windows.Forms.RadioButton()
        Me.rbnLocation = New System.Windows.Forms.RadioButton()
        Me.rbnAbout = New System.Windows.Forms.RadioButton()
        Me.rbnLicense = New System.Windows.Forms.RadioButton()
        Me.rbnLanguage = New System.Windows.Forms.RadioButton()
        Me.rbnView_a_Accessibility = New System.Windows.Forms.RadioButton()
        Me.rbnSelectZmanim = New System.Windows.Forms.RadioButton()
        Me.rbnExport = New System.Windows.Forms.RadioButton()
        Me.rbnSummerTime = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.lblAdvanceOptions = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.chkShowLinesWithoutTimes = New System.Windows.Forms.CheckBox()
        Me.chk_Return_Midnight_If_No_Setting = New System.Windows.Forms.CheckBox()
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.pnlLanguage.SuspendLayout()
        Me.Tc1.SuspendLayout()
        Me.tpAbout.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpInterface.SuspendLayout()
        Me.tpMethod.SuspendLayout()
        Me.pnlOtherMethod.SuspendLayout()
        Me.tpLicense.SuspendLayout()
        Me.tpSelectZmanim.SuspendLayout()
        Me.tpSummerTime.SuspendLayout()
        Me.TpLocation.SuspendLayout()
        Me.tpView_a_Accessibility.SuspendLayout()
        Me.tpOthers.SuspendLayout()
        Me.pnlShonot.SuspendLayout()
        Me.tpExport.SuspendLayout()
        Me.pnlExport.SuspendLayout()
        Me.pnlAdvanceExport.SuspendLayout()
        Me.tpIxriVo.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRbnOptions.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblT0
        '
        Me.lblT0.BackColor = System.Drawing.Color.Transparent
        Me.lblT0.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblT0.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblT0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblT0.Location = New System.Drawing.Point(3, 3)
        Me.lblT0.Name = "lblT0"
        Me.lblT0.Size = New System.Drawing.Size(318, 46)
        Me.lblT0.TabIndex = 17
        Me.lblT0.Text = "אודות חזון שמים"
        Me.lblT0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLanguage
        '
        Me.pnlLanguage.Controls.Add(Me.rbnHebrew)
        Me.pnlLanguage.Controls.Add(Me.Label15)
        Me.pnlLanguage.Controls.Add(Me.rbnEnglish)
        Me.pnlLanguage.Enabled = False
        Me.pnlLanguage.Location = New System.Drawing.Point(72, 62)
        Me.pnlLanguage.Name = "pnlLanguage"
        Me.pnlLanguage.Size = New System.Drawing.Size(189, 125)
        Me.pnlLanguage.TabIndex = 25
        '
        'rbnHebrew
        '
        Me.rbnHebrew.BackColor = System.Drawing.Color.Transparent
        Me.rbnHebrew.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnHebrew.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.rbnHebrew.Location = New System.Drawing.Point(45, 50)
        Me.rbnHebrew.Name = "rbnHebrew"
        Me.rbnHebrew.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnHebrew.Size = New System.Drawing.Size(102, 27)
        Me.rbnHebrew.TabIndex = 2
        Me.rbnHebrew.Text = "עברית"
        Me.rbnHebrew.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(42, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(113, 17)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "יושלם בקרוב בס""ד"
        '
        'rbnEnglish
        '
        Me.rbnEnglish.BackColor = System.Drawing.Color.Transparent
        Me.rbnEnglish.Checked = True
        Me.rbnEnglish.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnEnglish.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.rbnEnglish.Location = New System.Drawing.Point(45, 17)
        Me.rbnEnglish.Name = "rbnEnglish"
        Me.rbnEnglish.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnEnglish.Size = New System.Drawing.Size(104, 27)
        Me.rbnEnglish.TabIndex = 1
        Me.rbnEnglish.TabStop = True
        Me.rbnEnglish.Text = "English"
        Me.rbnEnglish.UseVisualStyleBackColor = False
        '
        'Tc1
        '
        Me.Tc1.Controls.Add(Me.tpAbout)
        Me.Tc1.Controls.Add(Me.tpInterface)
        Me.Tc1.Controls.Add(Me.tpNull)
        Me.Tc1.Controls.Add(Me.tpMethod)
        Me.Tc1.Controls.Add(Me.tpLicense)
        Me.Tc1.Controls.Add(Me.tpSelectZmanim)
        Me.Tc1.Controls.Add(Me.tpSummerTime)
        Me.Tc1.Controls.Add(Me.TpLocation)
        Me.Tc1.Controls.Add(Me.tpView_a_Accessibility)
        Me.Tc1.Controls.Add(Me.tpOthers)
        Me.Tc1.Controls.Add(Me.tpExport)
        Me.Tc1.Controls.Add(Me.tpIxriVo)
        Me.Tc1.Location = New System.Drawing.Point(-2, 25)
        Me.Tc1.Name = "Tc1"
        Me.Tc1.SelectedIndex = 0
        Me.Tc1.Size = New System.Drawing.Size(332, 428)
        Me.Tc1.TabIndex = 94
        '
        'tpAbout
        '
        Me.tpAbout.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpAbout.Controls.Add(Me.lblVersion)
        Me.tpAbout.Controls.Add(Me.PictureBox1)
        Me.tpAbout.Controls.Add(Me.Label5)
        Me.tpAbout.Controls.Add(Me.lblApplicationTitle)
        Me.tpAbout.Controls.Add(Me.LinkLabel1)
        Me.tpAbout.Controls.Add(Me.LinkLabel2)
        Me.tpAbout.Controls.Add(Me.lblT0)
        Me.tpAbout.Location = New System.Drawing.Point(4, 22)
        Me.tpAbout.Name = "tpAbout"
        Me.tpAbout.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAbout.Size = New System.Drawing.Size(324, 402)
        Me.tpAbout.TabIndex = 0
        Me.tpAbout.Text = "about"
        '
        'lblVersion
        '
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblVersion.Location = New System.Drawing.Point(210, 364)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(102, 23)
        Me.lblVersion.TabIndex = 20
        Me.lblVersion.Text = "Version 24"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.sky_view1
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Location = New System.Drawing.Point(3, 159)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(318, 177)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(3, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(318, 110)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "התוכנה לזמני היום בהלכה" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "מאת הרב משה כהן" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "רח' הדוגמה 1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "עיר לדוגמה 00000 ישר" &
    "אל " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "טל' 00-0000000"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblApplicationTitle
        '
        Me.lblApplicationTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblApplicationTitle.Location = New System.Drawing.Point(203, 343)
        Me.lblApplicationTitle.Name = "lblApplicationTitle"
        Me.lblApplicationTitle.Size = New System.Drawing.Size(109, 23)
        Me.lblApplicationTitle.TabIndex = 21
        Me.lblApplicationTitle.Text = "ApplicationTitle"
        Me.lblApplicationTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(14, 364)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(228, 25)
        Me.LinkLabel1.TabIndex = 16
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "https://www.zmanimsoft.example"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LinkLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.LinkLabel2.Location = New System.Drawing.Point(13, 339)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(154, 25)
        Me.LinkLabel2.TabIndex = 23
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "info@zmanimsoft.example"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tpInterface
        '
        Me.tpInterface.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpInterface.Controls.Add(Me.lblt1)
        Me.tpInterface.Controls.Add(Me.pnlLanguage)
        Me.tpInterface.Location = New System.Drawing.Point(4, 22)
        Me.tpInterface.Name = "tpInterface"
        Me.tpInterface.Padding = New System.Windows.Forms.Padding(3)
        Me.tpInterface.Size = New System.Drawing.Size(324, 402)
        Me.tpInterface.TabIndex = 1
        Me.tpInterface.Text = "Interface"
        '
        'lblt1
        '
        Me.lblt1.BackColor = System.Drawing.Color.Transparent
        Me.lblt1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblt1.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblt1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblt1.Location = New System.Drawing.Point(3, 3)
        Me.lblt1.Name = "lblt1"
        Me.lblt1.Size = New System.Drawing.Size(318, 46)
        Me.lblt1.TabIndex = 27
        Me.lblt1.Text = "בחירת שפה"
        Me.lblt1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpNull
        '
        Me.tpNull.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpNull.Location = New System.Drawing.Point(4, 22)
        Me.tpNull.Name = "tpNull"
        Me.tpNull.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNull.Size = New System.Drawing.Size(324, 402)
        Me.tpNull.TabIndex = 3
        Me.tpNull.Text = "Null"
        '
        'tpMethod
        '
        Me.tpMethod.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpMethod.Controls.Add(Me.btnEditRefTable)
        Me.tpMethod.Controls.Add(Me.pnlOtherMethod)
        Me.tpMethod.Controls.Add(Me.lblt4)
        Me.tpMethod.Controls.Add(Me.Label13)
        Me.tpMethod.Controls.Add(Me.btnDayNamePro)
        Me.tpMethod.Controls.Add(Me.btnRestore)
        Me.tpMethod.Controls.Add(Me.btnEditZmanimFile)
        Me.tpMethod.Location = New System.Drawing.Point(4, 22)
        Me.tpMethod.Name = "tpMethod"
        Me.tpMethod.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMethod.Size = New System.Drawing.Size(324, 402)
        Me.tpMethod.TabIndex = 2
        Me.tpMethod.Text = "Method"
        '
        'btnEditRefTable
        '
        Me.btnEditRefTable.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.btnEditRefTable.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnEditRefTable.Location = New System.Drawing.Point(19, 366)
        Me.btnEditRefTable.Name = "btnEditRefTable"
        Me.btnEditRefTable.Size = New System.Drawing.Size(148, 27)
        Me.btnEditRefTable.TabIndex = 113
        Me.btnEditRefTable.Text = "ערוך טבלת רפרקציה"
        Me.btnEditRefTable.UseVisualStyleBackColor = True
        '
        'pnlOtherMethod
        '
        Me.pnlOtherMethod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOtherMethod.Controls.Add(Me.Label9)
        Me.pnlOtherMethod.Controls.Add(Me.btnOpenLevana)
        Me.pnlOtherMethod.Controls.Add(Me.btnOpenTokachinski)
        Me.pnlOtherMethod.Controls.Add(Me.btnOpenEurope)
        Me.pnlOtherMethod.Controls.Add(Me.btnOpenSefardi)
        Me.pnlOtherMethod.Controls.Add(Me.btnOpenAshkenzi)
        Me.pnlOtherMethod.Controls.Add(Me.Label7)
        Me.pnlOtherMethod.Controls.Add(Me.btnOpenOtherMetod)
        Me.pnlOtherMethod.Controls.Add(Me.lblZmanimFileName)
        Me.pnlOtherMethod.Location = New System.Drawing.Point(17, 52)
        Me.pnlOtherMethod.Name = "pnlOtherMethod"
        Me.pnlOtherMethod.Size = New System.Drawing.Size(286, 164)
        Me.pnlOtherMethod.TabIndex = 108
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(105, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(118, 19)
        Me.Label9.TabIndex = 112
        Me.Label9.Text = "בחר קובץ זמנים"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOpenLevana
        '
        Me.btnOpenLevana.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.btnOpenLevana.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOpenLevana.Image = My.Resources.Resources.OPEN_png1
        Me.btnOpenLevana.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenLevana.Location = New System.Drawing.Point(8, 64)
        Me.btnOpenLevana.Name = "btnOpenLevana"
        Me.btnOpenLevana.Size = New System.Drawing.Size(130, 29)
        Me.btnOpenLevana.TabIndex = 111
        Me.btnOpenLevana.Text = "זמני הלבנה"
        Me.btnOpenLevana.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenLevana.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnOpenLevana.UseVisualStyleBackColor = True
        '
        'btnOpenTokachinski
        '
        Me.btnOpenTokachinski.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.btnOpenTokachinski.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOpenTokachinski.Image = My.Resources.Resources.OPEN_png1
        Me.btnOpenTokachinski.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenTokachinski.Location = New System.Drawing.Point(8, 29)
        Me.btnOpenTokachinski.Name = "btnOpenTokachinski"
        Me.btnOpenTokachinski.Size = New System.Drawing.Size(130, 29)
        Me.btnOpenTokachinski.TabIndex = 110
        Me.btnOpenTokachinski.Text = "לוח טוקצינסקי"
        Me.btnOpenTokachinski.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenTokachinski.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnOpenTokachinski.UseVisualStyleBackColor = True
        '
        'btnOpenEurope
        '
        Me.btnOpenEurope.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.btnOpenEurope.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOpenEurope.Image = My.Resources.Resources.OPEN_png1
        Me.btnOpenEurope.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenEurope.Location = New System.Drawing.Point(144, 99)
        Me.btnOpenEurope.Name = "btnOpenEurope"
        Me.btnOpenEurope.Size = New System.Drawing.Size(130, 29)
        Me.btnOpenEurope.TabIndex = 109
        Me.btnOpenEurope.Text = "לוח אירופאי"
        Me.btnOpenEurope.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenEurope.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnOpenEurope.UseVisualStyleBackColor = True
        '
        'btnOpenSefardi
        '
        Me.btnOpenSefardi.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.btnOpenSefardi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOpenSefardi.Image = My.Resources.Resources.OPEN_png1
        Me.btnOpenSefardi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenSefardi.Location = New System.Drawing.Point(144, 64)
        Me.btnOpenSefardi.Name = "btnOpenSefardi"
        Me.btnOpenSefardi.Size = New System.Drawing.Size(130, 29)
        Me.btnOpenSefardi.TabIndex = 108
        Me.btnOpenSefardi.Text = "לוח ספרדי"
        Me.btnOpenSefardi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenSefardi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnOpenSefardi.UseVisualStyleBackColor = True
        '
        'btnOpenAshkenzi
        '
        Me.btnOpenAshkenzi.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.btnOpenAshkenzi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOpenAshkenzi.Image = My.Resources.Resources.OPEN_png1
        Me.btnOpenAshkenzi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenAshkenzi.Location = New System.Drawing.Point(144, 30)
        Me.btnOpenAshkenzi.Name = "btnOpenAshkenzi"
        Me.btnOpenAshkenzi.Size = New System.Drawing.Size(130, 29)
        Me.btnOpenAshkenzi.TabIndex = 107
        Me.btnOpenAshkenzi.Text = "לוח רגיל"
        Me.btnOpenAshkenzi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenAshkenzi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnOpenAshkenzi.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(194, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(78, 19)
        Me.Label7.TabIndex = 106
        Me.Label7.Text = "שם הקובץ:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOpenOtherMetod
        '
        Me.btnOpenOtherMetod.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.btnOpenOtherMetod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOpenOtherMetod.Image = My.Resources.Resources.OPEN_png1
        Me.btnOpenOtherMetod.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenOtherMetod.Location = New System.Drawing.Point(8, 99)
        Me.btnOpenOtherMetod.Name = "btnOpenOtherMetod"
        Me.btnOpenOtherMetod.Size = New System.Drawing.Size(130, 29)
        Me.btnOpenOtherMetod.TabIndex = 103
        Me.btnOpenOtherMetod.Text = "אחר"
        Me.btnOpenOtherMetod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenOtherMetod.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnOpenOtherMetod.UseVisualStyleBackColor = True
        '
        'lblZmanimFileName
        '
        Me.lblZmanimFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.lblZmanimFileName.Location = New System.Drawing.Point(8, 136)
        Me.lblZmanimFileName.Name = "lblZmanimFileName"
        Me.lblZmanimFileName.Size = New System.Drawing.Size(266, 19)
        Me.lblZmanimFileName.TabIndex = 104
        Me.lblZmanimFileName.Text = "Zmanim File Name"
        Me.lblZmanimFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblt4
        '
        Me.lblt4.BackColor = System.Drawing.Color.Transparent
        Me.lblt4.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblt4.Font = New System.Drawing.Font("Arial", 14.0!)
        Me.lblt4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblt4.Location = New System.Drawing.Point(3, 3)
        Me.lblt4.Name = "lblt4"
        Me.lblt4.Size = New System.Drawing.Size(318, 46)
        Me.lblt4.TabIndex = 111
        Me.lblt4.Text = "שיטה הלכתית"
        Me.lblt4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(100, 286)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 27)
        Me.Label13.TabIndex = 110
        Me.Label13.Text = "תיאור היום"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDayNamePro
        '
        Me.btnDayNamePro.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.btnDayNamePro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnDayNamePro.Location = New System.Drawing.Point(19, 285)
        Me.btnDayNamePro.Name = "btnDayNamePro"
        Me.btnDayNamePro.Size = New System.Drawing.Size(75, 27)
        Me.btnDayNamePro.TabIndex = 109
        Me.btnDayNamePro.Text = "בחר"
        Me.btnDayNamePro.UseVisualStyleBackColor = True
        '
        'btnRestore
        '
        Me.btnRestore.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.btnRestore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnRestore.Image = CType(resources.GetObject("btnRestore.Image"), System.Drawing.Image)
        Me.btnRestore.Location = New System.Drawing.Point(162, 230)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(134, 28)
        Me.btnRestore.TabIndex = 107
        Me.btnRestore.Text = "שחזר שיטה"
        Me.btnRestore.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnRestore.UseVisualStyleBackColor = True
        Me.btnRestore.Visible = False
        '
        'btnEditZmanimFile
        '
        Me.btnEditZmanimFile.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.btnEditZmanimFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnEditZmanimFile.Image = CType(resources.GetObject("btnEditZmanimFile.Image"), System.Drawing.Image)
        Me.btnEditZmanimFile.Location = New System.Drawing.Point(19, 230)
        Me.btnEditZmanimFile.Name = "btnEditZmanimFile"
        Me.btnEditZmanimFile.Size = New System.Drawing.Size(134, 28)
        Me.btnEditZmanimFile.TabIndex = 105
        Me.btnEditZmanimFile.Text = "ערוך שיטה"
        Me.btnEditZmanimFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditZmanimFile.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnEditZmanimFile.UseVisualStyleBackColor = True
        '
        'tpLicense
        '
        Me.tpLicense.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpLicense.Controls.Add(Me.Label2)
        Me.tpLicense.Controls.Add(Me.txtManagerCode)
        Me.tpLicense.Controls.Add(Me.txtEmail)
        Me.tpLicense.Controls.Add(Me.lblEmail)
        Me.tpLicense.Controls.Add(Me.txtUserName)
        Me.tpLicense.Controls.Add(Me.btnCopyForm)
        Me.tpLicense.Controls.Add(Me.lblObnoLia)
        Me.tpLicense.Controls.Add(Me.btnSendMail)
        Me.tpLicense.Controls.Add(Me.btnActivate)
        Me.tpLicense.Controls.Add(Me.lblExplanation)
        Me.tpLicense.Controls.Add(Me.rbnAdvance)
        Me.tpLicense.Controls.Add(Me.rbnPremium)
        Me.tpLicense.Controls.Add(Me.rbnFree)
        Me.tpLicense.Controls.Add(Me.Label8)
        Me.tpLicense.Controls.Add(Me.txtSerialCode)
        Me.tpLicense.Controls.Add(Me.lblSerialCode)
        Me.tpLicense.Controls.Add(Me.lblUserName)
        Me.tpLicense.Controls.Add(Me.lblManagerCode)
        Me.tpLicense.ForeColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.tpLicense.Location = New System.Drawing.Point(4, 22)
        Me.tpLicense.Name = "tpLicense"
        Me.tpLicense.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLicense.Size = New System.Drawing.Size(324, 402)
        Me.tpLicense.TabIndex = 4
        Me.tpLicense.Text = "License & Updates"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(4, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(2)
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(321, 128)
        Me.Label2.TabIndex = 114
        Me.Label2.Text = "מתחילת שנת תשע""ז " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "התוכנה אינה עומדת לממ" &
    "כירה  !" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "אלא לשימוש במצב חינמי בלבד."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtManagerCode
        '
        Me.txtManagerCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.txtManagerCode.Font = New System.Drawing.Font("Miriam Fixed", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtManagerCode.ForeColor = System.Drawing.Color.Black
        Me.txtManagerCode.Location = New System.Drawing.Point(6, 135)
        Me.txtManagerCode.MaxLength = 23
        Me.txtManagerCode.Name = "txtManagerCode"
        Me.txtManagerCode.Size = New System.Drawing.Size(253, 24)
        Me.txtManagerCode.TabIndex = 100
        Me.ToolTip1.SetToolTip(Me.txtManagerCode, "קוד זה ניתן לקבל רק אצל המחבר")
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.txtEmail.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtEmail.ForeColor = System.Drawing.Color.Black
        Me.txtEmail.Location = New System.Drawing.Point(6, 74)
        Me.txtEmail.MaxLength = 40
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(226, 26)
        Me.txtEmail.TabIndex = 113
        '
        'lblEmail
        '
        Me.lblEmail.Enabled = False
        Me.lblEmail.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.lblEmail.Location = New System.Drawing.Point(189, 77)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(135, 19)
        Me.lblEmail.TabIndex = 112
        Me.lblEmail.Text = "דואר אלקטרוני"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserName
        '
        Me.txtUserName.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.txtUserName.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtUserName.ForeColor = System.Drawing.Color.Black
        Me.txtUserName.Location = New System.Drawing.Point(6, 44)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtUserName.Size = New System.Drawing.Size(226, 26)
        Me.txtUserName.TabIndex = 18
        '
        'btnCopyForm
        '
        Me.btnCopyForm.BackColor = System.Drawing.SystemColors.Control
        Me.btnCopyForm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.btnCopyForm.Location = New System.Drawing.Point(16, 294)
        Me.btnCopyForm.Name = "btnCopyForm"
        Me.btnCopyForm.Size = New System.Drawing.Size(87, 53)
        Me.btnCopyForm.TabIndex = 111
        Me.btnCopyForm.Text = "העתק טופס"
        Me.btnCopyForm.UseVisualStyleBackColor = False
        '
        'lblObnoLia
        '
        Me.lblObnoLia.BackColor = System.Drawing.Color.Transparent
        Me.lblObnoLia.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblObnoLia.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblObnoLia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblObnoLia.Location = New System.Drawing.Point(3, 3)
        Me.lblObnoLia.Name = "lblObnoLia"
        Me.lblObnoLia.Size = New System.Drawing.Size(318, 46)
        Me.lblObnoLia.TabIndex = 109
        Me.lblObnoLia.Text = "רישיון תוכנה"
        Me.lblObnoLia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSendMail
        '
        Me.btnSendMail.BackColor = System.Drawing.SystemColors.Control
        Me.btnSendMail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.btnSendMail.Location = New System.Drawing.Point(121, 294)
        Me.btnSendMail.Name = "btnSendMail"
        Me.btnSendMail.Size = New System.Drawing.Size(87, 53)
        Me.btnSendMail.TabIndex = 104
        Me.btnSendMail.Text = "שלח טופס בדוא""ל"
        Me.btnSendMail.UseVisualStyleBackColor = False
        '
        'btnActivate
        '
        Me.btnActivate.BackColor = System.Drawing.SystemColors.Control
        Me.btnActivate.Enabled = False
        Me.btnActivate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.btnActivate.Location = New System.Drawing.Point(226, 294)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(87, 53)
        Me.btnActivate.TabIndex = 27
        Me.btnActivate.Text = "עבור למצב פרמיום"
        Me.btnActivate.UseVisualStyleBackColor = False
        '
        'lblExplanation
        '
        Me.lblExplanation.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.lblExplanation.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblExplanation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblExplanation.Location = New System.Drawing.Point(3, 158)
        Me.lblExplanation.Name = "lblExplanation"
        Me.lblExplanation.Padding = New System.Windows.Forms.Padding(2)
        Me.lblExplanation.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblExplanation.Size = New System.Drawing.Size(321, 128)
        Me.lblExplanation.TabIndex = 108
        Me.lblExplanation.Text = resources.GetString("lblExplanation.Text")
        Me.lblExplanation.Visible = False
        '
        'rbnAdvance
        '
        Me.rbnAdvance.BackColor = System.Drawing.Color.Transparent
        Me.rbnAdvance.Enabled = False
        Me.rbnAdvance.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.rbnAdvance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.rbnAdvance.Location = New System.Drawing.Point(-2, 360)
        Me.rbnAdvance.Name = "rbnAdvance"
        Me.rbnAdvance.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnAdvance.Size = New System.Drawing.Size(64, 27)
        Me.rbnAdvance.TabIndex = 99
        Me.rbnAdvance.Tag = "2"
        Me.rbnAdvance.Text = "מתקדם"
        Me.rbnAdvance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnAdvance.UseVisualStyleBackColor = False
        '
        'rbnPremium
        '
        Me.rbnPremium.BackColor = System.Drawing.Color.Transparent
        Me.rbnPremium.Enabled = False
        Me.rbnPremium.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.rbnPremium.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.rbnPremium.Location = New System.Drawing.Point(73, 360)
        Me.rbnPremium.Name = "rbnPremium"
        Me.rbnPremium.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnPremium.Size = New System.Drawing.Size(63, 27)
        Me.rbnPremium.TabIndex = 98
        Me.rbnPremium.Tag = "1"
        Me.rbnPremium.Text = "פרמיום"
        Me.rbnPremium.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnPremium.UseVisualStyleBackColor = False
        '
        'rbnFree
        '
        Me.rbnFree.BackColor = System.Drawing.Color.Transparent
        Me.rbnFree.Checked = True
        Me.rbnFree.Enabled = False
        Me.rbnFree.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.rbnFree.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.rbnFree.Location = New System.Drawing.Point(153, 360)
        Me.rbnFree.Name = "rbnFree"
        Me.rbnFree.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnFree.Size = New System.Drawing.Size(56, 27)
        Me.rbnFree.TabIndex = 97
        Me.rbnFree.TabStop = True
        Me.rbnFree.Tag = "0"
        Me.rbnFree.Text = "חינמי"
        Me.rbnFree.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnFree.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(219, 363)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(97, 18)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "מצב הרשאה:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSerialCode
        '
        Me.txtSerialCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.txtSerialCode.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtSerialCode.ForeColor = System.Drawing.Color.Black
        Me.txtSerialCode.Location = New System.Drawing.Point(6, 106)
        Me.txtSerialCode.MaxLength = 40
        Me.txtSerialCode.Name = "txtSerialCode"
        Me.txtSerialCode.ReadOnly = True
        Me.txtSerialCode.Size = New System.Drawing.Size(226, 26)
        Me.txtSerialCode.TabIndex = 19
        '
        'lblSerialCode
        '
        Me.lblSerialCode.Enabled = False
        Me.lblSerialCode.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblSerialCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.lblSerialCode.Location = New System.Drawing.Point(189, 109)
        Me.lblSerialCode.Name = "lblSerialCode"
        Me.lblSerialCode.Size = New System.Drawing.Size(135, 19)
        Me.lblSerialCode.TabIndex = 17
        Me.lblSerialCode.Text = "קוד סריאלי"
        Me.lblSerialCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUserName
        '
        Me.lblUserName.Enabled = False
        Me.lblUserName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblUserName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.lblUserName.Location = New System.Drawing.Point(189, 49)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(135, 19)
        Me.lblUserName.TabIndex = 16
        Me.lblUserName.Text = "שם משתמש"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblManagerCode
        '
        Me.lblManagerCode.Enabled = False
        Me.lblManagerCode.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblManagerCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.lblManagerCode.Location = New System.Drawing.Point(189, 136)
        Me.lblManagerCode.Name = "lblManagerCode"
        Me.lblManagerCode.Size = New System.Drawing.Size(135, 19)
        Me.lblManagerCode.TabIndex = 102
        Me.lblManagerCode.Text = "קוד מפעיל"
        Me.lblManagerCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpSelectZmanim
        '
        Me.tpSelectZmanim.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpSelectZmanim.Controls.Add(Me.pnlSelectZmanim)
        Me.tpSelectZmanim.Controls.Add(Me.lblt5)
        Me.tpSelectZmanim.Location = New System.Drawing.Point(4, 22)
        Me.tpSelectZmanim.Name = "tpSelectZmanim"
        Me.tpSelectZmanim.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSelectZmanim.Size = New System.Drawing.Size(324, 402)
        Me.tpSelectZmanim.TabIndex = 5
        Me.tpSelectZmanim.Text = "Select Zmanim"
        '
        'pnlSelectZmanim
        '
        Me.pnlSelectZmanim.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlSelectZmanim.Location = New System.Drawing.Point(41, 49)
        Me.pnlSelectZmanim.Name = "pnlSelectZmanim"
        Me.pnlSelectZmanim.Size = New System.Drawing.Size(240, 313)
        Me.pnlSelectZmanim.TabIndex = 113
        '
        'lblt5
        '
        Me.lblt5.BackColor = System.Drawing.Color.Transparent
        Me.lblt5.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblt5.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblt5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblt5.Location = New System.Drawing.Point(3, 3)
        Me.lblt5.Name = "lblt5"
        Me.lblt5.Size = New System.Drawing.Size(318, 46)
        Me.lblt5.TabIndex = 112
        Me.lblt5.Text = "בחירת זמנים"
        Me.lblt5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpSummerTime
        '
        Me.tpSummerTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpSummerTime.Controls.Add(Me.lblt7)
        Me.tpSummerTime.Controls.Add(Me.rbnSummerAuto)
        Me.tpSummerTime.Controls.Add(Me.rbnSummerAlways)
        Me.tpSummerTime.Controls.Add(Me.rbnWinterAlways)
        Me.tpSummerTime.Location = New System.Drawing.Point(4, 22)
        Me.tpSummerTime.Name = "tpSummerTime"
        Me.tpSummerTime.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSummerTime.Size = New System.Drawing.Size(324, 402)
        Me.tpSummerTime.TabIndex = 6
        Me.tpSummerTime.Text = "Summer Time "
        '
        'lblt7
        '
        Me.lblt7.BackColor = System.Drawing.Color.Transparent
        Me.lblt7.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblt7.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblt7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblt7.Location = New System.Drawing.Point(3, 3)
        Me.lblt7.Name = "lblt7"
        Me.lblt7.Size = New System.Drawing.Size(318, 46)
        Me.lblt7.TabIndex = 114
        Me.lblt7.Text = "הגדרות שעון קיץ"
        Me.lblt7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbnSummerAuto
        '
        Me.rbnSummerAuto.BackColor = System.Drawing.Color.Transparent
        Me.rbnSummerAuto.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rbnSummerAuto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.rbnSummerAuto.Location = New System.Drawing.Point(93, 105)
        Me.rbnSummerAuto.Name = "rbnSummerAuto"
        Me.rbnSummerAuto.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnSummerAuto.Size = New System.Drawing.Size(132, 27)
        Me.rbnSummerAuto.TabIndex = 103
        Me.rbnSummerAuto.Tag = "2"
        Me.rbnSummerAuto.Text = "שעון קיץ אוטומטי"
        Me.rbnSummerAuto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnSummerAuto.UseVisualStyleBackColor = False
        '
        'rbnSummerAlways
        '
        Me.rbnSummerAlways.BackColor = System.Drawing.Color.Transparent
        Me.rbnSummerAlways.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rbnSummerAlways.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.rbnSummerAlways.Location = New System.Drawing.Point(93, 78)
        Me.rbnSummerAlways.Name = "rbnSummerAlways"
        Me.rbnSummerAlways.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnSummerAlways.Size = New System.Drawing.Size(132, 27)
        Me.rbnSummerAlways.TabIndex = 102
        Me.rbnSummerAlways.Tag = "1"
        Me.rbnSummerAlways.Text = "שעון קיץ תמידי"
        Me.rbnSummerAlways.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnSummerAlways.UseVisualStyleBackColor = False
        '
        'rbnWinterAlways
        '
        Me.rbnWinterAlways.BackColor = System.Drawing.Color.Transparent
        Me.rbnWinterAlways.Checked = True
        Me.rbnWinterAlways.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rbnWinterAlways.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.rbnWinterAlways.Location = New System.Drawing.Point(93, 52)
        Me.rbnWinterAlways.Name = "rbnWinterAlways"
        Me.rbnWinterAlways.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnWinterAlways.Size = New System.Drawing.Size(132, 27)
        Me.rbnWinterAlways.TabIndex = 101
        Me.rbnWinterAlways.TabStop = True
        Me.rbnWinterAlways.Tag = "0"
        Me.rbnWinterAlways.Text = "שעון חורף תמידי"
        Me.rbnWinterAlways.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnWinterAlways.UseVisualStyleBackColor = False
        '
        'TpLocation
        '
        Me.TpLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.TpLocation.Controls.Add(Me.lblComment)
        Me.TpLocation.Controls.Add(Me.btnEditLuchotChay)
        Me.TpLocation.Controls.Add(Me.lblt3)
        Me.TpLocation.Controls.Add(Me.btnGlob)
        Me.TpLocation.Location = New System.Drawing.Point(4, 22)
        Me.TpLocation.Name = "TpLocation"
        Me.TpLocation.Padding = New System.Windows.Forms.Padding(3)
        Me.TpLocation.Size = New System.Drawing.Size(324, 402)
        Me.TpLocation.TabIndex = 7
        Me.TpLocation.Text = "Location"
        '
        'lblComment
        '
        Me.lblComment.Enabled = False
        Me.lblComment.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblComment.Location = New System.Drawing.Point(10, 260)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(305, 43)
        Me.lblComment.TabIndex = 113
        Me.lblComment.Text = "בחירת מיקום גיאוגרפי היא חסרת משמעות" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "מכיוון שמוגדר מקום קבוע" &
    " בקובץ הזמנים"
        Me.lblComment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblComment.Visible = False
        '
        'btnEditLuchotChay
        '
        Me.btnEditLuchotChay.AutoSize = True
        Me.btnEditLuchotChay.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnEditLuchotChay.BackgroundImage = My.Resources.Resources.luchoschai
        Me.btnEditLuchotChay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEditLuchotChay.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnEditLuchotChay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnEditLuchotChay.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditLuchotChay.Location = New System.Drawing.Point(50, 122)
        Me.btnEditLuchotChay.Name = "btnEditLuchotChay"
        Me.btnEditLuchotChay.Size = New System.Drawing.Size(224, 114)
        Me.btnEditLuchotChay.TabIndex = 111
        Me.btnEditLuchotChay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditLuchotChay.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnEditLuchotChay.UseVisualStyleBackColor = False
        '
        'lblt3
        '
        Me.lblt3.BackColor = System.Drawing.Color.Transparent
        Me.lblt3.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblt3.Enabled = False
        Me.lblt3.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblt3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblt3.Location = New System.Drawing.Point(3, 3)
        Me.lblt3.Name = "lblt3"
        Me.lblt3.Size = New System.Drawing.Size(318, 46)
        Me.lblt3.TabIndex = 110
        Me.lblt3.Text = "מיקום גיאוגרפי"
        Me.lblt3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnGlob
        '
        Me.btnGlob.AutoSize = True
        Me.btnGlob.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnGlob.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGlob.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnGlob.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnGlob.Image = My.Resources.Resources.Globe_Png1
        Me.btnGlob.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGlob.Location = New System.Drawing.Point(50, 66)
        Me.btnGlob.Name = "btnGlob"
        Me.btnGlob.Size = New System.Drawing.Size(224, 44)
        Me.btnGlob.TabIndex = 97
        Me.btnGlob.Text = "ערוך טבלה"
        Me.btnGlob.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGlob.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnGlob.UseVisualStyleBackColor = False
        '
        'tpView_a_Accessibility
        '
        Me.tpView_a_Accessibility.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpView_a_Accessibility.Controls.Add(Me.rbnLTR)
        Me.tpView_a_Accessibility.Controls.Add(Me.lblt8)
        Me.tpView_a_Accessibility.Controls.Add(Me.rbnRTL)
        Me.tpView_a_Accessibility.Location = New System.Drawing.Point(4, 22)
        Me.tpView_a_Accessibility.Name = "tpView_a_Accessibility"
        Me.tpView_a_Accessibility.Padding = New System.Windows.Forms.Padding(3)
        Me.tpView_a_Accessibility.Size = New System.Drawing.Size(324, 402)
        Me.tpView_a_Accessibility.TabIndex = 8
        Me.tpView_a_Accessibility.Text = "View & accessibility"
        '
        'rbnLTR
        '
        Me.rbnLTR.BackColor = System.Drawing.Color.Transparent
        Me.rbnLTR.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnLTR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.rbnLTR.Location = New System.Drawing.Point(94, 89)
        Me.rbnLTR.Name = "rbnLTR"
        Me.rbnLTR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnLTR.Size = New System.Drawing.Size(128, 27)
        Me.rbnLTR.TabIndex = 2
        Me.rbnLTR.Text = "משמאל לימין"
        Me.rbnLTR.UseVisualStyleBackColor = False
        '
        'lblt8
        '
        Me.lblt8.BackColor = System.Drawing.Color.Transparent
        Me.lblt8.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblt8.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblt8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblt8.Location = New System.Drawing.Point(3, 3)
        Me.lblt8.Name = "lblt8"
        Me.lblt8.Size = New System.Drawing.Size(318, 46)
        Me.lblt8.TabIndex = 115
        Me.lblt8.Text = "כיוון הלוח"
        Me.lblt8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbnRTL
        '
        Me.rbnRTL.BackColor = System.Drawing.Color.Transparent
        Me.rbnRTL.Checked = True
        Me.rbnRTL.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnRTL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.rbnRTL.Location = New System.Drawing.Point(94, 52)
        Me.rbnRTL.Name = "rbnRTL"
        Me.rbnRTL.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnRTL.Size = New System.Drawing.Size(128, 27)
        Me.rbnRTL.TabIndex = 1
        Me.rbnRTL.TabStop = True
        Me.rbnRTL.Text = "מימין לשמאל"
        Me.rbnRTL.UseVisualStyleBackColor = False
        '
        'tpOthers
        '
        Me.tpOthers.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpOthers.Controls.Add(Me.lblDavidSofer)
        Me.tpOthers.Controls.Add(Me.lblSunrise22)
        Me.tpOthers.Controls.Add(Me.btnSunrise22)
        Me.tpOthers.Controls.Add(Me.pnlShonot)
        Me.tpOthers.Controls.Add(Me.Label1)
        Me.tpOthers.Controls.Add(Me.lnkUpdate)
        Me.tpOthers.Controls.Add(Me.lblt6)
        Me.tpOthers.Controls.Add(Me.ChkShowZmanimInCalendars)
        Me.tpOthers.Controls.Add(Me.chkShowLinesWithoutTimes)
        Me.tpOthers.Controls.Add(Me.chk_Return_Midnight_If_No_Setting)
        Me.tpOthers.Location = New System.Drawing.Point(4, 22)
        Me.tpOthers.Name = "tpOthers"
        Me.tpOthers.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOthers.Size = New System.Drawing.Size(324, 402)
        Me.tpOthers.TabIndex = 9
        Me.tpOthers.Text = "Shonot"
        '
        'lblSunrise22
        '
        Me.lblSunrise22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblSunrise22.Location = New System.Drawing.Point(94, 318)
        Me.lblSunrise22.Name = "lblSunrise22"
        Me.lblSunrise22.Size = New System.Drawing.Size(173, 34)
        Me.lblSunrise22.TabIndex = 122
        Me.lblSunrise22.Visible = False
        '
        'btnSunrise22
        '
        Me.btnSunrise22.BackColor = System.Drawing.Color.Transparent
        Me.btnSunrise22.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.btnSunrise22.Image = My.Resources.Resources.new_document
        Me.btnSunrise22.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSunrise22.Location = New System.Drawing.Point(94, 282)
        Me.btnSunrise22.Name = "btnSunrise22"
        Me.btnSunrise22.Size = New System.Drawing.Size(173, 33)
        Me.btnSunrise22.TabIndex = 121
        Me.btnSunrise22.Text = "קובץ זריחה 22"
        Me.btnSunrise22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSunrise22.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnSunrise22.UseVisualStyleBackColor = False
        '
        'pnlShonot
        '
        Me.pnlShonot.Controls.Add(Me.chkCopyColumnsNames)
        Me.pnlShonot.Controls.Add(Me.chkShowIcon)
        Me.pnlShonot.Controls.Add(Me.chkDisplayYomTov)
        Me.pnlShonot.Controls.Add(Me.chkShowAstronomyData)
        Me.pnlShonot.Controls.Add(Me.chkMainTitle)
        Me.pnlShonot.Location = New System.Drawing.Point(19, 49)
        Me.pnlShonot.Name = "pnlShonot"
        Me.pnlShonot.Size = New System.Drawing.Size(283, 141)
        Me.pnlShonot.TabIndex = 118
        '
        'chkCopyColumnsNames
        '
        Me.chkCopyColumnsNames.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkCopyColumnsNames.Location = New System.Drawing.Point(26, 66)
        Me.chkCopyColumnsNames.Name = "chkCopyColumnsNames"
        Me.chkCopyColumnsNames.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkCopyColumnsNames.Size = New System.Drawing.Size(222, 19)
        Me.chkCopyColumnsNames.TabIndex = 6
        Me.chkCopyColumnsNames.Text = "העתק כותרות הטורים"
        Me.chkCopyColumnsNames.UseVisualStyleBackColor = True
        '
        'chkShowIcon
        '
        Me.chkShowIcon.Checked = True
        Me.chkShowIcon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowIcon.Enabled = False
        Me.chkShowIcon.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkShowIcon.Location = New System.Drawing.Point(26, 116)
        Me.chkShowIcon.Name = "chkShowIcon"
        Me.chkShowIcon.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkShowIcon.Size = New System.Drawing.Size(222, 19)
        Me.chkShowIcon.TabIndex = 117
        Me.chkShowIcon.Text = "הצג אייקון בשורת המשימות"
        Me.chkShowIcon.UseVisualStyleBackColor = True
        '
        'chkDisplayYomTov
        '
        Me.chkDisplayYomTov.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkDisplayYomTov.Location = New System.Drawing.Point(26, 6)
        Me.chkDisplayYomTov.Name = "chkDisplayYomTov"
        Me.chkDisplayYomTov.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkDisplayYomTov.Size = New System.Drawing.Size(222, 19)
        Me.chkDisplayYomTov.TabIndex = 4
        Me.chkDisplayYomTov.Text = "תצוגת חגים בטבלת שבתות וחגים"
        Me.chkDisplayYomTov.UseVisualStyleBackColor = True
        '
        'chkShowAstronomyData
        '
        Me.chkShowAstronomyData.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkShowAstronomyData.Location = New System.Drawing.Point(26, 91)
        Me.chkShowAstronomyData.Name = "chkShowAstronomyData"
        Me.chkShowAstronomyData.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkShowAstronomyData.Size = New System.Drawing.Size(222, 19)
        Me.chkShowAstronomyData.TabIndex = 116
        Me.chkShowAstronomyData.Text = "הצג נתונים אסטרונומיים בלוח היומי"
        Me.chkShowAstronomyData.UseVisualStyleBackColor = True
        '
        'chkMainTitle
        '
        Me.chkMainTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkMainTitle.Location = New System.Drawing.Point(26, 36)
        Me.chkMainTitle.Name = "chkMainTitle"
        Me.chkMainTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkMainTitle.Size = New System.Drawing.Size(222, 19)
        Me.chkMainTitle.TabIndex = 5
        Me.chkMainTitle.Text = "העתק כותרת ראשית"
        Me.chkMainTitle.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.Location = New System.Drawing.Point(45, 352)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(146, 16)
        Me.Label1.TabIndex = 115
        Me.Label1.Text = "לינק להורדת עדכון לתוכנה:"
        Me.Label1.Visible = False
        '
        'lnkUpdate
        '
        Me.lnkUpdate.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.lnkUpdate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.lnkUpdate.Location = New System.Drawing.Point(52, 373)
        Me.lnkUpdate.Name = "lnkUpdate"
        Me.lnkUpdate.Size = New System.Drawing.Size(136, 25)
        Me.lnkUpdate.TabIndex = 114
        Me.lnkUpdate.TabStop = True
        Me.lnkUpdate.Text = "לחץ כאן"
        Me.lnkUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lnkUpdate.Visible = False
        '
        'lblDavidSofer
        '
        Me.lblDavidSofer.AutoSize = True
        Me.lblDavidSofer.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblDavidSofer.Location = New System.Drawing.Point(8, 290)
        Me.lblDavidSofer.Name = "lblDavidSofer"
        Me.lblDavidSofer.Text = "דוד סופר"
        '
        'lblt6
        '
        Me.lblt6.BackColor = System.Drawing.Color.Transparent
        Me.lblt6.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblt6.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblt6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblt6.Location = New System.Drawing.Point(3, 3)
        Me.lblt6.Name = "lblt6"
        Me.lblt6.Size = New System.Drawing.Size(318, 46)
        Me.lblt6.TabIndex = 113
        Me.lblt6.Text = "שונות"
        Me.lblt6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChkShowZmanimInCalendars
        '
        Me.ChkShowZmanimInCalendars.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ChkShowZmanimInCalendars.Location = New System.Drawing.Point(45, 193)
        Me.ChkShowZmanimInCalendars.Name = "ChkShowZmanimInCalendars"
        Me.ChkShowZmanimInCalendars.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ChkShowZmanimInCalendars.Size = New System.Drawing.Size(222, 19)
        Me.ChkShowZmanimInCalendars.TabIndex = 109
        Me.ChkShowZmanimInCalendars.Text = "הצג זמנים בלוחות השנה השבועיים והחודשיים"
        Me.ChkShowZmanimInCalendars.UseVisualStyleBackColor = True
        '
        'tpExport
        '
        Me.tpExport.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpExport.Controls.Add(Me.pnlExport)
        Me.tpExport.Controls.Add(Me.lblt9)
        Me.tpExport.Location = New System.Drawing.Point(4, 22)
        Me.tpExport.Name = "tpExport"
        Me.tpExport.Padding = New System.Windows.Forms.Padding(3)
        Me.tpExport.Size = New System.Drawing.Size(324, 402)
        Me.tpExport.TabIndex = 11
        Me.tpExport.Text = "Export"
        '
        'pnlExport
        '
        Me.pnlExport.Controls.Add(Me.pnlAdvanceExport)
        Me.pnlExport.Controls.Add(Me.rbnExcelFile2003)
        Me.pnlExport.Controls.Add(Me.rbnTxtFile)
        Me.pnlExport.Controls.Add(Me.btnOpenProcess)
        Me.pnlExport.Controls.Add(Me.btnExport)
        Me.pnlExport.Controls.Add(Me.lblFileName)
        Me.pnlExport.Location = New System.Drawing.Point(8, 72)
        Me.pnlExport.Name = "pnlExport"
        Me.pnlExport.Size = New System.Drawing.Size(310, 311)
        Me.pnlExport.TabIndex = 27
        '
        'pnlAdvanceExport
        '
        Me.pnlAdvanceExport.Controls.Add(Me.Label6)
        Me.pnlAdvanceExport.Controls.Add(Me.lblHebStart)
        Me.pnlAdvanceExport.Controls.Add(Me.lblHebEnd)
        Me.pnlAdvanceExport.Controls.Add(Me.Label4)
        Me.pnlAdvanceExport.Controls.Add(Me.dtpEnd)
        Me.pnlAdvanceExport.Controls.Add(Me.dtpStart)
        Me.pnlAdvanceExport.Location = New System.Drawing.Point(12, 218)
        Me.pnlAdvanceExport.Name = "pnlAdvanceExport"
        Me.pnlAdvanceExport.Size = New System.Drawing.Size(282, 70)
        Me.pnlAdvanceExport.TabIndex = 29
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label6.Location = New System.Drawing.Point(234, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(45, 33)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "תאריך סיום"
        '
        'lblHebStart
        '
        Me.lblHebStart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblHebStart.Location = New System.Drawing.Point(-14, 6)
        Me.lblHebStart.Name = "lblHebStart"
        Me.lblHebStart.Size = New System.Drawing.Size(132, 23)
        Me.lblHebStart.TabIndex = 21
        Me.lblHebStart.Text = "כט תשרי תשעא"
        Me.lblHebStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHebEnd
        '
        Me.lblHebEnd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblHebEnd.Location = New System.Drawing.Point(-12, 39)
        Me.lblHebEnd.Name = "lblHebEnd"
        Me.lblHebEnd.Size = New System.Drawing.Size(130, 23)
        Me.lblHebEnd.TabIndex = 23
        Me.lblHebEnd.Text = "כט תשרי תשעט"
        Me.lblHebEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label4.Location = New System.Drawing.Point(234, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(45, 31)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "תאריך התחלה"
        '
        'rbnExcelFile2003
        '
        Me.rbnExcelFile2003.Checked = True
        Me.rbnExcelFile2003.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.rbnExcelFile2003.Location = New System.Drawing.Point(15, 42)
        Me.rbnExcelFile2003.Name = "rbnExcelFile2003"
        Me.rbnExcelFile2003.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnExcelFile2003.Size = New System.Drawing.Size(142, 20)
        Me.rbnExcelFile2003.TabIndex = 28
        Me.rbnExcelFile2003.TabStop = True
        Me.rbnExcelFile2003.Text = "קובץ אקסל XLS"
        Me.rbnExcelFile2003.UseVisualStyleBackColor = True
        '
        'rbnTxtFile
        '
        Me.rbnTxtFile.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.rbnTxtFile.Location = New System.Drawing.Point(13, 13)
        Me.rbnTxtFile.Name = "rbnTxtFile"
        Me.rbnTxtFile.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnTxtFile.Size = New System.Drawing.Size(144, 20)
        Me.rbnTxtFile.TabIndex = 27
        Me.rbnTxtFile.TabStop = True
        Me.rbnTxtFile.Text = "קובץ טקסט"
        Me.rbnTxtFile.UseVisualStyleBackColor = True
        '
        'btnOpenProcess
        '
        Me.btnOpenProcess.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnOpenProcess.Location = New System.Drawing.Point(212, 178)
        Me.btnOpenProcess.Name = "btnOpenProcess"
        Me.btnOpenProcess.Size = New System.Drawing.Size(82, 23)
        Me.btnOpenProcess.TabIndex = 26
        Me.btnOpenProcess.Text = "פתח קובץ"
        Me.btnOpenProcess.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnExport.Location = New System.Drawing.Point(212, 13)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(82, 23)
        Me.btnExport.TabIndex = 24
        Me.btnExport.Text = "ייצא קובץ"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'lblFileName
        '
        Me.lblFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblFileName.Location = New System.Drawing.Point(12, 108)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(282, 62)
        Me.lblFileName.TabIndex = 25
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblt9
        '
        Me.lblt9.BackColor = System.Drawing.Color.Transparent
        Me.lblt9.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblt9.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblt9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblt9.Location = New System.Drawing.Point(3, 3)
        Me.lblt9.Name = "lblt9"
        Me.lblt9.Size = New System.Drawing.Size(318, 46)
        Me.lblt9.TabIndex = 18
        Me.lblt9.Text = "ייצוא נתונים"
        Me.lblt9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpIxriVo
        '
        Me.tpIxriVo.Controls.Add(Me.PictureBox5)
        Me.tpIxriVo.Controls.Add(Me.btnProspect)
        Me.tpIxriVo.Controls.Add(Me.PictureBox2)
        Me.tpIxriVo.Controls.Add(Me.btnIxriVoWebSite)
        Me.tpIxriVo.Location = New System.Drawing.Point(4, 22)
        Me.tpIxriVo.Name = "tpIxriVo"
        Me.tpIxriVo.Padding = New System.Windows.Forms.Padding(3)
        Me.tpIxriVo.Size = New System.Drawing.Size(324, 402)
        Me.tpIxriVo.TabIndex = 12
        Me.tpIxriVo.Text = "TabPage1"
        Me.tpIxriVo.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox5.Image = My.Resources.Resources.צג
        Me.PictureBox5.Location = New System.Drawing.Point(9, 12)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(308, 104)
        Me.PictureBox5.TabIndex = 8
        Me.PictureBox5.TabStop = False
        '
        'btnProspect
        '
        Me.btnProspect.BackColor = System.Drawing.Color.White
        Me.btnProspect.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.btnProspect.Image = My.Resources.Resources.new_document
        Me.btnProspect.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProspect.Location = New System.Drawing.Point(174, 339)
        Me.btnProspect.Name = "btnProspect"
        Me.btnProspect.Size = New System.Drawing.Size(143, 51)
        Me.btnProspect.TabIndex = 7
        Me.btnProspect.Text = "הצג פרוספקט"
        Me.btnProspect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProspect.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnProspect.UseVisualStyleBackColor = False
        Me.btnProspect.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(7, 135)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(310, 189)
        Me.PictureBox2.TabIndex = 6
        Me.PictureBox2.TabStop = False
        '
        'btnIxriVoWebSite
        '
        Me.btnIxriVoWebSite.BackColor = System.Drawing.Color.White
        Me.btnIxriVoWebSite.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.btnIxriVoWebSite.Image = My.Resources.Resources.explorer
        Me.btnIxriVoWebSite.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnIxriVoWebSite.Location = New System.Drawing.Point(9, 339)
        Me.btnIxriVoWebSite.Name = "btnIxriVoWebSite"
        Me.btnIxriVoWebSite.Size = New System.Drawing.Size(143, 51)
        Me.btnIxriVoWebSite.TabIndex = 5
        Me.btnIxriVoWebSite.Text = "הכנס לאתר"
        Me.btnIxriVoWebSite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIxriVoWebSite.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnIxriVoWebSite.UseVisualStyleBackColor = False
        '
        'pnlRbnOptions
        '
        Me.pnlRbnOptions.BackgroundImage = CType(resources.GetObject("pnlRbnOptions.BackgroundImage"), System.Drawing.Image)
        Me.pnlRbnOptions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlRbnOptions.Controls.Add(Me.rbnIxriVo)
        Me.pnlRbnOptions.Controls.Add(Me.rbnShonot)
        Me.pnlRbnOptions.Controls.Add(Me.rbnMethodZmanim)
        Me.pnlRbnOptions.Controls.Add(Me.rbnLocation)
        Me.pnlRbnOptions.Controls.Add(Me.rbnAbout)
        Me.pnlRbnOptions.Controls.Add(Me.rbnLicense)
        Me.pnlRbnOptions.Controls.Add(Me.rbnLanguage)
        Me.pnlRbnOptions.Controls.Add(Me.rbnView_a_Accessibility)
        Me.pnlRbnOptions.Controls.Add(Me.rbnSelectZmanim)
        Me.pnlRbnOptions.Controls.Add(Me.rbnExport)
        Me.pnlRbnOptions.Controls.Add(Me.rbnSummerTime)
        Me.pnlRbnOptions.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRbnOptions.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.pnlRbnOptions.ForeColor = System.Drawing.Color.White
        Me.pnlRbnOptions.Location = New System.Drawing.Point(330, 53)
        Me.pnlRbnOptions.Name = "pnlRbnOptions"
        Me.pnlRbnOptions.Size = New System.Drawing.Size(258, 391)
        Me.pnlRbnOptions.TabIndex = 23
        '
        'rbnIxriVo
        '
        Me.rbnIxriVo.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnIxriVo.BackgroundImage = CType(resources.GetObject("rbnIxriVo.BackgroundImage"), System.Drawing.Image)
        Me.rbnIxriVo.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.rbnIxriVo.Location = New System.Drawing.Point(3, 296)
        Me.rbnIxriVo.Name = "rbnIxriVo"
        Me.rbnIxriVo.Size = New System.Drawing.Size(256, 33)
        Me.rbnIxriVo.TabIndex = 31
        Me.rbnIxriVo.Tag = "לא גמור"
        Me.rbnIxriVo.Text = "תצוגה דיגיטלית"
        Me.rbnIxriVo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnIxriVo.UseVisualStyleBackColor = True
        Me.rbnIxriVo.Visible = False
        '
        'rbnShonot
        '
        Me.rbnShonot.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnShonot.BackgroundImage = CType(resources.GetObject("rbnShonot.BackgroundImage"), System.Drawing.Image)
        Me.rbnShonot.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.rbnShonot.Location = New System.Drawing.Point(3, 164)
        Me.rbnShonot.Name = "rbnShonot"
        Me.rbnShonot.Size = New System.Drawing.Size(256, 33)
        Me.rbnShonot.TabIndex = 29
        Me.rbnShonot.Text = "שונות"
        Me.rbnShonot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnShonot.UseVisualStyleBackColor = True
        Me.rbnShonot.Visible = False
        '
        'rbnMethodZmanim
        '
        Me.rbnMethodZmanim.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnMethodZmanim.BackgroundImage = CType(resources.GetObject("rbnMethodZmanim.BackgroundImage"), System.Drawing.Image)
        Me.rbnMethodZmanim.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.rbnMethodZmanim.Location = New System.Drawing.Point(3, 33)
        Me.rbnMethodZmanim.Name = "rbnMethodZmanim"
        Me.rbnMethodZmanim.Size = New System.Drawing.Size(256, 33)
        Me.rbnMethodZmanim.TabIndex = 20
        Me.rbnMethodZmanim.Text = "שיטה הלכתית"
        Me.rbnMethodZmanim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnMethodZmanim.UseVisualStyleBackColor = True
        Me.rbnMethodZmanim.Visible = False
        '
        'rbnLocation
        '
        Me.rbnLocation.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnLocation.BackgroundImage = CType(resources.GetObject("rbnLocation.BackgroundImage"), System.Drawing.Image)
        Me.rbnLocation.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.rbnLocation.Location = New System.Drawing.Point(3, 0)
        Me.rbnLocation.Name = "rbnLocation"
        Me.rbnLocation.Size = New System.Drawing.Size(256, 33)
        Me.rbnLocation.TabIndex = 28
        Me.rbnLocation.Text = "מיקום גיאוגרפי"
        Me.rbnLocation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnLocation.UseVisualStyleBackColor = True
        Me.rbnLocation.Visible = False
        '
        'rbnAbout
        '
        Me.rbnAbout.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnAbout.BackgroundImage = CType(resources.GetObject("rbnAbout.BackgroundImage"), System.Drawing.Image)
        Me.rbnAbout.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.rbnAbout.Location = New System.Drawing.Point(3, 197)
        Me.rbnAbout.Name = "rbnAbout"
        Me.rbnAbout.Size = New System.Drawing.Size(256, 33)
        Me.rbnAbout.TabIndex = 26
        Me.rbnAbout.Text = "אודות"
        Me.rbnAbout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnAbout.UseVisualStyleBackColor = True
        Me.rbnAbout.Visible = False
        '
        'rbnLicense
        '
        Me.rbnLicense.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnLicense.BackgroundImage = CType(resources.GetObject("rbnLicense.BackgroundImage"), System.Drawing.Image)
        Me.rbnLicense.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.rbnLicense.Location = New System.Drawing.Point(3, 131)
        Me.rbnLicense.Name = "rbnLicense"
        Me.rbnLicense.Size = New System.Drawing.Size(256, 33)
        Me.rbnLicense.TabIndex = 25
        Me.rbnLicense.Text = "רישיון תוכנה"
        Me.rbnLicense.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnLicense.UseVisualStyleBackColor = True
        Me.rbnLicense.Visible = False
        '
        'rbnLanguage
        '
        Me.rbnLanguage.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnLanguage.BackgroundImage = CType(resources.GetObject("rbnLanguage.BackgroundImage"), System.Drawing.Image)
        Me.rbnLanguage.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.rbnLanguage.Location = New System.Drawing.Point(2, 329)
        Me.rbnLanguage.Name = "rbnLanguage"
        Me.rbnLanguage.Size = New System.Drawing.Size(256, 33)
        Me.rbnLanguage.TabIndex = 24
        Me.rbnLanguage.Tag = "לא גמור"
        Me.rbnLanguage.Text = "שפת מימשק"
        Me.rbnLanguage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnLanguage.UseVisualStyleBackColor = True
        Me.rbnLanguage.Visible = False
        '
        'rbnView_a_Accessibility
        '
        Me.rbnView_a_Accessibility.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnView_a_Accessibility.BackgroundImage = CType(resources.GetObject("rbnView_a_Accessibility.BackgroundImage"), System.Drawing.Image)
        Me.rbnView_a_Accessibility.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.rbnView_a_Accessibility.Location = New System.Drawing.Point(3, 230)
        Me.rbnView_a_Accessibility.Name = "rbnView_a_Accessibility"
        Me.rbnView_a_Accessibility.Size = New System.Drawing.Size(256, 33)
        Me.rbnView_a_Accessibility.TabIndex = 23
        Me.rbnView_a_Accessibility.Tag = "לא גמור"
        Me.rbnView_a_Accessibility.Text = "כיוון הלוחות"
        Me.rbnView_a_Accessibility.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnView_a_Accessibility.UseVisualStyleBackColor = True
        Me.rbnView_a_Accessibility.Visible = False
        '
        'rbnSelectZmanim
        '
        Me.rbnSelectZmanim.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnSelectZmanim.BackgroundImage = CType(resources.GetObject("rbnSelectZmanim.BackgroundImage"), System.Drawing.Image)
        Me.rbnSelectZmanim.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.rbnSelectZmanim.Location = New System.Drawing.Point(3, 66)
        Me.rbnSelectZmanim.Name = "rbnSelectZmanim"
        Me.rbnSelectZmanim.Size = New System.Drawing.Size(256, 33)
        Me.rbnSelectZmanim.TabIndex = 22
        Me.rbnSelectZmanim.Text = "בחירת זמנים"
        Me.rbnSelectZmanim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnSelectZmanim.UseVisualStyleBackColor = True
        Me.rbnSelectZmanim.Visible = False
        '
        'rbnExport
        '
        Me.rbnExport.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnExport.BackgroundImage = CType(resources.GetObject("rbnExport.BackgroundImage"), System.Drawing.Image)
        Me.rbnExport.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.rbnExport.Location = New System.Drawing.Point(3, 264)
        Me.rbnExport.Name = "rbnExport"
        Me.rbnExport.Size = New System.Drawing.Size(256, 33)
        Me.rbnExport.TabIndex = 19
        Me.rbnExport.Tag = ""
        Me.rbnExport.Text = "ייצוא נתונים"
        Me.rbnExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnExport.UseVisualStyleBackColor = True
        Me.rbnExport.Visible = False
        '
        'rbnSummerTime
        '
        Me.rbnSummerTime.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnSummerTime.BackgroundImage = CType(resources.GetObject("rbnSummerTime.BackgroundImage"), System.Drawing.Image)
        Me.rbnSummerTime.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.rbnSummerTime.Location = New System.Drawing.Point(3, 99)
        Me.rbnSummerTime.Name = "rbnSummerTime"
        Me.rbnSummerTime.Size = New System.Drawing.Size(256, 33)
        Me.rbnSummerTime.TabIndex = 27
        Me.rbnSummerTime.Text = "הגדרות שעון קיץ"
        Me.rbnSummerTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbnSummerTime.UseVisualStyleBackColor = True
        Me.rbnSummerTime.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.BtnOK)
        Me.Panel1.Controls.Add(Me.lblAdvanceOptions)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(588, 53)
        Me.Panel1.TabIndex = 24
        '
        'BtnOK
        '
        Me.BtnOK.BackColor = System.Drawing.Color.Transparent
        Me.BtnOK.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.BtnOK.Location = New System.Drawing.Point(10, 12)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(81, 28)
        Me.BtnOK.TabIndex = 22
        Me.BtnOK.Text = "Close"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'lblAdvanceOptions
        '
        Me.lblAdvanceOptions.BackColor = System.Drawing.Color.Transparent
        Me.lblAdvanceOptions.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblAdvanceOptions.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdvanceOptions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.lblAdvanceOptions.Location = New System.Drawing.Point(301, 0)
        Me.lblAdvanceOptions.Name = "lblAdvanceOptions"
        Me.lblAdvanceOptions.Size = New System.Drawing.Size(287, 53)
        Me.lblAdvanceOptions.TabIndex = 21
        Me.lblAdvanceOptions.Text = "אפשרויות מתקדמות"
        Me.lblAdvanceOptions.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkShowLinesWithoutTimes
        '
        Me.chkShowLinesWithoutTimes.Checked = My.MySettings.Default.ShowLinesWithoutTimes
        Me.chkShowLinesWithoutTimes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowLinesWithoutTimes.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "ShowLinesWithoutTimes", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkShowLinesWithoutTimes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkShowLinesWithoutTimes.Location = New System.Drawing.Point(45, 246)
        Me.chkShowLinesWithoutTimes.Name = "chkShowLinesWithoutTimes"
        Me.chkShowLinesWithoutTimes.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkShowLinesWithoutTimes.Size = New System.Drawing.Size(222, 19)
        Me.chkShowLinesWithoutTimes.TabIndex = 120
        Me.chkShowLinesWithoutTimes.Text = "מציג שורות ללא זמנים"
        Me.chkShowLinesWithoutTimes.UseVisualStyleBackColor = True
        '
        'chk_Return_Midnight_If_No_Setting
        '
        Me.chk_Return_Midnight_If_No_Setting.Checked = My.MySettings.Default.Return_Midnight_If_No_Setting
        Me.chk_Return_Midnight_If_No_Setting.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Return_Midnight_If_No_Setting.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "Return_Midnight_If_No_Setting", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk_Return_Midnight_If_No_Setting.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chk_Return_Midnight_If_No_Setting.Location = New System.Drawing.Point(45, 222)
        Me.chk_Return_Midnight_If_No_Setting.Name = "chk_Return_Midnight_If_No_Setting"
        Me.chk_Return_Midnight_If_No_Setting.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chk_Return_Midnight_If_No_Setting.Size = New System.Drawing.Size(222, 19)
        Me.chk_Return_Midnight_If_No_Setting.TabIndex = 119
        Me.chk_Return_Midnight_If_No_Setting.Text = "מחזיר את שעת חצות אם אין שקיעה"
        Me.chk_Return_Midnight_If_No_Setting.UseVisualStyleBackColor = True
        '
        'dtpEnd
        '
        Me.dtpEnd.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ExportEndDate", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpEnd.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.dtpEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEnd.Location = New System.Drawing.Point(115, 39)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.Size = New System.Drawing.Size(113, 23)
        Me.dtpEnd.TabIndex = 1
        Me.dtpEnd.Value = My.MySettings.Default.ExportEndDate
        '
        'dtpStart
        '
        Me.dtpStart.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ExportStartDate", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpStart.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStart.Location = New System.Drawing.Point(115, 6)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.Size = New System.Drawing.Size(113, 23)
        Me.dtpStart.TabIndex = 0
        Me.dtpStart.Value = My.MySettings.Default.ExportStartDate
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(588, 444)
        Me.Controls.Add(Me.pnlRbnOptions)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Tc1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.Text = "אפשרויות מתקדמות"
        Me.pnlLanguage.ResumeLayout(False)
        Me.pnlLanguage.PerformLayout()
        Me.Tc1.ResumeLayout(False)
        Me.tpAbout.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpInterface.ResumeLayout(False)
        Me.tpMethod.ResumeLayout(False)
        Me.pnlOtherMethod.ResumeLayout(False)
        Me.tpLicense.ResumeLayout(False)
        Me.tpLicense.PerformLayout()
        Me.tpSelectZmanim.ResumeLayout(False)
        Me.tpSummerTime.ResumeLayout(False)
        Me.TpLocation.ResumeLayout(False)
        Me.TpLocation.PerformLayout()
        Me.tpView_a_Accessibility.ResumeLayout(False)
        Me.tpOthers.ResumeLayout(False)
        Me.tpOthers.PerformLayout()
        Me.pnlShonot.ResumeLayout(False)
        Me.tpExport.ResumeLayout(False)
        Me.pnlExport.ResumeLayout(False)
        Me.pnlAdvanceExport.ResumeLayout(False)
        Me.tpIxriVo.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRbnOptions.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
