' Handles the menu, toolbar, grid and chart events of the dbatab form. Clicks are routed to shared
' routines such as admin_item_clicked, ObjectDetailItemClicked and the table, query, SQL, export,
' load, compare and run actions, using the form's current object fields. Charts are either opened
' in separate dbachart windows, fed by SQL or by a grid, or drawn in place on the embedded chart
' controls through an AQTChart. That AQTChart is kept in the control's Tag so that the save,
' refresh and export handlers can find it again. selected_chart is set by the chart MouseDown
' handlers and is the shared state every chart command reads. Get_Object_SQL supplies the SQL for
' charting and summarizing, and the toolbar position and simple-menu options are stored through
' Save_Setting.
Imports Xceed.Chart.Data
Imports Xceed.Chart.Axis
Imports Xceed.Chart.Core
Imports Xceed.Chart.Server
Imports Xceed.Chart.Settings


Imports Xceed.Grid
Imports Xceed.Grid.Reporting
Imports Xceed.Grid.Editors
Imports Xceed.Grid.Utils
Imports Xceed.Utils
Imports Xceed.Utils.Collections

Partial Friend Class dbatab
    Inherits System.Windows.Forms.Form

#Region "UI"

#Region "Mouse Clicks"

#Region "Object List"

#End Region

#Region "Object Details"

    ''' <summary>
    ''' Menu items whose Tag is an AQTCfgObjDetailEntry go to ObjectDetailItemClicked. String tags
    ''' that start with "adm" become admin commands on the rows selected in the detail grid. Other
    ''' string tags choose a fixed action on detail1/detail2. Items that are not menu items, or that
    ''' have no Tag, do nothing.
    ''' </summary>
    Private Sub menObjDet_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles menobjdet.ItemClicked
        ' Any runtime error jumps to the label at the end, where it is reported under the name
        ' menObjList_ItemClicked.
        On Error GoTo err_ObjDetailChanged

        Dim mnu As ToolStripMenuItem = Nothing
        Dim detail As AQTCfgObjDetailEntry = Nothing
        Dim admin_cmd As String = ""
        Dim slctditms As Collection
        Dim slctditmid As Collection
        Dim lvl1tag As String
        Dim returncode As UInteger = 0

        If TypeOf e.ClickedItem Is ToolStripMenuItem Then
            mnu = CType(e.ClickedItem, ToolStripMenuItem)
            ' Checking for Nothing here means CStr below never runs on a missing tag.
            If mnu.Tag Is Nothing Then Exit Sub
            If TypeOf mnu.Tag Is AQTCfgObjDetailEntry Then
                Call ObjectDetailItemClicked(CType(mnu.Tag, AQTCfgObjDetailEntry))
            Else
                lvl1tag = CStr(mnu.Tag)
                ' Mid(lvl1tag, 4) removes the three-character prefix, so a tag of "admxyz" passes
                ' "xyz" as the command.
                If strLeft(lvl1tag, 3) = "adm" Then
                    ' Uses the detail grid's selection; menadmn_DropDownItemClicked passes the
                    ' object-list grid's selection and False instead of True.
                    slctditms = xgdata_gridsel.GetSelectedItems(0)
                    admin_item_clicked(e.ClickedItem.Name, Mid(lvl1tag, 4), xgdata_objtype, slctditms, True)
                Else
                    ' A tag that matches none of these cases falls through with no action.
                    Select Case lvl1tag
                        Case Is = "table"
                            display_table(xgdata_objtype, "", detail1, detail2, detail1_id, detail2_id, xgdata_objtype)

                        Case Is = "query"
                            show_query_builder(xgdata_objtype, detail1, detail2, detail1_id, detail2_id)

                        Case Is = "sql"
                            show_sql_window(xgdata_objtype, detail1, detail2, detail1_id, detail2_id)

                        Case Is = "export"
                            export_data(detail1, detail2, detail1_id, detail2_id)

                        Case Is = "load"
                            load_data(xgdata_objtype, detail1, detail2)

                        Case Is = "datacomp"
                            compare_data(detail1, detail2)

                        Case Is = "run"
                            run_procedure(detail1, detail2, detail1_id, detail2_id, "")

                        Case Is = "copy"
                            CopyCell(False)

                    End Select
                End If
            End If
        End If

        ' Without this exit, a normal run would fall through into the error label and show an
        ' empty error.
        Exit Sub
