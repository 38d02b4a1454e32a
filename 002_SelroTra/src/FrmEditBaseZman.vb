' Edits the shared ModCalculateZmanim.SelBaseTime record in place. The constructor builds 35 radio
' buttons, one per zman type, and Load copies Type, Num, SetOrRiseAltitude and ConsiderLocationAlt
' into the controls. While NoEvents is True, the number, altitude and location-height handlers
' ignore those changes from code. After Load clears it, each edit is written straight back to
' SelBaseTime, and the preview string and degrees label are refreshed. Choosing a type button sets
' Type and TxtType, whose change handler enables only the inputs that type uses.
Imports Zmanim_Info_2016

Public Class FrmEditBaseZman
    ''' <summary>
    ''' Stays True until the end of Load, so filling the text boxes and consider-height buttons does
    ''' not write back into SelBaseTime; TxtType and the type buttons are not guarded by it.
    ''' </summary>
    Dim NoEvents As Boolean = True
    Private Sub FrmEditBaseTime_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'check for the base time
        With ModCalculateZmanim.SelBaseTime
            ' Setting TxtType here raises TxtType_TextChanged, which ignores NoEvents, so input
            ' enablement and the units label already match the stored type.
            TxtType.Text = .Type
            txtNum.Text = .Num
            TxtSetRiseAlt.Text = .SetOrRiseAltitude
            ' ConsiderLocationAlt is three-state: Checked maps to always, Indeterminate to the
            ' conditional button, and Unchecked to never.
            Select Case .ConsiderLocationAlt
                Case CheckState.Checked
                    rbnConsiderAltAllways.Checked = True
                Case CheckState.Indeterminate
                    rbnConsiderAltIf.Checked = True
                Case CheckState.Unchecked
                    rbnConsiderAltNever.Checked = True
            End Select
        End With
        SignSelectType()
        SetLanguage()

        Dim i As Short
        ' Checking the button whose Tag equals the stored type raises rbnObjCheckedChanged, which
        ' copies that same type back into SelBaseTime and TxtType; if no Tag matches, no button
        ' ends up checked.
        For i = 0 To rbnObj.Length - 1
            With rbnObj(i)
                .Checked = (.Tag = ModCalculateZmanim.SelBaseTime.Type)
            End With
        Next i
        ' User edits are written back only from here on; the degrees label is filled even if
        ' hidden, so it is current if a later type change shows it.
        NoEvents = False
        Set_LblDegrees_Text()
    End Sub

    Private Sub SetLanguage()
        ' Interface languages 1 and 5 both get the Hebrew labels; any other value gets English.
        If InterfaceLanguage = 1 Or InterfaceLanguage = 5 Then
            lblConsiderAlt.Text = "התחשב בגובה המקום"
            lblNumber.Text = "המספר"
            lblSetrise.Text = "רום השמש בשקיעה ובזריחה"
            lblType.Text = "סוג הזמן"
            btnOk.Text = "אשר"
            btnEditAltitude.Text = "ערוך"

        Else
            lblConsiderAlt.Text = "Consider Location Height"
            lblNumber.Text = "The Number"
            lblSetrise.Text = "Sun Altitude at Sunset/rise"
            lblType.Text = "Zman Type"
            btnOk.Text = "Ok"
            btnEditAltitude.Text = "Edit"
        End If
        Dim i As Short
        ' Hebrew captions come from the Heb array built in the constructor, index for index with
        ' rbnObj; the English caption is the Tag itself, the same key stored in SelBaseTime.Type.
        For i = 0 To rbnObj.Length - 1
            With rbnObj(i)
                If InterfaceLanguage = 1 Or InterfaceLanguage = 5 Then
                    .Text = Heb(i)
                    .RightToLeft = Windows.Forms.RightToLeft.Yes
                Else
                    .Text = .Tag
                    .RightToLeft = Windows.Forms.RightToLeft.No
                End If
            End With
        Next

    End Sub

    Private Sub txtNum_TextChanged(sender As Object, e As EventArgs) Handles txtNum.TextChanged
        ' Val reads the leading number and gives 0 for text that does not start with one, so
        ' clearing the box stores 0.
        If NoEvents Then Exit Sub
        ModCalculateZmanim.SelBaseTime.Num = Val(txtNum.Text)
        Set_AvZman_String()
        Set_LblDegrees_Text()
    End Sub

    ''' <summary>
    ''' Written immediately rather than on OK; the degree label and preview are then rebuilt from
    ''' the new altitude.
    ''' </summary>
    Private Sub TxtSetRiseAlt_TextChanged(sender As Object, e As EventArgs) Handles TxtSetRiseAlt.TextChanged
        If NoEvents Then Exit Sub
        ModCalculateZmanim.SelBaseTime.SetOrRiseAltitude = Val(TxtSetRiseAlt.Text)
        Set_LblDegrees_Text()
        Set_AvZman_String()
    End Sub

    ''' <summary>
    ''' The type is read from SelBaseTime, not from the box text, so callers must set Type before
    ''' TxtType.Text, as Load and rbnObjCheckedChanged do.
    ''' </summary>
    Private Sub TxtType_TextChanged(sender As Object, e As EventArgs) Handles TxtType.TextChanged
        'hide zman number for all zman that have no number
        Select Case ModCalculateZmanim.SelBaseTime.Type
            Case "Midday", "Real Sunrise", "Real Sunset", "Yesterday_RealSunset", "Last Midnight", "Next Midnight", "Nightfall 8.5",
             "Mean Midday", "Tokatzinski Alot", "Netz_Ramat_Elchanan", "Special_Sunrise_22", "Tokatzinski KS",
             "Tokatzinski Mincha", "Tokatzinski Shabat End", "Tokatzinski Sunrise", "Tokatzinski Sunset"
                txtNum.Enabled = False
                TxtSetRiseAlt.Enabled = False
                pnlConsiderAlt.Enabled = False
                btnEditAltitude.Enabled = False

            Case "Yesterday Sunset", "Sunrise", "Sunset", "Mincha_Lechumra"
                'use SetRise Altitude and no Num
                txtNum.Enabled = False
                TxtSetRiseAlt.Enabled = True
                pnlConsiderAlt.Enabled = True
                btnEditAltitude.Enabled = True

            Case "Dawn", "Nightfall", "Fixed Minutes After Midnight"
                'use Num and no setrise altitude
                txtNum.Enabled = True
                TxtSetRiseAlt.Enabled = False
                pnlConsiderAlt.Enabled = True
                btnEditAltitude.Enabled = False

            ' Types not named above, such as System Time or RavDebelitski, land here and enable
            ' every input.
            Case Else
                'use Num and SetRise Altitude
                txtNum.Enabled = True
                TxtSetRiseAlt.Enabled = True
                pnlConsiderAlt.Enabled = True
                btnEditAltitude.Enabled = True

        End Select
        ' The units label names what txtNum holds for the type; types with no number, and any
        ' unlisted type, get an empty label.
        Select Case ModCalculateZmanim.SelBaseTime.Type
            Case "Dawn"
                lblUnits.Text = "Degrees"
            Case "Dawn as Relative Mintues"
                lblUnits.Text = "relative Minutes"
            Case "Dawn as Fixed Minutes"
                lblUnits.Text = "Fixed Minutes"
            Case "Dawn Minutes as Degrees"
                lblUnits.Text = "Minutes"
            Case "Midday"
                lblUnits.Text = ""
            Case "Mean Midday"
                lblUnits.Text = ""
            Case "Next Midnight"
                lblUnits.Text = ""
            Case "Last Midnight"
                lblUnits.Text = ""
            Case "Fixed Minutes After Midnight"
                lblUnits.Text = "Minutes"

            Case "Real Sunrise"
                lblUnits.Text = ""
            Case "Real Sunset"
                lblUnits.Text = ""
            Case "Yesterday_RealSunset"
                lblUnits.Text = ""

            Case "Sunset"
                lblUnits.Text = ""
            Case "Yesterday Sunset"
                lblUnits.Text = ""

            Case "Sunrise"
                lblUnits.Text = ""
            Case "Nightfall 8.5", "Mincha_Lechumra"
                lblUnits.Text = ""

            Case "Nightfall as Relative Minutes"
                lblUnits.Text = "relative Minutes"
            Case "Nightfall"
                lblUnits.Text = "Degrees"
            Case "Nightfall as Fixed Minutes"
                lblUnits.Text = "Fixed Minutes"
            Case "Nightfall Minutes as Degrees"
                lblUnits.Text = "Minutes"

            Case Else
                lblUnits.Text = ""
        End Select
        Set_AvZman_String()
        ' Two minutes-as-degrees types and four table-based or special types show the degrees
        ' label; the rest hide it.
        Select Case ModCalculateZmanim.SelBaseTime.Type
            Case "Dawn Minutes as Degrees", "Nightfall Minutes as Degrees", "Nof_Ayalon", "מעשה_ניסים", "Netz_Ramat_Elchanan", "Special_Sunrise_22"
                lblDegrees.Visible = True
            Case Else
                lblDegrees.Visible = False
        End Select
        If lblDegrees.Visible Then Set_LblDegrees_Text()
    End Sub

    ''' <summary>
    ''' For the two table types, the number picks a column of a table loaded on first use, and that
    ''' column's name is shown; otherwise minutes and sunset/rise altitude pass through MinuteToDeg
    ''' with a third argument of 32.
    ''' </summary>
    Private Sub Set_LblDegrees_Text()
        Dim i As Integer
        Select Case ModCalculateZmanim.SelBaseTime.Type
            Case "Nof_Ayalon" 'נוף אילון
                'Take data from the table and show it
                If ModCalculateZmanim.DtNof_Ayalon Is Nothing Then ModCalculateZmanim.Nof_Ayalon_From_Res()
                ' Assigning Val's Double to an Integer rounds it, with halves going to the even
                ' number: 3.7 gives 4, and 12.6 gives 13, which is outside 0 to 12 and shows ????.
                i = Val(txtNum.Text.ToString)
                If i >= 0 And i <= 12 Then
                    lblDegrees.Text = ModCalculateZmanim.DtNof_Ayalon.Columns(i).ColumnName
                Else
                    lblDegrees.Text = "????"
                End If
            Case "מעשה_ניסים"
                ' Loading is decided by the first table entry only; the accepted range here is 0
                ' to 13, one more than for Nof_Ayalon.
                If ModCalculateZmanim.dtMaase_Nisim(0) Is Nothing Then ModCalculateZmanim.מעשה_ניסים_From_Res(1)
                i = Val(txtNum.Text.ToString)
                If i >= 0 And i <= 13 Then
                    lblDegrees.Text = ModCalculateZmanim.dtMaase_Nisim(0).Columns(i).ColumnName
                Else
                    lblDegrees.Text = "????"
                End If
            Case Else
                ' For example, a result of 16.1 shows as 16.1°, and longer fractions are cut to
                ' three decimals.
                lblDegrees.Text = Format(ModAstroFunction.MinuteToDeg(Val(txtNum.Text), Val(TxtSetRiseAlt.Text), 32), "##.###") & "°"
        End Select
    End Sub

    ''' <summary>
    ''' Type is already kept current by rbnObjCheckedChanged, and this loop writes the checked
    ''' button's Tag once more. Num, altitude and the height choice were written as they were
    ''' edited, so closing the form another way keeps them too.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        'Save results
        For Each vnt As Object In pnlTypesList.Controls
            If vnt.GetType Is GetType(RadioButton) Then
                With CType(vnt, RadioButton)
                    If .Checked Then
                        ModCalculateZmanim.SelBaseTime.Type = vnt.Tag
                    End If
                End With
            End If

        Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only language 1 (Hebrew, right to left) and 0 (English) refresh the preview; for any other
    ''' value, including 5, the box is left as it was.
    ''' </summary>
    Private Sub Set_AvZman_String()
        Select Case InterfaceLanguage
            Case 1
                txtAvZmanString.RightToLeft = Windows.Forms.RightToLeft.Yes
                txtAvZmanString.Text = ModCalculateZmanim.Convert_BaseTime_To_Hebrew_String(ModCalculateZmanim.SelBaseTime)
                Exit Sub
            ' Language 0 drops out of the Select to the English code below.
            Case 0

            Case Else
                Exit Sub
        End Select
        txtAvZmanString.RightToLeft = Windows.Forms.RightToLeft.No
        txtAvZmanString.Text = ModCalculateZmanim.Convert_BaseTime_To_String(ModCalculateZmanim.SelBaseTime)
    End Sub

    ''' <summary>
    ''' 35 buttons, indices 0 to 34, one per type name set in the constructor.
    ''' </summary>
    Dim rbnObj(34) As RadioButton
