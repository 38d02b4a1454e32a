<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditCivilMonthDetails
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
        Me.rbnWordsLong = New System.Windows.Forms.RadioButton()
        Me.rbnNum = New System.Windows.Forms.RadioButton()
        Me.rbnWordsShort = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(105, 118)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'rbnWordsLong
        '
        Me.rbnWordsLong.Location = New System.Drawing.Point(24, 24)
        Me.rbnWordsLong.Name = "rbnWordsLong"
        Me.rbnWordsLong.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnWordsLong.Size = New System.Drawing.Size(238, 23)
        Me.rbnWordsLong.TabIndex = 2
        Me.rbnWordsLong.Text = "במילים - מלא (אוקטובר)"
        Me.rbnWordsLong.UseVisualStyleBackColor = True
        '
        'rbnNum
        '
        Me.rbnNum.Checked = True
        Me.rbnNum.Location = New System.Drawing.Point(155, 81)
        Me.rbnNum.Name = "rbnNum"
        Me.rbnNum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnNum.Size = New System.Drawing.Size(107, 17)
        Me.rbnNum.TabIndex = 3
        Me.rbnNum.TabStop = True
        Me.rbnNum.Text = "במספרים (10)"
        Me.rbnNum.UseVisualStyleBackColor = True
        '
        'rbnWordsShort
        '
        Me.rbnWordsShort.Location = New System.Drawing.Point(105, 53)
        Me.rbnWordsShort.Name = "rbnWordsShort"
        Me.rbnWordsShort.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rbnWordsShort.Size = New System.Drawing.Size(157, 22)
        Me.rbnWordsShort.TabIndex = 4
        Me.rbnWordsShort.Text = "במילים - קצר (אוק)"
        Me.rbnWordsShort.UseVisualStyleBackColor = True
        '
        'frmEditCivilMonthDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(301, 153)
        Me.Controls.Add(Me.rbnWordsShort)
        Me.Controls.Add(Me.rbnNum)
        Me.Controls.Add(Me.rbnWordsLong)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEditCivilMonthDetails"
        Me.Text = "פרטי חודש לועזי"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnOK As Button
    Friend WithEvents rbnWordsLong As RadioButton
    Friend WithEvents rbnNum As RadioButton
    Friend WithEvents rbnWordsShort As RadioButton
End Class
