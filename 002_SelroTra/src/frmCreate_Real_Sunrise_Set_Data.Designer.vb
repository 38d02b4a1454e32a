Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreate_Real_Sunrise_Set_Data
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreate_Real_Sunrise_Set_Data))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbPaste = New System.Windows.Forms.ToolStripButton()
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscbSelectYear = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbTypeWebAddress = New System.Windows.Forms.ToolStripButton()
        Me.tscbLocations = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tscbZmanType = New System.Windows.Forms.ToolStripComboBox()
        Me.tstxtAddress = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbConsiderSummerTime = New System.Windows.Forms.ToolStripButton()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.chkRightToLeft = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbClear, Me.tsbOpen, Me.tsbSave, Me.tsbPaste, Me.tsbCopy, Me.ToolStripLabel1, Me.tscbSelectYear, Me.ToolStripLabel2, Me.tsbTypeWebAddress, Me.tscbLocations, Me.ToolStripLabel3, Me.tscbZmanType, Me.tstxtAddress, Me.tsbConsiderSummerTime})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1117, 36)
        Me.ToolStrip1.TabIndex = 72
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbOK
        '
        Me.tsbOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsbOK.Image = My.Resources.Resources.go_previous_rtl
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(42, 33)
        Me.tsbOK.Text = "OK"
        Me.tsbOK.ToolTipText = "Save Database & Close"
        '
        'tsbClear
        '
        Me.tsbClear.Image = CType(resources.GetObject("tsbClear.Image"), System.Drawing.Image)
        Me.tsbClear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClear.Name = "tsbClear"
        Me.tsbClear.Size = New System.Drawing.Size(54, 33)
        Me.tsbClear.Text = "Clear"
        Me.tsbClear.ToolTipText = "New Zmanim Database "
        Me.tsbClear.Visible = False
        '
        'tsbOpen
        '
        Me.tsbOpen.Image = CType(resources.GetObject("tsbOpen.Image"), System.Drawing.Image)
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Size = New System.Drawing.Size(56, 33)
        Me.tsbOpen.Text = "Open"
        Me.tsbOpen.ToolTipText = "Open Database"
        '
        'tsbSave
        '
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(51, 33)
        Me.tsbSave.Text = "Save"
        Me.tsbSave.ToolTipText = "Save Database"
        '
        'tsbPaste
        '
        Me.tsbPaste.Enabled = False
        Me.tsbPaste.Image = CType(resources.GetObject("tsbPaste.Image"), System.Drawing.Image)
        Me.tsbPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPaste.Name = "tsbPaste"
        Me.tsbPaste.Size = New System.Drawing.Size(55, 33)
        Me.tsbPaste.Text = "&Paste"
        Me.tsbPaste.Visible = False
        '
        'tsbCopy
        '
        Me.tsbCopy.Image = CType(resources.GetObject("tsbCopy.Image"), System.Drawing.Image)
        Me.tsbCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(55, 33)
        Me.tsbCopy.Text = "&Copy"
        Me.tsbCopy.Visible = False
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel1.Image = My.Resources.Resources.calendar1
        Me.ToolStripLabel1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(16, 33)
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'tscbSelectYear
        '
        Me.tscbSelectYear.AutoSize = False
        Me.tscbSelectYear.Items.AddRange(New Object() {"None", "5768", "5769", "5770", "5771", "5772", "5773", "5774", "5775", "5776", "5777", "5778", "5779", "5780", "5781", "5782", "5783", "5784"})
        Me.tscbSelectYear.Name = "tscbSelectYear"
        Me.tscbSelectYear.Size = New System.Drawing.Size(60, 23)
        Me.tscbSelectYear.Text = "None"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel2.Image = My.Resources.Resources.Glob
        Me.ToolStripLabel2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(27, 33)
        Me.ToolStripLabel2.Text = "ToolStripLabel1"
        '
        'tsbTypeWebAddress
        '
        Me.tsbTypeWebAddress.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbTypeWebAddress.Image = CType(resources.GetObject("tsbTypeWebAddress.Image"), System.Drawing.Image)
        Me.tsbTypeWebAddress.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTypeWebAddress.Name = "tsbTypeWebAddress"
        Me.tsbTypeWebAddress.Size = New System.Drawing.Size(107, 33)
        Me.tsbTypeWebAddress.Text = "Type Web Address"
        '
        'tscbLocations
        '
        Me.tscbLocations.AutoSize = False
        Me.tscbLocations.Items.AddRange(New Object() {"אבן_יהודה", "אבני_איתן", "אבני_חפץ", "אדרת", "אופקים", "אור_הגנוז", "אור_יהודה-רמת_פינקס-נווה_אפרים", "אור_עקיבא", "אורה", "אחוזם", "אחיטוב", "אחיסמך", "אחיעזר-יגל", "אילת", "איתמר", "איתן", "איתנים", "אל_פרידיס", "אלון_מורה", "אלון_שבות", "אלוני_הבשן", "אליכין-חרב_לאת-כפר_הרא''ה", "אליפלט", "אלעד-מזור", "אלעזר", "אלפי_מנשה", "אלקנה", "אמציה", "אפרתה", "אריאל", "אשדוד", "אשכול", "אשקלון", "אשתאול", "באר_טוביה", "באר_יעקב", "באר_שבע", "בארות_יצחק", "בורגתה", "ביה''כ_אוהל_נחום", "ביריה", "בית_אל", "בית_אריה", "בית_גמליאל", "בית_דגן", "בית_הלל", "בית_הגדי", "בית_חלקיה", "בית_חרון", "בית_יהושע", "בית_יוסף", "בית_מאיר", "בית_עוזיאל", "בית_רמון", "בית_שאן", "בית_שמש", "ביתר_עלית", "בן_זכאי", "בני_ברק", "בני_ברק-רמת_גן-גבעתיים", "בני_דרום", "בני_עטרות", "בני_עיש", "בני_ראם", "בנימינה", "בסיס_חיל_האוויר_רמון", "ברוש", "ברכה", "ברכיה-הודיה", "ברק", "ברקן-בית_אב''א", "ברקת", "בת_עין_ב'", "בת_שלמה", "גאלי_תימן", "גבע_בינימין", "גבעולים-מלילות", "גבעת_וושינגטון", "גבעת_זאב", "גבעת_זאב_אגן_האיילות", "גבעת_יערים", "גבעת_יצהר", "גבעת_עדה", "גדרה", "גוש_דן", "גוש_חספין", "גילת", "גמזו", "גן_יבנה", "גנתון", "גפן", "גתית", "דובב", "דימונה", "דלב", "דלתון", "הושעיה", "הזורעים", "הרצליה_א'-כפר_שמריהו", "הרצליה_ב'-רמת_השרון", "וורד_יריחו", "זבדיאל", "זכרון_יעקב", "זנוח", "זרועה", "זרחיה", "חברון-קרית_ארבע", "חגי", "חדיד", "חדרה", "חוות_השומר", "חוף_כינר", "חופית", "חזון", "חיפה", "חלמיש", "חמד", "חמת_גדר", "חסן", "חפץ_חיים", "חצור_הגלילית-ראש_פנה", "חריש", "חרמש", "חרשה", "חשמונאים", "טבריה", "טבריה-טבריה_עילית", "טירת_יהודה", "טירת_כרמל", "טירת_צבי", "טלז-םטון-בלי_ניכוי", "טלז_סטון", "טלמון", "טנא", "טפחות", "יבנאל", "יבנה", "יד_בנימין", "יד_רמב''ם", "יונתן", "יושיביה", "יטבתה", "יסוד_המעלה", "יסודות", "יערה", "יצהר", "יקיר", "יקנעם", "ירוחם", "ירושלים", "ישעי", "כוכב_השחר", "כוכב_יאיר", "כלנית", "כסלון", "כפר_אדומים", "כפר_גדעון", "כפר_וורדים", "כפר_זיתים", "כפר_חב''ד", "כפר_חנניה", "כפר_חסידים-רכסים", "כפר_יונה", "כפר_יעבץ-עזריאל", "כפר_מנחם", "כפר_סירקין", "כפר_עציון", "כפר_ראש_הנקרה", "כפר_שמאי", "כפר_תבור", "כפר_תפוח", "כרם_בן_זמרה", "כרמי_צור", "כרמיאל", "כרמל", "לביא", "לוד", "נמל_תעופה_בן_גוריון_בלוד", "לכיש", "מבוא_דתן", "מבוא_חורון", "מבוא_מודיעים", "מבשרת_ציון", "מבשרת_ציון-מעוז_ציון-מוצא_עלית", "מגדים", "מגדל_העמק", "מגדל_עז", "מגדלים", "מודיעין", "מוצא", "מוצא_עלית", "מורשת", "מזור-מושב", "מזכרת_בתיה", "מחולה", "מחנה_יתיר", "מחסיה", "מטולה", "מטולה_הר_צפיה", "מטע", "מיצד", "מירב", "מירון", "מיתר", "מכבים", "מלכישע", "מנוף", "מנחמיה", "מעוז_ציון", "מעון", "מעלה_אדומים-מצפה_נבו", "מעלה_אפריים", "מעלה_גלבוע", "מעלה_לבונה", "מעלה_מכמש", "מעלה_עמוס", "מעלה_שמרון", "מעלות_תרשיחה", "מצדה_(חרבות)", "מצדות_יהודה", "מצפה_יריחו", "מצפה_נבו", "מצפה_רמון", "מרכז_שפירא", "משגב", "משואות_יצחק", "משמר_הירדן", "מתתיהו", "נהריה", "נווה_דניאל", "נווה_יעקב", "נועם", "נוקדים", "נחושה", "נחליאל", "נחלים", "נחם", "נטר", "ניל''י", "ניר-גלים", "ניר_עציון", "נירית", "נמל_תעופה_בן_גוריון", "נס_הרים", "נס_ציונה", "נעלה", "נצר_חזני", "נצרת_עלית", "נריה", "נתיבות", "נתניה", "סוסיא", "סעד", "עגור", "עומר", "עזריקם", "עין_אילה", "עין_בוקק", "עין_גב", "עין_גדי_(קיבוץ)", "עין_הנציב", "עין_יעקב", "עין_צורים", "עינב", "עכו", "עלומים", "עלי", "עלמה", "עלמון", "עמונה", "עמנואל", "עמקה", "עפולה", "עפרה", "עץ_אפרים", "עצם", "ערד", "עתלית", "עתניאל", "פדואל", "פוריה_נווה_עובד", "פוריה_עלית", "פורת", "פטיש", "פני_חבר", "פסגות", "פעמי_תש''ז", "פקיעין_חדשה", "פרדס_חנה", "פתח_תקווה", "צאלים", "צור_הדסה", "צוריאל", "צופין", "ציפורי", "צפריה", "צפת", "קבוצת_יבנה", "קבר_יוסף-שכם", "קבר_רבי_מאיר_בעל_הנס", "קבר_רחל-בית_לחם", "קבר_שמואל_הנביא", "קדומים", "קדימה", "קוממיות", "קיסריה", "קצרין", "קרית_אונו-סביון-יהוד", "קרית_אתא", "קרית_גת", "קרית_טבעון", "קרית_ים-מוצקין-ביאליק", "קרית_יערים", "קרית_מלאכי", "קרית_נטפים", "קרית_ספר", "קרית_ספר_מגדל_המים", "קרית_ענבים", "קרית_עקרון", "קרית_שמונה", "קרני_שמרון", "קשת", "ראש_העין", "ראש_פנה-חצור_הגלילית", "ראש_צורים", "ראשון_לציון-נחלת_יהודה", "רבבה", "רווחה", "רוויה", "רחוב", "רחובות", "רימונים", "רמלה", "רמת_בית_שמש", "רמת_בית_שמש_ובית_שמש", "רמת_ישי", "רמת_מגשימים", "רמת_מטרד", "רמת_רזיאל", "רעות", "רעננה-כפר_סבא", "שא_נור", "שאר_ישוב", "שבות_רחל", "שבי_שמרון", "שבלים", "שגב", "שדה_אילן", "שדה_אליהו", "שדה_יעקב", "שדה_תרומות", "שדי_חמד", "שדמות_מחולה", "שדרות", "שהם", "שוקדה", "שילה", "שכונת_רמות_בירושלים", "שלווה", "שלוחות", "שלומי", "שמעה", "שעלבים", "שערי_אברהם", "שערי_תקווה", "שרשרת", "תושיה-כפר_מימון", "תירוש", "תל_אביב-בת_ים-חולון", "תל_ציון-כוכב_יעקב", "תעוז", "תפרח", "תקומה", "תקוע", "תרום"})
        Me.tscbLocations.Name = "tscbLocations"
        Me.tscbLocations.Size = New System.Drawing.Size(160, 23)
        Me.tscbLocations.Text = "None"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.AutoSize = False
        Me.ToolStripLabel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel3.Image = My.Resources.Resources._56_sunrise
        Me.ToolStripLabel3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(32, 56)
        Me.ToolStripLabel3.Text = "ToolStripLabel1"
        '
        'tscbZmanType
        '
        Me.tscbZmanType.AutoSize = False
        Me.tscbZmanType.Items.AddRange(New Object() {"Sunrise", "Sunset"})
        Me.tscbZmanType.Name = "tscbZmanType"
        Me.tscbZmanType.Size = New System.Drawing.Size(80, 23)
        Me.tscbZmanType.Text = "Sunrise"
        '
        'tstxtAddress
        '
        Me.tstxtAddress.AutoSize = False
        Me.tstxtAddress.Name = "tstxtAddress"
        Me.tstxtAddress.Size = New System.Drawing.Size(100, 25)
        Me.tstxtAddress.Visible = False
        '
        'tsbConsiderSummerTime
        '
        Me.tsbConsiderSummerTime.Checked = True
        Me.tsbConsiderSummerTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbConsiderSummerTime.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbConsiderSummerTime.Image = CType(resources.GetObject("tsbConsiderSummerTime.Image"), System.Drawing.Image)
        Me.tsbConsiderSummerTime.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConsiderSummerTime.Name = "tsbConsiderSummerTime"
        Me.tsbConsiderSummerTime.Size = New System.Drawing.Size(31, 33)
        Me.tsbConsiderSummerTime.Text = "CST"
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg1.Location = New System.Drawing.Point(3, 3)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1103, 678)
        Me.dg1.TabIndex = 73
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 36)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1117, 710)
        Me.TabControl1.TabIndex = 74
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dg1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1109, 684)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Yearly Sunrise"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.WebBrowser1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1109, 684)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Explorer"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1103, 678)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.Url = New System.Uri("http://212.235.47.184/webpub/ChaiYisroel.asp", System.UriKind.Absolute)
        '
        'chkRightToLeft
        '
        Me.chkRightToLeft.AutoSize = True
        Me.chkRightToLeft.Checked = True
        Me.chkRightToLeft.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRightToLeft.Location = New System.Drawing.Point(925, 2)
        Me.chkRightToLeft.Name = "chkRightToLeft"
        Me.chkRightToLeft.Size = New System.Drawing.Size(88, 17)
        Me.chkRightToLeft.TabIndex = 74
        Me.chkRightToLeft.Text = "Right To Left"
        Me.chkRightToLeft.UseVisualStyleBackColor = True
        '
        'frmCreate_Real_Sunrise_Set_Data
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1117, 746)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.chkRightToLeft)
        Me.Name = "frmCreate_Real_Sunrise_Set_Data"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Create real Sunrise File"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsbOK As ToolStripButton
    Friend WithEvents tsbClear As ToolStripButton
    Friend WithEvents tsbOpen As ToolStripButton
    Public WithEvents tsbSave As ToolStripButton
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents dg1 As DataGridView
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents tsbPaste As ToolStripButton
    Friend WithEvents tscbSelectYear As ToolStripComboBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents tstxtAddress As ToolStripTextBox
    Friend WithEvents chkRightToLeft As CheckBox
    Friend WithEvents tsbCopy As ToolStripButton
    Friend WithEvents tscbLocations As ToolStripComboBox
    Friend WithEvents tscbZmanType As ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents tsbTypeWebAddress As ToolStripButton
    Friend WithEvents tsbConsiderSummerTime As ToolStripButton
End Class
