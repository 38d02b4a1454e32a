''' <summary>
''' Keeps one of four text codes in step with four radio buttons: setting prOmerString checks the
''' matching button, and each button's CheckedChanged handler writes its code back when that button
''' becomes checked. btnOK only closes the form, so the chosen code is read from prOmerString.
''' </summary>
Public Class frmOmer
    Private myOmerString As String

    Public Property prOmerString()
        Get
            Return myOmerString
        End Get
        Set(ByVal value)
            myOmerString = value
            ' Checking a button here fires its handler, which stores the same code again. An
            ' unlisted value stays stored while the buttons keep their previous state.
            Select Case myOmerString
                Case "DaysAndWeeksAsWord"
                    rbnDaysAndWeeks.Checked = True
                Case "NumOnly"
                    rbnNumOnly.Checked = True
                Case "DaysLaomerAsGim"
                    rbnYomLaomer.Checked = True
                Case "Sefardi"
                    rbnSefardi.Checked = True
            End Select
        End Set
    End Property

    Private Sub frmOmer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub rbnNumOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnNumOnly.CheckedChanged
        ' Each handler tests Checked because CheckedChanged also fires on the button being
        ' cleared.
        If rbnNumOnly.Checked = True Then myOmerString = "NumOnly"
    End Sub

    Private Sub rbnDaysAndWeeks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnDaysAndWeeks.CheckedChanged
        If rbnDaysAndWeeks.Checked = True Then myOmerString = "DaysAndWeeksAsWord"
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub rbnYomLaomer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnYomLaomer.CheckedChanged
        If rbnYomLaomer.Checked = True Then myOmerString = "DaysLaomerAsGim"
    End Sub

    Private Sub rbnSefardi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnSefardi.CheckedChanged
        If rbnSefardi.Checked = True Then myOmerString = "Sefardi"
    End Sub
End Class
