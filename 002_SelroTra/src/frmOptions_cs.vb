' Part of a partial Windows Forms form class, holding a designer component container, an
' event-bound label, a group of ucBtn fields and a string field.
Imports System.Math
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles receive this label's events.
    ''' </summary>
    Friend WithEvents lblObnoLia As Label

	''' <summary>
	''' Dim at class level makes each of these fields Private to the form.
	''' </summary>
	Dim ucRbnExport As ucBtn
	Dim ucRbnMethodZmanim As ucBtn
	Dim ucRbnSelectZmanim As ucBtn
	Dim ucRbnView_a_Accessibility As ucBtn
	Dim ucRbnLanguage As ucBtn
	Dim ucRbnUpdates_License As ucBtn
	Dim ucRbnAbout As ucBtn
	Dim ucRbnShonot As ucBtn
	Dim ucRbnSummerTime As ucBtn
	Dim ucRbnLocation As ucBtn
    Dim ucRbnIxriVo As ucBtn
	''' <summary>
	''' Holds Nothing until something assigns it.
	''' </summary>
	Dim LastMessage As String

End Class
