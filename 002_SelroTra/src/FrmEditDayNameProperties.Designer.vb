<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmEditDayNameProperties
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.chkHilulot = New System.Windows.Forms.CheckBox()
        Me.ChkEruvTavshilin = New System.Windows.Forms.CheckBox()
        Me.ChkZioni = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.chkYmeRoshChodesh = New System.Windows.Forms.CheckBox()
        Me.chkNesieem = New System.Windows.Forms.CheckBox()
        Me.chkShabatMevarchin = New System.Windows.Forms.CheckBox()
        Me.chkShovavim = New System.Windows.Forms.CheckBox()
        Me.chkBahab = New System.Windows.Forms.CheckBox()
        Me.chkGeshamim = New System.Windows.Forms.CheckBox()
        Me.chkYomKipurK = New System.Windows.Forms.CheckBox()
        Me.chkDayDescription = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'chkHilulot
        '
        Me.chkHilulot.AutoSize = True
        Me.chkHilulot.Location = New System.Drawing.Point(18, 104)
        Me.chkHilulot.Name = "chkHilulot"
        Me.chkHilulot.Size = New System.Drawing.Size(55, 17)
        Me.chkHilulot.TabIndex = 2
        Me.chkHilulot.Text = "Hilulot"
        Me.chkHilulot.UseVisualStyleBackColor = True
        '
        'ChkEruvTavshilin
        '
        Me.ChkEruvTavshilin.AutoSize = True
        Me.ChkEruvTavshilin.Location = New System.Drawing.Point(18, 76)
        Me.ChkEruvTavshilin.Name = "ChkEruvTavshilin"
        Me.ChkEruvTavshilin.Size = New System.Drawing.Size(93, 17)
        Me.ChkEruvTavshilin.TabIndex = 1
        Me.ChkEruvTavshilin.Text = "Eruv Tavshilin"
        Me.ChkEruvTavshilin.UseVisualStyleBackColor = True
        '
        'ChkZioni
        '
        Me.ChkZioni.AutoSize = True
        Me.ChkZioni.Location = New System.Drawing.Point(18, 48)
        Me.ChkZioni.Name = "ChkZioni"
        Me.ChkZioni.Size = New System.Drawing.Size(49, 17)
        Me.ChkZioni.TabIndex = 0
        Me.ChkZioni.Text = "Zioni"
        Me.ChkZioni.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(50, 359)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(61, 20)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'chkYmeRoshChodesh
        '
        Me.chkYmeRoshChodesh.AutoSize = True
        Me.chkYmeRoshChodesh.Location = New System.Drawing.Point(18, 188)
        Me.chkYmeRoshChodesh.Name = "chkYmeRoshChodesh"
        Me.chkYmeRoshChodesh.Size = New System.Drawing.Size(120, 17)
        Me.chkYmeRoshChodesh.TabIndex = 5
        Me.chkYmeRoshChodesh.Text = "Yme Rosh Chodesh"
        Me.chkYmeRoshChodesh.UseVisualStyleBackColor = True
        '
        'chkNesieem
        '
        Me.chkNesieem.AutoSize = True
        Me.chkNesieem.Location = New System.Drawing.Point(18, 132)
        Me.chkNesieem.Name = "chkNesieem"
        Me.chkNesieem.Size = New System.Drawing.Size(67, 17)
        Me.chkNesieem.TabIndex = 4
        Me.chkNesieem.Text = "Nesieem" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.chkNesieem.UseVisualStyleBackColor = True
        '
        'chkShabatMevarchin
        '
        Me.chkShabatMevarchin.AutoSize = True
        Me.chkShabatMevarchin.Location = New System.Drawing.Point(18, 160)
        Me.chkShabatMevarchin.Name = "chkShabatMevarchin"
        Me.chkShabatMevarchin.Size = New System.Drawing.Size(113, 17)
        Me.chkShabatMevarchin.TabIndex = 3
        Me.chkShabatMevarchin.Text = "Shabat Mevarchin"
        Me.chkShabatMevarchin.UseVisualStyleBackColor = True
        '
        'chkShovavim
        '
        Me.chkShovavim.AutoSize = True
        Me.chkShovavim.Location = New System.Drawing.Point(18, 216)
        Me.chkShovavim.Name = "chkShovavim"
        Me.chkShovavim.Size = New System.Drawing.Size(73, 17)
        Me.chkShovavim.TabIndex = 7
        Me.chkShovavim.Text = "Shovavim"
        Me.chkShovavim.UseVisualStyleBackColor = True
        '
        'chkBahab
        '
        Me.chkBahab.AutoSize = True
        Me.chkBahab.Location = New System.Drawing.Point(18, 244)
        Me.chkBahab.Name = "chkBahab"
        Me.chkBahab.Size = New System.Drawing.Size(57, 17)
        Me.chkBahab.TabIndex = 8
        Me.chkBahab.Text = "Bahab"
        Me.chkBahab.UseVisualStyleBackColor = True
        '
        'chkGeshamim
        '
        Me.chkGeshamim.AutoSize = True
        Me.chkGeshamim.Location = New System.Drawing.Point(18, 272)
        Me.chkGeshamim.Name = "chkGeshamim"
        Me.chkGeshamim.Size = New System.Drawing.Size(105, 17)
        Me.chkGeshamim.TabIndex = 9
        Me.chkGeshamim.Text = "Chool Geshamim"
        Me.chkGeshamim.UseVisualStyleBackColor = True
        '
        'chkYomKipurK
        '
        Me.chkYomKipurK.AutoSize = True
        Me.chkYomKipurK.Location = New System.Drawing.Point(18, 300)
        Me.chkYomKipurK.Name = "chkYomKipurK"
        Me.chkYomKipurK.Size = New System.Drawing.Size(84, 17)
        Me.chkYomKipurK.TabIndex = 10
        Me.chkYomKipurK.Text = "Yom Kipur K"
        Me.chkYomKipurK.UseVisualStyleBackColor = True
        '
        'chkDayDescription
        '
        Me.chkDayDescription.AutoSize = True
        Me.chkDayDescription.Location = New System.Drawing.Point(18, 20)
        Me.chkDayDescription.Name = "chkDayDescription"
        Me.chkDayDescription.Size = New System.Drawing.Size(101, 17)
        Me.chkDayDescription.TabIndex = 11
        Me.chkDayDescription.Text = "Day Description"
        Me.chkDayDescription.UseVisualStyleBackColor = True
        '
        'FrmEditDayNameProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(163, 391)
        Me.Controls.Add(Me.chkDayDescription)
        Me.Controls.Add(Me.chkYomKipurK)
        Me.Controls.Add(Me.chkGeshamim)
        Me.Controls.Add(Me.chkBahab)
        Me.Controls.Add(Me.chkShovavim)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkYmeRoshChodesh)
        Me.Controls.Add(Me.chkNesieem)
        Me.Controls.Add(Me.ChkZioni)
        Me.Controls.Add(Me.chkShabatMevarchin)
        Me.Controls.Add(Me.ChkEruvTavshilin)
        Me.Controls.Add(Me.chkHilulot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmEditDayNameProperties"
        Me.Text = "Day Name Properties"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkHilulot As CheckBox
    Friend WithEvents ChkEruvTavshilin As CheckBox
    Friend WithEvents ChkZioni As CheckBox
    Friend WithEvents chkYmeRoshChodesh As CheckBox
    Friend WithEvents chkNesieem As CheckBox
    Friend WithEvents chkShabatMevarchin As CheckBox
    Friend WithEvents btnOK As Button
    Friend WithEvents chkShovavim As CheckBox
    Friend WithEvents chkBahab As CheckBox
    Friend WithEvents chkGeshamim As CheckBox
    Friend WithEvents chkYomKipurK As CheckBox
    Friend WithEvents chkDayDescription As CheckBox
End Class
