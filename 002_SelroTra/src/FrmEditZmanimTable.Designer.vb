Partial Class FrmEditZmanimTable
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEditZmanimTable))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbApply = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbView = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAddZman = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDeleteZman = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSaveAs = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPaste = New System.Windows.Forms.ToolStripButton()
        Me.lblTimeName = New System.Windows.Forms.Label()
        Me.txtZmanName = New System.Windows.Forms.TextBox()
        Me.txtRelativeHoursAddition = New System.Windows.Forms.TextBox()
        Me.lblRelativeHours = New System.Windows.Forms.Label()
        Me.lblMinutesAddition = New System.Windows.Forms.Label()
        Me.txtFixedMinutesAddition = New System.Windows.Forms.TextBox()
        Me.grpRelativeHour = New System.Windows.Forms.GroupBox()
        Me.txtEndTimeView = New System.Windows.Forms.TextBox()
        Me.txtStartTimeView = New System.Windows.Forms.TextBox()
        Me.lblRelHoursForDay = New System.Windows.Forms.Label()
        Me.lblEndTime = New System.Windows.Forms.Label()
        Me.lblStartTime = New System.Windows.Forms.Label()
        Me.txtEndTime = New System.Windows.Forms.TextBox()
        Me.txtStartTime = New System.Windows.Forms.TextBox()
        Me.nudRelHoursForDay = New System.Windows.Forms.NumericUpDown()
        Me.btnEditEndTime = New System.Windows.Forms.Button()
        Me.btnEditStartTime = New System.Windows.Forms.Button()
        Me.btnSetDefault = New System.Windows.Forms.Button()
        Me.btnGetDefault = New System.Windows.Forms.Button()
        Me.lblBaseTime = New System.Windows.Forms.Label()
        Me.btnEditBaseTime = New System.Windows.Forms.Button()
        Me.txtBaseTime = New System.Windows.Forms.TextBox()
        Me.grpLocation = New System.Windows.Forms.GroupBox()
        Me.btnEditLocation = New System.Windows.Forms.Button()
        Me.chkSpecialLocation = New System.Windows.Forms.CheckBox()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.txtRegion = New System.Windows.Forms.TextBox()
        Me.grpProperties = New System.Windows.Forms.GroupBox()
        Me.cmbLang = New System.Windows.Forms.ComboBox()
        Me.lblRoundRule = New System.Windows.Forms.Label()
        Me.chkSubtractMinutesByPlaceDT = New System.Windows.Forms.CheckBox()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.btnMoveUp = New System.Windows.Forms.Button()
        Me.lblFrom_1_to_7 = New System.Windows.Forms.Label()
        Me.btnMoveDown = New System.Windows.Forms.Button()
        Me.chkFrom_1_to_7 = New System.Windows.Forms.CheckBox()
        Me.btnDetails = New System.Windows.Forms.Button()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.txtDetails = New System.Windows.Forms.TextBox()
        Me.txtBaseTimeView = New System.Windows.Forms.TextBox()
        Me.lblDisplayOption = New System.Windows.Forms.Label()
        Me.btnViewOption = New System.Windows.Forms.Button()
        Me.txtViewOption = New System.Windows.Forms.TextBox()
        Me.grpSpecialDay = New System.Windows.Forms.GroupBox()
        Me.lblEarliest = New System.Windows.Forms.Label()
        Me.chkEarliest = New System.Windows.Forms.CheckBox()
        Me.cmbSpecialDay = New System.Windows.Forms.ComboBox()
        Me.lblSpecialDay = New System.Windows.Forms.Label()
        Me.grpTodayTommorow = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkFilterByRealZman = New System.Windows.Forms.CheckBox()
        Me.lblDisplay = New System.Windows.Forms.Label()
        Me.chkDisplay = New System.Windows.Forms.CheckBox()
        Me.CmbSpDayTomorrow = New System.Windows.Forms.ComboBox()
        Me.CmbSpDayToday = New System.Windows.Forms.ComboBox()
        Me.lblToday = New System.Windows.Forms.Label()
        Me.lblTommorow = New System.Windows.Forms.Label()
        Me.lblZmanimList = New System.Windows.Forms.Label()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.pnlLocation = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlMoladotTimeMode = New System.Windows.Forms.Panel()
        Me.rbnFixed = New System.Windows.Forms.RadioButton()
        Me.rbnTokachinsky = New System.Windows.Forms.RadioButton()
        Me.cmbSelectionMode = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstZmanim = New System.Windows.Forms.ListBox()
        Me.chkSpecialAlt = New System.Windows.Forms.CheckBox()
        Me.chkShortTimeString = New System.Windows.Forms.CheckBox()
        Me.chkConsiderSunDistance = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1.SuspendLayout()
        Me.grpRelativeHour.SuspendLayout()
        CType(Me.nudRelHoursForDay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLocation.SuspendLayout()
        Me.grpProperties.SuspendLayout()
        Me.grpSpecialDay.SuspendLayout()
        Me.grpTodayTommorow.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlMoladotTimeMode.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.ToolStripSeparator10, Me.tsbApply, Me.ToolStripSeparator2, Me.tsbView, Me.ToolStripSeparator3, Me.tsbAddZman, Me.ToolStripSeparator4, Me.tsbDeleteZman, Me.ToolStripSeparator5, Me.tsbNew, Me.ToolStripSeparator7, Me.tsbOpen, Me.ToolStripSeparator8, Me.tsbSave, Me.ToolStripSeparator9, Me.tsbSaveAs, Me.ToolStripSeparator1, Me.tsbCopy, Me.ToolStripSeparator6, Me.tsbPaste})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(687, 25)
        Me.ToolStrip1.TabIndex = 71
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbOK
        '
        Me.tsbOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.tsbOK.Image = CType(resources.GetObject("tsbOK.Image"), System.Drawing.Image)
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(28, 22)
        Me.tsbOK.Text = "OK"
        Me.tsbOK.ToolTipText = "Save Database & Close"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'tsbApply
        '
        Me.tsbApply.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.tsbApply.Image = CType(resources.GetObject("tsbApply.Image"), System.Drawing.Image)
        Me.tsbApply.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbApply.Name = "tsbApply"
        Me.tsbApply.Size = New System.Drawing.Size(40, 22)
        Me.tsbApply.Text = "Apply"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbView
        '
        Me.tsbView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.tsbView.Image = CType(resources.GetObject("tsbView.Image"), System.Drawing.Image)
        Me.tsbView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbView.Name = "tsbView"
        Me.tsbView.Size = New System.Drawing.Size(37, 22)
        Me.tsbView.Text = "View"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbAddZman
        '
        Me.tsbAddZman.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.tsbAddZman.Image = CType(resources.GetObject("tsbAddZman.Image"), System.Drawing.Image)
        Me.tsbAddZman.ImageTransparentColor = System.Drawing.Color.White
        Me.tsbAddZman.Name = "tsbAddZman"
        Me.tsbAddZman.Size = New System.Drawing.Size(48, 22)
        Me.tsbAddZman.Text = "Add"
        Me.tsbAddZman.ToolTipText = "Add New Zman"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDeleteZman
        '
        Me.tsbDeleteZman.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.tsbDeleteZman.Image = CType(resources.GetObject("tsbDeleteZman.Image"), System.Drawing.Image)
        Me.tsbDeleteZman.Name = "tsbDeleteZman"
        Me.tsbDeleteZman.RightToLeftAutoMirrorImage = True
        Me.tsbDeleteZman.Size = New System.Drawing.Size(49, 22)
        Me.tsbDeleteZman.Text = "Del."
        Me.tsbDeleteZman.ToolTipText = "Delete Zman"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tsbNew
        '
        Me.tsbNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.tsbNew.Image = CType(resources.GetObject("tsbNew.Image"), System.Drawing.Image)
        Me.tsbNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(52, 22)
        Me.tsbNew.Text = "New"
        Me.tsbNew.ToolTipText = "New Zmanim Database "
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'tsbOpen
        '
        Me.tsbOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.tsbOpen.Image = CType(resources.GetObject("tsbOpen.Image"), System.Drawing.Image)
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Size = New System.Drawing.Size(57, 22)
        Me.tsbOpen.Text = "Open"
        Me.tsbOpen.ToolTipText = "Open Database"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'tsbSave
        '
        Me.tsbSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(54, 22)
        Me.tsbSave.Text = "Save"
        Me.tsbSave.ToolTipText = "Save Database"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'tsbSaveAs
        '
        Me.tsbSaveAs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.tsbSaveAs.Image = CType(resources.GetObject("tsbSaveAs.Image"), System.Drawing.Image)
        Me.tsbSaveAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAs.Name = "tsbSaveAs"
        Me.tsbSaveAs.Size = New System.Drawing.Size(70, 22)
        Me.tsbSaveAs.Text = "Save as"
        Me.tsbSaveAs.ToolTipText = "Save Database as"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator1.Visible = False
        '
        'tsbCopy
        '
        Me.tsbCopy.Image = CType(resources.GetObject("tsbCopy.Image"), System.Drawing.Image)
        Me.tsbCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(55, 22)
        Me.tsbCopy.Text = "&Copy"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'tsbPaste
        '
        Me.tsbPaste.Image = CType(resources.GetObject("tsbPaste.Image"), System.Drawing.Image)
        Me.tsbPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPaste.Name = "tsbPaste"
        Me.tsbPaste.Size = New System.Drawing.Size(55, 22)
        Me.tsbPaste.Text = "&Paste"
        '
        'lblTimeName
        '
        Me.lblTimeName.Location = New System.Drawing.Point(10, 16)
        Me.lblTimeName.Name = "lblTimeName"
        Me.lblTimeName.Size = New System.Drawing.Size(121, 23)
        Me.lblTimeName.TabIndex = 73
        Me.lblTimeName.Text = "Time Name"
        Me.lblTimeName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtZmanName
        '
        Me.txtZmanName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtZmanName.Location = New System.Drawing.Point(152, 16)
        Me.txtZmanName.Name = "txtZmanName"
        Me.txtZmanName.Size = New System.Drawing.Size(199, 26)
        Me.txtZmanName.TabIndex = 0
        Me.txtZmanName.Text = "dasd"
        '
        'txtRelativeHoursAddition
        '
        Me.txtRelativeHoursAddition.Location = New System.Drawing.Point(151, 191)
        Me.txtRelativeHoursAddition.Name = "txtRelativeHoursAddition"
        Me.txtRelativeHoursAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRelativeHoursAddition.Size = New System.Drawing.Size(83, 21)
        Me.txtRelativeHoursAddition.TabIndex = 9
        '
        'lblRelativeHours
        '
        Me.lblRelativeHours.Location = New System.Drawing.Point(7, 191)
        Me.lblRelativeHours.Name = "lblRelativeHours"
        Me.lblRelativeHours.Size = New System.Drawing.Size(141, 21)
        Me.lblRelativeHours.TabIndex = 76
        Me.lblRelativeHours.Text = "Relative Hours Addition"
        Me.lblRelativeHours.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMinutesAddition
        '
        Me.lblMinutesAddition.Location = New System.Drawing.Point(7, 161)
        Me.lblMinutesAddition.Name = "lblMinutesAddition"
        Me.lblMinutesAddition.Size = New System.Drawing.Size(141, 21)
        Me.lblMinutesAddition.TabIndex = 79
        Me.lblMinutesAddition.Text = "Minutes Add."
        Me.lblMinutesAddition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFixedMinutesAddition
        '
        Me.txtFixedMinutesAddition.Location = New System.Drawing.Point(151, 161)
        Me.txtFixedMinutesAddition.Name = "txtFixedMinutesAddition"
        Me.txtFixedMinutesAddition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFixedMinutesAddition.Size = New System.Drawing.Size(84, 21)
        Me.txtFixedMinutesAddition.TabIndex = 8
        '
        'grpRelativeHour
        '
        Me.grpRelativeHour.BackColor = System.Drawing.SystemColors.ControlLight
        Me.grpRelativeHour.Controls.Add(Me.txtEndTimeView)
        Me.grpRelativeHour.Controls.Add(Me.txtStartTimeView)
        Me.grpRelativeHour.Controls.Add(Me.lblRelHoursForDay)
        Me.grpRelativeHour.Controls.Add(Me.lblEndTime)
        Me.grpRelativeHour.Controls.Add(Me.lblStartTime)
        Me.grpRelativeHour.Controls.Add(Me.txtEndTime)
        Me.grpRelativeHour.Controls.Add(Me.txtStartTime)
        Me.grpRelativeHour.Controls.Add(Me.nudRelHoursForDay)
        Me.grpRelativeHour.Controls.Add(Me.btnEditEndTime)
        Me.grpRelativeHour.Controls.Add(Me.btnEditStartTime)
        Me.grpRelativeHour.Location = New System.Drawing.Point(4, 231)
        Me.grpRelativeHour.Name = "grpRelativeHour"
        Me.grpRelativeHour.Size = New System.Drawing.Size(443, 127)
        Me.grpRelativeHour.TabIndex = 81
        Me.grpRelativeHour.TabStop = False
        Me.grpRelativeHour.Text = "Relative Hour"
        '
        'txtEndTimeView
        '
        Me.txtEndTimeView.Location = New System.Drawing.Point(98, 56)
        Me.txtEndTimeView.Name = "txtEndTimeView"
        Me.txtEndTimeView.ReadOnly = True
        Me.txtEndTimeView.Size = New System.Drawing.Size(245, 21)
        Me.txtEndTimeView.TabIndex = 12
        '
        'txtStartTimeView
        '
        Me.txtStartTimeView.Location = New System.Drawing.Point(98, 18)
        Me.txtStartTimeView.Name = "txtStartTimeView"
        Me.txtStartTimeView.ReadOnly = True
        Me.txtStartTimeView.Size = New System.Drawing.Size(245, 21)
        Me.txtStartTimeView.TabIndex = 10
        '
        'lblRelHoursForDay
        '
        Me.lblRelHoursForDay.Location = New System.Drawing.Point(203, 93)
        Me.lblRelHoursForDay.Name = "lblRelHoursForDay"
        Me.lblRelHoursForDay.Size = New System.Drawing.Size(140, 20)
        Me.lblRelHoursForDay.TabIndex = 96
        Me.lblRelHoursForDay.Text = "Relative Hours For Day"
        '
        'lblEndTime
        '
        Me.lblEndTime.Location = New System.Drawing.Point(7, 47)
        Me.lblEndTime.Name = "lblEndTime"
        Me.lblEndTime.Size = New System.Drawing.Size(91, 23)
        Me.lblEndTime.TabIndex = 95
        Me.lblEndTime.Text = "End Time"
        Me.lblEndTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStartTime
        '
        Me.lblStartTime.Location = New System.Drawing.Point(7, 17)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(91, 23)
        Me.lblStartTime.TabIndex = 94
        Me.lblStartTime.Text = "Start Time"
        Me.lblStartTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEndTime
        '
        Me.txtEndTime.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txtEndTime.Location = New System.Drawing.Point(83, 48)
        Me.txtEndTime.Name = "txtEndTime"
        Me.txtEndTime.ReadOnly = True
        Me.txtEndTime.Size = New System.Drawing.Size(11, 21)
        Me.txtEndTime.TabIndex = 93
        '
        'txtStartTime
        '
        Me.txtStartTime.BackColor = System.Drawing.SystemColors.ControlDark
        Me.txtStartTime.Location = New System.Drawing.Point(68, 20)
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.ReadOnly = True
        Me.txtStartTime.Size = New System.Drawing.Size(23, 21)
        Me.txtStartTime.TabIndex = 92
        '
        'nudRelHoursForDay
        '
        Me.nudRelHoursForDay.Location = New System.Drawing.Point(350, 91)
        Me.nudRelHoursForDay.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudRelHoursForDay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRelHoursForDay.Name = "nudRelHoursForDay"
        Me.nudRelHoursForDay.Size = New System.Drawing.Size(64, 21)
        Me.nudRelHoursForDay.TabIndex = 14
        Me.nudRelHoursForDay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnEditEndTime
        '
        Me.btnEditEndTime.Location = New System.Drawing.Point(362, 55)
        Me.btnEditEndTime.Name = "btnEditEndTime"
        Me.btnEditEndTime.Size = New System.Drawing.Size(55, 23)
        Me.btnEditEndTime.TabIndex = 13
        Me.btnEditEndTime.Text = "Edit"
        Me.btnEditEndTime.UseVisualStyleBackColor = True
        '
        'btnEditStartTime
        '
        Me.btnEditStartTime.Location = New System.Drawing.Point(362, 17)
        Me.btnEditStartTime.Name = "btnEditStartTime"
        Me.btnEditStartTime.Size = New System.Drawing.Size(55, 23)
        Me.btnEditStartTime.TabIndex = 11
        Me.btnEditStartTime.Text = "Edit"
        Me.btnEditStartTime.UseVisualStyleBackColor = True
        '
        'btnSetDefault
        '
        Me.btnSetDefault.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSetDefault.Location = New System.Drawing.Point(302, 188)
        Me.btnSetDefault.Name = "btnSetDefault"
        Me.btnSetDefault.Size = New System.Drawing.Size(32, 32)
        Me.btnSetDefault.TabIndex = 98
        Me.ToolTip1.SetToolTip(Me.btnSetDefault, "Set Default")
        Me.btnSetDefault.UseVisualStyleBackColor = True
        '
        'btnGetDefault
        '
        Me.btnGetDefault.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnGetDefault.Enabled = False
        Me.btnGetDefault.Location = New System.Drawing.Point(265, 188)
        Me.btnGetDefault.Name = "btnGetDefault"
        Me.btnGetDefault.Size = New System.Drawing.Size(32, 32)
        Me.btnGetDefault.TabIndex = 97
        Me.ToolTip1.SetToolTip(Me.btnGetDefault, "Get Default")
        Me.btnGetDefault.UseVisualStyleBackColor = True
        '
        'lblBaseTime
        '
        Me.lblBaseTime.Location = New System.Drawing.Point(10, 128)
        Me.lblBaseTime.Name = "lblBaseTime"
        Me.lblBaseTime.Size = New System.Drawing.Size(91, 23)
        Me.lblBaseTime.TabIndex = 84
        Me.lblBaseTime.Text = "Base Time"
        Me.lblBaseTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnEditBaseTime
        '
        Me.btnEditBaseTime.Location = New System.Drawing.Point(363, 130)
        Me.btnEditBaseTime.Name = "btnEditBaseTime"
        Me.btnEditBaseTime.Size = New System.Drawing.Size(55, 23)
        Me.btnEditBaseTime.TabIndex = 7
        Me.btnEditBaseTime.Text = "Edit"
        Me.btnEditBaseTime.UseVisualStyleBackColor = True
        '
        'txtBaseTime
        '
        Me.txtBaseTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBaseTime.Location = New System.Drawing.Point(111, 132)
        Me.txtBaseTime.Name = "txtBaseTime"
        Me.txtBaseTime.ReadOnly = True
        Me.txtBaseTime.Size = New System.Drawing.Size(41, 21)
        Me.txtBaseTime.TabIndex = 89
        '
        'grpLocation
        '
        Me.grpLocation.BackColor = System.Drawing.SystemColors.ControlLight
        Me.grpLocation.Controls.Add(Me.btnEditLocation)
        Me.grpLocation.Controls.Add(Me.chkSpecialLocation)
        Me.grpLocation.Controls.Add(Me.txtLocation)
        Me.grpLocation.Controls.Add(Me.txtRegion)
        Me.grpLocation.Location = New System.Drawing.Point(4, 432)
        Me.grpLocation.Name = "grpLocation"
        Me.grpLocation.Size = New System.Drawing.Size(444, 54)
        Me.grpLocation.TabIndex = 90
        Me.grpLocation.TabStop = False
        Me.grpLocation.Text = "Location"
        '
        'btnEditLocation
        '
        Me.btnEditLocation.Enabled = False
        Me.btnEditLocation.Location = New System.Drawing.Point(359, 20)
        Me.btnEditLocation.Name = "btnEditLocation"
        Me.btnEditLocation.Size = New System.Drawing.Size(55, 23)
        Me.btnEditLocation.TabIndex = 109
        Me.btnEditLocation.Text = "Edit"
        Me.btnEditLocation.UseVisualStyleBackColor = True
        '
        'chkSpecialLocation
        '
        Me.chkSpecialLocation.AutoSize = True
        Me.chkSpecialLocation.Location = New System.Drawing.Point(301, 25)
        Me.chkSpecialLocation.Name = "chkSpecialLocation"
        Me.chkSpecialLocation.Size = New System.Drawing.Size(15, 14)
        Me.chkSpecialLocation.TabIndex = 108
        Me.chkSpecialLocation.UseVisualStyleBackColor = True
        '
        'txtLocation
        '
        Me.txtLocation.Enabled = False
        Me.txtLocation.Location = New System.Drawing.Point(12, 21)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.ReadOnly = True
        Me.txtLocation.Size = New System.Drawing.Size(155, 21)
        Me.txtLocation.TabIndex = 6
        '
        'txtRegion
        '
        Me.txtRegion.Enabled = False
        Me.txtRegion.Location = New System.Drawing.Point(173, 21)
        Me.txtRegion.Name = "txtRegion"
        Me.txtRegion.ReadOnly = True
        Me.txtRegion.Size = New System.Drawing.Size(116, 21)
        Me.txtRegion.TabIndex = 5
        '
        'grpProperties
        '
        Me.grpProperties.BackColor = System.Drawing.SystemColors.ControlLight
        Me.grpProperties.Controls.Add(Me.btnSetDefault)
        Me.grpProperties.Controls.Add(Me.cmbLang)
        Me.grpProperties.Controls.Add(Me.btnGetDefault)
        Me.grpProperties.Controls.Add(Me.lblRoundRule)
        Me.grpProperties.Controls.Add(Me.chkSubtractMinutesByPlaceDT)
        Me.grpProperties.Controls.Add(Me.txtText)
        Me.grpProperties.Controls.Add(Me.btnMoveUp)
        Me.grpProperties.Controls.Add(Me.lblFrom_1_to_7)
        Me.grpProperties.Controls.Add(Me.btnMoveDown)
        Me.grpProperties.Controls.Add(Me.chkFrom_1_to_7)
        Me.grpProperties.Controls.Add(Me.btnDetails)
        Me.grpProperties.Controls.Add(Me.lblDetails)
        Me.grpProperties.Controls.Add(Me.txtDetails)
        Me.grpProperties.Controls.Add(Me.lblBaseTime)
        Me.grpProperties.Controls.Add(Me.txtBaseTimeView)
        Me.grpProperties.Controls.Add(Me.lblMinutesAddition)
        Me.grpProperties.Controls.Add(Me.txtFixedMinutesAddition)
        Me.grpProperties.Controls.Add(Me.lblDisplayOption)
        Me.grpProperties.Controls.Add(Me.btnViewOption)
        Me.grpProperties.Controls.Add(Me.txtViewOption)
        Me.grpProperties.Controls.Add(Me.btnEditBaseTime)
        Me.grpProperties.Controls.Add(Me.lblRelativeHours)
        Me.grpProperties.Controls.Add(Me.txtRelativeHoursAddition)
        Me.grpProperties.Controls.Add(Me.txtZmanName)
        Me.grpProperties.Controls.Add(Me.lblTimeName)
        Me.grpProperties.Controls.Add(Me.txtBaseTime)
        Me.grpProperties.Location = New System.Drawing.Point(3, 3)
        Me.grpProperties.Name = "grpProperties"
        Me.grpProperties.Size = New System.Drawing.Size(444, 222)
        Me.grpProperties.TabIndex = 91
        Me.grpProperties.TabStop = False
        Me.grpProperties.Text = "Properties"
        '
        'cmbLang
        '
        Me.cmbLang.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbLang.FormattingEnabled = True
        Me.cmbLang.Items.AddRange(New Object() {"Eng", "Heb"})
        Me.cmbLang.Location = New System.Drawing.Point(302, 72)
        Me.cmbLang.MaxDropDownItems = 10
        Me.cmbLang.Name = "cmbLang"
        Me.cmbLang.Size = New System.Drawing.Size(48, 21)
        Me.cmbLang.TabIndex = 117
        Me.cmbLang.Text = "Heb"
        '
        'lblRoundRule
        '
        Me.lblRoundRule.Location = New System.Drawing.Point(363, 70)
        Me.lblRoundRule.Name = "lblRoundRule"
        Me.lblRoundRule.Size = New System.Drawing.Size(55, 23)
        Me.lblRoundRule.TabIndex = 115
        Me.lblRoundRule.Text = "Previos"
        Me.lblRoundRule.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkSubtractMinutesByPlaceDT
        '
        Me.chkSubtractMinutesByPlaceDT.AutoSize = True
        Me.chkSubtractMinutesByPlaceDT.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chkSubtractMinutesByPlaceDT.Location = New System.Drawing.Point(239, 163)
        Me.chkSubtractMinutesByPlaceDT.Name = "chkSubtractMinutesByPlaceDT"
        Me.chkSubtractMinutesByPlaceDT.Size = New System.Drawing.Size(135, 19)
        Me.chkSubtractMinutesByPlaceDT.TabIndex = 113
        Me.chkSubtractMinutesByPlaceDT.Text = "לקוח מטבלת המקומות"
        Me.chkSubtractMinutesByPlaceDT.UseVisualStyleBackColor = True
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(364, 16)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(73, 21)
        Me.txtText.TabIndex = 112
        Me.txtText.Text = "Text"
        '
        'btnMoveUp
        '
        Me.btnMoveUp.BackgroundImage = My.Resources.Resources.ArrowUp
        Me.btnMoveUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMoveUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.btnMoveUp.Location = New System.Drawing.Point(421, 161)
        Me.btnMoveUp.Margin = New System.Windows.Forms.Padding(2)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(18, 28)
        Me.btnMoveUp.TabIndex = 109
        Me.ToolTip1.SetToolTip(Me.btnMoveUp, "Move Up")
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'lblFrom_1_to_7
        '
        Me.lblFrom_1_to_7.Location = New System.Drawing.Point(42, 70)
        Me.lblFrom_1_to_7.Name = "lblFrom_1_to_7"
        Me.lblFrom_1_to_7.Size = New System.Drawing.Size(103, 23)
        Me.lblFrom_1_to_7.TabIndex = 111
        Me.lblFrom_1_to_7.Text = "From_1_to_7"
        Me.lblFrom_1_to_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMoveDown
        '
        Me.btnMoveDown.BackgroundImage = My.Resources.Resources.ArrowDown
        Me.btnMoveDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMoveDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.btnMoveDown.Location = New System.Drawing.Point(421, 192)
        Me.btnMoveDown.Margin = New System.Windows.Forms.Padding(2)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(18, 28)
        Me.btnMoveDown.TabIndex = 108
        Me.ToolTip1.SetToolTip(Me.btnMoveDown, "Move Down")
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'chkFrom_1_to_7
        '
        Me.chkFrom_1_to_7.AutoSize = True
        Me.chkFrom_1_to_7.Location = New System.Drawing.Point(153, 75)
        Me.chkFrom_1_to_7.Name = "chkFrom_1_to_7"
        Me.chkFrom_1_to_7.Size = New System.Drawing.Size(15, 14)
        Me.chkFrom_1_to_7.TabIndex = 3
        Me.chkFrom_1_to_7.UseVisualStyleBackColor = True
        '
        'btnDetails
        '
        Me.btnDetails.Location = New System.Drawing.Point(363, 96)
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.Size = New System.Drawing.Size(55, 23)
        Me.btnDetails.TabIndex = 5
        Me.btnDetails.Text = "Edit"
        Me.btnDetails.UseVisualStyleBackColor = True
        '
        'lblDetails
        '
        Me.lblDetails.Location = New System.Drawing.Point(10, 98)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(135, 23)
        Me.lblDetails.TabIndex = 97
        Me.lblDetails.Text = "Details"
        Me.lblDetails.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDetails
        '
        Me.txtDetails.Location = New System.Drawing.Point(152, 97)
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.Size = New System.Drawing.Size(199, 21)
        Me.txtDetails.TabIndex = 4
        '
        'txtBaseTimeView
        '
        Me.txtBaseTimeView.Location = New System.Drawing.Point(105, 132)
        Me.txtBaseTimeView.Name = "txtBaseTimeView"
        Me.txtBaseTimeView.ReadOnly = True
        Me.txtBaseTimeView.Size = New System.Drawing.Size(245, 21)
        Me.txtBaseTimeView.TabIndex = 6
        '
        'lblDisplayOption
        '
        Me.lblDisplayOption.Location = New System.Drawing.Point(10, 43)
        Me.lblDisplayOption.Name = "lblDisplayOption"
        Me.lblDisplayOption.Size = New System.Drawing.Size(138, 23)
        Me.lblDisplayOption.TabIndex = 93
        Me.lblDisplayOption.Text = "View Option"
        Me.lblDisplayOption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnViewOption
        '
        Me.btnViewOption.Location = New System.Drawing.Point(363, 45)
        Me.btnViewOption.Name = "btnViewOption"
        Me.btnViewOption.Size = New System.Drawing.Size(55, 23)
        Me.btnViewOption.TabIndex = 2
        Me.btnViewOption.Text = "Edit"
        Me.btnViewOption.UseVisualStyleBackColor = True
        '
        'txtViewOption
        '
        Me.txtViewOption.Location = New System.Drawing.Point(152, 46)
        Me.txtViewOption.Name = "txtViewOption"
        Me.txtViewOption.Size = New System.Drawing.Size(199, 21)
        Me.txtViewOption.TabIndex = 1
        '
        'grpSpecialDay
        '
        Me.grpSpecialDay.BackColor = System.Drawing.SystemColors.ControlLight
        Me.grpSpecialDay.Controls.Add(Me.lblEarliest)
        Me.grpSpecialDay.Controls.Add(Me.chkEarliest)
        Me.grpSpecialDay.Controls.Add(Me.cmbSpecialDay)
        Me.grpSpecialDay.Controls.Add(Me.lblSpecialDay)
        Me.grpSpecialDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpSpecialDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grpSpecialDay.Location = New System.Drawing.Point(4, 492)
        Me.grpSpecialDay.Name = "grpSpecialDay"
        Me.grpSpecialDay.Size = New System.Drawing.Size(445, 48)
        Me.grpSpecialDay.TabIndex = 107
        Me.grpSpecialDay.TabStop = False
        Me.grpSpecialDay.Text = "שייכות ליום  מסויים בשבוע"
        '
        'lblEarliest
        '
        Me.lblEarliest.Location = New System.Drawing.Point(309, 18)
        Me.lblEarliest.Name = "lblEarliest"
        Me.lblEarliest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEarliest.Size = New System.Drawing.Size(135, 23)
        Me.lblEarliest.TabIndex = 108
        Me.lblEarliest.Text = "Earliest"
        Me.lblEarliest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkEarliest
        '
        Me.chkEarliest.AutoSize = True
        Me.chkEarliest.Location = New System.Drawing.Point(288, 22)
        Me.chkEarliest.Name = "chkEarliest"
        Me.chkEarliest.Size = New System.Drawing.Size(15, 14)
        Me.chkEarliest.TabIndex = 107
        Me.chkEarliest.UseVisualStyleBackColor = True
        '
        'cmbSpecialDay
        '
        Me.cmbSpecialDay.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbSpecialDay.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbSpecialDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbSpecialDay.FormattingEnabled = True
        Me.cmbSpecialDay.Items.AddRange(New Object() {"None", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Shabat", "Next Hadlaka", "Next Motzae"})
        Me.cmbSpecialDay.Location = New System.Drawing.Point(75, 18)
        Me.cmbSpecialDay.MaxDropDownItems = 10
        Me.cmbSpecialDay.Name = "cmbSpecialDay"
        Me.cmbSpecialDay.Size = New System.Drawing.Size(178, 21)
        Me.cmbSpecialDay.TabIndex = 22
        Me.cmbSpecialDay.Text = "None"
        '
        'lblSpecialDay
        '
        Me.lblSpecialDay.Location = New System.Drawing.Point(7, 17)
        Me.lblSpecialDay.Name = "lblSpecialDay"
        Me.lblSpecialDay.Size = New System.Drawing.Size(91, 23)
        Me.lblSpecialDay.TabIndex = 106
        Me.lblSpecialDay.Text = "SpecialDay"
        Me.lblSpecialDay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpTodayTommorow
        '
        Me.grpTodayTommorow.BackColor = System.Drawing.SystemColors.ControlLight
        Me.grpTodayTommorow.Controls.Add(Me.Label3)
        Me.grpTodayTommorow.Controls.Add(Me.chkFilterByRealZman)
        Me.grpTodayTommorow.Controls.Add(Me.lblDisplay)
        Me.grpTodayTommorow.Controls.Add(Me.chkDisplay)
        Me.grpTodayTommorow.Controls.Add(Me.CmbSpDayTomorrow)
        Me.grpTodayTommorow.Controls.Add(Me.CmbSpDayToday)
        Me.grpTodayTommorow.Controls.Add(Me.lblToday)
        Me.grpTodayTommorow.Controls.Add(Me.lblTommorow)
        Me.grpTodayTommorow.Location = New System.Drawing.Point(4, 364)
        Me.grpTodayTommorow.Name = "grpTodayTommorow"
        Me.grpTodayTommorow.Size = New System.Drawing.Size(443, 62)
        Me.grpTodayTommorow.TabIndex = 94
        Me.grpTodayTommorow.TabStop = False
        Me.grpTodayTommorow.Text = "תנאי התצוגה"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.Location = New System.Drawing.Point(362, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 41)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "לפי תאריך הזמן"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkFilterByRealZman
        '
        Me.chkFilterByRealZman.AutoSize = True
        Me.chkFilterByRealZman.Checked = True
        Me.chkFilterByRealZman.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFilterByRealZman.Location = New System.Drawing.Point(423, 28)
        Me.chkFilterByRealZman.Name = "chkFilterByRealZman"
        Me.chkFilterByRealZman.Size = New System.Drawing.Size(15, 14)
        Me.chkFilterByRealZman.TabIndex = 110
        Me.chkFilterByRealZman.UseVisualStyleBackColor = True
        '
        'lblDisplay
        '
        Me.lblDisplay.Location = New System.Drawing.Point(33, 14)
        Me.lblDisplay.Name = "lblDisplay"
        Me.lblDisplay.Size = New System.Drawing.Size(63, 23)
        Me.lblDisplay.TabIndex = 109
        Me.lblDisplay.Text = "Display"
        Me.lblDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDisplay
        '
        Me.chkDisplay.AutoSize = True
        Me.chkDisplay.Location = New System.Drawing.Point(59, 40)
        Me.chkDisplay.Name = "chkDisplay"
        Me.chkDisplay.Size = New System.Drawing.Size(15, 14)
        Me.chkDisplay.TabIndex = 16
        Me.chkDisplay.UseVisualStyleBackColor = True
        '
        'CmbSpDayTomorrow
        '
        Me.CmbSpDayTomorrow.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbSpDayTomorrow.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbSpDayTomorrow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.CmbSpDayTomorrow.FormattingEnabled = True
        Me.CmbSpDayTomorrow.Items.AddRange(New Object() {"Yom Chol", "Chol HaMo'ed", "Yom Chol/Chol HaMo'ed", "Shabbath", "Yom Tov", "Shabbath/Yom Tov", "Every Day", "Tzom", "Yom Chol/Tzom/Chol HaMo'ed"})
        Me.CmbSpDayTomorrow.Location = New System.Drawing.Point(174, 35)
        Me.CmbSpDayTomorrow.MaxDropDownItems = 10
        Me.CmbSpDayTomorrow.Name = "CmbSpDayTomorrow"
        Me.CmbSpDayTomorrow.Size = New System.Drawing.Size(178, 21)
        Me.CmbSpDayTomorrow.TabIndex = 17
        '
        'CmbSpDayToday
        '
        Me.CmbSpDayToday.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbSpDayToday.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbSpDayToday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.CmbSpDayToday.FormattingEnabled = True
        Me.CmbSpDayToday.Items.AddRange(New Object() {"Yom Chol", "Chol HaMo'ed", "Yom Chol/Chol HaMo'ed", "Shabbath", "Yom Tov", "Shabbath/Yom Tov", "Every Day", "Tzom", "Yom Chol/Tzom/Chol HaMo'ed"})
        Me.CmbSpDayToday.Location = New System.Drawing.Point(174, 11)
        Me.CmbSpDayToday.MaxDropDownItems = 10
        Me.CmbSpDayToday.Name = "CmbSpDayToday"
        Me.CmbSpDayToday.Size = New System.Drawing.Size(178, 21)
        Me.CmbSpDayToday.TabIndex = 15
        '
        'lblToday
        '
        Me.lblToday.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.lblToday.Location = New System.Drawing.Point(121, 17)
        Me.lblToday.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblToday.Name = "lblToday"
        Me.lblToday.Size = New System.Drawing.Size(44, 21)
        Me.lblToday.TabIndex = 106
        Me.lblToday.Text = "היום"
        Me.lblToday.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTommorow
        '
        Me.lblTommorow.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.lblTommorow.Location = New System.Drawing.Point(121, 37)
        Me.lblTommorow.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTommorow.Name = "lblTommorow"
        Me.lblTommorow.Size = New System.Drawing.Size(44, 21)
        Me.lblTommorow.TabIndex = 107
        Me.lblTommorow.Text = "מחר"
        Me.lblTommorow.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblZmanimList
        '
        Me.lblZmanimList.Location = New System.Drawing.Point(6, 135)
        Me.lblZmanimList.Name = "lblZmanimList"
        Me.lblZmanimList.Size = New System.Drawing.Size(223, 19)
        Me.lblZmanimList.TabIndex = 93
        Me.lblZmanimList.Text = "Zmanim List"
        Me.lblZmanimList.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWarning
        '
        Me.lblWarning.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblWarning.Location = New System.Drawing.Point(233, 609)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(448, 21)
        Me.lblWarning.TabIndex = 94
        Me.lblWarning.Text = "Warning! If you don't know all the properties , don't change nothing!"
        Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtComments
        '
        Me.txtComments.Location = New System.Drawing.Point(4, 550)
        Me.txtComments.Name = "txtComments"
        Me.txtComments.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtComments.Size = New System.Drawing.Size(445, 21)
        Me.txtComments.TabIndex = 108
        Me.ToolTip1.SetToolTip(Me.txtComments, "הערות")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtComments)
        Me.Panel1.Controls.Add(Me.grpRelativeHour)
        Me.Panel1.Controls.Add(Me.grpLocation)
        Me.Panel1.Controls.Add(Me.grpSpecialDay)
        Me.Panel1.Controls.Add(Me.grpTodayTommorow)
        Me.Panel1.Controls.Add(Me.grpProperties)
        Me.Panel1.Location = New System.Drawing.Point(233, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(451, 577)
        Me.Panel1.TabIndex = 108
        '
        'lblFileName
        '
        Me.lblFileName.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblFileName.Location = New System.Drawing.Point(0, 597)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(229, 33)
        Me.lblFileName.TabIndex = 109
        Me.lblFileName.Text = "File" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "name"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlLocation
        '
        Me.pnlLocation.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlLocation.Location = New System.Drawing.Point(3, 50)
        Me.pnlLocation.Name = "pnlLocation"
        Me.pnlLocation.Size = New System.Drawing.Size(226, 46)
        Me.pnlLocation.TabIndex = 113
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(224, 19)
        Me.Label1.TabIndex = 114
        Me.Label1.Text = "המקום העיקרי של הקובץ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMoladotTimeMode
        '
        Me.pnlMoladotTimeMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMoladotTimeMode.Controls.Add(Me.rbnFixed)
        Me.pnlMoladotTimeMode.Controls.Add(Me.rbnTokachinsky)
        Me.pnlMoladotTimeMode.Location = New System.Drawing.Point(4, 566)
        Me.pnlMoladotTimeMode.Name = "pnlMoladotTimeMode"
        Me.pnlMoladotTimeMode.Size = New System.Drawing.Size(223, 28)
        Me.pnlMoladotTimeMode.TabIndex = 117
        '
        'rbnFixed
        '
        Me.rbnFixed.Checked = True
        Me.rbnFixed.Location = New System.Drawing.Point(128, 3)
        Me.rbnFixed.Name = "rbnFixed"
        Me.rbnFixed.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnFixed.Size = New System.Drawing.Size(80, 19)
        Me.rbnFixed.TabIndex = 1
        Me.rbnFixed.TabStop = True
        Me.rbnFixed.Text = "21 דקות"
        Me.rbnFixed.UseVisualStyleBackColor = True
        '
        'rbnTokachinsky
        '
        Me.rbnTokachinsky.Location = New System.Drawing.Point(16, 3)
        Me.rbnTokachinsky.Name = "rbnTokachinsky"
        Me.rbnTokachinsky.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnTokachinsky.Size = New System.Drawing.Size(80, 19)
        Me.rbnTokachinsky.TabIndex = 0
        Me.rbnTokachinsky.Text = "הגרימ""ט"
        Me.rbnTokachinsky.UseVisualStyleBackColor = True
        '
        'cmbSelectionMode
        '
        Me.cmbSelectionMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbSelectionMode.FormattingEnabled = True
        Me.cmbSelectionMode.Items.AddRange(New Object() {"None", "One", "MultiSimple", "MultiExtended"})
        Me.cmbSelectionMode.Location = New System.Drawing.Point(73, 104)
        Me.cmbSelectionMode.MaxDropDownItems = 10
        Me.cmbSelectionMode.Name = "cmbSelectionMode"
        Me.cmbSelectionMode.Size = New System.Drawing.Size(154, 21)
        Me.cmbSelectionMode.TabIndex = 122
        Me.cmbSelectionMode.Text = "One"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 30)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "Selection Mode"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstZmanim
        '
        Me.lstZmanim.FormattingEnabled = True
        Me.lstZmanim.ItemHeight = 15
        Me.lstZmanim.Location = New System.Drawing.Point(3, 160)
        Me.lstZmanim.Name = "lstZmanim"
        Me.lstZmanim.Size = New System.Drawing.Size(224, 334)
        Me.lstZmanim.TabIndex = 124
        '
        'chkSpecialAlt
        '
        Me.chkSpecialAlt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkSpecialAlt.Location = New System.Drawing.Point(3, 505)
        Me.chkSpecialAlt.Name = "chkSpecialAlt"
        Me.chkSpecialAlt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkSpecialAlt.Size = New System.Drawing.Size(209, 19)
        Me.chkSpecialAlt.TabIndex = 125
        Me.chkSpecialAlt.Text = "רום מיוחד לכל תאריך"
        Me.chkSpecialAlt.UseVisualStyleBackColor = True
        '
        'chkShortTimeString
        '
        Me.chkShortTimeString.Checked = True
        Me.chkShortTimeString.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShortTimeString.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkShortTimeString.Location = New System.Drawing.Point(4, 524)
        Me.chkShortTimeString.Name = "chkShortTimeString"
        Me.chkShortTimeString.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkShortTimeString.Size = New System.Drawing.Size(209, 19)
        Me.chkShortTimeString.TabIndex = 121
        Me.chkShortTimeString.Text = "זמן מקוצר בשילוב של שני זמנים"
        Me.chkShortTimeString.UseVisualStyleBackColor = True
        '
        'chkConsiderSunDistance
        '
        Me.chkConsiderSunDistance.Checked = True
        Me.chkConsiderSunDistance.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConsiderSunDistance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.chkConsiderSunDistance.Location = New System.Drawing.Point(3, 545)
        Me.chkConsiderSunDistance.Name = "chkConsiderSunDistance"
        Me.chkConsiderSunDistance.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkConsiderSunDistance.Size = New System.Drawing.Size(209, 19)
        Me.chkConsiderSunDistance.TabIndex = 126
        Me.chkConsiderSunDistance.Text = "התחשבות במרחק ארץ שמש"
        Me.chkConsiderSunDistance.UseVisualStyleBackColor = True
        '
        'FrmEditZmanimTable
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(687, 630)
        Me.Controls.Add(Me.chkConsiderSunDistance)
        Me.Controls.Add(Me.chkSpecialAlt)
        Me.Controls.Add(Me.lstZmanim)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbSelectionMode)
        Me.Controls.Add(Me.chkShortTimeString)
        Me.Controls.Add(Me.pnlMoladotTimeMode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlLocation)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.lblZmanimList)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmEditZmanimTable"
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Zmanim Table"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpRelativeHour.ResumeLayout(False)
        Me.grpRelativeHour.PerformLayout()
        CType(Me.nudRelHoursForDay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLocation.ResumeLayout(False)
        Me.grpLocation.PerformLayout()
        Me.grpProperties.ResumeLayout(False)
        Me.grpProperties.PerformLayout()
        Me.grpSpecialDay.ResumeLayout(False)
        Me.grpSpecialDay.PerformLayout()
        Me.grpTodayTommorow.ResumeLayout(False)
        Me.grpTodayTommorow.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlMoladotTimeMode.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
