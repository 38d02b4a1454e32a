<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHaftara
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
        Me.rbnDaily_Haftara = New System.Windows.Forms.RadioButton()
        Me.rbnShabat_Haftara = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.chkWithPsukim = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'rbnDaily_Haftara
        '
        Me.rbnDaily_Haftara.AutoSize = True
        Me.rbnDaily_Haftara.Location = New System.Drawing.Point(29, 64)
        Me.rbnDaily_Haftara.Name = "rbnDaily_Haftara"
        Me.rbnDaily_Haftara.Size = New System.Drawing.Size(152, 17)
        Me.rbnDaily_Haftara.TabIndex = 12
        Me.rbnDaily_Haftara.TabStop = True
        Me.rbnDaily_Haftara.Tag = "DaysAndWeeks"
        Me.rbnDaily_Haftara.Text = "בכל יום את ההפטרה שלו"
        Me.rbnDaily_Haftara.UseVisualStyleBackColor = True
        '
        'rbnShabat_Haftara
        '
        Me.rbnShabat_Haftara.AutoSize = True
        Me.rbnShabat_Haftara.Location = New System.Drawing.Point(29, 25)
        Me.rbnShabat_Haftara.Name = "rbnShabat_Haftara"
        Me.rbnShabat_Haftara.Size = New System.Drawing.Size(140, 17)
        Me.rbnShabat_Haftara.TabIndex = 11
        Me.rbnShabat_Haftara.TabStop = True
        Me.rbnShabat_Haftara.Tag = "NumOnly"
        Me.rbnShabat_Haftara.Text = "כל השבוע הפטרת שבת"
        Me.rbnShabat_Haftara.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(73, 158)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(61, 26)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'chkWithPsukim
        '
        Me.chkWithPsukim.AutoSize = True
        Me.chkWithPsukim.Location = New System.Drawing.Point(29, 105)
        Me.chkWithPsukim.Name = "chkWithPsukim"
        Me.chkWithPsukim.Size = New System.Drawing.Size(81, 17)
        Me.chkWithPsukim.TabIndex = 13
        Me.chkWithPsukim.Text = "עם פסוקים"
        Me.chkWithPsukim.UseVisualStyleBackColor = True
        '
        'frmHaftara
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(225, 196)
        Me.Controls.Add(Me.chkWithPsukim)
        Me.Controls.Add(Me.rbnDaily_Haftara)
        Me.Controls.Add(Me.rbnShabat_Haftara)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHaftara"
        Me.Text = "frmHaftara"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rbnDaily_Haftara As RadioButton
    Friend WithEvents rbnShabat_Haftara As RadioButton
    Friend WithEvents btnOK As Button
    Friend WithEvents chkWithPsukim As CheckBox
End Class
