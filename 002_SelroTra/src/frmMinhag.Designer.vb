<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMinhag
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
        Me.rbnAshknaz = New System.Windows.Forms.RadioButton()
        Me.rbnSefarad = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(28, 91)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(61, 20)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'rbnAshknaz
        '
        Me.rbnAshknaz.AutoSize = True
        Me.rbnAshknaz.Location = New System.Drawing.Point(32, 12)
        Me.rbnAshknaz.Name = "rbnAshknaz"
        Me.rbnAshknaz.Size = New System.Drawing.Size(64, 17)
        Me.rbnAshknaz.TabIndex = 8
        Me.rbnAshknaz.TabStop = True
        Me.rbnAshknaz.Tag = "NumOnly"
        Me.rbnAshknaz.Text = "אשכנזי"
        Me.rbnAshknaz.UseVisualStyleBackColor = True
        '
        'rbnSefarad
        '
        Me.rbnSefarad.AutoSize = True
        Me.rbnSefarad.Location = New System.Drawing.Point(32, 47)
        Me.rbnSefarad.Name = "rbnSefarad"
        Me.rbnSefarad.Size = New System.Drawing.Size(57, 17)
        Me.rbnSefarad.TabIndex = 9
        Me.rbnSefarad.TabStop = True
        Me.rbnSefarad.Tag = "DaysAndWeeks"
        Me.rbnSefarad.Text = "ספרדי"
        Me.rbnSefarad.UseVisualStyleBackColor = True
        '
        'frmMinhag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(128, 137)
        Me.Controls.Add(Me.rbnSefarad)
        Me.Controls.Add(Me.rbnAshknaz)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmMinhag"
        Me.Text = "מנהג"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents rbnAshknaz As System.Windows.Forms.RadioButton
    Friend WithEvents rbnSefarad As System.Windows.Forms.RadioButton

End Class
