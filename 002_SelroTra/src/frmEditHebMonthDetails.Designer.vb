<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditHebMonthDetails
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.chkGeresh = New System.Windows.Forms.CheckBox()
        Me.chkNoChaser = New System.Windows.Forms.CheckBox()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(22, 40)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'chkGeresh
        '
        Me.chkGeresh.Location = New System.Drawing.Point(219, 37)
        Me.chkGeresh.Name = "chkGeresh"
        Me.chkGeresh.Size = New System.Drawing.Size(90, 26)
        Me.chkGeresh.TabIndex = 1
        Me.chkGeresh.Text = "עם גרש"
        Me.chkGeresh.UseVisualStyleBackColor = True
        '
        'chkNoChaser
        '
        Me.chkNoChaser.Location = New System.Drawing.Point(219, 85)
        Me.chkNoChaser.Name = "chkNoChaser"
        Me.chkNoChaser.Size = New System.Drawing.Size(90, 26)
        Me.chkNoChaser.TabIndex = 2
        Me.chkNoChaser.Text = "כתיב מלא"
        Me.chkNoChaser.UseVisualStyleBackColor = True
        '
        'lblDetails
        '
        Me.lblDetails.AutoSize = True
        Me.lblDetails.Location = New System.Drawing.Point(19, 89)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDetails.Size = New System.Drawing.Size(46, 16)
        Me.lblDetails.TabIndex = 3
        Me.lblDetails.Text = "Label1"
        '
        'frmEditHebMonthDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 138)
        Me.Controls.Add(Me.lblDetails)
        Me.Controls.Add(Me.chkNoChaser)
        Me.Controls.Add(Me.chkGeresh)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmEditHebMonthDetails"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "  עריכת פרטי חודש עברי ושנה"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnOK As Button
    Friend WithEvents chkGeresh As CheckBox
    Friend WithEvents chkNoChaser As CheckBox
    Friend WithEvents lblDetails As Label
End Class
