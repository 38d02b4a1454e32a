' Holds two form properties: one keeps the selection-mode combo box and the zmanim list in step,
' and one stores a file-info string as the table name and loads the location and display settings
' it describes into the form's controls.
Imports Zmanim_Info_2016
Imports Zmanim_Info_2016.ModCalculateZmanim

Partial Public Class FrmEditZmanimTable
    Inherits System.Windows.Forms.Form

    Friend Property prSelectionMode As SelectionMode
        Get
            ' The combo's index is returned as the mode, so its items must follow the
            ' SelectionMode enum order.
            Return Me.cmbSelectionMode.SelectedIndex
        End Get
        Set(value As SelectionMode)
            cmbSelectionMode.SelectedIndex = value
            lstZmanim.SelectionMode = value
        End Set
    End Property

    Friend Property prFileInfo As String
        Get
            Return DtZmanim.TableName
        End Get
        Set(value As String)
            ' The getter returns this same TableName, so the string round-trips through the table.
            DtZmanim.TableName = value
            ' One flag is shared by all seven reads below.
            Dim ErrorOccured As Boolean = False
            With ucFileLocation1
                .prRegion = GetZmanimFileProperty("1_Region", value, ErrorOccured)
                .prLocation = GetZmanimFileProperty("0_Locations", value, ErrorOccured)
                .prSpecialLocation = GetZmanimFileProperty("2_SpecialLocation", value, ErrorOccured)

                ' Only an exact "Tokachinsky" checks this button; any other text leaves it
                ' unchecked.
                rbnTokachinsky.Checked = GetZmanimFileProperty("3_MoladotTimeMode", value, ErrorOccured) = "Tokachinsky"
                ' The returned string is implicitly converted to Boolean here and on the next two
                ' lines.
                chkShortTimeString.Checked = GetZmanimFileProperty("4_ShortTimeString", value, ErrorOccured)
                chkSpecialAlt.Checked = GetZmanimFileProperty("5_SpecialAlt", value, ErrorOccured)
                chkConsiderSunDistance.Checked = GetZmanimFileProperty("6_Consider_Sun_Distance", value, ErrorOccured)
            End With

        End Set
    End Property

End Class
