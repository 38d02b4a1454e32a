''' <summary>
''' Keeps a month display format name in prDetails in step with three radio buttons, in both
''' directions.
''' </summary>
Public Class frmEditCivilMonthDetails


    Private Sub frmEditCivilMonthDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private myDetails As String = ""
    Public Property prDetails() As String
        Get
            Return myDetails
        End Get
        Set(ByVal Value As String)
            myDetails = Value
            ' Checking a button fires its handler, which sets this property again; that pass finds
            ' the button already checked, so no further event fires.
            Select Case myDetails
                Case "Words Short"
                    rbnWordsShort.Checked = True
                Case "Words Long"
                    rbnWordsLong.Checked = True
                Case "Num"
                    rbnNum.Checked = True
                ' For an unrecognised value, the stored text becomes "Words Long" only if
                ' rbnWordsLong was not already checked.
                Case Else
                    rbnWordsLong.Checked = True
            End Select
        End Set
    End Property

    Private Sub rbnWordsLong_CheckedChanged(sender As Object, e As EventArgs) Handles rbnWordsLong.CheckedChanged
        ' Unchecking also raises this event, so the test stops a cleared button writing its name.
        If Me.rbnWordsLong.Checked Then
            prDetails = "Words Long"
        End If
    End Sub

    Private Sub rbnWordsShort_CheckedChanged(sender As Object, e As EventArgs) Handles rbnWordsShort.CheckedChanged
        If Me.rbnWordsShort.Checked Then
            prDetails = "Words Short"
        End If
    End Sub

    Private Sub rbnNum_CheckedChanged(sender As Object, e As EventArgs) Handles rbnNum.CheckedChanged
        If Me.rbnNum.Checked Then
            prDetails = "Num"
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()

    End Sub

End Class
