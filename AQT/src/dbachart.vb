' Declares the controls and private working state of a form for building and styling charts with
' the Xceed chart library. The layout is a split container with a menu and lists for picking data
' columns, chart type, stacking, labels and series. A tab control holds style panels for bars,
' lines, points, pies and bubbles, alongside the chart control and its toolbar. The fields after
' the controls hold the chart being edited, the currently selected series, axis, wall and labels,
' and Boolean flags for loading and drawing phases. The DesignerGenerated attribute marks the
' class as maintained by the Windows Forms designer.
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Tcp
Imports System.Runtime.Serialization.Formatters

Imports Xceed.Chart.Animations
Imports Xceed.Chart.Core
Imports Xceed.Chart.GraphicsCore.Common
Imports Xceed.Chart
Imports Xceed.Chart.UI
Imports Xceed.Chart.Standard
Imports Xceed.Chart.Utilities
Imports Xceed.Data
Imports Xceed.Editors
Imports Xceed.Grid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class dbachart
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents so handlers can attach through Handles clauses.
    ''' Assigning a different object to one of these fields moves those bindings to the new object
    ''' and detaches them from the old one.
    ''' </summary>
    Friend WithEvents sc As System.Windows.Forms.SplitContainer
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents comchart As System.Windows.Forms.Button
    ''' <summary>
    ''' A CheckedListBox keeps checked state apart from selection, so the ticked entries are read
    ''' through CheckedItems, independent of SelectedItems.
    ''' </summary>
    Friend WithEvents lstdata As System.Windows.Forms.CheckedListBox
    ''' <summary>
    ''' The chart surface itself; xct further down is the separate toolbar control from the same
    ''' library.
    ''' </summary>
    Friend WithEvents xc As Xceed.Chart.ChartControl
    Friend WithEvents lstcharttype As System.Windows.Forms.ListBox
    Friend WithEvents lststacked As System.Windows.Forms.ListBox
    Friend WithEvents chkhoriz As System.Windows.Forms.CheckBox
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tp1 As System.Windows.Forms.TabPage
    Friend WithEvents tp2 As System.Windows.Forms.TabPage
    Friend WithEvents tp3 As System.Windows.Forms.TabPage
    Friend WithEvents tp4 As System.Windows.Forms.TabPage
    Friend WithEvents tp5 As System.Windows.Forms.TabPage
    Friend WithEvents mensave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblmsg As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstlabels As System.Windows.Forms.ListBox
    Friend WithEvents chk3d As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lstSeries As System.Windows.Forms.ListBox
    Friend WithEvents txtstitle As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PnlBar As System.Windows.Forms.Panel
    Friend WithEvents btnBarBorder As System.Windows.Forms.Button
    Friend WithEvents btnBarFill As System.Windows.Forms.Button
    Friend WithEvents cmbBarStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' For an HScrollBar, dragging or clicking reaches at most Maximum - LargeChange + 1. With
    ''' Maximum 100 and LargeChange 10, the user can only reach 91, although code may set Value up
    ''' to Maximum.
    ''' </summary>
    Friend WithEvents hsbBarWidth As System.Windows.Forms.HScrollBar
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pnlLine As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbLineStyle As System.Windows.Forms.ComboBox
    Friend WithEvents btnLineFill As System.Windows.Forms.Button
    Friend WithEvents gpbPoints As System.Windows.Forms.GroupBox
    Friend WithEvents hsbLineDepth As System.Windows.Forms.HScrollBar
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbPointStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkShowPoints As System.Windows.Forms.CheckBox
    Friend WithEvents btnPointBorder As System.Windows.Forms.Button
    Friend WithEvents btnPointcolor As System.Windows.Forms.Button
    Friend WithEvents hsbPointStyle As System.Windows.Forms.HScrollBar
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents hsbDepth As System.Windows.Forms.HScrollBar
    Friend WithEvents btnBorder As System.Windows.Forms.Button
    Friend WithEvents gpbLines As System.Windows.Forms.GroupBox
    Friend WithEvents gpbBars As System.Windows.Forms.GroupBox
    Friend WithEvents pnlPie As System.Windows.Forms.Panel
    Friend WithEvents gpbPie As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbPieStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbLegendPlace As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown clamps Value to its Minimum..Maximum range and holds it as a Decimal, so
    ''' integer use needs a conversion.
    ''' </summary>
    Friend WithEvents nudRow As System.Windows.Forms.NumericUpDown
    Friend WithEvents hsbRotatePie As System.Windows.Forms.HScrollBar
    Friend WithEvents chklabauto As System.Windows.Forms.CheckBox
    Friend WithEvents chkcumm As System.Windows.Forms.CheckBox
    Friend WithEvents mendbs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mendata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTickEvery As System.Windows.Forms.TextBox
    Friend WithEvents rblab2 As System.Windows.Forms.RadioButton
    Friend WithEvents rblab1 As System.Windows.Forms.RadioButton
    Friend WithEvents xct As Xceed.Chart.ChartToolbarControl
    Friend WithEvents btnedsql As System.Windows.Forms.Button
    Friend WithEvents chklogarithmic As System.Windows.Forms.CheckBox
    Friend WithEvents grpformat As System.Windows.Forms.GroupBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents cmbdataformat As System.Windows.Forms.ComboBox
    Friend WithEvents txtcustformat As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents btncustformat As System.Windows.Forms.Button
    Friend WithEvents chkscumm As System.Windows.Forms.CheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lblaxistit As System.Windows.Forms.Label
    Friend WithEvents pnlbub As System.Windows.Forms.Panel
    Friend WithEvents gpbbub As System.Windows.Forms.GroupBox
    Friend WithEvents cmbbub As System.Windows.Forms.ComboBox
    Friend WithEvents hsbubmax As System.Windows.Forms.HScrollBar
    Friend WithEvents hsbubmin As System.Windows.Forms.HScrollBar
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents cmbbubsizze As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents btnbubbord As System.Windows.Forms.Button
    Friend WithEvents btnbubcolor As System.Windows.Forms.Button
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtpiedet As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents chkpiedet As System.Windows.Forms.CheckBox
    Friend WithEvents btnpiedet As System.Windows.Forms.Button
    Friend WithEvents meneditinfo As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These public fields have no initializer and start as Nothing. Any read before a caller
    ''' assigns them yields Nothing.
    ''' </summary>
    Public db As AQTDatabase
    Public sbutt As System.Windows.Forms.ToolStripButton
    Public xg As Xceed.Grid.GridControl

    ''' <summary>
    ''' The chart object being edited. It has no initializer, so it is Nothing until assigned.
    ''' </summary>
    Private chart As AQTChart
    ''' <summary>
    ''' Two series references of the same type are kept side by side; both start as Nothing.
    ''' </summary>
    Private selected_series As AQTChartSeries
    Private selected_seriesL As AQTChartSeries

    Private SaveFileName As String

    ''' <summary>
    ''' In VB, Boolean fields start False and String fields start Nothing, so each flag below reads
    ''' as off until code sets it.
    ''' </summary>
    Private settingListBoxes As Boolean
    Private readOnlyChart As Boolean
    Private haveloadedlayout As Boolean
    Private chartspec As String
    Private TabLoading As Boolean
    Private HaveLoadedCols As Boolean
    Private DateAxis As Boolean
    Private loading_series As Boolean

    ''' <summary>
    ''' Axis, wall and label selections start as Nothing, so code using them has to cope with no
    ''' current selection.
    ''' </summary>
    Private selected_axis As Xceed.Chart.Core.Axis
    Private selected_axis_type As String

    Private selected_wall As Xceed.Chart.Core.ChartWall
    ''' <summary>
    ''' The type is nested inside AQTChart, so it is named through that class.
    ''' </summary>
    Private selected_chart_caption As AQTChart.chart_label
    Private selected_label As Xceed.Chart.Standard.ChartLabel
    Private Xaxis As Boolean
    Private Zaxis As Boolean


    Private qinfo As query_info
    Public button_id As String
    Private ChartLoading As Boolean
    Private horzChanged As Boolean
    Private loading_form As Boolean
    Private default_toollist As String
    Private toolbar_id As String
    ''' <summary>
    ''' Short is a 16-bit signed integer, holding -32768 to 32767.
    ''' </summary>
    Private showcaption As Short
    Private toollist As String
    Private parent_butt_id As String
    Private chart_caption As String

    ''' <summary>
    ''' Both names share the single As clause, so each is a WinComboBox, and neither has an
    ''' initializer.
    ''' </summary>
    Private xgex_colname_combo, xgex_colop_combo As WinComboBox

    ''' <summary>
    ''' All three names take the Boolean type from the shared As clause and start False.
    ''' </summary>
    Private openexistingchart, drawing_chart, redrawing_chart As Boolean

    ''' <summary>
    ''' In this .NET custom numeric format, $ and the commas are literal output and each # is an
    ''' optional digit, with no decimal places. For example, 1234567 formats as "$1,234,567" and
    ''' 1234.56 rounds to "$1,235". Zero prints just "$" because # suppresses non-significant zeros.
    ''' </summary>
    Const CURRENCY_FORMAT As String = "$###,###,###"

End Class