err_ObjDetailChanged:
        err_msg_simple("menObjList_ItemClicked", Err.Description, "")
    End Sub

#End Region

    ''' <summary>
    ''' While doing_click is set, every change of selection in tv is cancelled.
    ''' </summary>
    Private Sub tv_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tv.BeforeSelect
        If doing_click Then e.Cancel = True
    End Sub

#End Region

#Region "Menu"


    ''' <summary>
    ''' Flips sc2 and gives scdata and sctab the opposite orientation, so the inner splitters stay
    ''' perpendicular to the outer one; the check mark then shows whether sc2 ended horizontal.
    ''' </summary>
    Private Sub mendetbelow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mendetbelow.Click
        If sc2.Orientation = Orientation.Horizontal Then
            sc2.Orientation = Orientation.Vertical
            scdata.Orientation = Orientation.Horizontal
            sctab.Orientation = Orientation.Horizontal
        Else
            sc2.Orientation = Orientation.Horizontal
            scdata.Orientation = Orientation.Vertical
            sctab.Orientation = Orientation.Vertical
        End If
        mendetbelow.Checked = (sc2.Orientation = Orientation.Horizontal)
    End Sub


    ''' <summary>
    ''' Toggles the option, saves it as yes/no through set_yn, then rebuilds the menus with
    ''' menu3_setup so the change takes effect at once.
    ''' </summary>
    Private Sub mensimpmen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mensimpmen.Click
        optexp_simple_menus = Not optexp_simple_menus
        Save_Setting("Options", "DBExSimpleMenus", set_yn(optexp_simple_menus))
        mensimpmen.Checked = optexp_simple_menus
        menu3_setup(xgtab_objtype, True)
    End Sub

#End Region

#Region "Toolbar"

#End Region

#Region "TOol Strip Status Bar"

    ''' <summary>
    ''' Recolors the label on every text change, but calls form_resize only when the label's height
    ''' differs from oldpanelheight. For example, text that wraps to a taller label causes one
    ''' relayout, while updates of the same height cause none.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.TextChanged
        Dim newheight As Integer = ToolStripStatusLabel1.Height()

        set_toolstrip_color(ToolStripStatusLabel1)
        If Not (newheight = oldpanelheight) Then
            form_resize()
            ' Stored after the resize so the next comparison uses the new height.
            oldpanelheight = newheight
        End If
    End Sub

#End Region

#End Region

#Region "admin"
    ''' <summary>
    ''' Admin drop-down on the object list: takes the selection in xgtab and strips the
    ''' three-character tag prefix to get the command for admin_item_clicked.
    ''' </summary>
    Private Sub menadmn_DropDownItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles menadmn.DropDownItemClicked
        Dim menitem As ToolStripMenuItem
        Dim itemtag As String
        Dim slctditms As Collection = xgtab_gridsel.GetSelectedItems(0)

        menitem = CType(sender, ToolStripMenuItem)
        itemtag = CStr(e.ClickedItem.Tag)
        admin_item_clicked(e.ClickedItem.Name, Mid(itemtag, 4), xgtab_objtype, slctditms, False)
    End Sub
#End Region

#Region "admin save as"
    ''' <summary>
    ''' The clicked item's Tag is the position code; it is applied and then saved under
    ''' DBExAdminToolBarLocation so it can be restored later through set_admintoolbar_position.
    ''' </summary>
    Private Sub menadmntop_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles menadmntop.DropDownItemClicked
        Dim menitem As ToolStripMenuItem = Nothing

        menitem = e.ClickedItem
        set_admintoolbar_position(menitem.Tag)
        Save_Setting("Options", "DBExAdminToolBarLocation", menitem.Tag)

    End Sub

    ''' <summary>
    ''' "t", "l", "b" and "r" map to the four dock sides. Any other value leaves Dock unchanged, but
    ''' the check marks are still updated, so no item ends up checked.
    ''' </summary>
    Public Sub set_admintoolbar_position(ByVal pos As String)
        Dim menitm As ToolStripMenuItem

        Select Case pos
            Case Is = "t"
                tsadmin.Dock = DockStyle.Top
            Case Is = "l"
                tsadmin.Dock = DockStyle.Left
            Case Is = "b"
                tsadmin.Dock = DockStyle.Bottom
            Case Is = "r"
                tsadmin.Dock = DockStyle.Right
        End Select

        ' Every entry in menadmntop and conAdmin must be a ToolStripMenuItem, because the loop
        ' variable has that type. Exactly the entries whose Tag equals pos are checked.
        For Each menitm In menadmntop.DropDownItems
            menitm.Checked = (menitm.Tag = pos)
        Next

        For Each menitm In conAdmin.Items
            menitm.Checked = (menitm.Tag = pos)
        Next
    End Sub
#End Region

#Region "Save Session"
    ''' <summary>
    ''' The session commands delegate to dbamdi; saving passes False and mensessD passes True.
    ''' </summary>
    Private Sub mensessO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mensessO.Click
        dbamdi.OpenSession(False)
    End Sub


    Private Sub mensessS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mensessS.Click
        dbamdi.SaveSession(False)
    End Sub

    Private Sub mensessD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mensessD.Click
        dbamdi.SaveSession(True)
    End Sub
