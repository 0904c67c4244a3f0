' Handles the context menus, the toolbar and several grid events of the dbadata window, passing
' each click on to the form's other routines. ts_ItemClicked is the central dispatcher: it maps
' each toolbar item's Name to the matching menu handler or helper, so toolbar buttons and menu
' items run the same code. Row commands act on either xgData or xgRel, chosen by focus or by which
' menu was clicked, and pass an action number from 0 to 4 to open_dbarow. Selection state is kept
' in gridsel for xgData and in gridselRel for xgRel. Column commands set that selection first and
' then hand it to the copy, select or sum helper.
Option Strict Off
Option Explicit On

Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports Xceed.Grid.Penetrators
Imports System.ComponentModel
Imports System.Management
Imports System.Drawing.Printing
Imports aqtdbinterface

Partial Friend Class dbadata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a filter condition from the current cell and passes it to frmquery_showdata. Index 0
    ''' gives column = value, index 1 gives column &lt;&gt; value, index 3 gives column = value with
    ''' reverse set, and index 2 passes an empty condition. A cell whose value converts to Nothing
    ''' yields IS NULL, or IS NOT NULL for index 1. Example: index 1 on a cell holding 'ABC ' trims
    ''' to 'ABC', which format_literal turns into a literal for the column type, so the result is
    ''' the formatted column name followed by &lt;&gt; and that literal.
    ''' </summary>
    Private Sub ShowHideRows(ByVal index As Integer)
        'shows (hides) rows with data in selected column = selected value
        On Error GoTo loc_err
        ' Nothing is done unless check_dbs_active returns True, and this check also covers the
        ' index 2 case.
        If Not check_dbs_active() Then Exit Sub
        ' Index 2 needs no current cell, so it is handled before the cell and column checks.
        If index = 2 Then
            Call frmquery_showdata("", True, False)
            Exit Sub
        End If
        ' A condition can only be built from a data row whose column carries an aqtcolinfo tag.
        ' Group rows and untagged columns leave the grid as it is.
        If xgData.CurrentCell Is Nothing Then Exit Sub
        If Not TypeOf (xgData.CurrentRow) Is DataRow Then Exit Sub
        Dim ss As String = CStr(xgData.CurrentCell.Value)
        Dim col As Xceed.Grid.Column = xgData.CurrentColumn
        If Not TypeOf (col.Tag) Is aqtcolinfo Then Exit Sub
        Dim colinfo As aqtcolinfo = col.Tag
        Dim coltype As Short = colinfo.coltype
        Dim prec As Integer = colinfo.colprec
        Dim s As String
        ' Nothing here means there is no value to compare, so the IS [NOT] NULL form is used
        ' instead of a literal.
        If ss Is Nothing Then
            s = " is " & IIf(index = 1, "NOT ", "") & "NULL"
        Else
            ' Trailing blanks are stripped, and the value goes through do_disp_nondisp with the
            ' column type and precision. format_literal then builds the literal text from it using
            ' the same column type.
            ss = RTrim(ss)
            ss = do_disp_nondisp(ss, coltype, prec, db)
            ss = format_literal(db, ss, coltype, 0, False, False, False, "", False)
            ' Index values 0 and 3 compare with =, and every other value that reaches here, such
            ' as 1, compares with <>.
            s = (IIf(index = 0 Or index = 3, "=", "<>")) & ss
        End If
        ' The name comes from get_actual_colname and is then passed through format_col_name. The
        ' condition is that name followed directly by the operator part held in s.
        Dim colname As String = get_actual_colname(db, xgData, colinfo)
        Dim stx As String = format_col_name(db, colname, False, False) & s
        Dim reverse As Boolean = False
        ' Index 3 builds the same = condition as index 0 and differs only in the reverse flag it
        ' passes on.
        If index = 3 Then reverse = True
        Call frmquery_showdata(stx, True, reverse)
        Exit Sub
