' Declares the form's menu and grid controls and applies a saved layout file to the main data
' grid. apply_layout reads the file text and detects its format from a marker. It then rebuilds
' the grid state from that text through grid_set_state_net, using the form's group-calculation,
' highlight and filter fields. After that it refreshes totals, group calculations, cell
' highlights, menu checks and expand buttons. When setvis is set, the grid stays hidden during
' this work, and every exit path makes it visible again.
Option Strict Off
Option Explicit On

Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports Xceed.Grid.Reporting
Imports Xceed.Chart.Core
Imports Xceed.Chart
Imports Syncfusion.Windows.Forms.Edit.Enums
Imports Syncfusion.Windows.Forms.Edit.Interfaces
Imports Syncfusion.Windows.Forms.Edit
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports Xceed.Chart.Standard
Imports Xceed.Chart.Utilities


Partial Friend Class dbadata
    Inherits System.Windows.Forms.Form

    Public WithEvents menquery As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menpiv As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mentot As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents aq As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mencalc As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menoptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelpt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents z As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents menfixedsplit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menexp2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menexp3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mencolexp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mencellhigh As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menshowanother As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menopenxml As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menopenjson As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menfindcol As System.Windows.Forms.ToolStripMenuItem
#Disable Warning IDE1006 ' Naming Styles
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
#Disable Warning IDE1006 ' Naming Styles
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
#Disable Warning IDE1006 ' Naming Styles
    Private WithEvents SummaryRow1 As Xceed.Grid.SummaryRow
#Disable Warning IDE1006 ' Naming Styles
    Private WithEvents xgRel As Xceed.Grid.GridControl
#Disable Warning IDE1006 ' Naming Styles
    Private WithEvents dataRowTemplate2 As Xceed.Grid.DataRow
#Disable Warning IDE1006 ' Naming Styles
    Private WithEvents ColumnManagerRow2 As Xceed.Grid.ColumnManagerRow
#Disable Warning IDE1006 ' Naming Styles
    Private WithEvents InsertionRow1 As Xceed.Grid.InsertionRow
#Disable Warning IDE1006 ' Naming Styles
    Private WithEvents GroupByRow1 As Xceed.Grid.GroupByRow
#Disable Warning IDE1006 ' Naming Styles
    Private WithEvents xgData As Xceed.Grid.GridControl
    Public WithEvents mencolrefind As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' fname and V8 are ByRef, so the caller's V8 variable receives the detected file format after
    ''' the call.
    ''' </summary>
    Public Sub apply_layout(ByRef fname As String, Optional ByRef msg_if_file_not_exist As Boolean = False, Optional ByRef V8 As Boolean = False, Optional ByVal setvis As Boolean = False,
                             Optional ByVal do_not_chg_layoutfile As Boolean = False)
        On Error GoTo err_
        'apply layout, if exist
        Dim xf As String
        Dim found, do_find As Boolean
        ' Passing do_not_chg_layoutfile leaves layout_file and layout_fileV8 untouched, so a
        ' layout can be applied without becoming the form's current layout.
        If Not do_not_chg_layoutfile Then
            layout_file = fname
            layout_fileV8 = ""
        End If
        xf = ModFile.read_file(fname, 0, False, True, False, True, True, "")
        ' An empty result covers both a missing file and an empty one. The method returns before
        ' touching any grid state or hiding the grid, so nothing needs restoring.
        If xf = "" Then
            If msg_if_file_not_exist Then
                MsgBox("File " & fname & " does not exist or is empty")
            End If
            Exit Sub
        End If
        ' Only text containing the v9 marker counts as the newer format. Any other text is treated
        ' as V8, which is passed to the state restore and triggers the warning at the end.
        If xf.Contains("**aqtv9**") Then
            V8 = False
        Else
            V8 = True
        End If
        On Error Resume Next
        On Error GoTo err_

        'next line is key
        groupcals = New Collection()
        found = False
        m_showGridFilter = False
        ' The grid is hidden while it is reformatted, and exit_ shows it again on both the normal
        ' path and the error path.
        If setvis Then xgData.Visible = False
        lblmsg.Text = "Formatting data - please wait"
        grid_set_state_net(xgData, xf, GroupByRow1, groupcals, groupcalsText, groupcalsTxtRow, found, m_showGridFilter, stylesheet, False, grid_varh, db, V8, True,
                           groupcalsShowWhenCollapsed, cellhighlights, cellhighlight_onlyshow)
        gridsel.SetCellHigh(cellhighlights)
        FilterRow()
        ' found is cleared before the restore, so totals are shown only when the restore call sets
        ' it.
        If found Then
            show_totals(True, True)
        End If

        ApplyGroupCalc()
        ' Highlights are applied only when the restored layout produced a highlight set.
        If Not cellhighlights Is Nothing Then
            ModGrid.GridHighlightCells(xgData, cellhighlights, cellhighlight_onlyshow)
        End If
        ' Pending window messages, such as repaints from the formatting above, are processed
        ' before the menu checks and expand buttons are refreshed.
        System.Windows.Forms.Application.DoEvents()
        set_checked()
        show_expand_buttons()

        have_applied_layout = True

        If do_find Then '"ctrlf has been invoked
            ' A datasearch_style of 0 uses findit; any other style value is passed to findit2.
            If datasearch_style = 0 Then
                findit(1, 1, False, False)
            Else
                findit2(1, 1, datasearch_style)
            End If
            Call set_find_buttons()


        End If

        ' The V8 warning goes to the status bar rather than a message box, so it does not
        ' interrupt loading.
        If V8 Then
            ToolStripStatusLabel1.Text = "Warning: you are using a V8 layout file - some parts of your layout may not have been applied. It is recommended that you redo your layout and save it with View > Save Layout."
        End If
exit_:
        If setvis Then xgData.Visible = True
        Exit Sub
' Errors are reported with the procedure name, and control then jumps to exit_ so that a grid
' hidden by setvis is made visible again.
err_:
        err_msg_simple("apply_layout", Err.Description, "")
        GoTo exit_
        Resume Next
    End Sub
End Class