#End Region

#Region "Charts"

#Region "create"
    ''' <summary>
    ''' queryname is filled ByRef by Get_Object_SQL: the query file name for queries, empty for
    ''' tables. A Nothing result means no table is selected, so no window opens. No grid is
    ''' attached; the window receives ssql instead.
    ''' </summary>
    Private Sub menchart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menchart.Click
        Dim ssql As String
        Dim queryname As String = ""

        ssql = Get_Object_SQL(queryname)
        If ssql Is Nothing Then Exit Sub

        Dim chart As New dbachart
        chart.db = db
        chart.xg = Nothing
        chart.setvars(fullname, queryname, ssql, True, db, "", button_id, "", "", False)
        chart.Show()
    End Sub


    ''' <summary>
    ''' Charts the object-list grid, using its label as the caption.
    ''' </summary>
    Private Sub menchartm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menchartm.Click
        do_chart(xgtab, lblobj.Text, "")
    End Sub

    ''' <summary>
    ''' Charts the detail grid, using its label as the caption.
    ''' </summary>
    Private Sub menchartR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menchartR.Click
        do_chart(xgdata, lbldet.Text, "")
    End Sub

    Private Sub do_chart(ByVal xg As Xceed.Grid.GridControl, ByVal caption As String, ByVal chartname As String)

        Try
            Dim chart As New dbachart
            chart.db = db
            chart.xg = xg
            ' For example, an inidir of C:\cfg and a chartname of "sales" give C:\cfg\sales.xcf.
            Dim fn As String = opt.inidir.value & "\" & chartname & ".xcf"
            chart.setvars(fullname, caption, "", False, db, "", button_id, caption, fn, False)
            chart.SetHeader(caption)
            chart.Show()

        Catch ex As Exception
            err_msg_simple("do_chart", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Draws a saved layout inside an embedded chart control from the rows of xg. An empty
    ''' chartname draws nothing. The first chart stays hidden until the data is drawn, and the
    ''' AQTChart is left in xc.Tag for the later handlers.
    ''' </summary>
    Private Sub do_chart_local(ByVal xg As Xceed.Grid.GridControl, ByVal xc As Xceed.Chart.ChartControl, ByVal caption As String, ByVal chartname As String, ByVal lbl As Label)
        Dim xcQry As AQTChart

        Try
            If chartname = "" Then Exit Sub
            Dim fn As String
            xcQry = New AQTChart(xc)

            xc.Charts(0).Visible = False
            lbl.Text = "Charting data..."
            ' DoEvents lets the "Charting data..." text paint before the layout file and the data
            ' are loaded.
            DoEvents()

            fn = opt.inidir.value & "\" & chartname & ".xcf"
            xcQry.LoadLayoutFile(xc, fn, True, False, False)

            ' get_data_from_sql is False, so get_data below reads from xg. RefreshChart sets it to
            ' True before querying again.
            xcQry.get_data_from_sql = False 'redrawing a chart created from the grid
            xcQry.db = db
            xcQry.ChartAll = False
            xcQry.ChartHighest = True
            ' Caps the point count: a layout saved with 250 values draws 100, and one saved with
            ' 80 keeps 80.
            If xcQry.ChartNumVals > 100 Then xcQry.ChartNumVals = 100

            ' An empty string means success; any other text is the error message.
            Dim msg As String = xcQry.get_data(xc, xg, Nothing, Nothing, Nothing, False)
            If msg <> "" Then
                msg = "Error drawing chart. " & msg
                lbl.Text = msg
                ToolStripStatusLabel1.Text = msg
                ' On failure the control stays visible with its chart hidden, so lbl and the
                ' status bar show the message.
                xc.Visible = True
                xc.Charts(0).Visible = False
                Exit Sub
            End If

            xcQry.DrawChart(xc)

            ' Later saves go to querydir under the layout's file name, not back to inidir.
            xcQry.saveFileName = opt.querydir.value & "\" & file_fname(fn)
            ' The Tag must hold this AQTChart; menchartsave, RefreshChart, menchartsaveas and
            ' do_chart_msg read it back from there.
            xc.Tag = xcQry

            xcQry.SetHeaderFooterText(xc, caption, 0)

            ' A failing Refresh is ignored, so the chart still becomes visible and its count is
            ' still reported.
            Try
                xc.Refresh()
            Catch ex As Exception
                'tree post sometimes screws up
            End Try

            xc.Charts(0).Visible = True
            xc.Visible = True

            do_chart_msg(xc, lbl)

        Catch ex As Exception
            err_msg_simple("do_chart", ex.Message, "")
        End Try
    End Sub