#Region "Creating Radio buttons and their list"
    ''' <summary>
    ''' Scratch holder for the current name in the constructor loop.
    ''' </summary>
    Dim Eng As String = ""
    Dim Heb(34) As String
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim i As Short
        ' Each index maps to one English type name that becomes both caption and Tag; it is
        ' compared against SelBaseTime.Type, so these strings must match the Select Case strings
        ' above exactly.
        For i = 0 To rbnObj.Length - 1
            Select Case i
                Case 0 : Eng = "Yesterday Sunset"
                Case 1 : Eng = "Last Midnight"
                Case 2 : Eng = "Dawn"
                Case 3 : Eng = "Dawn as Relative Mintues"
                Case 4 : Eng = "Dawn as Fixed Minutes"
                Case 5 : Eng = "Dawn Minutes as Degrees"
                Case 6 : Eng = "Sunrise"
                Case 7 : Eng = "Real Sunrise"
                Case 8 : Eng = "Midday"
                Case 9 : Eng = "Mean Midday"
                Case 10 : Eng = "Sunset"
                Case 11 : Eng = "Real Sunset"
                Case 12 : Eng = "Nightfall"
                Case 13 : Eng = "Nightfall 8.5"
                Case 14 : Eng = "Nightfall as Relative Minutes"
                Case 15 : Eng = "Nightfall as Fixed Minutes"
                Case 16 : Eng = "Nightfall Minutes as Degrees"
                Case 17 : Eng = "Next Midnight"
                Case 18 : Eng = "Fixed Minutes After Midnight"
                Case 19 : Eng = "System Time"
                Case 20 : Eng = "Tokatzinski Alot"
                Case 21 : Eng = "Tokatzinski Sunrise"
                Case 22 : Eng = "Tokatzinski KS"
                Case 23 : Eng = "Tokatzinski Mincha"
                Case 24 : Eng = "Tokatzinski Sunset"
                Case 25 : Eng = "Tokatzinski Shabat End"
                Case 26 : Eng = "SpecialSunrise"
                Case 27 : Eng = "SpecialSunset"
                Case 28 : Eng = "RavDebelitski"
                Case 29 : Eng = "Mincha_Lechumra"
                Case 30 : Eng = "Yesterday_RealSunset"
                Case 31 : Eng = "Nof_Ayalon"
                Case 32 : Eng = "Netz_Ramat_Elchanan"
                Case 33 : Eng = "מעשה_ניסים"
                Case 34 : Eng = "Special_Sunrise_22"
            End Select
            Heb(i) = ModCalculateZmanim.Convert_Eng_Type_To_Heb_Type(Eng)
            rbnObj(i) = New RadioButton
            With rbnObj(i)
                .Font = TxtType.Font
                .Text = Eng
                .Tag = Eng
                .Height = 17
                .Left = 5
                .Width = 180
                ' Buttons are stacked 17 pixels apart, so index 34 sits at Top 5 + 34 × 17 = 583.
                .Top = 5 + i * .Height
            End With
            ' All buttons share one container, so WinForms keeps at most one checked and raises
            ' CheckedChanged on both the old and the new button.
            AddHandler rbnObj(i).CheckedChanged, AddressOf rbnObjCheckedChanged
            pnlTypesList.Controls.Add(rbnObj(i))
        Next
    End Sub

    ''' <summary>
    ''' Runs for both the cleared and the newly checked button, and each run scans the panel for
    ''' whichever is checked, so both calls end with the same Type. Setting TxtType.Text raises
    ''' TxtType_TextChanged to update the inputs.
    ''' </summary>
    Private Sub rbnObjCheckedChanged(sender As Object, e As EventArgs)
        'set the new value
        For Each vnt As Object In pnlTypesList.Controls
            If vnt.GetType Is GetType(RadioButton) Then
                With CType(vnt, RadioButton)
                    If .Checked Then
                        ModCalculateZmanim.SelBaseTime.Type = vnt.Tag
                        TxtType.Text = vnt.tag
                    End If

                End With
            End If

        Next
        Set_AvZman_String()
    End Sub

    ''' <summary>
    ''' Late-bound through Object; this sets Checked only on radio buttons that are direct children
    ''' of the form, by matching each Tag against the stored type.
    ''' </summary>
    Sub SignSelectType()
        'check for the base time
        Dim sT As String = ModCalculateZmanim.SelBaseTime.Type
        For Each vnt As Object In Me.Controls
            If vnt.GetType Is GetType(RadioButton) Then
                vnt.checked = (vnt.Tag = sT)
            End If
        Next
    End Sub
