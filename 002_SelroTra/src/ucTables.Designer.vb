<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTables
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucTables))
        Me.dgTable = New System.Windows.Forms.DataGridView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnLuchot = New System.Windows.Forms.Button()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnCleverSign = New System.Windows.Forms.Button()
        Me.btnSmart_Al = New System.Windows.Forms.Button()
        Me.btnSmartControl = New System.Windows.Forms.Button()
        Me.btnCopyAdv = New System.Windows.Forms.Button()
        Me.btnPreviewPrint = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.BtnPlus = New System.Windows.Forms.Button()
        Me.BtnMinus = New System.Windows.Forms.Button()
        Me.pnlLinks = New System.Windows.Forms.Panel()
        Me.pnlLeftBottom = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlTitle = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.pnlTools = New System.Windows.Forms.Panel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.dgTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLinks.SuspendLayout()
        Me.pnlTitle.SuspendLayout()
        Me.pnlTools.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgTable
        '
        Me.dgTable.AllowUserToAddRows = False
        Me.dgTable.AllowUserToDeleteRows = False
        Me.dgTable.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgTable.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgTable.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgTable.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTable.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgTable.Location = New System.Drawing.Point(191, 44)
        Me.dgTable.Name = "dgTable"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgTable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgTable.Size = New System.Drawing.Size(1037, 611)
        Me.dgTable.TabIndex = 87
        '
        'btnLuchot
        '
        Me.btnLuchot.BackColor = System.Drawing.Color.White
        Me.btnLuchot.BackgroundImage = My.Resources.Resources.AA__4_
        Me.btnLuchot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLuchot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLuchot.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnLuchot.FlatAppearance.BorderSize = 0
        Me.btnLuchot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnLuchot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnLuchot.Location = New System.Drawing.Point(0, 347)
        Me.btnLuchot.Name = "btnLuchot"
        Me.btnLuchot.Size = New System.Drawing.Size(189, 75)
        Me.btnLuchot.TabIndex = 97
        Me.btnLuchot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLuchot.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnLuchot, "הכנס לאתר אופק זמנים")
        Me.btnLuchot.UseVisualStyleBackColor = False
        '
        'btnExcel
        '
        Me.btnExcel.BackColor = System.Drawing.Color.White
        Me.btnExcel.BackgroundImage = My.Resources.Resources.AA__3_
        Me.btnExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExcel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExcel.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnExcel.FlatAppearance.BorderSize = 0
        Me.btnExcel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnExcel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnExcel.Location = New System.Drawing.Point(0, 272)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(189, 75)
        Me.btnExcel.TabIndex = 96
        Me.btnExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnExcel, "הכנס לאתר אופק זמנים")
        Me.btnExcel.UseVisualStyleBackColor = False
        '
        'btnCleverSign
        '
        Me.btnCleverSign.BackColor = System.Drawing.Color.White
        Me.btnCleverSign.BackgroundImage = My.Resources.Resources.AA__2_
        Me.btnCleverSign.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCleverSign.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCleverSign.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnCleverSign.FlatAppearance.BorderSize = 0
        Me.btnCleverSign.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnCleverSign.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnCleverSign.Location = New System.Drawing.Point(0, 197)
        Me.btnCleverSign.Name = "btnCleverSign"
        Me.btnCleverSign.Size = New System.Drawing.Size(189, 75)
        Me.btnCleverSign.TabIndex = 95
        Me.btnCleverSign.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCleverSign.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnCleverSign, "הכנס לאתר הצג החכם")
        Me.btnCleverSign.UseVisualStyleBackColor = False
        '
        'btnSmart_Al
        '
        Me.btnSmart_Al.BackColor = System.Drawing.Color.White
        Me.btnSmart_Al.BackgroundImage = My.Resources.Resources.AA__1_
        Me.btnSmart_Al.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSmart_Al.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSmart_Al.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnSmart_Al.FlatAppearance.BorderSize = 0
        Me.btnSmart_Al.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSmart_Al.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnSmart_Al.Location = New System.Drawing.Point(0, 122)
        Me.btnSmart_Al.Name = "btnSmart_Al"
        Me.btnSmart_Al.Size = New System.Drawing.Size(189, 75)
        Me.btnSmart_Al.TabIndex = 94
        Me.btnSmart_Al.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSmart_Al.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnSmart_Al, "הכנס לאתר הצלצול החכם")
        Me.btnSmart_Al.UseVisualStyleBackColor = False
        '
        'btnSmartControl
        '
        Me.btnSmartControl.BackColor = System.Drawing.Color.White
        Me.btnSmartControl.BackgroundImage = My.Resources.Resources.AA__5_
        Me.btnSmartControl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSmartControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSmartControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnSmartControl.FlatAppearance.BorderSize = 0
        Me.btnSmartControl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSmartControl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnSmartControl.Location = New System.Drawing.Point(0, 47)
        Me.btnSmartControl.Name = "btnSmartControl"
        Me.btnSmartControl.Size = New System.Drawing.Size(189, 75)
        Me.btnSmartControl.TabIndex = 98
        Me.btnSmartControl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSmartControl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnSmartControl, "הכנס לאתר החשמל החכם")
        Me.btnSmartControl.UseVisualStyleBackColor = False
        '
        'btnCopyAdv
        '
        Me.btnCopyAdv.BackColor = System.Drawing.Color.Transparent
        Me.btnCopyAdv.BackgroundImage = CType(resources.GetObject("btnCopyAdv.BackgroundImage"), System.Drawing.Image)
        Me.btnCopyAdv.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCopyAdv.FlatAppearance.BorderSize = 0
        Me.btnCopyAdv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopyAdv.Location = New System.Drawing.Point(133, 7)
        Me.btnCopyAdv.Name = "btnCopyAdv"
        Me.btnCopyAdv.Size = New System.Drawing.Size(24, 24)
        Me.btnCopyAdv.TabIndex = 98
        Me.ToolTip1.SetToolTip(Me.btnCopyAdv, "Advance")
        Me.btnCopyAdv.UseVisualStyleBackColor = False
        '
        'btnPreviewPrint
        '
        Me.btnPreviewPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPreviewPrint.BackgroundImage = CType(resources.GetObject("btnPreviewPrint.BackgroundImage"), System.Drawing.Image)
        Me.btnPreviewPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreviewPrint.FlatAppearance.BorderSize = 0
        Me.btnPreviewPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewPrint.Location = New System.Drawing.Point(103, 7)
        Me.btnPreviewPrint.Name = "btnPreviewPrint"
        Me.btnPreviewPrint.Size = New System.Drawing.Size(24, 24)
        Me.btnPreviewPrint.TabIndex = 97
        Me.ToolTip1.SetToolTip(Me.btnPreviewPrint, "תצוגה לפני הדפסה")
        Me.btnPreviewPrint.UseVisualStyleBackColor = False
        '
        'btnCopy
        '
        Me.btnCopy.BackColor = System.Drawing.Color.Transparent
        Me.btnCopy.BackgroundImage = CType(resources.GetObject("btnCopy.BackgroundImage"), System.Drawing.Image)
        Me.btnCopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCopy.FlatAppearance.BorderSize = 0
        Me.btnCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopy.Location = New System.Drawing.Point(73, 7)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(24, 24)
        Me.btnCopy.TabIndex = 96
        Me.ToolTip1.SetToolTip(Me.btnCopy, "העתק תוכן הטבלה ללוח")
        Me.btnCopy.UseVisualStyleBackColor = False
        '
        'BtnPlus
        '
        Me.BtnPlus.BackColor = System.Drawing.Color.Transparent
        Me.BtnPlus.BackgroundImage = CType(resources.GetObject("BtnPlus.BackgroundImage"), System.Drawing.Image)
        Me.BtnPlus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnPlus.FlatAppearance.BorderSize = 0
        Me.BtnPlus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPlus.Location = New System.Drawing.Point(7, 8)
        Me.BtnPlus.Name = "BtnPlus"
        Me.BtnPlus.Size = New System.Drawing.Size(24, 21)
        Me.BtnPlus.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.BtnPlus, "הגדל גופן")
        Me.BtnPlus.UseVisualStyleBackColor = False
        '
        'BtnMinus
        '
        Me.BtnMinus.BackColor = System.Drawing.Color.Transparent
        Me.BtnMinus.BackgroundImage = CType(resources.GetObject("BtnMinus.BackgroundImage"), System.Drawing.Image)
        Me.BtnMinus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnMinus.FlatAppearance.BorderSize = 0
        Me.BtnMinus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMinus.Location = New System.Drawing.Point(37, 7)
        Me.BtnMinus.Name = "BtnMinus"
        Me.BtnMinus.Size = New System.Drawing.Size(24, 21)
        Me.BtnMinus.TabIndex = 94
        Me.ToolTip1.SetToolTip(Me.BtnMinus, "הקטן גופן")
        Me.BtnMinus.UseVisualStyleBackColor = False
        '
        'pnlLinks
        '
        Me.pnlLinks.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.pnlLinks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLinks.Controls.Add(Me.pnlLeftBottom)
        Me.pnlLinks.Controls.Add(Me.btnLuchot)
        Me.pnlLinks.Controls.Add(Me.btnExcel)
        Me.pnlLinks.Controls.Add(Me.btnCleverSign)
        Me.pnlLinks.Controls.Add(Me.btnSmart_Al)
        Me.pnlLinks.Controls.Add(Me.btnSmartControl)
        Me.pnlLinks.Controls.Add(Me.Label4)
        Me.pnlLinks.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLinks.Location = New System.Drawing.Point(0, 41)
        Me.pnlLinks.Name = "pnlLinks"
        Me.pnlLinks.Size = New System.Drawing.Size(191, 614)
        Me.pnlLinks.TabIndex = 92
        '
        'pnlLeftBottom
        '
        Me.pnlLeftBottom.BackgroundImage = My.Resources.Resources.Blue_Change
        Me.pnlLeftBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLeftBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeftBottom.Location = New System.Drawing.Point(0, 422)
        Me.pnlLeftBottom.Name = "pnlLeftBottom"
        Me.pnlLeftBottom.Size = New System.Drawing.Size(189, 190)
        Me.pnlLeftBottom.TabIndex = 100
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(189, 47)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "תוכנות ושירותים נוספים"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.pnlTitle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTitle.Controls.Add(Me.ProgressBar1)
        Me.pnlTitle.Controls.Add(Me.pnlTools)
        Me.pnlTitle.Controls.Add(Me.LblTitle)
        Me.pnlTitle.Controls.Add(Me.Label1)
        Me.pnlTitle.Controls.Add(Me.Label2)
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(1228, 41)
        Me.pnlTitle.TabIndex = 91
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.Blue
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressBar1.Location = New System.Drawing.Point(167, 0)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(1060, 10)
        Me.ProgressBar1.TabIndex = 89
        Me.ProgressBar1.Visible = False
        '
        'pnlTools
        '
        Me.pnlTools.BackColor = System.Drawing.Color.Transparent
        Me.pnlTools.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTools.Controls.Add(Me.btnCopyAdv)
        Me.pnlTools.Controls.Add(Me.btnPreviewPrint)
        Me.pnlTools.Controls.Add(Me.btnCopy)
        Me.pnlTools.Controls.Add(Me.BtnPlus)
        Me.pnlTools.Controls.Add(Me.BtnMinus)
        Me.pnlTools.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTools.Location = New System.Drawing.Point(3, 0)
        Me.pnlTools.Name = "pnlTools"
        Me.pnlTools.Size = New System.Drawing.Size(164, 41)
        Me.pnlTools.TabIndex = 97
        '
        'LblTitle
        '
        Me.LblTitle.BackColor = System.Drawing.Color.Transparent
        Me.LblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTitle.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.LblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.LblTitle.Location = New System.Drawing.Point(3, 0)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(1224, 41)
        Me.LblTitle.TabIndex = 88
        Me.LblTitle.Text = "לוח זמני היום לשנת תשס""ח" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "אופק זמנים"
        Me.LblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(3, 41)
        Me.Label1.TabIndex = 98
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.Location = New System.Drawing.Point(1227, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1, 41)
        Me.Label2.TabIndex = 99
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(191, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1037, 3)
        Me.Panel1.TabIndex = 101
        '
        'ucTables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgTable)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlLinks)
        Me.Controls.Add(Me.pnlTitle)
        Me.Name = "ucTables"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(1228, 655)
        CType(Me.dgTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLinks.ResumeLayout(False)
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlTools.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgTable As DataGridView
    Friend WithEvents LblTitle As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents pnlTitle As Panel
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents BtnPlus As Button
    Friend WithEvents BtnMinus As Button
    Friend WithEvents btnCopy As Button
    Friend WithEvents pnlTools As Panel
    Friend WithEvents btnPreviewPrint As Button
    Friend WithEvents btnCopyAdv As Button
    Friend WithEvents pnlLinks As Panel
    Friend WithEvents btnLuchot As Button
    Friend WithEvents btnExcel As Button
    Friend WithEvents btnCleverSign As Button
    Friend WithEvents btnSmart_Al As Button
    Friend WithEvents btnSmartControl As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents pnlLeftBottom As Panel
    Friend WithEvents Panel1 As Panel
End Class
