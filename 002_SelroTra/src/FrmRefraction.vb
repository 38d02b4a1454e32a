''' <summary>
''' Works out the rise/set altitude of the base time being edited from the refraction and the
''' sun's semidiameter, and on OK writes it to FrmEditBaseZman.TxtSetRiseAlt (whose TextChanged
''' stores it in SelBaseTime). Cancel writes nothing.
''' </summary>
Public Class FrmRefraction
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtRefraction As New TextBox With {.Location = New Point(20, 12), .Width = 80}
    Friend WithEvents txtSemidiameter As New TextBox With {.Location = New Point(20, 40), .Width = 80}
    Friend WithEvents btnOK As New Button With {.Text = "אישור", .DialogResult = DialogResult.OK, .Location = New Point(120, 72)}
    Friend WithEvents btnCancel As New Button With {.Text = "ביטול", .DialogResult = DialogResult.Cancel, .Location = New Point(20, 72)}

    Public Sub New()
        Text = "רפרקציה"
        ClientSize = New Size(260, 106)
        FormBorderStyle = FormBorderStyle.FixedDialog
        RightToLeft = RightToLeft.Yes
        Controls.AddRange({New Label With {.Text = "רפרקציה (מעלות)", .Location = New Point(110, 15), .AutoSize = True}, txtRefraction,
                           New Label With {.Text = "חצי קוטר השמש (מעלות)", .Location = New Point(110, 43), .AutoSize = True}, txtSemidiameter,
                           btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Private Sub FrmRefraction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtRefraction.Text = Math.Round(AtmosphericRefraction(0), 3).ToString(Globalization.CultureInfo.InvariantCulture)
        txtSemidiameter.Text = "0.266"
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        FrmEditBaseZman.TxtSetRiseAlt.Text = Math.Round(-(Val(txtRefraction.Text) + Val(txtSemidiameter.Text)), 3).ToString(Globalization.CultureInfo.InvariantCulture)
    End Sub
End Class
