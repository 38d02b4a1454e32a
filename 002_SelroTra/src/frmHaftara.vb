''' <summary>
''' A dialog that holds a haftara choice as a string: "Daily_Haftara" or "Shabat_Haftara",
''' optionally followed by " Psukim". Setting prHaftara sets the controls from that string. Each
''' user change to the controls rebuilds the string through GetHaftaraDetails.
''' </summary>
Public Class frmHaftara

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private myHaftara As String
    Public Property prHaftara As Object
        Get
            Return myHaftara
        End Get
        Set(value As Object)
            myHaftara = CStr(value)
            ' The checkbox is set before the radio buttons. When a radio button's CheckedChanged
            ' rebuilds the string, the Psukim suffix is then kept. For example, "Shabat_Haftara
            ' Psukim" is rebuilt to the same value.
            chkWithPsukim.Checked = myHaftara.Contains("Psukim")
            rbnShabat_Haftara.Checked = myHaftara.Contains("Shabat_Haftara")
            rbnDaily_Haftara.Checked = myHaftara.Contains("Daily_Haftara")
        End Set
    End Property

    Private Sub rbnShabat_Haftara_CheckedChanged(sender As Object, e As EventArgs) Handles rbnShabat_Haftara.CheckedChanged
        ' Both buttons raise CheckedChanged on a switch, so only the newly checked one rebuilds
        ' the string.
        If rbnShabat_Haftara.Checked Then myHaftara = GetHaftaraDetails()
    End Sub

    Private Sub rbnDaily_Haftara_CheckedChanged(sender As Object, e As EventArgs) Handles rbnDaily_Haftara.CheckedChanged
        If rbnDaily_Haftara.Checked Then myHaftara = GetHaftaraDetails()

    End Sub

    Private Function GetHaftaraDetails() As String
        Dim RetHaftara = ""
        If rbnDaily_Haftara.Checked Then RetHaftara = "Daily_Haftara"
        ' This is checked last, so Shabat wins if both are set. With neither set, the result is ""
        ' or " Psukim".
        If rbnShabat_Haftara.Checked Then RetHaftara = "Shabat_Haftara"
        If chkWithPsukim.Checked Then RetHaftara &= " Psukim"
        Return RetHaftara
    End Function

    Private Sub chkWithPsukim_CheckedChanged(sender As Object, e As EventArgs) Handles chkWithPsukim.CheckedChanged
        ' Unlike the radio handlers, this acts only with focus, so the property setter's change
        ' here leaves myHaftara alone.
        If chkWithPsukim.Focused Then myHaftara = GetHaftaraDetails()
    End Sub
End Class
