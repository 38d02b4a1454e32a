''' <summary>
''' Keeps a details string in a label and two checkboxes in sync: assigning prDetails sets the boxes
''' from the text, and toggling either box rebuilds the text.
''' </summary>
Public Class frmEditHebMonthDetails
    Public Property prDetails As String
        Set(ByVal value As String)
            lblDetails.Text = value
            ' Matching ignores case; "nogeresh" also contains neither "chaser" nor "nogeresh"
            ' overlap issues, since both are checked separately.
            chkNoChaser.Checked = Not (value.ToLower.Contains("chaser"))
            chkGeresh.Checked = Not (value.ToLower.Contains("nogeresh"))
            Return
        End Set
        Get
            Return lblDetails.Text
        End Get
    End Property

    Private Sub chkNoChaser_CheckedChanged(sender As Object, e As EventArgs) Handles chkNoChaser.CheckedChanged
        SetDetails()
    End Sub
    ''' <summary>
    ''' The first word comes from chkNoChaser and the second from chkGeresh, for example checked and
    ''' unchecked gives "Full nogeresh".
    ''' </summary>
    Private Sub SetDetails()
        Dim str = ""
        If chkNoChaser.Checked Then
            str = "Full"
        Else
            str = "chaser"
        End If
        If chkGeresh.Checked Then
            str &= " geresh"
        Else
            str &= " nogeresh"
        End If
        lblDetails.Text = str
        Return
    End Sub

    Private Sub chkGeresh_CheckedChanged(sender As Object, e As EventArgs) Handles chkGeresh.CheckedChanged
        SetDetails()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