#End Region

#Region "Options"

#End Region

#Region "Print"
    ''' <summary>
    ''' Errors from the print dialog are swallowed without a message.
    ''' </summary>
    Private Sub menchartprint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menchartprint.Click
        Try
            If selected_chart Is Nothing Then
                MsgBox(Chart_not_found)
            Else
                selected_chart.PrintManager.ShowDialog()
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Save as"
    ''' <summary>
    ''' Saves through the AQTChart held in the Tag, to its saveFileName. A chart with no AQTChart in
    ''' its Tag reports Chart_not_found.
    ''' </summary>
    Private Sub menchartsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menchartsave.Click
        Dim xcQry As AQTChart = Nothing

        Try
            If selected_chart Is Nothing Then Exit Sub

            xcQry = selected_chart.Tag

            If Not xcQry Is Nothing Then
                xcQry.SaveChart(selected_chart)
            Else
                MsgBox(Chart_not_found)
            End If

        Catch ex As Exception
            err_msg_simple("dbatnew > SaveChart: ", ex.Message, "")
        End Try
    End Sub
#End Region

#Region "Export As"
    Private Sub menchartex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menchartex.Click
        Try
            If selected_chart Is Nothing Then
                MsgBox(Chart_not_found)
            Else
                selected_chart.ImageExport.ShowDialog()
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Refresh Chart"
    Private Sub menchartref_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menchartref.Click

        RefreshChart()

    End Sub

    ''' <summary>
    ''' Runs the chart's query again and reloads the points. A passed RunAgainstDb replaces
    ''' xcQry.db, and that replacement stays on the object stored back in the Tag.
    ''' </summary>
    Private Sub RefreshChart(Optional ByVal RunAgainstDb As AQTDatabase = Nothing)
        Dim msg As String, records As Integer = 0
        Dim xcQry As AQTChart

        Try

            If selected_chart Is Nothing Then Exit Sub
            xcQry = selected_chart.Tag

            If Not xcQry Is Nothing Then

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ToolStripStatusLabel1.Text = "Fetching data, please wait....."
                xcQry.get_data_from_sql = True
                If Not RunAgainstDb Is Nothing Then xcQry.db = RunAgainstDb
                msg = xcQry.get_data(selected_chart, Nothing, ToolStripStatusLabel1, Nothing, abortbutton, False)
                ' The cursor is restored before the result is checked, so both the error path and
                ' the normal path leave the default cursor.
                Cursor.Current = Cursors.Default

                If msg <> "" Then
                    ToolStripStatusLabel1.Text = msg
                    Exit Sub
                End If

                ' ReloadData returns the number of values charted: 0 gives the note, and 12 gives
                ' format_word("value", 12) followed by " charted".
                records = xcQry.ReloadData(selected_chart)

                If records = 0 Then
                    ToolStripStatusLabel1.Text = "Note: no data points charted"
                Else
                    ToolStripStatusLabel1.Text = format_word("value", records) & " charted"
                End If

                selected_chart.Refresh()

                selected_chart.Tag = xcQry
            Else
                MsgBox(Chart_not_found)
            End If

        Catch ex As Exception
            err_msg_simple("chartref", ex.Message, "")
        End Try

    End Sub

#End Region

#Region "Edit in New"
    ''' <summary>
    ''' Picks the layout to open: for xctab, ObjListEntry.chartname in inidir; when a system chart
    ''' is showing, ObjDetailEntry.chartname; otherwise tname_id itself, with system_chart set to
    ''' True. The chart MouseDown handlers disable this menu item for xctab and for system charts.
    ''' </summary>
    Private Sub menchartopen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menchartopen.Click
        Dim chart As New dbachart

        Try
            Dim system_chart As Boolean = False
            Dim fn As String

            If Object.Equals(selected_chart, xctab) Then
                fn = opt.inidir.value & "\" & ObjListEntry.chartname & ".xcf"
            Else
                If xcchart_showing_system_chart Then
                    fn = opt.inidir.value & "\" & ObjDetailEntry.chartname & ".xcf"
                Else
                    fn = tname_id
                    system_chart = True
                End If
            End If
            chart.db = db
            chart.setvars(fullname, Tname, "", system_chart, db, "", button_id, Tname, fn, True)
            chart.Show()

        Catch ex As Exception
            err_msg_simple("dbatnew > OpenChart: ", ex.Message, "")
        End Try

    End Sub
