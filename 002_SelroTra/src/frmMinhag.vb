''' <summary>
''' Keeps one text value, "Sefardi" or "Ashkenazi", in step with two radio buttons: setting prMinhag
''' checks the matching button, and checking a button writes its value back.
''' </summary>
Public Class frmMinhag
    Private myMinhag As String
    Public Property prMinhag()
        Get
            Return myMinhag
        End Get
        Set(ByVal value)
            myMinhag = value
            ' Any other value is stored as given and leaves both buttons as they were.
            Select Case myMinhag
                Case "Sefardi"
                    rbnSefarad.Checked = True
                Case "Ashkenazi"
                    rbnAshknaz.Checked = True
            End Select
        End Set
    End Property
    Private Sub frmMinhag_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub rbnAshknaz_CheckedChanged(sender As Object, e As EventArgs) Handles rbnAshknaz.CheckedChanged
        ' Only the newly checked button writes, so the button being cleared cannot overwrite the
        ' choice.
        If rbnAshknaz.Checked = True Then myMinhag = "Ashkenazi"
    End Sub

    Private Sub rbnSefarad_CheckedChanged(sender As Object, e As EventArgs) Handles rbnSefarad.CheckedChanged
        If rbnSefarad.Checked = True Then myMinhag = "Sefardi"
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