#End Region

    Private Sub btnEditAltitude_Click(sender As Object, e As EventArgs) Handles btnEditAltitude.Click
        FrmRefraction.ShowDialog()
    End Sub

    Private Sub rbnConsiderAltAllways_CheckedChanged(sender As Object, e As EventArgs) Handles rbnConsiderAltAllways.CheckedChanged
        If NoEvents Then Exit Sub
        ' Requiring focus means only a user click writes the value, not a check set from code;
        ' only the newly checked button passes, since the one being cleared is no longer Checked.
        If sender.focused And sender.Checked Then
            ModCalculateZmanim.SelBaseTime.ConsiderLocationAlt = CheckState.Checked
            Set_AvZman_String()
        End If
    End Sub

    Private Sub rbnConsiderAltNever_CheckedChanged(sender As Object, e As EventArgs) Handles rbnConsiderAltNever.CheckedChanged
        If NoEvents Then Exit Sub
        If sender.focused And sender.Checked Then
            ModCalculateZmanim.SelBaseTime.ConsiderLocationAlt = CheckState.Unchecked
            Set_AvZman_String()
        End If
    End Sub

    Private Sub rbnConsiderAltIf_CheckedChanged(sender As Object, e As EventArgs) Handles rbnConsiderAltIf.CheckedChanged
        If NoEvents Then Exit Sub
        If sender.focused And sender.Checked Then
            ModCalculateZmanim.SelBaseTime.ConsiderLocationAlt = CheckState.Indeterminate
            Set_AvZman_String()
        End If
    End Sub
End Class
