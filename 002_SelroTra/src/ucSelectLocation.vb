' A user control for picking a region and a location from a DataView of places, raising
' LocationInfoChanged when the user changes either one. The chosen region filters the view by its
' Region column. The interface language decides whether the Hebrew or the English column is shown
' and sorted. Handlers check Focused, so property setters called from outside update the combos
' without raising the event. Set prInterfaceLanguage before prDv, and prDv before prRegion,
' because prRegion filters myDv.
Imports System.Globalization
Imports Zmanim_Info_2016

Public Class ucSelectLocation
    Dim myRegion As String = "Israel"
    Public Event LocationInfoChanged()
    Dim myLocation As String = ""
    Dim myInterfaceLanguage As Byte
    Dim mySpecialLocation As Boolean

    Dim myDv As DataView
    ''' <summary>
    ''' Binds the location combo to the view and sorts the view by the displayed column. A language
    ''' other than 0 or 1 leaves DisplayMember unchanged, so prInterfaceLanguage should already be
    ''' set.
    ''' </summary>
    Public Property prDv As DataView

        Get
            Return myDv
        End Get

        Set(value As DataView)
            myDv = value
            cmbLocations.DataSource = myDv
            Select Case myInterfaceLanguage
                Case 1 'Hebrew
                    cmbLocations.DisplayMember = "Hebrew"
                Case 0 'English
                    cmbLocations.DisplayMember = "English"
            End Select
            myDv.Sort = cmbLocations.DisplayMember
        End Set
    End Property

    Public Property prInterfaceLanguage As Byte
        Get

            Return myInterfaceLanguage
        End Get
        Set(value As Byte)
            myInterfaceLanguage = value
            ' A value above 1 means the language is detected from the installed UI culture: a
            ' culture whose English name contains "Hebrew" gives 1, and any other culture gives 0.
            If myInterfaceLanguage > 1 Then
                Dim culture As CultureInfo
                culture = My.Computer.Info.InstalledUICulture
                Dim CultureEnglishName As String = culture.EnglishName
                If CultureEnglishName.Contains("Hebrew") Then
                    myInterfaceLanguage = 1
                    TextLanguage = 1
                Else
                    myInterfaceLanguage = 0
                    TextLanguage = 0
                End If
            End If
            Select Case myInterfaceLanguage
                Case 1
                Case 0
            End Select

        End Set
    End Property

    Public Property prSpecialLocation As Boolean
        Get
            Return mySpecialLocation
        End Get
        Set(value As Boolean)
            mySpecialLocation = value
            chkSpecialLocation.Checked = value
        End Set
    End Property

    Public Property prLocation As String
        Get
            Return myLocation
        End Get
        Set(value As String)


            myLocation = value
            cmbLocations.Text = myLocation
        End Set
    End Property
    Public Property prRegion As String
        Get
            Return myRegion
        End Get
        Set(value As String)
            myRegion = value
            CmbRegion.Text = myRegion
            ' Single quotes are doubled so the value stays one string literal in the filter
            ' expression; for example, O'Brien becomes Region = 'O''Brien'. If prDv has not been
            ' set, myDv is Nothing and this line throws.
            myDv.RowFilter = "Region = '" & Replace(myRegion, "'", "''") & "'"
        End Set
    End Property

    Private Sub SetCmbs()
        With CmbRegion
            With .Items
                .Clear()
                .Add("Israel")
                .Add("US")
                .Add("Canada")
                .Add("Europe")
                .Add("Australasia")
                .Add("Cairo")
                .Add("Brazil")
                .Add("Mexico")
                .Add("Else")
            End With
        End With

    End Sub

    Private Sub ucSelectLocation_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub chkSpecialLocation_CheckedChanged(sender As Object, e As EventArgs) Handles chkSpecialLocation.CheckedChanged
        cmbLocations.Enabled = chkSpecialLocation.Checked
        CmbRegion.Enabled = chkSpecialLocation.Checked
        ' Setting prSpecialLocation changes Checked, which runs this handler again. Only a change
        ' the user makes while the box has focus updates the property and raises the event.
        If Not chkSpecialLocation.Focused Then Exit Sub
        prSpecialLocation = chkSpecialLocation.Checked
        RaiseEvent LocationInfoChanged()
    End Sub

    Private Sub cmbLocations_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLocations.SelectedIndexChanged
        ' Typed text that matches no list item gives index -1. The box then turns red and beeps,
        ' unless the text is empty.
        If cmbLocations.SelectedIndex = -1 Then
            If cmbLocations.Text <> "" Then
                cmbLocations.BackColor = Color.Red
                Beep()
            End If
        Else
            cmbLocations.BackColor = Color.White
        End If
        If Not cmbLocations.Focused Then Exit Sub
        prLocation = cmbLocations.Text

        RaiseEvent LocationInfoChanged()
    End Sub

    Public Sub New()

        InitializeComponent()
        ' Fills the fixed region list once the designer has created CmbRegion.
        SetCmbs()

    End Sub

    Private Sub CmbRegion_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbRegion.EnabledChanged

        If CmbRegion.Enabled Then
        End If
    End Sub

    Private Sub CmbRegion_TextChanged(sender As Object, e As EventArgs) Handles CmbRegion.TextChanged

    End Sub

    Private Sub CmbRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbRegion.SelectedIndexChanged
        ' Text typed into the enabled region box that matches no item is still applied as the
        ' filter, but the event is not raised.
        If CmbRegion.SelectedIndex = -1 Then
            If CmbRegion.Enabled Then
                If CmbRegion.Text <> "" Then
                    prRegion = CmbRegion.Text
                End If
            End If

        Else
            prRegion = CmbRegion.Text
            ' Only a choice the user makes raises the event. The location is cleared after
            ' listeners run, so during the event they still see the previous prLocation.
            If CmbRegion.Focused Then
                RaiseEvent LocationInfoChanged()
                prLocation = ""
            End If
        End If
    End Sub

End Class
