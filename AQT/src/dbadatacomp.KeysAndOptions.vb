' Keeps a two-sided data-comparison form and its saved settings in step. For side 0 and side 1 it
' fills a column grid from a table's or query's column list, ticks the primary-key columns, and
' looks up or asks for a primary key. set_options copies the form's controls into
' datacomp_options, and load_options does the reverse by calling set_column_grid, then
' load_xgcols, then set_pks_in_column_grid, then get_pk_for_table, in that order. All grid code
' shares one row layout: cell 0 is the key flag, cell 1 the include flag, cell 2 the column name
' and cell 3 the full type. Excluded columns are saved with a leading "*" so set_column_grid can
' restore the include flag. Key lookups share slot 3 of the primary-key tables, and list parsing
' shares the words array and words_count.
Imports Xceed.Grid
Imports Xceed.Grid.Collections
Imports Xceed.Grid.Editors


Partial Friend Class dbadatacomp
    Inherits System.Windows.Forms.Form

#Region "Form Methods"
    ''' <summary>
    ''' Looks up the primary key for side index (0 or 1) into slot 3 and then refreshes the key
    ''' list. If nothing is found and prompt_if_not_found is True, it shows the form and opens the
    ''' key editor.
    ''' </summary>
    Private Sub get_pk_for_table(ByRef index As Int16, ByRef prompt_if_not_found As Boolean)
        'find the primary key column for the specified table

        Dim dbtabname As String
        Dim dbname As String
        Dim schemaname As String
        Dim tabname As String
        Dim db_type As String
        Dim warnon As Boolean
        Dim lockinfo As String
        Dim text_name As String
        Dim text_value As String
        Dim text_string As String

        Try
            dbtabname = ""
            dbname = ""
            tabname = ""
            schemaname = ""
            db_type = ""

            ' Any index other than 0 or 1 leaves the name empty, so the method exits without doing
            ' anything.
            If index = 0 Then dbtabname = _txttable_0.Text
            If index = 1 Then dbtabname = _txttable_1.Text

            If dbtabname = "" Then Exit Sub

            ' Slot 3 is reloaded when its cached table name or database name differs, or when it
            ' holds no key columns. dbname is still empty here, so it is compared as an empty
            ' string.
            If StrComp(dbtabname, index_tabname(3), CompareMethod.Text) <> 0 Or StrComp(dbname, index_dbname(3), CompareMethod.Text) <> 0 Or indnum(3) = 0 Then
                warnon = False
                lockinfo = ""
                split_tabname(db(index), dbtabname, tabname, schemaname, warnon, db_type, lockinfo)

                If dbug Then
                    mod_trace("dbadcomp", dbtabname, tabname, schemaname, db_type, "", "", "", "")
                End If
                ' Passing False here is the opposite of query_pk_for_table, which passes True for
                ' the same argument.
                get_primary_key(db(index), 3, tabname, schemaname, db_type, ToolStripStatusLabel1, comabort, False, "", Nothing)

                ' The form is shown before the editor opens because query_pk_for_table opens its
                ' dialog modally.
                If indnum(3) = 0 And prompt_if_not_found Then
                    Me.Show()
                    query_pk_for_table(index)
                End If
            End If

            ' set_pk_list runs whether or not the lookup was needed, so the key list is rebuilt on
            ' every call that gets past the empty-name check.
            set_pk_list(index)

        Catch ex As Exception
            text_name = "dbadatacomp > get_pk_for_table: "
            text_value = ex.Message
            text_string = ""
            err_msg_simple(text_name, text_value, text_string)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds side index's column grid from the database's column list, adding one row for each
    ''' visible column.
    ''' </summary>
    Private Sub load_xgcols(ByRef index As Int16)
        Dim c As Int16
        Dim tabname As String

        On Error GoTo L0

        ' A grid with no columns defined cannot take rows, so nothing is done.
        If xgcols(index).Columns.Count = 0 Then Exit Sub

        If compare_source_is_table(index) Then
            tabname = txttable(index).Text
        Else
            tabname = txtquery(index).Text
            ' An empty query, or text still starting with the "Enter" prompt, gives no column
            ' source.
            If Strings.Left(tabname, 5) = "Enter" Or tabname = "" Then Exit Sub
            ' A query is passed to get_colinfo wrapped in parentheses, the same form
            ' query_pk_for_table uses.
            tabname = "(" & tabname & ")"
        End If


        c = get_colinfo(db(index), tabname, "", "", "", "", "", ToolStripStatusLabel1, comabort, False, False, False, "", Nothing, False, "T", True, "", False)
        ToolStripStatusLabel1.Text = ""
        ' get_colinfo returns a tabinfo index, and 0 means no columns were found. Exiting here,
        ' before the grid is cleared, leaves the old rows on screen.
        If c = 0 Then Exit Sub
        xgcols(index).DataRows.Clear()

        If tabname = "" Then Exit Sub
        Dim col As column_type
        For Each col In tabinfo(c).cols
            If Not col.HiddenCol Then
                Dim row As Xceed.Grid.DataRow = xgcols(index).DataRows.AddNew()
                ' New rows start as not-key and included. For example, table columns id and name
                ' give two rows with cells (False, True, "id", type) and (False, True, "name",
                ' type).
                row.Cells(0).Value = False
                row.Cells(1).Value = True
                row.Cells(2).Value = col.Name
                row.Cells(3).Value = col.typefull
                row.EndEdit()
                row = Nothing
            End If
        Next
        ' Moves the current row to the grid's last row and then updates the caption.
        xgcols(index).CurrentRow = ModGrid.lastrow(xgcols(index))
        set_grid_caption(index)
        Exit Sub
L0:
        err_msg_simple("load_sgcols", Err.Description, "")
    End Sub
    Private Sub purgelobs()
        Try

            ' A sequence value of 0 means no large-object files were written for that side, so
            ' only nonzero sides are purged.
            If lobfileseq1 <> 0 Then purgedir(lobfiledir, lobfileseq1)
            If lobfileseq2 <> 0 Then purgedir(lobfiledir, lobfileseq2)
        Catch ex As Exception
            err_msg_simple("dbadatacomp > purgelobs: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Opens the primary-key editor for side index's table or query. If no columns can be found, it
    ''' reports that the table was not found instead.
    ''' </summary>
    Private Sub query_pk_for_table(ByRef index As Int16)
        'display the current primary keys with a form for updating

        Dim tabname As String
        Dim dbname As String
        Dim schemaname As String
        Dim warnon As Boolean
        Dim db_type As String
        Dim lockinfo As String
        Dim c As Int16
        Dim text_name As String
        Dim text_value As String
        Dim text_string As String

        Try
            dbname = ""
            schemaname = ""
            db_type = ""

            If compare_source_is_table(index) Then
                tabname = txttable(index).Text
                If tabname = "" Then Exit Sub
                warnon = False
                lockinfo = ""
                ' The table part of the split name goes into dbname here, and that value is what
                ' get_primary_key receives as the table name.
                split_tabname(db(index), tabname, dbname, schemaname, warnon, db_type, lockinfo)
                If dbug Then
                    mod_trace("dbadatacompPK", tabname, dbname, schemaname, db_type, "", "", "", "")
                End If
                get_primary_key(db(index), 3, dbname, schemaname, db_type, ToolStripStatusLabel1, comabort, True, "", Nothing)
            Else
                tabname = "(" & Trim(txtquery(index).Text) & ")"
                ' A length of 2 means the trimmed query was empty, so only "()" remains.
                If Len(tabname) = 2 Then Exit Sub
            End If
            c = get_colinfo(db(index), tabname, "", "", "", "", "", ToolStripStatusLabel1, comabort, False, False, False, "", Nothing, False, "T", True, "", False)
            ' Both a missing table (c = 0) and a table with no columns fall through to the message
            ' box.
            If c = 0 Then
            ElseIf tabinfo(c).cols.Count = 0 Then
            Else
                dbapk.db = db(index)
                dbapk.Tname = tabname
                dbapk.called_by_data = False
                dbapk.ask_to_save_pk = True
                dbapk.auto_save_pk = False
                ' The dialog is modal, so this method returns only after the key editor closes.
                dbapk.ShowDialog()
                Exit Sub
            End If
            MsgBox("Cannot find table " & tabname & " in database " & db(index).Name, MsgBoxStyle.Information)
        Catch ex As Exception
            text_name = "dbadatacomp > query_pk_for_table: "
            text_value = ex.Message
            text_string = ""
            err_msg_simple(text_name, text_value, text_string)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds side index's column grid from a saved comma-separated list, reading at most 1000
    ''' entries into the shared words array, which starts at 1. For example, "id,*notes" gives row
    ''' id included and row notes excluded, because the leading "*" is removed and clears cell 1.
    ''' </summary>
    Private Sub set_column_grid(ByRef index As Int16, ByRef collist As String)
        Dim c As Int16
        Try
            words_count = splitup_line_simple(collist, ",", 1000, words, True, False, True, False, "", False, False, False)
            xgcols(index).DataRows.Clear()

            For c = 1 To words_count
                Dim row As Xceed.Grid.DataRow = xgcols(index).DataRows.AddNew

                If Strings.Left(words(c), 1) = "*" Then
                    words(c) = Mid(words(c), 2)
                    row.Cells(1).Value = False
                Else
                    row.Cells(1).Value = True
                End If
                ' Key flags all start False; set_pks_in_column_grid sets them afterwards.
                row.Cells(0).Value = False

                ' Names are stored in the grid unformatted. set_options formats them again with
                ' format_col_name when saving.
                row.Cells(2).Value = unformat_col_name(db(index), words(c))
                ' The type is left empty because the saved list holds only names.
                row.Cells(3).Value = ""
                row.EndEdit()
                row = Nothing
            Next
            xgcols(index).CurrentRow = ModGrid.lastrow(xgcols(index))
            set_grid_caption(index)
        Catch ex As Exception
            err_msg_simple("dbadatacomp > set_column_grid: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' The query caption uses clean_text(…, 20) rather than the full query text, so long queries do
    ''' not fill the caption bar.
    ''' </summary>
    Private Sub set_grid_caption(ByRef index As Int16)
        'this sets the grid's caption bar to reflect the current table and database

        Try
            If compare_source_is_table(index) Then
                CType(xgcols(index).FixedHeaderRows(0), Xceed.Grid.TextRow).Text = txttable(index).Text & " in database " & cmbdbs(index).Text
            Else
                CType(xgcols(index).FixedHeaderRows(0), Xceed.Grid.TextRow).Text = Chr(34) _
                    & clean_text(txtquery(index).Text, 20) _
                    & Chr(34) & " against " & cmbdbs(index).Text

            End If
        Catch ex As Exception
            err_msg_simple("dbadatacomp > set_grid_caption: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the form's controls into datacomp_options, creating the object if needed, and then
    ''' calls check_databases. It does nothing until side 0 has a database.
    ''' </summary>
    Private Sub set_options()
        Dim c As Int16
        Dim prefix1 As String
        Dim myvalue As String
        On Error GoTo L0

        If db(0) Is Nothing Then Exit Sub
        If datacomp_options Is Nothing Then datacomp_options = New datacomp_options_type(False)
        Dim temp_cols1 As String = ""
        Dim temp_cols2 As String = ""

        ' Index 0 of each radio pair means "table" and index 1 means "query", which matches how
        ' load_options sets them.
        datacomp_options.comp_table(0) = optcompfrom(0).Checked
        datacomp_options.comp_table(1) = optcompto(0).Checked

        For c = 0 To 1
            datacomp_options.table(c) = txttable(c).Text
            datacomp_options.pklist(c) = txtpk(c).Text
            datacomp_options.query(c) = txtquery(c).Text

            datacomp_options.dbname(c) = cmbdbs(c).Text
            datacomp_options.whereclause(c) = txtfilter(c).Text

            ' A leading "where " is removed without regard to case, so "WHERE id > 5" is stored as
            ' "id > 5".
            If LCase(Strings.Left(datacomp_options.whereclause(c), 6)) = "where " Then

                datacomp_options.whereclause(c) = Mid(datacomp_options.whereclause(c), 7)
            End If

        Next


        datacomp_options.gen_sql_flag = gen_sql_flag

        datacomp_options.gen_filename(0) = txtgenfile(0).Text
        datacomp_options.gen_filename(1) = txtgensep_0.Text
        datacomp_options.gen_filename(2) = txtgensep_1.Text
        datacomp_options.gen_filename(3) = txtgensep_2.Text
        datacomp_options.gen_sepfiles = chksep.Checked
        datacomp_options.gen_sepfiles_only = chkseponly.Checked
        ' Only Checked counts as on.
        datacomp_options.showdiff = chkshowdiff.CheckState = CheckState.Checked
        datacomp_options.compare_blobs = chkblobs.CheckState = CheckState.Checked

        datacomp_options.do_report = chkrep.CheckState = CheckState.Checked
        datacomp_options.report_filename = txtgenfile(1).Text
        datacomp_options.maxrows = Val(txtrows.Text)
        ' maxrows is forced to 100 whenever regtype is not "X", whatever was typed. load_options
        ' applies the same limit.
        If regtype <> "X" Then datacomp_options.maxrows = 100
        ' matchcase is True when the box is unchecked. load_options reverses this with
        ' IIf(matchcase, 0, 1).
        datacomp_options.matchcase = chkcase.CheckState = CheckState.Unchecked
        datacomp_options.maxdiffs = Val(txtdiff.Text)
        datacomp_options.matchnulls = chknulls.CheckState = CheckState.Checked
        datacomp_options.appendmode = chkscriptappend.CheckState = CheckState.Checked

        datacomp_options.report_show = chkrshow.CheckState = CheckState.Checked
        datacomp_options.twopass = Me.chktwopass.Checked
        ' A non-numeric or empty delay is read by Val as 0.
        datacomp_options.twopass_delay = CInt(Val(Me.txttwopassd.Text))
        datacomp_options.twopass_use_parameterized_query = Me.chk2parm.Checked

        datacomp_options.gen_diff = chkgendiff.Checked
        datacomp_options.diff_file = txtdifffile.Text
        datacomp_options.diff_file_in = ""
        datacomp_options.ignore_diff_in_tstamp_scale = chktstamp.Checked
        datacomp_options.orderby_mask(0) = txtorder0.Text
        datacomp_options.orderby_mask(1) = txtorder1.Text
        ' Columns are walked by side 0's row count, and side 0's include flag sets the "*" prefix
        ' for both sides. Side 1 rows past side 0's count are not saved. For example, side 0 rows
        ' a and b (b excluded) against side 1 rows x and y give cols(0) = "a,*b" and cols(1) =
        ' "x,*y", as formatted by format_col_name.
        For c = 0 To xgcols(0).DataRows.Count - 1
            If CType(xgcols(0).DataRows(c), Xceed.Grid.CellRow).Cells(1).Value = False Then
                prefix1 = "*"
            Else
                prefix1 = ""
            End If
            myvalue = prefix1 & format_col_name(db(0), CType(xgcols(0).DataRows(c), Xceed.Grid.CellRow).Cells(2).Value, False, True)
            temp_cols1 = concat(temp_cols1, myvalue, ",")
            If c < xgcols(1).DataRows.Count Then
                myvalue = prefix1 & format_col_name(db(1), CType(xgcols(1).DataRows(c), Xceed.Grid.CellRow).Cells(2).Value, False, True)
                temp_cols2 = concat(temp_cols2, myvalue, ",")
            End If

        Next
        datacomp_options.cols(0) = temp_cols1
        datacomp_options.cols(1) = temp_cols2

        datacomp_options.numeric_compare = Val(txtnc.Text)
        ' Values outside 0 to 3 fall back to 1; Val reads empty or non-numeric text as 0, which is
        ' kept.
        If datacomp_options.numeric_compare < 0 Or datacomp_options.numeric_compare > 3 Then
            datacomp_options.numeric_compare = 1
        End If

        datacomp_options.gen_updates = chkgenupd.Checked
        datacomp_options.gen_inserts = chkgeninsert.Checked
        datacomp_options.gen_deletes = chkgendel.Checked
        datacomp_options.gen_updates_as_delete_insert = chkgenupddelinsert.Checked
        datacomp_options.gen72 = chk72.Checked
        datacomp_options.show_script_file = cmbshowscript.SelectedIndex

        datacomp_options.xl_rpt_write = chkxlwrite.Checked
        datacomp_options.xl_rpt_filename = txtxlfile.Text()
        datacomp_options.xl_rpt_file_format = cmbxlformat.Text
        datacomp_options.xl_rpt_sheetname = txtxlsheet.Text()
        datacomp_options.xl_rpt_onlydiff = chkxldiff.Checked

        check_databases()

        Exit Sub
L0:

        err_msg_simple("set_options", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Puts datacomp_options back into the form. setting_up stays True while controls change and is
    ''' cleared on both the normal exit and the error exit.
    ''' </summary>
    Private Sub load_options(ByRef fulloptions As Boolean)
        Dim c As Int16

        Dim warnon As Boolean
        On Error GoTo L0
        Dim usetable As Boolean

        setting_up = True
        If datacomp_options.comp_table(0) Then
            optcompfrom(0).Checked = True
        Else
            optcompfrom(1).Checked = True
        End If
        If datacomp_options.comp_table(1) Then
            optcompto(0).Checked = True
        Else
            optcompto(1).Checked = True
        End If
        For c = 0 To 1
            ' compare_source_is_table is set before the grid routines run, because load_xgcols and
            ' set_grid_caption read it.
            compare_source_is_table(c) = datacomp_options.comp_table(c)
            usetable = False
            If datacomp_options.comp_table(c) = True Then
                txttable(c).Text = datacomp_options.table(c)
                txtquery(c).Text = ""
                If txttable(c).Text <> "" Then
                    usetable = True
                End If
                txtfilter(c).Text = datacomp_options.whereclause(c)
            Else
                txttable(c).Text = ""
                txtquery(c).Text = datacomp_options.query(c)
                If txtquery(c).Text <> "" Then
                    usetable = True
                End If
            End If

            ' usetable is True only when the chosen source (table name or query) has text.
            ' Otherwise the side's key box is cleared and its grid and database are left as they
            ' are.
            If usetable Then
                txtpk(c).Text = datacomp_options.pklist(c)

                ' The database is looked up by its saved name. If no database has that name, the
                ' side gets no column grid or key lookup.
                db(c) = Databases.GetDBWithName(datacomp_options.dbname(c))

                cmbdbs(c).Text = datacomp_options.dbname(c)

                If db(c) IsNot Nothing Then
                    db(c).Name = datacomp_options.dbname(c)
                    set_column_grid(c, datacomp_options.cols(c))
                    ' An empty saved column list leaves the grid cleared, so the columns are
                    ' fetched from the database instead.
                    If datacomp_options.cols(c) = "" Then load_xgcols(c)

                    set_pks_in_column_grid(c, datacomp_options.pklist(c))

                    ' Only table sources with no saved key list trigger a lookup, with prompting
                    ' on.
                    If datacomp_options.comp_table(c) And datacomp_options.pklist(c) = "" Then
                        warnon = True
                        get_pk_for_table(c, warnon)
                    End If
                End If
            Else
                txtpk(c).Text = ""

            End If
        Next
        ' The separate-files box is enabled only when gen_sql_flag is above 0. optgen is indexed
        ' by that same value.
        chksep.Enabled = datacomp_options.gen_sql_flag > 0
        set_sep_enab()

        txtgenfile(0).Text = datacomp_options.gen_filename(0)
        txtgensep_0.Text = datacomp_options.gen_filename(1)
        txtgensep_1.Text = datacomp_options.gen_filename(2)
        txtgensep_2.Text = datacomp_options.gen_filename(3)
        chksep.Checked = datacomp_options.gen_sepfiles
        chkseponly.Checked = datacomp_options.gen_sepfiles_only
        optgen(datacomp_options.gen_sql_flag).Checked = True
        gen_sql_flag = datacomp_options.gen_sql_flag
        ' IIf gives 1 or 0, which map to CheckState.Checked and CheckState.Unchecked.
        chkshowdiff.CheckState = IIf(datacomp_options.showdiff, 1, 0)
        chkblobs.CheckState = IIf(datacomp_options.compare_blobs, 1, 0)
        chkrep.CheckState = IIf(datacomp_options.do_report, 1, 0)

        txtgenfile(1).Text = datacomp_options.report_filename
        chkcase.CheckState = IIf(datacomp_options.matchcase, 0, 1)
        txtdiff.Text = CStr(datacomp_options.maxdiffs)
        chknulls.CheckState = IIf(datacomp_options.matchnulls, 1, 0)
        chkscriptappend.CheckState = set_check(datacomp_options.appendmode)

        chkrshow.CheckState = IIf(datacomp_options.report_show, 1, 0)
        If regtype <> "X" Then datacomp_options.maxrows = 100
        txtrows.Text = CStr(datacomp_options.maxrows)

        chktwopass.Checked = datacomp_options.twopass
        txttwopassd.Text = CStr(datacomp_options.twopass_delay)
        chk2parm.Checked = datacomp_options.twopass_use_parameterized_query

        chkgendiff.Checked = datacomp_options.gen_diff
        txtdifffile.Text = datacomp_options.diff_file
        chktstamp.Checked = datacomp_options.ignore_diff_in_tstamp_scale
        txtorder0.Text = datacomp_options.orderby_mask(0)
        txtorder1.Text = datacomp_options.orderby_mask(1)


        txtnc.Text = CStr(datacomp_options.numeric_compare)

        chkgenupd.Checked = datacomp_options.gen_updates
        chkgeninsert.Checked = datacomp_options.gen_inserts
        chkgendel.Checked = datacomp_options.gen_deletes
        chkgenupddelinsert.Checked = datacomp_options.gen_updates_as_delete_insert
        cmbshowscript.SelectedIndex = datacomp_options.show_script_file

        chk72.Checked = datacomp_options.gen72

        ' Runs after both grids are filled, because it compares side 0's rows with side 1's.
        set_xgcols_style()

        chkxlwrite.Checked = datacomp_options.xl_rpt_write
        txtxlfile.Text = datacomp_options.xl_rpt_filename
        cmbxlformat.Text = datacomp_options.xl_rpt_file_format
        txtxlsheet.Text = datacomp_options.xl_rpt_sheetname
        chkxldiff.Checked = datacomp_options.xl_rpt_onlydiff

        setting_up = False

        Exit Sub
L0:

        setting_up = False
        err_msg_simple("load_options", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Sets cell 0 of each grid row to True when the row's name exactly matches an entry in pklist
    ''' (up to 50 entries), and to False otherwise. For example, "id,code" ticks rows id and code
    ''' and unticks all other rows.
    ''' </summary>
    Private Sub set_pks_in_column_grid(ByRef index As Int16, ByRef pklist As String)
        'Locates first primary keys in the pk box and sets the corresponding checkboxes in the grid
        Dim c As Int16
        Dim d As Integer

        Try
            words_count = splitup_line_simple(pklist, ",", 50, words, True, False, True, False, "", False, False, False)

            ' unformat  the pks
            For c = 1 To words_count
                ' Key names are unformatted first so they compare against the unformatted names
                ' that set_column_grid stores in cell 2.
                words(c) = unformat_col_name(db(index), words(c))
            Next
            For c = 0 To xgcols(index).DataRows.Count - 1
                For d = 1 To words_count
                    If CType(xgcols(index).DataRows(c), Xceed.Grid.CellRow).Cells(2).Value = words(d) Then
                        CType(xgcols(index).DataRows(c), Xceed.Grid.CellRow).Cells(0).Value = True
                        ' A match jumps past the False assignment to the next row, so each row is
                        ' written exactly once.
                        GoTo L100
                    End If
                Next
                CType(xgcols(index).DataRows(c), Xceed.Grid.CellRow).Cells(0).Value = False
L100:
            Next

        Catch ex As Exception
            err_msg_simple("dbadatacomp > set_pks_in_column_grid: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' For each side 0 row whose matching side 1 row exists but has an empty name, clears side 0's
    ''' include flag, so that column has no partner and is not compared.
    ''' </summary>
    Private Sub set_xgcols_style()
        Dim use_col As Boolean
        Dim c As Int16
        Try


            For c = 0 To xgcols(0).DataRows.Count - 1

                use_col = True
                If c > xgcols(0).DataRows.Count - 1 Then use_col = False
                If c <= xgcols(1).DataRows.Count - 1 Then
                    If CType(xgcols(1).DataRows(c), Xceed.Grid.CellRow).Cells(2).Value = "" Then
                        CType(xgcols(0).DataRows(c), Xceed.Grid.CellRow).Cells(1).Value = False
                    End If
                End If
                If CType(xgcols(0).DataRows(c), Xceed.Grid.CellRow).Cells(1).Value = False Then
                    use_col = False
                End If

            Next
        Catch ex As Exception
            err_msg_simple("dbadatacomp > set_xgcols_style: ", ex.Message, "")
        End Try
    End Sub


#End Region


End Class