' A runtime error at any step is reported through err_msg_simple, and the grid is left unfiltered.
loc_err:
        Call err_msg_simple("menshowval", Err.Description, "")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Column commands replace gridsel with the whole current column first. SelectCol, CopyXG and
    ''' ColSumCells then work on that selection, so the selection must be set before they run.
    ''' </summary>
    Private Sub Concolsel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Concolsel.Click
        If xgData.CurrentColumn Is Nothing Then Exit Sub
        gridsel.SelectColumn(xgData.CurrentColumn)
        SelectCol(xgData, gridsel)
    End Sub

    ''' <summary>
    ''' Same pattern as the column select: the current column becomes the selection before CopyXG
    ''' copies it.
    ''' </summary>
    Private Sub ConColcopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ConColcopy.Click
        If xgData.CurrentColumn Is Nothing Then Exit Sub
        gridsel.SelectColumn(xgData.CurrentColumn)
        CopyXG(xgData, gridsel)
    End Sub

    Private Sub ConColsum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ConColsum.Click
        If xgData.CurrentColumn Is Nothing Then Exit Sub
        gridsel.SelectColumn(xgData.CurrentColumn)
        Call ColSumCells(Me.xgData, gridsel)
    End Sub

    ''' <summary>
    ''' Toggles whether the current column is fixed and keeps the menu check mark in step. colClick
    ''' is True only while Fixed is being changed and is reset to False afterwards.
    ''' </summary>
    Private Sub ConColf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ConColf.Click
        If Me.xgData.CurrentColumn Is Nothing Then Exit Sub
        colClick = True
        If Me.xgData.CurrentColumn.Fixed Then
            Me.xgData.CurrentColumn.Fixed = False
            Me.ConColf.Checked = False
        Else
            Me.xgData.CurrentColumn.Fixed = True
            Me.ConColf.Checked = True
        End If
        colClick = False
    End Sub

    ''' <summary>
    ''' Forwards to mentbcust, so both items share one handler.
    ''' </summary>
    Private Sub Customize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Customize.Click
        Me.mentbcust.PerformClick()
    End Sub

    ''' <summary>
    ''' set_toolstrip_color runs on every text change. doresize runs only when the label height
    ''' differs from oldpanelheight, which is then updated, so later changes that keep the same
    ''' height skip the resize.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripStatusLabel1.TextChanged
        Dim height As Integer = ToolStripStatusLabel1.Height
        Call set_toolstrip_color(ToolStripStatusLabel1)
        If height <> oldpanelheight Then
            doresize()
            oldpanelheight = height
        End If
    End Sub

    Private Sub mengetmoreR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mengetmoreR.Click
        GetMoreRows(False)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Ignored while xgRelLoading is True. With Shift held, EndSelection extends the selection to
    ''' the new cell; otherwise StartSel starts a new selection there. The status info is refreshed
    ''' whether or not gridselRel exists.
    ''' </summary>
    Private Sub xgRel_CurrentCellChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles xgRel.CurrentCellChanged
        'select a cell item
        If xgRelLoading Then Exit Sub
        If Me.xgRel.CurrentCell Is Nothing Then Exit Sub
        If Not gridselRel Is Nothing Then
            If My.Computer.Keyboard.ShiftKeyDown Then
                gridselRel.EndSelection()
            Else
                gridselRel.StartSel()
            End If
        End If
        statmsg.Visible = True
        ShowSelectionInfo(xgRel, gridselRel)
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        'view the contents of the selected cell
        If Me.xgRel.CurrentCell Is Nothing Then Exit Sub
        ' Option Strict Off lets the cell value be assigned straight to a String for display in
        ' msg_box.
        Dim s As String = Me.xgRel.CurrentCell.Value
        msg_box(s, Me, "View Detail", True, True, False, True, xgRel, False, Nothing, False, 0, False, False, "", False)
    End Sub

    ''' <summary>
    ''' The _menrowu items act on xgData only and pass their own index, 0 to 4, to open_dbarow as
    ''' the row action.
    ''' </summary>
    Private Sub _menrowu_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menrowu_0.Click
        open_dbarow(0, xgData)
    End Sub

    Private Sub _menrowu_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menrowu_1.Click
        open_dbarow(1, xgData)
    End Sub

    Private Sub _menrowu_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menrowu_2.Click
        open_dbarow(2, xgData)
    End Sub

    Private Sub _menrowu_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menrowu_3.Click
        open_dbarow(3, xgData)
    End Sub

    Private Sub _menrowu_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menrowu_4.Click
        open_dbarow(4, xgData)
    End Sub

    ''' <summary>
    ''' The _menshowrow items act on xgRel when it has focus and on xgData otherwise. ts_ItemClicked
    ''' also calls them for the row buttons; for example, rowdup maps to index 3 and rowdel to index
    ''' 2.
    ''' </summary>
    Private Sub _menshowrow_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menshowrow_0.Click
        If xgRel.Focused Then
            open_dbarow(0, xgRel)
        Else
            open_dbarow(0, xgData)
        End If
    End Sub
    Private Sub _menshowrow_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menshowrow_1.Click
        If xgRel.Focused Then
            open_dbarow(1, xgRel)
        Else
            open_dbarow(1, xgData)
        End If
    End Sub

    Private Sub _menshowrow_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menshowrow_2.Click
        If xgRel.Focused Then
            open_dbarow(2, xgRel)
        Else
            open_dbarow(2, xgData)
        End If
    End Sub
    Private Sub _menshowrow_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menshowrow_3.Click
        If xgRel.Focused Then
            open_dbarow(3, xgRel)
        Else
            open_dbarow(3, xgData)
        End If
    End Sub

    Private Sub _menshowrow_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menshowrow_4.Click
        If xgRel.Focused Then
            open_dbarow(4, xgRel)
        Else
            open_dbarow(4, xgData)
        End If
    End Sub

    ''' <summary>
    ''' The ToolStripMenuItem1 to ToolStripMenuItem5 handlers act on xgRel only and use indexes 0 to
    ''' 4, as the other row menus do.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        open_dbarow(0, xgRel)
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem2.Click
        open_dbarow(1, xgRel)
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem3.Click
        open_dbarow(2, xgRel)
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem4.Click
        open_dbarow(3, xgRel)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        open_dbarow(4, xgRel)
    End Sub

    ''' <summary>
    ''' The rows span 0 to the last data row, while the columns stay at gridselRel's current start
    ''' and end. For example, with 10 data rows and columns 2 to 3 selected, rows 0 to 9 of columns
    ''' 2 and 3 become selected.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem6.Click
        'select all the columns in this row
        gridselRel.SetSelection(0, xgRel.DataRows.Count - 1, gridselRel.GetStartCol, gridselRel.GetEndCol)
    End Sub

    ''' <summary>
    ''' Keeps the current start and end rows and widens the columns to 0 through Columns.Count - 1.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem7.Click
        'select all of the columns for this group
        gridselRel.SetSelection(gridselRel.GetStartRow, gridselRel.GetEndRow, 0, xgRel.Columns.Count - 1)
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem8.Click
        Call CopyXG(xgRel, gridselRel)
    End Sub

    ''' <summary>
    ''' Re-runs xgData_CurrentRowChanged with Nothing for both sender and arguments, so that handler
    ''' has to cope with Nothing in both.
    ''' </summary>
    Private Sub RefreshToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        xgData_CurrentRowChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' While doing_click is True, the connect request is refused and a busy note is put in
    ''' ToolStripStatusLabel1. Otherwise the connect is passed to dbamdi.database_connect, and any
    ''' exception is reported.
    ''' </summary>
    Private Sub menconn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menconn.Click
        Try
            If doing_click Then
                ToolStripStatusLabel1.Text = "Note: the system is busy - please wait"
                Exit Sub
            End If
            My.Forms.dbamdi.database_connect(Nothing, False, False)
        Catch ex As Exception
            Call err_msg_simple("dbatnew > menconn_Click: ", ex.Message, "")
        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' m_spacerRow follows the insertion row's visibility. Changes that happen before m_spacerRow
    ''' exists are ignored.
    ''' </summary>
    Private Sub InsertionRow1_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InsertionRow1.VisibleChanged
        If m_spacerRow Is Nothing Then Exit Sub
        m_spacerRow.Visible = InsertionRow1.Visible
    End Sub
    Private Sub ConRel_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ConRel.Opening

    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Opens a new dbachart window over xgData. db and the grid are assigned before setvars
    ''' receives the table, query name and SQL from qinfo_Renamed and queryname.
    ''' </summary>
    Private Sub do_chart()
        Dim mychart As New dbachart
        mychart.db = db
        mychart.xg = xgData
        Call mychart.setvars(qinfo_Renamed.tab1, queryname, qinfo_Renamed.sql, False, db, "", button_id, "", "", False)
        mychart.Show()
    End Sub
    ''' <summary>
    ''' Stores the grid info both in gridinfo and in xgData.Tag. Passing Nothing clears both, but
    ''' queryname, querytime and diagrec keep their earlier values.
    ''' </summary>
    Public Sub set_gridinfo(ByVal grid_info As aqtsqlgridinfo)
        gridinfo = grid_info
        Me.xgData.Tag = grid_info
        If gridinfo Is Nothing Then Exit Sub
        queryname = gridinfo.grid_queryname
        querytime = gridinfo.grid_querytime
        diagrec = gridinfo.grid_diagrec
    End Sub
    ''' <summary>
    ''' Returns the name from the QCol held in colinfo.Tag: the table column's name when TabCol is
    ''' set, otherwise its expression, and an empty string when the tag is Nothing. QBMainQuery is
    ''' built from qinfo_Renamed.sql on first use and reused after that.
    ''' </summary>
    Public Function get_actual_colname_unused(ByVal colinfo As aqtcolinfo) As String
        Dim querycol As QCol
        Dim colname As String
        If QBMainQuery Is Nothing Then
            QBMainQuery = New aqtQB
            QBMainQuery.InterpretSQL(db, qinfo_Renamed.sql, False)
        End If
        'Get the col info from the colinfo tag from the xg column
        querycol = colinfo.Tag
        colname = ""
        If querycol Is Nothing Then Return colname
        colname = querycol.Expression
        If Not querycol.TabCol Is Nothing Then colname = querycol.TabCol.Colname
        Return colname
    End Function
    ''' <summary>
    ''' Activates dbadata_dbasql when it is set, otherwise dbadata_dbagui. If the chosen form has
    ''' been disposed, a message is shown instead.
    ''' </summary>
    Public Sub mengotosql_click()
        Dim frm As System.Windows.Forms.Form = Nothing
        If Not dbadata_dbasql Is Nothing Then
            frm = dbadata_dbasql
        ElseIf Not dbadata_dbagui Is Nothing Then
            frm = dbadata_dbagui
        End If
        If frm Is Nothing Then Exit Sub
        If frm.IsDisposed Then
            MsgBox("Window cannot be found - may have been closed")
        Else
            frm.Activate()
        End If
    End Sub
    Private Sub menvsql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menvsql.Click
        msg_box(qinfo_Renamed.sql, My.Forms.dbamdi, "SQL Text", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
    End Sub

    ''' <summary>
    ''' Returns the caption through ByRef and reports whether a go-to target exists. It checks
    ''' dbadata_dbasql before dbadata_dbagui, in the same order as mengotosql_click, so the caption
    ''' names the window that mengotosql_click would activate.
    ''' </summary>
    Public Function mengoto_visible(ByRef caption As String) As Boolean
        If Not dbadata_dbasql Is Nothing Then
            caption = "Go to SQL window"
            Return True
        ElseIf Not dbadata_dbagui Is Nothing Then
            caption = "Go to Query-Builder window"
            Return True
        Else
            caption = ""
            Return False
        End If
    End Function
    ''' <summary>
    ''' Releasing a key clears the scrolling state.
    ''' </summary>
    Private Sub xgData_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xgData.KeyUp
        scrolling = False
    End Sub

    ''' <summary>
    ''' Selects the whole grid before summing, which replaces any earlier selection.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        gridsel.SelectAll()
        ColSumCells(Me.xgData, gridsel)
    End Sub

    ''' <summary>
    ''' A press in the group-by row clears any existing gridsel selection.
    ''' </summary>
    Private Sub GroupByRow1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupByRow1.MouseDown
        If Not gridsel Is Nothing Then gridsel.ResetSelection()
    End Sub

    ''' <summary>
    ''' The save dialog starts at output.xml in the opt.querydir folder. An empty or Nothing name
    ''' from get_save_file_name ends the routine without exporting. Otherwise xgData is written with
    ''' its grid styles and column headers.
    ''' </summary>
    Private Sub menexgrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menexgrid.Click
        Try
            Dim fn As String = opt.querydir(db) & "\output.xml"
            fn = get_save_file_name(fn, "*.xml|XML Files", 1, "Export to Excel", opt.querydir(db), True)
            If String.IsNullOrEmpty(fn) Then Exit Sub
            Dim exporter As New Xceed.Grid.Exporting.ExcelExporter()
            exporter.IncludeGridStyles = True
            exporter.IncludeColumnHeaders = True
            ' Any failure while choosing the file name or exporting is reported to the user.
            exporter.Export(xgData, fn)
        Catch ex As Exception
            Call err_msg_simple("dbadata > menexgrid_Click: ", ex.Message, "")
        End Try
    End Sub
    ' Mono raises a click on an item in the toolbar's overflow list on that list only: the list is closed and the
    ' click run as on the toolbar.
    Private Sub ts_OverflowItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        ts.OverflowButton.HideDropDown()
        ts_ItemClicked(sender, e)
    End Sub
    ''' <summary>
    ''' Dispatches on the clicked item's Name so that buttons reuse the menu handlers, passing the
    ''' matching menu item as sender. Separators are skipped. For the split buttons more and
    ''' formgrid, the action runs only when ButtonPressed is True, meaning the button part was
    ''' clicked rather than the drop-down arrow. Names with no case show a message only when philc
    ''' is True.
    ''' </summary>
    Private Sub ts_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ts.ItemClicked
        Dim sb As System.Windows.Forms.ToolStripSplitButton
        If TypeOf (e.ClickedItem) Is System.Windows.Forms.ToolStripSeparator Then Exit Sub
        Select Case e.ClickedItem.Name
            Case "security"
                dolock()
            Case "print"
                menprint_Click(menprint, New System.EventArgs())
            Case "copy"
                mencopy_Click(mencopy, New System.EventArgs())
            Case "export"
                menexport_Click(menexport, New System.EventArgs())
            Case "rowdisp"
                _menshowrow_0_Click(_menshowrow_0, New System.EventArgs())
            Case "rowdup"
                _menshowrow_3_Click(_menshowrow_3, New System.EventArgs())
            Case "rowupd"
                _menshowrow_1_Click(_menshowrow_1, New System.EventArgs())
            Case "rownew"
                _menshowrow_4_Click(_menshowrow_4, New System.EventArgs())
            Case "rowdel"
                _menshowrow_2_Click(_menshowrow_2, New System.EventArgs())
            Case "refresh"
                Call refresh_data(0, False, True)
            Case "find"
                menfindtext_Click(menfindtext, New System.EventArgs())
            Case "findnext"
                menrefindtext_Click(menrefindtext, New System.EventArgs())
            Case "unfind"
                UnHideRows()
            Case "search"
                menquery_Click(menquery, New System.EventArgs())
            Case "rownum"
                menrownumbers_Click(menrownumbers, New System.EventArgs())
            Case "groupbar"
                mengby_Click(mengby, New System.EventArgs())
            Case "varwidth"
                menrh_Click(menrh, New System.EventArgs())
            Case "sqla"
                mensql_Click(mensql, New System.EventArgs())
            Case "query"
                mengui_Click(mengui, New System.EventArgs())
            Case "collapse"
                Call GroupExpandCollapse(True, False)
            Case "expand"
                Call GroupExpandCollapse(False, False)
            Case "collapseA"
                Call GroupExpandCollapse(True, True)
            Case "expandA"
                Call GroupExpandCollapse(False, True)
            Case "edit"
                menemode_Click(menemode, New System.EventArgs())
            Case "more"
                sb = e.ClickedItem
                If sb.ButtonPressed Then GetMoreRows(True)
            Case "closequery"
                menqclose_Click(menqclose, New System.EventArgs())
            Case "subtotals"
                mencalc_Click(mencalc, New System.EventArgs())
            Case "link"
                menlinkb_Click(menlinkb, New System.EventArgs())
            Case "help"
                menhelp_Click(menhelp, New System.EventArgs())
            Case "formgrid"
                sb = e.ClickedItem
                If sb.ButtonPressed Then mendataformat_Click(mendataformat, New System.EventArgs())
            Case "layout"
                menlaya_Click(menlaya, New System.EventArgs())
            Case "pivot"
                menpiv_Click(menpiv, New System.EventArgs())
            Case "totals"
                ' The value passed is the opposite of mentotals.Checked, so each click toggles the
                ' totals.
                show_totals(Not mentotals.Checked, True)
            Case "abort"
                ' abort is set before AbortQuery is called with the item's Tag.
                abort = True
                AbortQuery(db, e.ClickedItem.Tag)
            Case "pause"
                PauseQuery(e.ClickedItem.Tag)
            Case "chart"
                do_chart()
            Case "colsplit"
                ' After the menu check is flipped, the button's check is set from
                ' FixedColumnSplitter.Visible rather than from the menu value.
                menfixedsplit.Checked = Not menfixedsplit.Checked
                Call butt_setchecked(ts, "colsplit", Me.xgData.FixedColumnSplitter.Visible)
            Case "lays"
                Layout_Load_Save(True)
            Case "layt"
                Layout_Load_Save(False)
            Case Else
                If philc Then MsgBox("No action defined for: " & e.ClickedItem.Name)
        End Select
    End Sub

    ''' <summary>
    ''' Does nothing while DoingGetMoreRows is True. The caption is cut to opt.taskbar_cap_width
    ''' characters; for example, a width of 10 turns 'Customers by region' into 'Customers '.
    ''' </summary>
    Friend Sub SetButtonCaption(ByVal cap As String, ByVal ttip As String)
        If DoingGetMoreRows Then Exit Sub
        Me.sbutt.Text = Strings.Left(cap, opt.taskbar_cap_width.value)
        Me.sbutt.ToolTipText = ttip
    End Sub

    ''' <summary>
    ''' The dialog gets windowname and the MDI parent's MainMenu1 items and is shown modal to that
    ''' parent. If the CType cast or the dialog fails, the error is reported.
    ''' </summary>
    Private Sub menshortcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menshortcut.Click
        Try
            Dim ds As New dbaShortcutKeys
            ds.menuname = windowname
            ds.tsCol = CType(Me.MdiParent, dbamdi).MainMenu1.Items
            ds.ShowDialog(Me.MdiParent)
        Catch ex As Exception
            Call err_msg_simple("dbadata > menshortcut_Click: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' The check is flipped first and its new value is used, so the xgRel totals follow the menu
    ''' state.
    ''' </summary>
    Private Sub mencontot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mencontot.Click
        On Error GoTo loc_err
        mencontot.Checked = Not mencontot.Checked
        grid_show_totals(xgRel, mencontot.Checked)
        Exit Sub
loc_err:
        Call err_msg_simple("show_totals", Err.Description, "")
        Exit Sub
    End Sub

    ''' <summary>
    ''' A right-button press shows ConRel at the click point within the grid.
    ''' </summary>
    Private Sub xgRel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgRel.MouseDown
        If e.Button = MouseButtons.Right Then
            ConRel.Show(CType(sender, System.Windows.Forms.Control), e.Location)
        End If
    End Sub
    ''' <summary>
    ''' Sorting moves rows, so the gridselRel selection is reset. Any error from the reset is
    ''' ignored.
    ''' </summary>
    Private Sub xgRel_SortedColumnsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgRel.SortedColumnsChanged
        Try
            If Not gridselRel Is Nothing Then gridselRel.ResetSelection()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' set_buttons runs each time menview opens, so its items are refreshed just before they are
    ''' shown.
    ''' </summary>
    Private Sub menview_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menview.DropDownOpening
        set_buttons()
    End Sub

    ''' <summary>
    ''' A left click selects the whole row. A right click makes conrow the grid's context menu and
    ''' labels menrowhigh "UnHighlight Row" when the current row's BackColor equals
    ''' opt.grid_highlighted_row_color, and "Highlight Row" otherwise.
    ''' </summary>
    Private Sub Xgdata_RowSelector_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            SelectRow(xgData, gridsel)
        ElseIf e.Button = MouseButtons.Right Then
            Me.xgData.ContextMenuStrip = conrow
            Dim s As String = ""
            If Not Me.xgData.CurrentRow Is Nothing Then
                If Me.xgData.CurrentRow.BackColor = opt.grid_highlighted_row_color.value Then s = "Un"
            End If
            menrowhigh.Text = s & "Highlight Row"
        End If
    End Sub

    Private Sub menselrow2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menselrow2.Click
        SelectRow(xgData, gridsel)
    End Sub

    ''' <summary>
    ''' Two menu items share this handler through one Handles clause.
    ''' </summary>
    Private Sub menhiderow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menhiderow.Click, HideCurrentRowToolStripMenuItem.Click
        HideRows()
    End Sub

    ''' <summary>
    ''' Two menu items share this handler through one Handles clause, and the unfind toolbar button
    ''' calls UnHideRows too.
    ''' </summary>
    Private Sub menunhiderow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menunhiderow.Click, UnHideAllRowsToolStripMenuItem.Click
        UnHideRows()
    End Sub
End Class