#End Region

#Region "Save As File"

    Private Sub menchartsaveas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menchartsaveas.Click
        Dim xcQry As AQTChart = Nothing

        Try
            If selected_chart Is Nothing Then Exit Sub

            xcQry = selected_chart.Tag
            If xcQry Is Nothing Then
                MsgBox(Chart_not_found)
                Exit Sub
            End If

            ' The dialog starts at the chart's current saveFileName. Cancelling leaves that name
            ' unchanged and saves nothing.
            dbamdi.dlgSave.Filter = "Chart Files (*.xcf)|*.xcf"
            dbamdi.dlgSave.FileName = xcQry.saveFileName
            dbamdi.dlgSave.FilterIndex = 1
            dbamdi.dlgSave.Title = "Save Chart"

            If dbamdi.dlgSave.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            xcQry.saveFileName = dbamdi.dlgSave.FileName

            xcQry.SaveChart(selected_chart)

        Catch ex As Exception
            err_msg_simple("dbatnew > SaveChart: ", ex.Message, "")
        End Try

    End Sub

#End Region

''' <summary>
''' Writes the number of values in xc's chart to lbl and the status bar; 0 gives the warning text.
''' Any error, such as a Tag with no AQTChart, is swallowed and leaves both labels as they were.
''' </summary>
Private Sub do_chart_msg(ByVal xc As Xceed.Chart.ChartControl, ByVal lbl As Label)
    Try
        Dim numpts As Integer
        Dim xcQry As AQTChart = xc.Tag
        numpts = xcQry.GetNumValues(xc)
        If numpts = 0 Then
            lbl.Text = "Warning: no data points charted"
        Else
            lbl.Text = format_word("value", numpts) & " charted"
        End If
        ToolStripStatusLabel1.Text = lbl.Text
    Catch ex As Exception

    End Try
End Sub

#Region "set chart menu"
    ''' <summary>
    ''' Makes the detail chart the target of the chart menu. Save, refresh, open and
    ''' refresh-against-database are enabled only when it is not showing a system chart.
    ''' </summary>
    Private Sub xcdata_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles xcdata.MouseDown
        Try
            Dim system_chart As Boolean = xcchart_showing_system_chart
            menchartsave.Enabled = Not system_chart
            menchartref.Enabled = Not system_chart
            menchartopen.Enabled = Not system_chart
            menchartrefdb.Enabled = Not system_chart

            selected_chart = xcdata
        Catch ex As Exception

        End Try
    End Sub

#End Region

#End Region

#Region "File"

