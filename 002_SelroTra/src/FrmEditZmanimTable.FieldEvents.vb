' Event handlers that carry the user's edits of the selected zman from the form's controls into
' the table. Each value handler first checks that the control has focus, so a change made in code
' is not passed to UpdateOtherRecords or FileInfoChanged_Sub. The mouse and key handlers call
' AcceptChanges on the DtZmanim row at lstZmanim's selected index. They guard against an index of
' -1 first.
Imports System.Data.SqlClient
Imports Zmanim_Info_2016.CSS

Partial Public Class FrmEditZmanimTable
    Inherits System.Windows.Forms.Form

    Private Sub cmbSpecialDay_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSpecialDay.SelectedIndexChanged
        ' The Focused check lets only a user's selection through. Setting SelectedIndex in code
        ' while the combo lacks focus updates nothing else.
        If sender.Focused Then UpdateOtherRecords("Special_Day", cmbSpecialDay.SelectedIndex)
    End Sub


    ''' <summary>
    ''' נקרא כאשר טקסט בשדה טקסט השתנה
    ''' </summary>
    Private Sub txtText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtText.TextChanged
        If sender.Focused Then UpdateOtherRecords("Text", txtText.Text)
    End Sub


    Private Sub chkFilterByRealZman_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterByRealZman.CheckedChanged
        If sender.Focused Then UpdateOtherRecords("FilterByRealZman", chkFilterByRealZman.Checked)
        ' The label is set outside the Focused check, so it also follows a Checked value that was
        ' set in code.
        Select Case chkFilterByRealZman.Checked
            Case False
                Label3.Text = "לפי היום"
            Case True
                Label3.Text = "לפי הזמן"
        End Select

    End Sub

    Private Sub chkSpecialAlt_CheckedChanged(sender As Object, e As EventArgs) Handles chkSpecialAlt.CheckedChanged
        If chkSpecialAlt.Focused Then FileInfoChanged_Sub()

    End Sub


    Private Sub chkConsiderSunDistance_CheckedChanged(sender As Object, e As EventArgs) Handles chkConsiderSunDistance.CheckedChanged
        If chkConsiderSunDistance.Focused Then FileInfoChanged_Sub()

    End Sub
    ''' <summary>
    ''' This runs on every mouse release, with no Focused check. A click that also raises
    ''' CheckedChanged with focus calls FileInfoChanged_Sub twice.
    ''' </summary>
    Private Sub chkConsiderSunDistance_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkConsiderSunDistance.MouseUp
        FileInfoChanged_Sub()

    End Sub

    Private Sub chkDisplay_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkDisplay.MouseUp
        ' Uses the list's selected index as the table row index, so the list order must match
        ' DtZmanim's rows.
        If lstZmanim.SelectedIndex >= 0 Then DtZmanim.Rows(lstZmanim.SelectedIndex).AcceptChanges()

    End Sub

    Private Sub chkFilterByRealZman_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkFilterByRealZman.MouseUp
        If lstZmanim.SelectedIndex >= 0 Then DtZmanim.Rows(lstZmanim.SelectedIndex).AcceptChanges()
    End Sub

    ''' <summary>
    ''' כאן נשמר השינוי שחל בהערת השדה
    ''' </summary>
    Private Sub txtComments_MouseLeave(sender As Object, e As EventArgs) Handles txtComments.MouseLeave
        ' AndAlso short-circuits, so Rows(-1) is never read when nothing is selected.
        ' AcceptChanges runs only when the box text differs from the row's Comments value.
        If lstZmanim.SelectedIndex >= 0 AndAlso txtComments.Text <> DtZmanim.Rows(lstZmanim.SelectedIndex)("Comments").ToString Then DtZmanim.Rows(lstZmanim.SelectedIndex).AcceptChanges()
    End Sub


    Private Sub txtText_KeyUp(sender As Object, e As KeyEventArgs) Handles txtText.KeyUp
        ' Runs after each key release while the box has focus.
        If txtText.Focused AndAlso lstZmanim.SelectedIndex >= 0 Then DtZmanim.Rows(lstZmanim.SelectedIndex).AcceptChanges()
    End Sub

    Public Delegate Sub ChangeMainLocationEventHandler(selLocation As PlaceProperties)
End Class
