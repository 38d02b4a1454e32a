<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEditBaseZman
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlConsiderAlt = New System.Windows.Forms.Panel()
        Me.lblConsiderAlt = New System.Windows.Forms.Label()
        Me.rbnConsiderAltNever = New System.Windows.Forms.RadioButton()
        Me.rbnConsiderAltIf = New System.Windows.Forms.RadioButton()
        Me.rbnConsiderAltAllways = New System.Windows.Forms.RadioButton()
        Me.lblDeg = New System.Windows.Forms.Label()
        Me.lblUnits = New System.Windows.Forms.Label()
        Me.lblDegrees = New System.Windows.Forms.Label()
        Me.btnEditAltitude = New System.Windows.Forms.Button()
        Me.TxtType = New System.Windows.Forms.TextBox()
        Me.txtNum = New System.Windows.Forms.TextBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblSetrise = New System.Windows.Forms.Label()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.TxtSetRiseAlt = New System.Windows.Forms.TextBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.pnlTypesList = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtAvZmanString = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.pnlConsiderAlt.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pnlConsiderAlt)
        Me.Panel1.Controls.Add(Me.lblDeg)
        Me.Panel1.Controls.Add(Me.lblUnits)
        Me.Panel1.Controls.Add(Me.lblDegrees)
        Me.Panel1.Controls.Add(Me.btnEditAltitude)
        Me.Panel1.Controls.Add(Me.TxtType)
        Me.Panel1.Controls.Add(Me.txtNum)
        Me.Panel1.Controls.Add(Me.lblType)
        Me.Panel1.Controls.Add(Me.lblSetrise)
        Me.Panel1.Controls.Add(Me.lblNumber)
        Me.Panel1.Controls.Add(Me.TxtSetRiseAlt)
        Me.Panel1.Location = New System.Drawing.Point(196, 87)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(161, 425)
        Me.Panel1.TabIndex = 87
        '
        'pnlConsiderAlt
        '
        Me.pnlConsiderAlt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlConsiderAlt.Controls.Add(Me.lblConsiderAlt)
        Me.pnlConsiderAlt.Controls.Add(Me.rbnConsiderAltNever)
        Me.pnlConsiderAlt.Controls.Add(Me.rbnConsiderAltIf)
        Me.pnlConsiderAlt.Controls.Add(Me.rbnConsiderAltAllways)
        Me.pnlConsiderAlt.Location = New System.Drawing.Point(0, 270)
        Me.pnlConsiderAlt.Name = "pnlConsiderAlt"
        Me.pnlConsiderAlt.Size = New System.Drawing.Size(158, 104)
        Me.pnlConsiderAlt.TabIndex = 103
        '
        'lblConsiderAlt
        '
        Me.lblConsiderAlt.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblConsiderAlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblConsiderAlt.Location = New System.Drawing.Point(0, 0)
        Me.lblConsiderAlt.Name = "lblConsiderAlt"
        Me.lblConsiderAlt.Size = New System.Drawing.Size(156, 22)
        Me.lblConsiderAlt.TabIndex = 103
        Me.lblConsiderAlt.Text = "התחשבות בגובה המקום"
        Me.lblConsiderAlt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'rbnConsiderAltNever
        '
        Me.rbnConsiderAltNever.AutoSize = True
        Me.rbnConsiderAltNever.Checked = True
        Me.rbnConsiderAltNever.Location = New System.Drawing.Point(13, 48)
        Me.rbnConsiderAltNever.Name = "rbnConsiderAltNever"
        Me.rbnConsiderAltNever.Size = New System.Drawing.Size(76, 17)
        Me.rbnConsiderAltNever.TabIndex = 101
        Me.rbnConsiderAltNever.TabStop = True
        Me.rbnConsiderAltNever.Text = "לעולם לא"
        Me.rbnConsiderAltNever.UseVisualStyleBackColor = True
        '
        'rbnConsiderAltIf
        '
        Me.rbnConsiderAltIf.AutoSize = True
        Me.rbnConsiderAltIf.Location = New System.Drawing.Point(13, 71)
        Me.rbnConsiderAltIf.Name = "rbnConsiderAltIf"
        Me.rbnConsiderAltIf.Size = New System.Drawing.Size(112, 17)
        Me.rbnConsiderAltIf.TabIndex = 102
        Me.rbnConsiderAltIf.Text = "אם מוגדר בטבלה"
        Me.rbnConsiderAltIf.UseVisualStyleBackColor = True
        '
        'rbnConsiderAltAllways
        '
        Me.rbnConsiderAltAllways.AutoSize = True
        Me.rbnConsiderAltAllways.Location = New System.Drawing.Point(13, 25)
        Me.rbnConsiderAltAllways.Name = "rbnConsiderAltAllways"
        Me.rbnConsiderAltAllways.Size = New System.Drawing.Size(91, 17)
        Me.rbnConsiderAltAllways.TabIndex = 100
        Me.rbnConsiderAltAllways.TabStop = True
        Me.rbnConsiderAltAllways.Text = "תמיד מתחשב"
        Me.rbnConsiderAltAllways.UseVisualStyleBackColor = True
        '
        'lblDeg
        '
        Me.lblDeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDeg.Location = New System.Drawing.Point(64, 194)
        Me.lblDeg.Name = "lblDeg"
        Me.lblDeg.Size = New System.Drawing.Size(91, 18)
        Me.lblDeg.TabIndex = 99
        Me.lblDeg.Text = "Degrees"
        Me.lblDeg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUnits
        '
        Me.lblUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblUnits.Location = New System.Drawing.Point(64, 98)
        Me.lblUnits.Name = "lblUnits"
        Me.lblUnits.Size = New System.Drawing.Size(97, 30)
        Me.lblUnits.TabIndex = 98
        Me.lblUnits.Text = "Minutes"
        Me.lblUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDegrees
        '
        Me.lblDegrees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblDegrees.Location = New System.Drawing.Point(5, 128)
        Me.lblDegrees.Name = "lblDegrees"
        Me.lblDegrees.Size = New System.Drawing.Size(138, 18)
        Me.lblDegrees.TabIndex = 97
        Me.lblDegrees.Text = "Label1"
        Me.lblDegrees.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnEditAltitude
        '
        Me.btnEditAltitude.Location = New System.Drawing.Point(13, 220)
        Me.btnEditAltitude.Name = "btnEditAltitude"
        Me.btnEditAltitude.Size = New System.Drawing.Size(42, 21)
        Me.btnEditAltitude.TabIndex = 96
        Me.btnEditAltitude.Text = "Edit"
        Me.btnEditAltitude.UseVisualStyleBackColor = True
        '
        'TxtType
        '
        Me.TxtType.Location = New System.Drawing.Point(6, 23)
        Me.TxtType.Name = "TxtType"
        Me.TxtType.ReadOnly = True
        Me.TxtType.Size = New System.Drawing.Size(150, 20)
        Me.TxtType.TabIndex = 86
        '
        'txtNum
        '
        Me.txtNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtNum.Location = New System.Drawing.Point(6, 101)
        Me.txtNum.Name = "txtNum"
        Me.txtNum.Size = New System.Drawing.Size(56, 24)
        Me.txtNum.TabIndex = 90
        Me.txtNum.Text = "90"
        Me.txtNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(10, 7)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(133, 13)
        Me.lblType.TabIndex = 85
        Me.lblType.Text = "Type"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSetrise
        '
        Me.lblSetrise.Location = New System.Drawing.Point(3, 172)
        Me.lblSetrise.Name = "lblSetrise"
        Me.lblSetrise.Size = New System.Drawing.Size(159, 17)
        Me.lblSetrise.TabIndex = 89
        Me.lblSetrise.Text = "Set && Rise Altitude"
        Me.lblSetrise.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNumber
        '
        Me.lblNumber.Location = New System.Drawing.Point(1, 82)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(160, 16)
        Me.lblNumber.TabIndex = 87
        Me.lblNumber.Text = "Number"
        Me.lblNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtSetRiseAlt
        '
        Me.TxtSetRiseAlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.TxtSetRiseAlt.Location = New System.Drawing.Point(6, 190)
        Me.TxtSetRiseAlt.Name = "TxtSetRiseAlt"
        Me.TxtSetRiseAlt.Size = New System.Drawing.Size(56, 24)
        Me.TxtSetRiseAlt.TabIndex = 88
        Me.TxtSetRiseAlt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(220, 21)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(102, 23)
        Me.btnOk.TabIndex = 95
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'pnlTypesList
        '
        Me.pnlTypesList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTypesList.Location = New System.Drawing.Point(7, 4)
        Me.pnlTypesList.Name = "pnlTypesList"
        Me.pnlTypesList.Size = New System.Drawing.Size(188, 639)
        Me.pnlTypesList.TabIndex = 96
        '
        'txtAvZmanString
        '
        Me.txtAvZmanString.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtAvZmanString.Location = New System.Drawing.Point(7, 649)
        Me.txtAvZmanString.Name = "txtAvZmanString"
        Me.txtAvZmanString.ReadOnly = True
        Me.txtAvZmanString.Size = New System.Drawing.Size(350, 24)
        Me.txtAvZmanString.TabIndex = 98
        '
        'FrmEditBaseZman
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(359, 677)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.txtAvZmanString)
        Me.Controls.Add(Me.pnlTypesList)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmEditBaseZman"
        Me.Text = "Edit Base Time"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlConsiderAlt.ResumeLayout(False)
        Me.pnlConsiderAlt.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents TxtType As TextBox
    Friend WithEvents txtNum As TextBox
    Friend WithEvents lblType As Label
    Friend WithEvents lblSetrise As Label
    Friend WithEvents lblNumber As Label
    Friend WithEvents TxtSetRiseAlt As TextBox
    Friend WithEvents btnOk As Button
    Friend WithEvents pnlTypesList As Panel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btnEditAltitude As Button
    Friend WithEvents txtAvZmanString As TextBox
    Friend WithEvents lblDegrees As Label
    Friend WithEvents lblUnits As Label
    Friend WithEvents lblDeg As Label
    Friend WithEvents pnlConsiderAlt As Panel
    Friend WithEvents lblConsiderAlt As Label
    Friend WithEvents rbnConsiderAltNever As RadioButton
    Friend WithEvents rbnConsiderAltIf As RadioButton
    Friend WithEvents rbnConsiderAltAllways As RadioButton
End Class
