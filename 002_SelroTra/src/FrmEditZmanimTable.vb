' Declares the designer-side half of a Windows Forms form for editing a zmanim table. It holds the
' form's controls, a few private string fields, a public event and a shared separator constant.
' Every control is declared WithEvents, so methods of the class can attach to its events with
' Handles clauses.
Imports Zmanim_Info_2016
Imports System.ComponentModel
Imports SelroTra.ucSelectLocation

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmEditZmanimTable
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields raise events only while they refer to a control, so handlers stay silent
    ''' until the controls are assigned.
    ''' </summary>
    Friend WithEvents lblToday As Label
    Friend WithEvents lblTommorow As Label
    Friend WithEvents chkDisplay As CheckBox
    Friend WithEvents lblDisplay As Label
    Friend WithEvents lblDetails As Label
    Friend WithEvents txtDetails As TextBox
    Friend WithEvents lblSpecialDay As Label
    Friend WithEvents cmbSpecialDay As ComboBox
    Friend WithEvents grpSpecialDay As GroupBox
    Friend WithEvents btnDetails As Button
    Friend WithEvents lblFrom_1_to_7 As Label
    Friend WithEvents chkFrom_1_to_7 As CheckBox
    Friend WithEvents btnMoveUp As Button
    Friend WithEvents btnMoveDown As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblFileName As Label
    Friend WithEvents txtText As TextBox
    Friend WithEvents chkSubtractMinutesByPlaceDT As CheckBox
    Friend WithEvents lblEarliest As Label
    Friend WithEvents chkEarliest As CheckBox
    Friend WithEvents lblRoundRule As Label
    Friend WithEvents cmbLang As ComboBox
    Friend WithEvents pnlLocation As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents btnEditLocation As Button
    Friend WithEvents chkSpecialLocation As CheckBox
    Friend WithEvents txtLocation As TextBox
    Friend WithEvents txtRegion As TextBox
    Friend WithEvents btnGetDefault As Button
    Friend WithEvents btnSetDefault As Button
    Friend WithEvents pnlMoladotTimeMode As Panel
    Friend WithEvents rbnFixed As RadioButton
    Friend WithEvents rbnTokachinsky As RadioButton
    Friend WithEvents chkShortTimeString As CheckBox
    Friend WithEvents cmbSelectionMode As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents chkFilterByRealZman As CheckBox
    Friend WithEvents lstZmanim As ListBox
    Friend WithEvents chkSpecialAlt As CheckBox
    Friend WithEvents txtComments As TextBox
    Friend WithEvents chkConsiderSunDistance As CheckBox

    ''' <summary>
    ''' Dim at class level makes this field private to the form.
    ''' </summary>
    Dim BaseZmanSelected As String
    ''' <summary>
    ''' Listeners subscribe with AddHandler or Handles. The handler signature comes from the
    ''' ChangeMainLocationEventHandler delegate, reached through the ucSelectLocation import.
    ''' </summary>
    Public Event ChangeMainLocation As ChangeMainLocationEventHandler

    ''' <summary>
    ''' All the defaults are kept as String, including the relative-hours value, so any numeric use
    ''' needs a parse first.
    ''' </summary>
    Dim myDefaultBaseZman As String
    Dim myDefaultFirstZman As String
    Dim myDefaultLastZman As String
    Dim myDefaultRelHoursForDay As String
    Dim myFileLocationInfo As String

    ''' <summary>
    ''' Being Public Const, this is readable as FrmEditZmanimTable.SepString without an instance.
    ''' Its value is compiled into the code that uses it, so changing it means rebuilding that code.
    ''' </summary>
    Public Const SepString As String = "|"

End Class
