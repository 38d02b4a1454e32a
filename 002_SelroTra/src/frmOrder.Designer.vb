<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrder))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblClientCodeTitle = New System.Windows.Forms.Label()
        Me.lblClientCode = New System.Windows.Forms.Label()
        Me.txtStarter = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtClientCodeAdv = New System.Windows.Forms.TextBox()
        Me.lblStarterAdvance = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Button1.Location = New System.Drawing.Point(120, 126)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 29)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "אישור"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblClientCodeTitle
        '
        Me.lblClientCodeTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.lblClientCodeTitle.Location = New System.Drawing.Point(169, 32)
        Me.lblClientCodeTitle.Name = "lblClientCodeTitle"
        Me.lblClientCodeTitle.Size = New System.Drawing.Size(136, 29)
        Me.lblClientCodeTitle.TabIndex = 1
        Me.lblClientCodeTitle.Text = "קוד לקוח"
        Me.lblClientCodeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblClientCode
        '
        Me.lblClientCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblClientCode.Location = New System.Drawing.Point(32, 38)
        Me.lblClientCode.Name = "lblClientCode"
        Me.lblClientCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblClientCode.Size = New System.Drawing.Size(100, 23)
        Me.lblClientCode.TabIndex = 2
        Me.lblClientCode.Text = "2334 4567"
        Me.lblClientCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtStarter
        '
        Me.txtStarter.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.txtStarter.Location = New System.Drawing.Point(36, 76)
        Me.txtStarter.Name = "txtStarter"
        Me.txtStarter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStarter.Size = New System.Drawing.Size(120, 29)
        Me.txtStarter.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.Label1.Location = New System.Drawing.Point(169, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 29)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "קוד הפעלה"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtClientCodeAdv
        '
        Me.txtClientCodeAdv.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.txtClientCodeAdv.Location = New System.Drawing.Point(36, 156)
        Me.txtClientCodeAdv.Name = "txtClientCodeAdv"
        Me.txtClientCodeAdv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtClientCodeAdv.Size = New System.Drawing.Size(120, 29)
        Me.txtClientCodeAdv.TabIndex = 5
        Me.txtClientCodeAdv.Text = "345567890"
        Me.txtClientCodeAdv.Visible = False
        '
        'lblStarterAdvance
        '
        Me.lblStarterAdvance.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblStarterAdvance.Location = New System.Drawing.Point(181, 156)
        Me.lblStarterAdvance.Name = "lblStarterAdvance"
        Me.lblStarterAdvance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStarterAdvance.Size = New System.Drawing.Size(120, 23)
        Me.lblStarterAdvance.TabIndex = 6
        Me.lblStarterAdvance.Text = "2334 4567"
        Me.lblStarterAdvance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 190)
        Me.Controls.Add(Me.lblStarterAdvance)
        Me.Controls.Add(Me.txtClientCodeAdv)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtStarter)
        Me.Controls.Add(Me.lblClientCode)
        Me.Controls.Add(Me.lblClientCodeTitle)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrder"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "רישיון"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents lblClientCodeTitle As Label
    Friend WithEvents lblClientCode As Label
    Friend WithEvents txtStarter As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtClientCodeAdv As TextBox
    Friend WithEvents lblStarterAdvance As Label
End Class