#Region "exit"

    ''' <summary>
    ''' doexit is set before both forms close; End then ends the process even if a close did not
    ''' complete.
    ''' </summary>
    Private Sub menexitaqt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menexitaqt.Click
        doexit = True
        Me.Close()
        dbamdi.Close()
        End
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Gets the SQL through Get_Object_SQL and stops if no table is selected; otherwise it hands
    ''' the SQL, the abort button and this form to dbasumm.
    ''' </summary>
    Private Sub SummarizeTable()
        Dim ssql As String = Nothing
        Dim queryname As String

        Try
            queryname = ""
            ssql = Get_Object_SQL(queryname)
            If ssql Is Nothing Then Exit Sub

            dbasumm.button_id = button_id
            dbasumm.setvars(db, ssql, Nothing, Me, abortbutton)
            dbasumm.Show()
            dbasumm.Focus()

        Catch ex As Exception
            err_msg_simple("dbatab > SummarizeData: ", ex.Message, "")
        End Try
    End Sub

    Private Sub mensumm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mensumm.Click
        SummarizeTable()
    End Sub
    ''' <summary>
    ''' Sets queryname ByRef and returns the SQL, or Nothing after a message when no table is
    ''' selected; callers check for Nothing. For queries, the file named by tname_id is read. For
    ''' tables, get_colinfo returns an index into tabinfo, and that entry's sql is returned.
    ''' </summary>
    Private Function Get_Object_SQL(ByRef queryname As String) As String
        Dim ssql As String = ""
        Dim ix As Short
        Dim ss As String = "", tblorqueryid As String = ""

        queryname = ""
        tblorqueryid = ""

        If Len(Tname) = 0 Then
            MsgBox("Select a table first")
            Return Nothing
        End If

        If xgtab_objtype = "query" Then
            Dim semi As String

            queryname = tname_id

            semi = opt.semidelim.value(db)
            ssql = ModFile.read_file(queryname, 0, False, True, False, True, True, "")
        Else
            ix = get_colinfo(db, "", creator, Tname, "", creator_id, tname_id, ToolStripStatusLabel1, Nothing, False, False, False, "", abortbutton, False, "T", True, "", False)
            ssql = tabinfo(ix).sql
            tblorqueryid = tabinfo(ix).tname
        End If

        Return ssql
    End Function

    ''' <summary>
    ''' grid_sorting is set while a column header is pressed and cleared on a plain click or when
    ''' the sort finishes.
    ''' </summary>
    Private Sub xgtab_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles xgtab.MouseClick
        grid_sorting = False

    End Sub

    ''' <summary>
    ''' Clears the selection before sorting starts, so no stale selection is carried into the new
    ''' row order.
    ''' </summary>
    Private Sub xgtab_colmgr_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles xgtab_colmgr.MouseDown
        grid_sorting = True
        If Not xgtab_gridsel Is Nothing Then xgtab_gridsel.ResetSelection()

    End Sub

    Private Sub xgtab_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgtab.Sorted
        ' OK this shit is driving me nuts first time do not highlight row
        'then it keeps on doing it on every subsequent click
        'set current row to null then click fucking works
        xgtab.CurrentRow = Nothing
        ' After a sort, the detail grid, ec's text and the second data panel are cleared, so
        ' nothing from the previously selected row remains on show.
        xgdata.DataRows.Clear()
        ec.Text = ""
        scdata.Panel2Collapsed = True

        grid_sorting = False
        ' Selection tracking restarts only once the detail area has been cleared and grid_sorting
        ' has been reset.
        xgtab_gridsel.StartSel()
    End Sub

    ''' <summary>
    ''' xctab becomes the selected chart, with all four chart commands that depend on the Tag
    ''' disabled.
    ''' </summary>
    Private Sub xctab_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xctab.MouseDown
        Try
            menchartsave.Enabled = False
            menchartref.Enabled = False
            menchartopen.Enabled = False
            menchartrefdb.Enabled = False
            selected_chart = xctab
        Catch ex As Exception
        End Try
    End Sub

#Region "find"

    Private Sub menfilt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menfilt.Click
        find_row()
    End Sub
#End Region

    ''' <summary>
    ''' ObjectListItemChanged(True) reloads the detail side for the current object; errors are
    ''' reported under RefreshRightGrid.
    ''' </summary>
    Private Sub RefreshRightGridToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshRightGridToolStripMenuItem.Click
        Try
            ObjectListItemChanged(True)
        Catch ex As Exception
            err_msg_simple("dbatnew > RefreshRightGrid: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Context-menu twin of menadmntop_DropDownItemClicked: it applies and saves the same position
    ''' code.
    ''' </summary>
    Private Sub conAdmin_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles conAdmin.ItemClicked
        Dim menitem As ToolStripMenuItem = Nothing

        menitem = e.ClickedItem
        set_admintoolbar_position(menitem.Tag)
        Save_Setting("Options", "DBExAdminToolBarLocation", menitem.Tag)
    End Sub

    Private Sub xgtab_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles xgtab.KeyDown
        do_keycode_press(xgtab, e.KeyCode)
    End Sub

    ''' <summary>
    ''' Jumps to a row by its first letter. Only key codes from D0 to Z pass, and nothing happens
    ''' while Shift is held. For a letter key, ToString gives that letter, e.g. "M".
    ''' </summary>
    Private Sub do_keycode_press(ByVal xg As Xceed.Grid.GridControl, ByVal KeyCode As System.Windows.Forms.Keys)
        Dim cell As String
        Dim ix As Short
        Try
            ''only look for alpha numeric
            If (KeyCode < Keys.D0) Or (KeyCode > Keys.Z) Then
                Exit Sub
            End If

            If My.Computer.Keyboard.ShiftKeyDown Then
                Exit Sub
            End If

            'convert to upper case
            If KeyCode = Keys.OemQuestion Then Exit Sub
            cell = KeyCode.ToString.ToUpper

            ' Selects the first visible row whose first character is at or after the key. For
            ' example, with rows "apple" and "Mango", pressing M skips "A" and stops at "Mango".
            ' An empty or Nothing first cell raises an exception, which ends the search with an
            ' error message.
            For ix = 0 To xg.DataRows.Count - 1
                'compare first char in cell
                Dim fstr As String = xg.DataRows(ix).Cells(0).Value.ToString.Trim.ToUpper.Substring(0, 1)
                If fstr >= cell Then
                    If xg.DataRows(ix).Visible Then
                        xg.CurrentRow = CType(xg.DataRows(ix), Xceed.Grid.Row)
                        xg.CurrentRow.BringIntoView()
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception
            err_msg_simple("dbatnew > do_keycode_press: ", ex.Message, "")
        End Try


    End Sub

    ''' <summary>
    ''' Loads the database list when cmbdbs is visible. Then, if the explorer is shown, it selects
    ''' and expands the first child of tv's first root node, or that child's own first child. If the
    ''' root has no children, nothing is selected.
    ''' </summary>
    Public Sub After_Load()
        Dim tn As TreeNode

        Try

            If cmbdbs.Visible Then
                ToolStripStatusLabel1.Text = "Loading Database list - please wait"
                load_database_info(db, "")
            End If

            If explorer_displayed Then
                If tv.Nodes(0).Nodes.Count > 0 Then
                    tn = tv.Nodes(0).Nodes(0)
                Else
                    Exit Sub
                End If

                If tn.Nodes.Count > 0 Then
                    tn = tn.Nodes(0)
                End If

                tv.SelectedNode = tn
                tn.ExpandAll()

            End If

        Catch ex As Exception
            err_msg_simple("after_load", ex.Message, "")
        End Try

    End Sub


    Private Sub mencache_Click(sender As Object, e As System.EventArgs) Handles mencache.Click
        Try
            ' Blanks the names in tabinfo slots 1 to 4 and the fk_tabname and ix_tabname markers;
            ' slot 0 is left unchanged.
            For ix As Int16 = 1 To 4
                tabinfo(ix).tname = ""
            Next ix

            fk_tabname = ""
            ix_tabname = ""

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The filter box is a quarter of the panel width, clamped to between 60 and 200. For example,
    ''' 1000 gives 250, capped to 200; 160 gives 40, raised to 60; 600 gives 150. lblobj then
    ''' stretches to 5 pixels short of the box.
    ''' </summary>
    Private Sub pnlobjlist_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlobjlist.Resize
        Dim w As Integer

        Try
            w = pnlobjlist.Width / 4

            If w < 60 Then w = 60
            If w > 200 Then w = 200
            txtfilter.Width = w
            lblobj.Width = txtfilter.Left - 5

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub menobjsearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menobjsearch.Click
        ObjSearch()
    End Sub


End Class
