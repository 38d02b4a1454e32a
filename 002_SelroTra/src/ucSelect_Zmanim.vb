' A user control that lists the zmanim of the DtZmanim table, each with a check box that mirrors
' the table's ZmanDisplay column. When it becomes visible, it sets its title and text direction
' from InterfaceLanguage, binds the list, hooks RowChanged to set ZmanimTableChangedDll, and loads
' the check states from the table. Clear All and Sign All change only the list. OK writes the
' check states back to the table, refreshes frmMain and raises OK_Press.
Imports Zmanim_Info_2016

Public Class ucSelect_Zmanim

    Public Event OK_Press()

    Private Sub SetLanguage()
        Dim RightToLeft As RightToLeft
        ' Language 1 or 5 gets Hebrew captions and right-to-left layout; every other value gets
        ' English.
        If InterfaceLanguage = 1 Or InterfaceLanguage = 5 Then
            btnClearAll.Text = "נקה הכל"
            btnSignAll.Text = "בחר הכל"
            btnOK.Text = "אשר"
            RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Else
            btnClearAll.Text = "Clear All"
            btnSignAll.Text = "Sign All"
            btnOK.Text = "OK"
            RightToLeft = System.Windows.Forms.RightToLeft.No
        End If
        For Loc As Int16 = 0 To DtZmanim.Rows.Count - 1
            chkListZmanim.RightToLeft = RightToLeft
        Next
    End Sub
    Private Sub frmSelectZman_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub
    Private Sub UpdateDtZmanim()

        ' Item i of the list is assumed to be row i, which holds because the list is bound
        ' directly to the table. Each write fires RowChanged and so sets the changed flag.
        For i As Int16 = 0 To DtZmanim.Rows.Count - 1
            DtZmanim.Rows(i)("ZmanDisplay") = chkListZmanim.GetItemChecked(i)
        Next
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()    ' Add any initialization after the InitializeComponent() call    
    End Sub

    ''' <summary>
    ''' Shared because it only sets a flag held outside this control. The flag marks that a row of
    ''' the table changed after the handler was hooked.
    ''' </summary>
    Private Shared Sub OnRowChanged(ByVal sender As Object, ByVal args As System.Data.DataRowChangeEventArgs)
        ZmanimTableChangedDll = True
    End Sub
    Private Sub ucSelect_Zmanim_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Select Case InterfaceLanguage
            Case 1
                Me.Text = My.Settings.ZmanimFileName & " בחר זמנים "
            Case Else
                Me.Text = My.Settings.ZmanimFileName & " Select Zmanim"
        End Select
        chkListZmanim.DataSource = DtZmanim
        chkListZmanim.DisplayMember = "ZmanName"
        AddHandler DtZmanim.RowChanged, AddressOf OnRowChanged
        ' SetLanguage, called at the end of this handler, sets this again and also treats language
        ' 5 as right-to-left.
        If InterfaceLanguage = 1 Then
            chkListZmanim.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Else
            chkListZmanim.RightToLeft = System.Windows.Forms.RightToLeft.No
        End If
        For Loc As Int16 = 0 To DtZmanim.Rows.Count - 1
            chkListZmanim.SetItemChecked(Loc, CBool(DtZmanim.Rows(Loc).Item("ZmanDisplay")))
        Next
        SetLanguage()
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        UpdateDtZmanim()
        ' Called after the write-back, so the main form refreshes while DtZmanim already holds the
        ' new ZmanDisplay values.
        frmMain.RefreshZmanim()

        RaiseEvent OK_Press()

    End Sub

    Private Sub btnClearAll_Click(sender As Object, e As EventArgs) Handles btnClearAll.Click
        For Loc As Int16 = 0 To chkListZmanim.Items.Count - 1
            chkListZmanim.SetItemChecked(Loc, False)
        Next
    End Sub

    Private Sub btnSignAll_Click(sender As Object, e As EventArgs) Handles btnSignAll.Click
        For Loc As Int16 = 0 To chkListZmanim.Items.Count - 1
            chkListZmanim.SetItemChecked(Loc, True)
        Next
    End Sub

End Class
