<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDailyCal
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDailyCal))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.splcTabCal = New System.Windows.Forms.SplitContainer()
        Me.pnlTop1 = New System.Windows.Forms.Panel()
        Me.splcCalDayName = New System.Windows.Forms.SplitContainer()
        Me.pnlFill = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblDayName = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnEditProperties = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlDates = New System.Windows.Forms.Panel()
        Me.btnToday = New System.Windows.Forms.Button()
        Me.ptLeft = New System.Windows.Forms.PictureBox()
        Me.ptRight = New System.Windows.Forms.PictureBox()
        Me.lblHebCivil = New System.Windows.Forms.Label()
        CType(Me.splcTabCal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splcTabCal.Panel1.SuspendLayout()
        Me.splcTabCal.Panel2.SuspendLayout()
        Me.splcTabCal.SuspendLayout()
        CType(Me.splcCalDayName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splcCalDayName.Panel1.SuspendLayout()
        Me.splcCalDayName.Panel2.SuspendLayout()
        Me.splcCalDayName.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlDates.SuspendLayout()
        CType(Me.ptLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ptRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 111)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(222, 11)
        Me.Panel1.TabIndex = 100
        '
        'splcTabCal
        '
        Me.splcTabCal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splcTabCal.IsSplitterFixed = True
        Me.splcTabCal.Location = New System.Drawing.Point(0, 51)
        Me.splcTabCal.Name = "splcTabCal"
        '
        'splcTabCal.Panel1
        '
        Me.splcTabCal.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.splcTabCal.Panel1.Controls.Add(Me.pnlTop1)
        Me.splcTabCal.Panel1MinSize = 100
        '
        'splcTabCal.Panel2
        '
        Me.splcTabCal.Panel2.Controls.Add(Me.splcCalDayName)
        Me.splcTabCal.Panel2.Controls.Add(Me.pnlLeft)
        Me.splcTabCal.Panel2.Controls.Add(Me.pnlRight)
        Me.splcTabCal.Panel2MinSize = 100
        Me.splcTabCal.Size = New System.Drawing.Size(1167, 547)
        Me.splcTabCal.SplitterDistance = 908
        Me.splcTabCal.SplitterWidth = 3
        Me.splcTabCal.TabIndex = 10
        '
        'pnlTop1
        '
        Me.pnlTop1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop1.Name = "pnlTop1"
        Me.pnlTop1.Size = New System.Drawing.Size(908, 17)
        Me.pnlTop1.TabIndex = 3
        '
        'splcCalDayName
        '
        Me.splcCalDayName.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.splcCalDayName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splcCalDayName.Location = New System.Drawing.Point(17, 0)
        Me.splcCalDayName.Name = "splcCalDayName"
        Me.splcCalDayName.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splcCalDayName.Panel1
        '
        Me.splcCalDayName.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.splcCalDayName.Panel1.Controls.Add(Me.pnlFill)
        Me.splcCalDayName.Panel1.Controls.Add(Me.pnlBottom)
        Me.splcCalDayName.Panel1.Controls.Add(Me.pnlTop)
        '
        'splcCalDayName.Panel2
        '
        Me.splcCalDayName.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.splcCalDayName.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.splcCalDayName.Panel2.Controls.Add(Me.Panel1)
        Me.splcCalDayName.Panel2.Controls.Add(Me.Panel6)
        Me.splcCalDayName.Panel2.Controls.Add(Me.lblDayName)
        Me.splcCalDayName.Panel2.Controls.Add(Me.Panel2)
        Me.splcCalDayName.Panel2.Controls.Add(Me.Panel4)
        Me.splcCalDayName.Panel2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.splcCalDayName.Size = New System.Drawing.Size(222, 547)
        Me.splcCalDayName.SplitterDistance = 206
        Me.splcCalDayName.SplitterWidth = 3
        Me.splcCalDayName.TabIndex = 0
        '
        'pnlFill
        '
        Me.pnlFill.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFill.Location = New System.Drawing.Point(0, 17)
        Me.pnlFill.Name = "pnlFill"
        Me.pnlFill.Size = New System.Drawing.Size(222, 184)
        Me.pnlFill.TabIndex = 4
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 201)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(222, 5)
        Me.pnlBottom.TabIndex = 3
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(222, 17)
        Me.pnlTop.TabIndex = 2
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 320)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(222, 18)
        Me.Panel6.TabIndex = 103
        '
        'lblDayName
        '
        Me.lblDayName.BackColor = System.Drawing.Color.Transparent
        Me.lblDayName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDayName.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblDayName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblDayName.Location = New System.Drawing.Point(0, 44)
        Me.lblDayName.Name = "lblDayName"
        Me.lblDayName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDayName.Size = New System.Drawing.Size(222, 67)
        Me.lblDayName.TabIndex = 96
        Me.lblDayName.Text = "ראש חודש" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnEditProperties)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(222, 34)
        Me.Panel2.TabIndex = 101
        '
        'btnEditProperties
        '
        Me.btnEditProperties.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnEditProperties.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEditProperties.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnEditProperties.FlatAppearance.BorderSize = 0
        Me.btnEditProperties.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnEditProperties.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnEditProperties.Image = My.Resources.Resources.אייקון_לוח
        Me.btnEditProperties.Location = New System.Drawing.Point(127, 0)
        Me.btnEditProperties.Name = "btnEditProperties"
        Me.btnEditProperties.Size = New System.Drawing.Size(95, 34)
        Me.btnEditProperties.TabIndex = 95
        Me.btnEditProperties.Text = "תיאור היום"
        Me.btnEditProperties.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditProperties.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ToolTip1.SetToolTip(Me.btnEditProperties, "בחר את נושאי תיאור היום שיוצגו")
        Me.btnEditProperties.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(222, 10)
        Me.Panel4.TabIndex = 102
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(17, 547)
        Me.pnlLeft.TabIndex = 0
        '
        'pnlRight
        '
        Me.pnlRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(239, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(17, 547)
        Me.pnlRight.TabIndex = 1
        '
        'pnlDates
        '
        Me.pnlDates.BackColor = System.Drawing.SystemColors.Control
        Me.pnlDates.BackgroundImage = CType(resources.GetObject("pnlDates.BackgroundImage"), System.Drawing.Image)
        Me.pnlDates.Controls.Add(Me.btnToday)
        Me.pnlDates.Controls.Add(Me.ptLeft)
        Me.pnlDates.Controls.Add(Me.ptRight)
        Me.pnlDates.Controls.Add(Me.lblHebCivil)
        Me.pnlDates.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDates.Location = New System.Drawing.Point(0, 0)
        Me.pnlDates.Name = "pnlDates"
        Me.pnlDates.Size = New System.Drawing.Size(1167, 51)
        Me.pnlDates.TabIndex = 23
        '
        'btnToday
        '
        Me.btnToday.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.btnToday.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnToday.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnToday.Location = New System.Drawing.Point(1106, 12)
        Me.btnToday.Name = "btnToday"
        Me.btnToday.Size = New System.Drawing.Size(51, 25)
        Me.btnToday.TabIndex = 21
        Me.btnToday.Text = "Today"
        Me.btnToday.UseVisualStyleBackColor = False
        '
        'ptLeft
        '
        Me.ptLeft.BackgroundImage = CType(resources.GetObject("ptLeft.BackgroundImage"), System.Drawing.Image)
        Me.ptLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ptLeft.Location = New System.Drawing.Point(1063, 14)
        Me.ptLeft.Name = "ptLeft"
        Me.ptLeft.Size = New System.Drawing.Size(17, 24)
        Me.ptLeft.TabIndex = 12
        Me.ptLeft.TabStop = False
        Me.ptLeft.Visible = False
        '
        'ptRight
        '
        Me.ptRight.BackgroundImage = CType(resources.GetObject("ptRight.BackgroundImage"), System.Drawing.Image)
        Me.ptRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ptRight.Location = New System.Drawing.Point(1088, 14)
        Me.ptRight.Name = "ptRight"
        Me.ptRight.Size = New System.Drawing.Size(17, 24)
        Me.ptRight.TabIndex = 11
        Me.ptRight.TabStop = False
        Me.ptRight.Visible = False
        '
        'lblHebCivil
        '
        Me.lblHebCivil.BackColor = System.Drawing.Color.Transparent
        Me.lblHebCivil.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHebCivil.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblHebCivil.Location = New System.Drawing.Point(623, 12)
        Me.lblHebCivil.Name = "lblHebCivil"
        Me.lblHebCivil.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblHebCivil.Size = New System.Drawing.Size(430, 25)
        Me.lblHebCivil.TabIndex = 15
        Me.lblHebCivil.Text = "י""א כסלו תשע""א \פרשת בהעלותך \ 29 נובמבר 2010"
        Me.lblHebCivil.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucDailyCal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splcTabCal)
        Me.Controls.Add(Me.pnlDates)
        Me.Name = "ucDailyCal"
        Me.Size = New System.Drawing.Size(1167, 598)
        Me.splcTabCal.Panel1.ResumeLayout(False)
        Me.splcTabCal.Panel2.ResumeLayout(False)
        CType(Me.splcTabCal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splcTabCal.ResumeLayout(False)
        Me.splcCalDayName.Panel1.ResumeLayout(False)
        Me.splcCalDayName.Panel2.ResumeLayout(False)
        CType(Me.splcCalDayName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splcCalDayName.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlDates.ResumeLayout(False)
        CType(Me.ptLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ptRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlDates As System.Windows.Forms.Panel
    Friend WithEvents ptLeft As System.Windows.Forms.PictureBox
    Friend WithEvents ptRight As System.Windows.Forms.PictureBox
    Friend WithEvents lblHebCivil As System.Windows.Forms.Label
    Friend WithEvents splcTabCal As System.Windows.Forms.SplitContainer
    Friend WithEvents splcCalDayName As System.Windows.Forms.SplitContainer
    Friend WithEvents btnToday As System.Windows.Forms.Button
    Friend WithEvents pnlFill As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents lblDayName As System.Windows.Forms.Label
    Friend WithEvents btnEditProperties As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

End Class
