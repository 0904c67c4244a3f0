' Menu handlers for the query-result data window: column properties, comparing results, copying,
' data formatting, switching edit mode, deleting and editing rows, regenerating SQL, exporting,
' finding text, grouping and fetching more rows. Most handlers set fields on a shared dialog form,
' show it modally and then read back module-level results such as dbacompform_f, dbarowcol_return,
' dbapk_return, flag1 or datasearch_return. Edit mode is driven by upd_mode and by the primary-key
' arrays at slot 3 of indnum/indname/indunique, which menemode fills and checks before it lets
' editing start. sql_gen_simple rebuilds the SELECT text from the split pieces that splitup_sql
' produces.
Imports Xceed.Editors
Imports Xceed.Grid.Reporting
Imports System.Runtime.InteropServices
Imports Xceed.Grid
Imports aqtdbinterface
Imports System.Data.OleDb
Imports Xceed.Chart.Core
Imports Xceed.Chart
Imports Xceed.Chart.Standard

Partial Friend Class dbadata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Retrieved queries carry no column metadata, so the dialog is refused for them, and it also
    ''' needs a live connection.
    ''' </summary>
    Private Sub mencols_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencols.Click
        'Change column properties
        If dbadata_retrieved Then
            MsgBox("Column Info not available for a Retrieved Query")
            Exit Sub
        End If
        If db Is Nothing Then
            MsgBox("Function not available.There is no connection to the database")
        Else
            ' The SQL is split at most once, as tracked by sql_done_split, so dbacols_load_xg
            ' always works from the split pieces.
            If Not sql_done_split Then splitup_sql()
            dbacols_load_xg(dbacols.xgCols)
            dbacols.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Grid-to-grid comparison: the second grid comes from another open data window that is picked
    ''' in dbacompform.
    ''' </summary>
    Private Sub mencompa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencompa.Click
        'Compare this result with another result 

        If xgData.Groups.Count > 0 Then
            MsgBox("Cannot do the compare when your data is grouped", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The dialog hands back the chosen window through dbacompform_f, and the handler stops
        ' when it comes back Nothing.
        dbacompform_f = Me
        dbacompform.ShowDialog()
        If dbacompform_f Is Nothing Then Exit Sub
        dbacompr.xg = xgData
        ' An empty file name with xg2 set makes dbacompr compare two in-memory grids, whereas
        ' mencompare sets f and leaves xg2 Nothing to compare against a saved grid file.
        dbacompr.f = ""
        dbacompr.showmsg = True
        dbacompr.xg2 = dbacompform_f.xgData
        dbacompr.setup_window()
        dbacompr.do_compare_xg()
        dbacompr.Show()

    End Sub

    ''' <summary>
    ''' Compares with a saved grid file. Any error is reported and ends the handler.
    ''' </summary>
    Private Sub mencompare_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencompare.Click
        On Error GoTo err_renamed

        'Compare your saved result with a saved (previous) result 
        If xgData.Groups.Count > 0 Then
            MsgBox("Cannot do the compare when your data is grouped", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The default file is aqt.grd in the query directory. An empty return from the file dialog
        ' is treated as Cancel.
        Dim f As String = opt.querydir.value & "\aqt.grd"
        f = get_open_file_name(f, "All Files (*.*)|*.*|Result Grids (*.grd)|*.grd", 2, "", Nothing, "")
        If f <> "" Then
            'OK pressed
            dbacompr.f = f
            dbacompr.xg2 = Nothing
            dbacompr.xg = xgData
            dbacompr.showmsg = True
            dbacompr.setup_window()
            dbacompr.do_compare_xg()
            ' Unlike mencompa, the compare window is shown with dbamdi as its owner.
            dbacompr.Show(dbamdi)
        End If
        Exit Sub

err_renamed:
        err_msg_simple("mencompare", Err.Description, "")
    End Sub

    Private Sub mencop2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencop2.Click
        ' mencop2 and mencopy3 both copy the main grid using its selection tracker gridsel.
        CopyXG(xgData, gridsel)
    End Sub

    Private Sub mencopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencopy.Click

        ' The relation grid xgRel has its own selection tracker, so the grid that has focus
        ' decides which grid and selection are copied.
        If xgRel.Focused Then
            CopyXG(xgRel, gridselRel)
        Else
            CopyXG(xgData, gridsel)
        End If

    End Sub

    Private Sub mencopy3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencopy3.Click
        CopyXG(xgData, gridsel)
    End Sub

    ''' <summary>
    ''' Takes the current cell's text as a file name and passes it to copy_gridtext_tofile with the
    ''' save dialog and copylobdir, then puts the name back into the cell.
    ''' </summary>
    Private Sub mencopyfile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencopyfile.Click
        Dim filename As String
        If xgData.CurrentCell Is Nothing Then
            Exit Sub
        End If
        ' Cells whose value is not a String, such as numbers or binary data, end the handler
        ' without copying.
        If Not TypeOf xgData.CurrentCell.Value Is String Then
            Exit Sub
        End If
        If xgData.CurrentCell.Value Is Nothing Then Exit Sub
        filename = xgData.CurrentCell.Value

        copy_gridtext_tofile(dbamdi.dlgSave, filename, copylobdir)
        xgData.CurrentCell.Value = filename

    End Sub

    ''' <summary>
    ''' The dialog receives this form, its connection and its layout file. Afterwards the
    ''' primary-key column settings are reapplied when edit mode is on, and the column-visibility
    ''' handling is rerun.
    ''' </summary>
    Private Sub mendataformat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendataformat.Click
        'Change data format
        dbadataformat.db = db
        dbadataformat.f = Me
        dbadataformat.layout_file = layout_file
        dbadataformat.ShowDialog()
        If upd_mode Then set_pk_cols_xg()
        ColVisibleChanged()
    End Sub

    Private Sub mendelm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendelm.Click
        ' Deleting from this menu goes through the same range-delete logic as menerdel.
        menerdel_Click(menerdel, New System.EventArgs())
    End Sub

    Private Sub mendiag_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Cancels the edit on the current row. A DataRow is cancelled only if it is being edited, and
    ''' the form's CancelEdit flag is set first. Any other current row is treated as the insertion
    ''' row. Any exception, including a failed cast, is ignored.
    ''' </summary>
    Private Sub meneby_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles meneby.Click
        Dim dr As Xceed.Grid.DataRow
        Dim ir As InsertionRow

        Try
            If TypeOf xgData.CurrentRow Is Xceed.Grid.DataRow Then
                dr = xgData.CurrentRow
                If dr.IsBeingEdited Then
                    CancelEdit = True
                    dr.CancelEdit()
                End If
            Else
                ir = xgData.CurrentRow
                ir.CancelEdit()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub menecopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menecopy.Click
    End Sub

    ''' <summary>
    ''' Dispatches by index: 0 starts editing the current cell; 1 saves the cell value in its Tag,
    ''' opens the cell-edit dialog through menex and then makes sure the cell is in edit; 2 deletes
    ''' the current DataRow through xgdata_BeforeDelete. Because of On Error Resume Next, a failing
    ''' statement, such as having no current cell in case 1, is skipped.
    ''' </summary>
    Private Sub mened_Click(ByVal index As Integer)
        On Error Resume Next

        Select Case index

            Case 0
                If xgData.CurrentCell Is Nothing Then
                Else
                    xgData.CurrentCell.EnterEdit()
                End If


            Case 1
                xgData.CurrentCell.Tag = xgData.CurrentCell.Value
                menex_Click(menex, New System.EventArgs())
                If Not xgData.CurrentCell.IsBeingEdited Then
                    xgData.CurrentCell.EnterEdit()
                End If

            Case 2
                If xgData.CurrentRow Is Nothing Then
                Else
                    If TypeOf xgData.CurrentRow Is Xceed.Grid.DataRow Then
                        xgdata_BeforeDelete(xgData.CurrentRow)
                    End If

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Toggles whether the current column is frozen. menfr_Click does the same from another menu
    ''' item.
    ''' </summary>
    Private Sub menefr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menefr.Click
        If xgData.CurrentColumn Is Nothing Then
        Else
            xgData.CurrentColumn.Fixed = Not xgData.CurrentColumn.Fixed
        End If

    End Sub

    ''' <summary>
    ''' Toggles edit (update) mode. Switching on needs a usable key (a row-id column or primary-key
    ''' columns in slot 3) that passes check_pk_cols. Switching off is refused while new rows or a
    ''' row change are pending. Every successful path ends at ret to refresh the grid settings,
    ''' caption and buttons.
    ''' </summary>
    Private Sub menemode_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menemode.Click

        On Error GoTo err_renamed

        Dim i As Short
        Dim f As String = ""
        Dim owner As String = ""
        Dim tabname As String = ""

        Dim f_l As Short
        ' Edit mode starts from the first cell when none is current, as refresh_data does.
        If xgData.CurrentCell Is Nothing And xgData.DataRows.Count > 0 Then xgData.CurrentCell = xgData.DataRows(0).Cells(0)
        ' With no rows there is no cell to edit, so the mode follows the row selector pane: hidden
        ' means edit mode goes on, visible means it goes off. Row numbers are toggled either way.
        If xgData.CurrentCell Is Nothing Then
            If Not xgData.RowSelectorPane.Visible Then
                menrownumbers_Click(menrownumbers, New System.EventArgs())
                upd_mode = True
            Else
                upd_mode = False
                menrownumbers_Click(menrownumbers, New System.EventArgs())
            End If
            GoTo ret
        End If

        ' The row-template edit events are attached only once per form, guarded by
        ' AddedEditHandlers, so switching modes repeatedly does not stack duplicate handlers.
        If Not upd_mode Then
            If Not AddedEditHandlers Then
                With xgData.DataRowTemplate
                    AddHandler .EditBegun, AddressOf dataRowTemplate1_EditBegun
                    AddHandler .EditEnded, AddressOf dataRowTemplate1_EditEnded
                    AddHandler .EndingEdit, AddressOf dataRowTemplate1_EndingEdit
                    AddHandler .EditCanceled, AddressOf dataRowTemplate1_EditCanceled
                    AddHandler .ValidationError, AddressOf dataRowTemplate1_ValidationError
                End With
                AddedEditHandlers = True

            End If
        End If

        ' An open cell edit is left first so that pending values count in the checks below. On
        ' refusal upd_mode stays True, and set_checked restores the menu check mark.
        If upd_mode Then
            'turning update mode off

            If xgData.CurrentCell.IsBeingEdited Then
                xgData.CurrentCell.LeaveEdit(True)
            End If

            If has_pending_changes Then
                MsgBox("Cannot exit Edit Mode while you have new rows pending. Apply or Remove these (see Edit Data)")
                set_checked()
                Exit Sub
            End If
            If is_modified_row() Then
                MsgBox("Cannot exit Edit Mode while a row change is in process")
                set_checked()
                Exit Sub
            End If
            ' menee_2 clears upd_mode and then runs the common tail at ret.
            GoTo menee_2

        Else
            'turning update mode on
            If is_external_file Then
                'No check needed
            Else
                If db Is Nothing Then
                    MsgBox("Function not available.There is no connection to the database")
                    Exit Sub
                End If

                If db.dbobj Is Nothing Then
                    MsgBox("No database connection")
                    Exit Sub
                End If
                ' When the database reports a row-id name and a grid column is that row-id, the
                ' column becomes a one-column unique key in slot 3, and the primary-key lookup is
                ' skipped.
                If db.rowid_name <> "" Then
                    'The table has a rowid which we will sub in for a primary or unique index
                    For f_l = 0 To Me.xgData.Columns.Count - 1
                        If is_rowid_column(db, Me.xgData.Columns(f_l).Title) Then
                            indnum(3) = 1
                            indname(3, 1) = Me.xgData.Columns(f_l).Title
                            indunique(3) = True
                            key_is_unique = True
                            GoTo goodpk
                        End If
                    Next
                End If
                ' The cached key in slot 3 is reused unless it belongs to another table or
                ' database or is empty. For example, toggling edit mode twice on the same table
                ' looks the key up only once.
                If StrComp(qinfo_Renamed.tab1_quoted, index_tabname(3), CompareMethod.Text) <> 0 Or StrComp(db.Name, index_dbname(3), CompareMethod.Text) <> 0 Or indnum(3) = 0 Then
                    split_tabname(db, qinfo_Renamed.tab1_quoted, owner, tabname, False, f, "")

                    If dbug Then mod_trace("dbarowPK", qinfo_Renamed.tab1, owner, tabname, f, "", "", "", "")
                    get_primary_key(db, 3, owner, tabname, f, ToolStripStatusLabel1, Nothing, False, "", abortbutton)
                    ' When no key is found, the user is offered the key-definition dialog, which
                    ' may fill slot 3.
                    If indnum(3) = 0 Then
                        'Primary key not found ask to add
                        '0 indicates not found
                        'So we either return a primary key index number Or 0 if we want to ask the user to add one
                        menepk_Click(menepk, New System.EventArgs())
                    End If
                End If
                ' Only the lookup path reaches this line. The row-id path has already set
                ' key_is_unique before jumping to goodpk.
                key_is_unique = indunique(3)
goodpk:
                'Is a primary key
                Do
                    ' This loop repeats until the key columns pass check_pk_cols. With no key
                    ' columns, or when the user cancels the key dialog (dbapk_return False), edit
                    ' mode is turned off.
                    If indnum(3) = 0 Then GoTo menee_2
                    'indnum = pk columns
                    '{} columns are the first indnum in indname
                    ind_num = indnum(3)
                    Dim jjj As Integer
                    jjj = 1
                    ' ind_name is filled in reverse, 1-based. With indnum(3)=2, indname(3,1)=A and
                    ' indname(3,2)=B, the result is ind_name(1)=B and ind_name(2)=A.
                    For i = indnum(3) To 1 Step -1
                        ind_name(jjj) = indname(3, i)
                        jjj = jjj + 1
                    Next i

                    If check_pk_cols() Then
                        Exit Do
                    Else
                        ' When the columns fail the check, the user redefines the key, and the
                        ' loop retries with whatever slot 3 then holds.
                        menepk_Click(menepk, New System.EventArgs())
                        If Not dbapk_return Then
                            GoTo menee_2
                        End If
                    End If
                Loop
            End If

            ' Edit mode needs the row selector pane, so row numbers are switched on if they are
            ' hidden.
            If Not xgData.RowSelectorPane.Visible Then
                menrownumbers_Click(menrownumbers, New System.EventArgs())
            End If
            upd_mode = True
            If upd_mode Then
                'disable pk definition
            End If

        End If
' This common tail runs for every mode change. Key definition is disabled while editing, and the
' grid edit settings, caption, check marks, toolbar and mode are refreshed.
ret:
        menepk.Enabled = Not upd_mode
        set_edit_mode_xg()

        set_caption()
        set_checked()
        set_buttons()

        setmode()

        Exit Sub

menee_2:
        upd_mode = False
        GoTo ret

' An error is reported and the handler exits without the refresh at ret.
err_renamed:
        err_msg_simple("menemode", Err.Description, "")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Opens the options dialog on its edit tab for the current connection, with opt_flag set to
    ''' "N".
    ''' </summary>
    Private Sub meneo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles meneo.Click
        opt_flag = "N"
        dbaoptions.start_tab = "edit"
        dbaoptions.db = db
        dbaoptions.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens the key-definition dialog for the first table as called from the data window: it asks
    ''' before saving and does not save automatically. menemode reads dbapk_return after calling
    ''' this.
    ''' </summary>
    Private Sub menepk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menepk.Click
        'UPDATE Mode Definition
        If db Is Nothing Then
            MsgBox("Function not available.There is no connection to the database")
            Exit Sub
        End If

        dbapk.db = db
        dbapk.Tname = qinfo_Renamed.tab1_quoted
        dbapk.ask_to_save_pk = True
        dbapk.called_by_data = True
        dbapk.auto_save_pk = False
        dbapk.ShowDialog()

    End Sub

    ''' <summary>
    ''' A selection of more than one row is deleted row by row, after confirmation. Otherwise only
    ''' the current row goes through xgdata_BeforeDelete.
    ''' </summary>
    Private Sub menerdel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menerdel.Click

        On Error GoTo delete_row_err

        Dim delct As Short
        Dim i As Short
        Dim numremoved As Short
        Dim endrow As Integer
        Dim startrow As Integer
        Dim gs() As Integer
        Dim si As Short
        Dim ok As Boolean
        Dim si_max As Short

        If gridsel.GetEndRow() > gridsel.GetStartRow() Then
            endrow = gridsel.GetEndRow()
            startrow = gridsel.GetStartRow()
            delct = endrow - startrow + 1
            If delct > 1 Then
                i = MsgBox("You are about to delete " & delct & " rows - do you want this to proceed?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                If i = MsgBoxResult.No Then Exit Sub
            End If

            If delct > 0 Then
                ReDim gs(delct)
                numremoved = 0
                si_max = delct
                ' Each pass targets the row at position startrow. A successful delete shifts the
                ' later rows up, so endrow shrinks. A refused delete leaves the row in place, so
                ' startrow moves past it. For a start of 2 and an end of 4: ok gives end 3,
                ' refused gives start 3, ok gives end 2, and the loop stops.
                For si = 1 To si_max
                    If startrow <= endrow Then
                        ' GetSortedDataRows(False) maps a display position to its DataRows index,
                        ' so the deletes follow the order the user sees after sorting.
                        xgData.CurrentRow = xgData.DataRows(xgData.GetSortedDataRows(False).Item(startrow).Index)
                        ok = xgdata_BeforeDelete(xgData.CurrentRow)
                        If ok Then
                            endrow = endrow - 1
                        Else
                            startrow = startrow + 1
                        End If

                    End If
                Next si
            End If
        Else
            ok = xgdata_BeforeDelete(xgData.CurrentRow)

        End If
        Exit Sub

delete_row_err:
        err_msg_simple("rowdel", Err.Description, "")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Opens the cell-value dialog seeded with the current value and the column's type, name and
    ''' description. When the dialog returns true, the value it leaves in dbarowcol_val is written
    ''' back into the cell.
    ''' </summary>
    Private Sub menex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menex.Click
        'edit current cell
        On Error GoTo err_renamed
        Dim ii As Short


        Dim coltypef As String
        Dim coldesc As String
        Dim tablen As String

        If xgData.CurrentRow Is Nothing Then
            MsgBox("Select a cell first")
            Exit Sub
        End If
        ' ii is the current column's position in the Columns collection, which the getcol*_xg
        ' helpers take as their index.
        ii = Val(CStr(xgData.Columns.IndexOf(xgData.CurrentColumn)))

        dbarowcol.lstvals.Items.Clear()
        dbarowcol_val = xgData.CurrentCell.Value
        dbarowcol.locked = False

        dbarowcol.coltype = getcoltype_xg(ii)
        dbarowcol.db = db
        tablen = qinfo_Renamed.tab1_quoted
        dbarowcol.tabname = tablen
        dbarowcol.colname = getcolname_xg(ii)
        coltypef = getcoltypef_xg(ii)
        coldesc = getcoldesc_xg(ii)
        dbarowcol.coltypef = coltypef
        dbarowcol.coldesc = coldesc
        dbarowcol.ShowDialog()
        If Not dbarowcol_return Then Exit Sub

        ' The comparison is with the value as changed by the dialog, so an unchanged value leaves
        ' the cell's edit state and styling alone.
        If xgData.CurrentCell.Value <> dbarowcol_val Then
            If Not xgData.CurrentCell.IsBeingEdited Then
                xgData.CurrentCell.EnterEdit()
            End If
            xgData.CurrentCell.LeaveEdit(True)
            xgData.CurrentCell.Value = dbarowcol_val

            set_style()
        End If

        Exit Sub

err_renamed:
        err_msg_simple("menex", Err.Description, "")
        Exit Sub

    End Sub

    Private Sub menexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexit.Click
        Close()

    End Sub

    ''' <summary>
    ''' Rebuilds the SELECT text from sql_part1, an optional DISTINCT or ALL, the column list,
    ''' sql_part2, sql_where and sql_part3. UNION queries and any error return qinfo.sql unchanged.
    ''' </summary>
    Private Function sql_gen_simple() As String
        Dim i As Short
        Dim collist As String
        Dim colname As String
        Dim f_u As Boolean
        Dim numcols As Short
        ' Generate the SQL (from xgData)

        Try
            If qinfo_Renamed.is_union Then
                sql_gen_simple = qinfo_Renamed.sql
                Exit Function
            End If

            Dim ok As Boolean
            ok = True
            numcols = xgData.Columns.Count
            collist = ""
            ' After column changes, the list is built from the visible columns in display order,
            ' using each column's aqtcolinfo Tag expression or else its title. Otherwise the
            ' original column list is kept.
            If sql_changed_columns And numcols > 0 Then

                For i = 0 To xgData.Columns.DisplayableColumnCount - 1
                    With xgData.Columns.GetColumnAtDisplayableIndex(i)
                        If .Visible Then
                            If TypeOf .Tag Is aqtcolinfo Then
                                colname = CType(.Tag, aqtcolinfo).Tag
                            Else
                                colname = .Title
                            End If
                            If Not colname Is Nothing Then
                                If Len(collist) > 0 Then
                                    collist = collist & ", "
                                End If
                                collist = collist & colname
                            End If
                        End If
                    End With
                Next i
            Else
                collist = qinfo_Renamed.collist
            End If
            ' A space goes before the WHERE text only if there is one and sql_part2 does not
            ' already end in a space, LF or CR. For example, "FROM t" with "WHERE x=1" gives "FROM
            ' t WHERE x=1".
            colname = strRight(sql_part2, 1)
            f_u = Len(sql_where) > 0 And colname <> " " And colname <> Chr(10) And colname <> Chr(13)
            'Don't change this (select ... )
            sql_gen_simple = sql_part1 & IIf(qinfo_Renamed.distinct, "DISTINCT ", "") & IIf(qinfo_Renamed.has_all_clause, "ALL ", "") & collist & " " & sql_part2 & IIf(f_u, " ", "") & sql_where & IIf(Len(sql_part3) > 0, " ", "") & sql_part3
            statinfo1.Text = clean_text(sql_gen_simple, 200)

        Catch ex As Exception
            err_msg_simple("sql_gen_simple", ex, "")
            sql_gen_simple = qinfo_Renamed.sql
        End Try
    End Function


    Private Sub menexp0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexp0.Click
        GroupExpandCollapse(True)
    End Sub

    Private Sub menexp1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexp1.Click
        GroupExpandCollapse(False)
    End Sub

    ''' <summary>
    ''' menexp0 passes True (collapse) and menexp1 passes False (expand). Only top-level groups
    ''' change unless ApplyToSubGroups passes each group on to GroupExpandCollapseAll.
    ''' </summary>
    Private Sub GroupExpandCollapse(ByVal collapse As Boolean, Optional ByVal ApplyToSubGroups As Boolean = False)
        For Each grp As Group In xgData.Groups
            If collapse Then
                grp.Collapse()
            Else
                grp.Expand()
            End If
            If (ApplyToSubGroups) Then GroupExpandCollapseAll(grp, collapse)
        Next
    End Sub

    ''' <summary>
    ''' Exports the visible columns in display order. The dbaoutput dialog collects the options and
    ''' sets flag1 to go ahead, then get_data_file writes the grid data and its result text is shown
    ''' in the status bar.
    ''' </summary>
    Private Sub menexport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexport.Click
        On Error GoTo menexport_Click_err
        If opt.DisableExport(db) Then
            Exit Sub
        End If

        Dim datasaved As Boolean = False
        Dim numrecs As Short
        Dim cindex As Short
        Dim sql_used_ As aqtquery = Nothing
        Dim col1 As Microsoft.VisualBasic.Collection
        col1 = New Microsoft.VisualBasic.Collection

        Dim xgcol As Column
        Dim aqtcol As aqtcolinfo

        ' The column metadata objects (aqtcolinfo) of the visible columns are collected in display
        ' order, and the export uses this order.
        For cindex = 1 To xgData.Columns.DisplayableColumnCount
            xgcol = xgData.Columns.GetColumnAtDisplayableIndex(cindex - 1)
            aqtcol = CType(xgcol.Tag, aqtcolinfo)
            If xgcol.Visible Then col1.Add(aqtcol)
        Next cindex
        Dim export_options As New export_options_type(False)
        Dim queryview As New dbaoutput
        queryview.db = db
        queryview.sql = dbadata_sql
        queryview.Tname = qinfo_Renamed.tab1_quoted
        queryview.queryname = dbadata_caption
        queryview.numcols = Me.xgData.Columns.DisplayableColumnCount
        queryview.export_options = export_options
        numrecs = 0

        queryview.sql = qinfo_Renamed.sql
        queryview.querycols = col1
        queryview.ShowDialog()
        queryview.Dispose()
        If Not flag1 Then
            Exit Sub
        End If
        abort = False

        ' Only external files keep their XML node name. Database results export with an empty node
        ' name.
        If is_external_file Then
            export_options.xml_node_name = xml_node_name
        Else
            export_options.xml_node_name = ""
        End If

        get_data_file(export_options, db, Nothing, col1, datasaved, xgData.DataRows.Count,
         ToolStripStatusLabel1, Nothing, "F", dbadata_sql, dbadata_caption,
        qinfo_Renamed.tab1_quoted, xgData, abortbutton, qinfo_Renamed)

        get_data_file_msg(export_options)
        If export_result <> "" Then
            ToolStripStatusLabel1.Text = export_result
        End If
        Exit Sub

menexport_Click_err:
        err_msg_simple("menexport_Click", Err.Description, "")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns the scale stored in the column's aqtcolinfo Tag, or 0 when the Tag holds anything
    ''' else.
    ''' </summary>
    Private Function getcolscale(ByRef gridcolnum As Short) As Short

        If TypeOf xgData.Columns(gridcolnum).Tag Is aqtcolinfo Then
            Dim colinfo As aqtcolinfo
            colinfo = xgData.Columns(gridcolnum).Tag
            Return colinfo.colscale
        Else
            Return 0
        End If


    End Function


    Private Sub menfindtext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menfindtext.Click
        'Find text in data window
        On Error Resume Next
        ' A negative style means the style has not been loaded yet, so it is read once from the
        ' saved options.
        If datasearch_style < 0 Then
            datasearch_style = Val(Get_Setting("Options", "searchstyle", "0", False, False))
        End If
        If xgData.Columns.Count = 0 Or xgData.DataRows.Count = 0 Then
            Exit Sub
        End If
        dbadatafind.ShowDialog()

        ' A return of 2 (unhide rows) goes ahead even with an empty search string. A return of 0,
        ' or an empty string with 1, ends the handler.
        If (Len(datasearch_string) = 0 Or datasearch_return = 0) And datasearch_return <> 2 Then
            Exit Sub
        End If
        Select Case datasearch_return
            Case 0
                Exit Sub

            Case 1
                ' Find-next is enabled only for style 0, which moves to a single match. Other
                ' styles run findit2, which marks the grid as filtered and recalculates the column
                ' totals. Highlighting from a previous find is cleared first in both cases.
                menrefindtext.Enabled = datasearch_style = 0
                butt_setenabled(ts, "findnext", datasearch_style = 0)
                If datasearch_style = 0 Then
                    If FindHighlight Then
                        grid_resetBackcolor()
                        FindHighlight = False
                    End If

                    findit(0, 0, False, False)
                    xgData.CurrentCell.BringIntoView()

                Else
                    If FindHighlight Then
                        grid_resetBackcolor()
                        FindHighlight = False
                    End If
                    findit2(0, 0, datasearch_style)
                    hasfilter = True
                    CalcColumnTotals(xgData)

                End If

            Case 2
                UnHideRows()

        End Select

        set_find_buttons()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Resets the back colour of every cell in every data row, which removes the highlighting left
    ''' by an earlier find.
    ''' </summary>
    Private Sub grid_resetBackcolor()
        For Each gridRow As Xceed.Grid.DataRow In xgData.DataRows
            For Each gridCell As Xceed.Grid.Cell In gridRow.Cells
                gridCell.ResetBackColor()
            Next
        Next


    End Sub

    ''' <summary>
    ''' The font menu opens the same data-format dialog as mendataformat.
    ''' </summary>
    Private Sub menfont_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menfont.Click
        'Change data format
        mendataformat_Click(Nothing, Nothing)

    End Sub

    Private Sub menfontd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menfontd.Click
        Exit Sub

    End Sub

    Private Sub menfontp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menfontp.Click
        Exit Sub

    End Sub

    Private Sub menfr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menfr_0.Click
        If xgData.CurrentColumn Is Nothing Then
        Else
            xgData.CurrentColumn.Fixed = Not xgData.CurrentColumn.Fixed
        End If
    End Sub


    ''' <summary>
    ''' Shows or hides the group-by row and updates the menu check marks.
    ''' </summary>
    Private Sub mengby_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mengby.Click
        GroupByRow1.Visible = Not GroupByRow1.Visible
        set_checked()

    End Sub

    Private Sub mengetmore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mengetmore.Click
        ' Fetches further rows of the result by calling GetMoreRows with True.
        GetMoreRows(True)

    End Sub

End Class
