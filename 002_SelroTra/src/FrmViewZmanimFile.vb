''' <summary>
''' Shows the zmanim table being edited (ModPublics.DtZmanim), read-only.
''' </summary>
Public Class FrmViewZmanimFile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Docked to fill the whole form. Rows cannot be edited, added or deleted here, so this view
    ''' never changes the table.
    ''' </summary>
    Friend WithEvents dgZmanim As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}

    Public Sub New()
        Text = "טבלת הזמנים"
        Size = New Size(900, 500)
        Controls.Add(dgZmanim)
    End Sub

    Private Sub FrmViewZmanimFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Binds to the table object DtZmanim holds at load time. A table assigned to DtZmanim
        ' later is not picked up by this binding.
        dgZmanim.DataSource = DtZmanim
    End Sub
End Class
