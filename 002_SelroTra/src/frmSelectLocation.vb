''' <summary>
''' Picks the place and region of a zman row for FrmEditZmanimTable; the caller fills
''' ucZmanLocation1 before ShowDialog and reads it back when the result is OK.
''' </summary>
Public Class frmSelectLocation
    Inherits System.Windows.Forms.Form

    Friend WithEvents ucZmanLocation1 As New ucSelectLocation With {.Dock = DockStyle.Top}
    Friend WithEvents btnOK As New Button With {.Text = "אישור", .DialogResult = DialogResult.OK, .Location = New Point(140, 56)}
    Friend WithEvents btnCancel As New Button With {.Text = "ביטול", .DialogResult = DialogResult.Cancel, .Location = New Point(40, 56)}

    Public Sub New()
        Text = "בחירת מקום"
        ClientSize = New Size(240, 90)
        FormBorderStyle = FormBorderStyle.FixedDialog
        RightToLeft = RightToLeft.Yes
        Controls.AddRange({ucZmanLocation1, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub
End Class
