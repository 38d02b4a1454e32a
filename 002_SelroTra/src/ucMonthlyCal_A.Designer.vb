<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMonthlyCal_A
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
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lblHebMonth = New System.Windows.Forms.Label()
        Me.lblCivilMonth = New System.Windows.Forms.Label()
        Me.txtBrowseKeys = New System.Windows.Forms.TextBox()
        Me.cmbLyear = New System.Windows.Forms.ComboBox()
        Me.cmbHyear = New System.Windows.Forms.ComboBox()
        Me.cmbHmonth = New System.Windows.Forms.ComboBox()
        Me.cmbLmonth = New System.Windows.Forms.ComboBox()
        Me.pnlMonth = New System.Windows.Forms.Panel()
        Me.PnlLeft = New System.Windows.Forms.Panel()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlMonth.SuspendLayout()
        Me.PnlLeft.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl1
        '
        Me.lbl1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl1.Location = New System.Drawing.Point(10, 45)
        Me.lbl1.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(57, 27)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Text = "Sun"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl2
        '
        Me.lbl2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl2.Location = New System.Drawing.Point(73, 45)
        Me.lbl2.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(57, 27)
        Me.lbl2.TabIndex = 1
        Me.lbl2.Text = "Mon"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl7
        '
        Me.lbl7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl7.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl7.Location = New System.Drawing.Point(388, 45)
        Me.lbl7.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(57, 27)
        Me.lbl7.TabIndex = 2
        Me.lbl7.Text = "Sat"
        Me.lbl7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl6
        '
        Me.lbl6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl6.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl6.Location = New System.Drawing.Point(325, 45)
        Me.lbl6.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(57, 27)
        Me.lbl6.TabIndex = 3
        Me.lbl6.Text = "Fri"
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl5
        '
        Me.lbl5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl5.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl5.Location = New System.Drawing.Point(262, 45)
        Me.lbl5.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(57, 27)
        Me.lbl5.TabIndex = 4
        Me.lbl5.Text = "Thu"
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl4
        '
        Me.lbl4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl4.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl4.Location = New System.Drawing.Point(199, 45)
        Me.lbl4.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(57, 27)
        Me.lbl4.TabIndex = 5
        Me.lbl4.Text = "Wed"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl3
        '
        Me.lbl3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl3.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl3.Location = New System.Drawing.Point(136, 45)
        Me.lbl3.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(57, 27)
        Me.lbl3.TabIndex = 6
        Me.lbl3.Text = "Tue"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHebMonth
        '
        Me.lblHebMonth.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblHebMonth.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblHebMonth.ForeColor = System.Drawing.Color.White
        Me.lblHebMonth.Location = New System.Drawing.Point(172, 0)
        Me.lblHebMonth.Name = "lblHebMonth"
        Me.lblHebMonth.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblHebMonth.Size = New System.Drawing.Size(16, 24)
        Me.lblHebMonth.TabIndex = 12
        Me.lblHebMonth.Text = "שבט-אדר"
        Me.lblHebMonth.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblHebMonth.Visible = False
        '
        'lblCivilMonth
        '
        Me.lblCivilMonth.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCivilMonth.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblCivilMonth.ForeColor = System.Drawing.Color.White
        Me.lblCivilMonth.Location = New System.Drawing.Point(188, 0)
        Me.lblCivilMonth.Name = "lblCivilMonth"
        Me.lblCivilMonth.Size = New System.Drawing.Size(10, 24)
        Me.lblCivilMonth.TabIndex = 13
        Me.lblCivilMonth.Text = "Feb"
        Me.lblCivilMonth.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblCivilMonth.Visible = False
        '
        'txtBrowseKeys
        '
        Me.txtBrowseKeys.Location = New System.Drawing.Point(68, -20)
        Me.txtBrowseKeys.Name = "txtBrowseKeys"
        Me.txtBrowseKeys.Size = New System.Drawing.Size(27, 20)
        Me.txtBrowseKeys.TabIndex = 14
        '
        'cmbLyear
        '
        Me.cmbLyear.BackColor = System.Drawing.Color.White
        Me.cmbLyear.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmbLyear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbLyear.FormattingEnabled = True
        Me.cmbLyear.Location = New System.Drawing.Point(77, 0)
        Me.cmbLyear.Name = "cmbLyear"
        Me.cmbLyear.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbLyear.Size = New System.Drawing.Size(82, 24)
        Me.cmbLyear.TabIndex = 20
        '
        'cmbHyear
        '
        Me.cmbHyear.BackColor = System.Drawing.Color.White
        Me.cmbHyear.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmbHyear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbHyear.FormattingEnabled = True
        Me.cmbHyear.Location = New System.Drawing.Point(4, 0)
        Me.cmbHyear.Name = "cmbHyear"
        Me.cmbHyear.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbHyear.Size = New System.Drawing.Size(95, 24)
        Me.cmbHyear.TabIndex = 18
        '
        'cmbHmonth
        '
        Me.cmbHmonth.BackColor = System.Drawing.Color.White
        Me.cmbHmonth.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmbHmonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbHmonth.FormattingEnabled = True
        Me.cmbHmonth.Location = New System.Drawing.Point(99, 0)
        Me.cmbHmonth.Name = "cmbHmonth"
        Me.cmbHmonth.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbHmonth.Size = New System.Drawing.Size(85, 24)
        Me.cmbHmonth.TabIndex = 19
        '
        'cmbLmonth
        '
        Me.cmbLmonth.BackColor = System.Drawing.Color.White
        Me.cmbLmonth.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmbLmonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbLmonth.FormattingEnabled = True
        Me.cmbLmonth.Location = New System.Drawing.Point(0, 0)
        Me.cmbLmonth.Name = "cmbLmonth"
        Me.cmbLmonth.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbLmonth.Size = New System.Drawing.Size(77, 24)
        Me.cmbLmonth.TabIndex = 21
        '
        'pnlMonth
        '
        Me.pnlMonth.BackColor = System.Drawing.Color.White
        Me.pnlMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMonth.Controls.Add(Me.lblCivilMonth)
        Me.pnlMonth.Controls.Add(Me.lblHebMonth)
        Me.pnlMonth.Controls.Add(Me.PnlLeft)
        Me.pnlMonth.Controls.Add(Me.pnlRight)
        Me.pnlMonth.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMonth.Location = New System.Drawing.Point(0, 0)
        Me.pnlMonth.Name = "pnlMonth"
        Me.pnlMonth.Size = New System.Drawing.Size(446, 26)
        Me.pnlMonth.TabIndex = 21
        '
        'PnlLeft
        '
        Me.PnlLeft.Controls.Add(Me.cmbLyear)
        Me.PnlLeft.Controls.Add(Me.cmbLmonth)
        Me.PnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.PnlLeft.Name = "PnlLeft"
        Me.PnlLeft.Size = New System.Drawing.Size(172, 24)
        Me.PnlLeft.TabIndex = 23
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.cmbHyear)
        Me.pnlRight.Controls.Add(Me.cmbHmonth)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(260, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(184, 24)
        Me.pnlRight.TabIndex = 22
        '
        'ucMonthlyCal_A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlMonth)
        Me.Controls.Add(Me.txtBrowseKeys)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me.lbl5)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.lbl7)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl1)
        Me.Name = "ucMonthlyCal_A"
        Me.Size = New System.Drawing.Size(446, 521)
        Me.pnlMonth.ResumeLayout(False)
        Me.PnlLeft.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl1 As Label
    Friend WithEvents lbl2 As Label
    Friend WithEvents lbl7 As Label
    Friend WithEvents lbl6 As Label
    Friend WithEvents lbl5 As Label
    Friend WithEvents lbl4 As Label
    Friend WithEvents lbl3 As Label
    Friend WithEvents lblHebMonth As Label
    Friend WithEvents lblCivilMonth As Label
    Friend WithEvents txtBrowseKeys As TextBox
    Friend WithEvents cmbHmonth As ComboBox
    Friend WithEvents cmbHyear As ComboBox
    Friend WithEvents cmbLyear As ComboBox
    Friend WithEvents pnlMonth As Panel
    Friend WithEvents cmbLmonth As ComboBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents PnlLeft As Panel
    Friend WithEvents pnlRight As Panel
End Class
