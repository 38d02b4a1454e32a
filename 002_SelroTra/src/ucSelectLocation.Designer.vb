<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSelectLocation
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
        Me.CmbRegion = New System.Windows.Forms.ComboBox()
        Me.cmbLocations = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkSpecialLocation = New System.Windows.Forms.CheckBox()
        Me.lblSpecial = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CmbRegion
        '
        Me.CmbRegion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbRegion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbRegion.BackColor = System.Drawing.Color.White
        Me.CmbRegion.Enabled = False
        Me.CmbRegion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmbRegion.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CmbRegion.FormattingEnabled = True
        Me.CmbRegion.Location = New System.Drawing.Point(125, 18)
        Me.CmbRegion.Name = "CmbRegion"
        Me.CmbRegion.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CmbRegion.Size = New System.Drawing.Size(71, 22)
        Me.CmbRegion.TabIndex = 112
        '
        'cmbLocations
        '
        Me.cmbLocations.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbLocations.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbLocations.BackColor = System.Drawing.Color.White
        Me.cmbLocations.Enabled = False
        Me.cmbLocations.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbLocations.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmbLocations.FormattingEnabled = True
        Me.cmbLocations.Location = New System.Drawing.Point(2, 18)
        Me.cmbLocations.MaxDropDownItems = 20
        Me.cmbLocations.Name = "cmbLocations"
        Me.cmbLocations.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbLocations.Size = New System.Drawing.Size(119, 22)
        Me.cmbLocations.TabIndex = 111
        '
        'Label10
        '
        Me.Label10.Enabled = False
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(139, -2)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 20)
        Me.Label10.TabIndex = 113
        Me.Label10.Text = "איזור"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Enabled = False
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(37, -2)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 20)
        Me.Label11.TabIndex = 114
        Me.Label11.Text = "העיר"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkSpecialLocation
        '
        Me.chkSpecialLocation.AutoSize = True
        Me.chkSpecialLocation.BackColor = System.Drawing.Color.White
        Me.chkSpecialLocation.Location = New System.Drawing.Point(205, 22)
        Me.chkSpecialLocation.Name = "chkSpecialLocation"
        Me.chkSpecialLocation.Size = New System.Drawing.Size(15, 14)
        Me.chkSpecialLocation.TabIndex = 115
        Me.chkSpecialLocation.UseVisualStyleBackColor = False
        '
        'lblSpecial
        '
        Me.lblSpecial.Enabled = False
        Me.lblSpecial.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.lblSpecial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblSpecial.Location = New System.Drawing.Point(190, -2)
        Me.lblSpecial.Name = "lblSpecial"
        Me.lblSpecial.Size = New System.Drawing.Size(35, 20)
        Me.lblSpecial.TabIndex = 116
        Me.lblSpecial.Text = "קבוע"
        Me.lblSpecial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucSelectLocation
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.chkSpecialLocation)
        Me.Controls.Add(Me.cmbLocations)
        Me.Controls.Add(Me.CmbRegion)
        Me.Controls.Add(Me.lblSpecial)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Name = "ucSelectLocation"
        Me.Size = New System.Drawing.Size(226, 46)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmbRegion As ComboBox
    Friend WithEvents cmbLocations As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents chkSpecialLocation As CheckBox
    Friend WithEvents lblSpecial As Label
End Class
