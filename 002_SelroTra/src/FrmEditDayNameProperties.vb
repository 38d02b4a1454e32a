Imports Zmanim_Info_2016
Public Class FrmEditDayNameProperties
    Private NoEvents As Boolean = True
    ''' <summary>
    ''' holds the properties of the current day. from db ShabatTimes Table  
    ''' update will happen after press on OK orX
    ''' </summary>
    Private myDayNamePro As CSS.DayNamePro

    ''' <summary>
    ''' The string is the only way in or out, converted by ModHebDate in both directions. A value
    ''' assigned after Load has run replaces the record but does not refresh the checkboxes.
    ''' </summary>
    Public Property conDayNameProperties() As String
        Get
            ' Serializes the record's current state, so any clicks already made in the dialog are
            ' included in the result.
            Return ModHebDate.DayNameProToString(myDayNamePro)
        End Get
        Set(value As String)
            ' Replaces the whole record. Every flag comes from the parsed string, and nothing is
            ' merged with the earlier state.
            myDayNamePro = ModHebDate.StringToDayNamePro(value)
        End Set
    End Property

    Private Sub SetInterfaceLanguage()

        ' Languages 1 and 5 share one set of captions built from character codes. Every other
        ' value, including zero, gets the English captions.
        If InterfaceLanguage = 1 Or InterfaceLanguage = 5 Then

            chkDayDescription.Text = ChrW(&H5EA) & ChrW(&H5D9) & ChrW(&H5D0) & ChrW(&H5D5) & ChrW(&H5E8) & ChrW(&H20) & ChrW(&H5D4) & ChrW(&H5D9) &
                    ChrW(&H5D5) & ChrW(&H5DD)
            chkYomKipurK.Text = ChrW(&H5D9) & ChrW(&H5D5) & ChrW(&H5DD) & ChrW(&H20) & ChrW(&H5DB) & ChrW(&H5D9) & ChrW(&H5E4) & ChrW(&H5D5) &
                    ChrW(&H5E8) & ChrW(&H20) & ChrW(&H5E7) & ChrW(&H5D8) & ChrW(&H5DF)

            ChkEruvTavshilin.Text = ChrW(&H5E2) & ChrW(&H5D9) & ChrW(&H5E8) & ChrW(&H5D5) & ChrW(&H5D1) & ChrW(&H20) & ChrW(&H5EA) & ChrW(&H5D1) &
                                    ChrW(&H5E9) & ChrW(&H5D9) & ChrW(&H5DC) & ChrW(&H5D9) & ChrW(&H5DF)

            chkHilulot.Text = ChrW(&H5D4) & ChrW(&H5D9) & ChrW(&H5DC) & ChrW(&H5D5) & ChrW(&H5DC) & ChrW(&H5D5) & ChrW(&H5EA)

            chkNesieem.Text = ChrW(&H5E4) & ChrW(&H2E) & ChrW(&H20) & ChrW(&H5E0) & ChrW(&H5E9) & ChrW(&H5D9) & ChrW(&H5D0) & ChrW(&H5D9) &
                              ChrW(&H5DD)

            chkShabatMevarchin.Text = ChrW(&H5E9) & ChrW(&H5D1) & ChrW(&H5EA) & ChrW(&H20) & ChrW(&H5DE) & ChrW(&H5D1) & ChrW(&H5E8) & ChrW(&H5DB) &
                                      ChrW(&H5D9) & ChrW(&H5DF)

            chkYmeRoshChodesh.Text = ChrW(&H5D9) & ChrW(&H5DE) & ChrW(&H5D9) & ChrW(&H20) & ChrW(&H5E8) & ChrW(&H5D0) & ChrW(&H5E9) & ChrW(&H20) &
                                     ChrW(&H5D7) & ChrW(&H5D5) & ChrW(&H5D3) & ChrW(&H5E9)

            ChkZioni.Text = ChrW(&H5D7) & ChrW(&H5D2) & ChrW(&H5D9) & ChrW(&H5DD) & ChrW(&H20) & ChrW(&H5E6) & ChrW(&H5D9) & ChrW(&H5D5) & ChrW(&H5E0) &
                            ChrW(&H5D9) & ChrW(&H5D9) & ChrW(&H5DD)

            chkShovavim.Text = ChrW(&H5E9) & ChrW(&H5D5) & ChrW(&H5D1) & ChrW(&H5D1) & ChrW(&H5D9) & ChrW(&H22) & ChrW(&H5DD)

            chkBahab.Text = ChrW(&H5D1) & ChrW(&H5D4) & ChrW(&H22) & ChrW(&H5D1)

            chkGeshamim.Text = ChrW(&H5D2) & ChrW(&H5E9) & ChrW(&H5DE) & ChrW(&H5D9) & ChrW(&H5DD) & ChrW(&H20) & ChrW(&H5D1) & ChrW(&H5D7) & ChrW(&H5D5) &
                               ChrW(&H22) & ChrW(&H5DC)

            ' The form's own title is set here too, alongside the checkbox captions.
            Text = ChrW(&H5E1) & ChrW(&H5DE) & ChrW(&H5DF) & ChrW(&H20) & ChrW(&H5D0) & ChrW(&H5EA) & ChrW(&H20) & ChrW(&H5D4) & ChrW(&H5E0) &
                   ChrW(&H5D5) & ChrW(&H5E9) & ChrW(&H5D0) & ChrW(&H5D9) & ChrW(&H5DD)
        Else
            ChkEruvTavshilin.Text = "Eruv Tavshilin"
            chkHilulot.Text = "Hilulot"
            chkNesieem.Text = "P. Nesieem"
            chkShabatMevarchin.Text = "Shabat Mevarchin"
            chkYmeRoshChodesh.Text = "Yme Rosh Chodesh"
            ChkZioni.Text = "Zioni Holidays"
            chkShovavim.Text = "Shovavim"
            chkBahab.Text = "Bahab"
            chkGeshamim.Text = "Chool Geshamim"
            chkDayDescription.Text = "Day Description"
            chkYomKipurK.Text = "Yom Kipur Katan"
            Text = "Select Types"
        End If

    End Sub
    ''' <summary>
    ''' SetInterfaceLanguage runs first so the captions are set before the flags are shown. The
    ''' eleven checkboxes are then filled from the record that conDayNameProperties set.
    ''' </summary>
    Private Sub FrmShabbatTimes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NoEvents = True
        SetInterfaceLanguage()

        With myDayNamePro
            ChkZioni.Checked = .Zioni
            ChkEruvTavshilin.Checked = .EruvTavshilin
            chkHilulot.Checked = .Hilulot
            chkNesieem.Checked = .Nesieem
            chkYmeRoshChodesh.Checked = .YmeRoshChodesh
            chkShabatMevarchin.Checked = .ShabatMevarchin
            chkShovavim.Checked = .Shovavim
            chkBahab.Checked = .Bahab
            chkGeshamim.Checked = .GeshamimChool
            chkYomKipurK.Checked = .YomKipurKatan
            chkDayDescription.Checked = .DayDescription
        End With

        NoEvents = False

    End Sub

    ''' <summary>
    ''' The Focused test means only a change made by the user on this control is written back.
    ''' CheckedChanged also fires when Load assigns Checked, but those controls are normally not
    ''' focused at that point. Reading Focused and checked on the Object parameter relies on late
    ''' binding.
    ''' </summary>
    Private Sub ChkZioni_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZioni.CheckedChanged
        If sender.Focused Then myDayNamePro.Zioni = sender.checked
    End Sub

    Private Sub ChkEruvTavshilin_CheckedChanged(sender As Object, e As EventArgs) _
        Handles ChkEruvTavshilin.CheckedChanged
        If sender.Focused Then myDayNamePro.EruvTavshilin = sender.checked
    End Sub

    Private Sub chkHilulot_CheckedChanged(sender As Object, e As EventArgs) Handles chkHilulot.CheckedChanged
        If sender.Focused Then myDayNamePro.Hilulot = sender.checked
    End Sub

    Private Sub chkNesieem_CheckedChanged(sender As Object, e As EventArgs) Handles chkNesieem.CheckedChanged
        If sender.Focused Then myDayNamePro.Nesieem = sender.checked
    End Sub

    Private Sub chkShabatMevarchin_CheckedChanged(sender As Object, e As EventArgs) _
        Handles chkShabatMevarchin.CheckedChanged
        If sender.Focused Then myDayNamePro.ShabatMevarchin = sender.checked
    End Sub

    Private Sub chkYmeRoshChodesh_CheckedChanged(sender As Object, e As EventArgs) _
        Handles chkYmeRoshChodesh.CheckedChanged
        If sender.Focused Then myDayNamePro.YmeRoshChodesh = sender.checked
    End Sub

    Private Sub chkShovavim_CheckedChanged(sender As Object, e As EventArgs) Handles chkShovavim.CheckedChanged
        If sender.Focused Then myDayNamePro.Shovavim = sender.checked
    End Sub

    Private Sub chkBahab_CheckedChanged(sender As Object, e As EventArgs) Handles chkBahab.CheckedChanged
        If sender.Focused Then myDayNamePro.Bahab = sender.checked
    End Sub

    ''' <summary>
    ''' No separate commit step exists here. Each click has already updated the record, so closing
    ''' with OK or any other way leaves the same edited state for the caller to read.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub chkGeshamim_CheckedChanged(sender As Object, e As EventArgs) Handles chkGeshamim.CheckedChanged
        If sender.Focused Then myDayNamePro.GeshamimChool = sender.checked
    End Sub

    Private Sub chkYomKipurK_CheckedChanged(sender As Object, e As EventArgs) Handles chkYomKipurK.CheckedChanged
        If sender.Focused Then myDayNamePro.YomKipurKatan = sender.checked
    End Sub

    Private Sub chkDayDescription_CheckedChanged(sender As Object, e As EventArgs) _
        Handles chkDayDescription.CheckedChanged
        ' Follows the same pattern as the other handlers. A new flag needs a checkbox, a line in
        ' Load and a handler like this one, or its value will never change.
        If sender.Focused Then myDayNamePro.DayDescription = sender.checked
    End Sub
End Class
