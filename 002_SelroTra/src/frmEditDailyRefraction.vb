' Lets the user edit a daily refraction table either directly in the grid or by generating it from
' four seasonal values. The grid is bound to modRef.dtRef, and the four text boxes feed
' modRef.PointsValues through GetPointsValues on load and on every key release. The set button
' then fills the table by interpolating between consecutive anchor dates with modRef.Average, and
' save writes the table to a text file under MainPath.
Imports Zmanim_Info_2016
Friend Class frmEditDailyRefraction
    ''' <summary>
    ''' Six noon anchor dates from Dec 1999 to Mar 2001, so every day of the year starting 1 Jan
    ''' 2000 lies between two of them.
    ''' </summary>
    Dim DatePoint(5) As Date

    Private Sub frmEditDailyRefraction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DatePoint(0) = #12/21/1999 12:00:00 PM#
        DatePoint(1) = #3/21/2000 12:00:00 PM#
        DatePoint(2) = #6/21/2000 12:00:00 PM#
        DatePoint(3) = #9/23/2000 12:00:00 PM#
        DatePoint(4) = #12/21/2000 12:00:00 PM#
        DatePoint(5) = #3/21/2001 12:00:00 PM#


        dg1.Columns.Clear()
        dg1.DataSource = modRef.dtRef

        GetPointsValues()
    End Sub

    Private Sub btnSetDailyRef_Click(sender As Object, e As EventArgs) Handles btnSetDailyRef.Click
        ' Day 0 is 1 Jan 2000 and day 364 is 30 Dec 2000, since 2000 is a leap year; dtRef must
        ' hold at least 365 rows.
        Dim dTmp As Date = #1/1/2000 12:00:00 PM#
        Dim dTmp2 As Date
        Dim dRef As Single = 0
        Dim i As Integer
        For cnDay As Int16 = 0 To 364
            dTmp2 = dTmp.AddDays(cnDay)
            ' Later ranges start a day after the previous anchor so each anchor date belongs to
            ' one case; 1 Jan gives i = 0, blending the December and March values.
            Select Case dTmp2
                Case DatePoint(0) To DatePoint(1)
                    i = 0
                Case DatePoint(1).AddDays(1) To DatePoint(2)
                    i = 1
                Case DatePoint(2).AddDays(1) To DatePoint(3)
                    i = 2
                Case DatePoint(3).AddDays(1) To DatePoint(4)
                    i = 3
                Case DatePoint(4).AddDays(1) To DatePoint(5)
                    i = 4
            End Select
            dRef = modRef.Average(DatePoint(0 + i), DatePoint(1 + i), modRef.PointsValues(0 + i), modRef.PointsValues(1 + i), dTmp2)

            modRef.dtRef.Rows(cnDay)(1) = Format(dRef, "0.0000")
        Next
    End Sub


    Private Sub txtPoint1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtPoint1.KeyUp, txtPoint2.KeyUp, txtPoint3.KeyUp, txtPoint4.KeyUp
        GetPointsValues()
    End Sub

    Private Sub GetPointsValues()
        ' Slots 0 and 4 both take the December value and slots 1 and 5 the March value, so the
        ' cycle wraps around the year end.
        modRef.PointsValues(0) = Val(txtPoint4.Text)

        modRef.PointsValues(1) = Val(txtPoint1.Text)
        modRef.PointsValues(2) = Val(txtPoint2.Text)
        modRef.PointsValues(3) = Val(txtPoint3.Text)

        modRef.PointsValues(4) = Val(txtPoint4.Text)
        modRef.PointsValues(5) = Val(txtPoint1.Text)
    End Sub


    Private Sub txtPoint1_TextChanged(sender As Object, e As EventArgs) Handles txtPoint1.TextChanged

    End Sub

    Private Sub dg1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    Private Sub dg1_MouseClick(sender As Object, e As MouseEventArgs) Handles dg1.MouseClick
        dg1.Refresh()
    End Sub

    Private Sub rbnEditDaily_CheckedChanged(sender As Object, e As EventArgs) Handles rbnEditDaily.CheckedChanged
        ' Direct editing makes the grid writable and hides the four-point panel.
        dg1.ReadOnly = Not rbnEditDaily.Checked
        pnl4Points.Visible = Not rbnEditDaily.Checked
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        frmMain.aaRefresh()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        modRef.dtRef.AcceptChanges()
        SaveSimpleDataTable(MainPath & "GeneralData\DtRefTable.txt", modRef.dtRef)
    End Sub

    Private Sub rbnEdit4Points_CheckedChanged(sender As Object, e As EventArgs) Handles rbnEdit4Points.CheckedChanged

    End Sub

    Private Sub btnOptionsView_Click(sender As Object, e As EventArgs) Handles btnOptionsView.Click
        pnlEditOptions.Visible = Not pnlEditOptions.Visible
    End Sub
End Class
