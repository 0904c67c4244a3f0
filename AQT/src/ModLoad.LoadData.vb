Imports System.Text

Partial Module ModLoad

    ''' <summary>
    ''' The Data Loader: loads the source that load_options names (F file, X Excel sheet, T table,
    ''' Q query) into the table Tname of the database dbname, as the options say: creating or
    ''' emptying the table first, inserting (with parameters, or as INSERT statements, one or many
    ''' rows each), updating by the key columns update_pk (Mode 1 updates the rows that are already
    ''' there, Mode 2 only updates), or writing the statements to scriptfile (gen_script), or only
    ''' showing the rows in the preview window (preview). Rejected rows go to the duplicate and error
    ''' files and the report. Returns the message; load_rc is the message box style to show it with
    ''' (16 when the load could not run), and procok tells whether it ran (in preview, whether the
    ''' preview was filled).
    ''' </summary>
    Public Function load_data(ByVal stat As ToolStripStatusLabel, ByVal ca As Button, ByVal preview As Boolean,
                              ByRef typelist() As String, ByRef nulllist() As String,
                              ByRef procok As Boolean, ByRef load_rc As Integer,
                              ByRef xa As Microsoft.Office.Interop.Excel.Application,
                              ByRef xw As Microsoft.Office.Interop.Excel.Workbook,
                              ByRef xs As Microsoft.Office.Interop.Excel.Worksheet,
                              ByVal numtabcols As Integer, ByVal scriptfile As String,
                              ByRef excelEngine As Syncfusion.XlsIO.ExcelEngine, ByRef xwI As Syncfusion.XlsIO.IWorkbook,
                              ByVal abortbutton As ToolStripButton) As String
        ' Names this function in the query close calls of the Finally and in the processing error
        ' message of the Catch.
        Const fname As String = "load_data"
        ' lo is the shared load options object, so what this function sets on it (local_filename,
        ' db, the actual file names, the row counters) stays there for the caller after the load.
        Dim lo As AQTLoadOptions = load_options
        Dim db As AQTDatabase = Nothing
        Dim sdb As AQTDatabase = Nothing
        Dim q As aqtdbinterface.aqtquery = Nothing      ' the insert, prepared
        Dim uq As aqtdbinterface.aqtquery = Nothing     ' the update, prepared
        Dim sq As aqtdbinterface.aqtquery = Nothing     ' the source table or query
        Dim ifr As IO.StreamReader = Nothing
        Dim xsI As Syncfusion.XlsIO.IWorksheet = Nothing
        Dim saved_colspec As String = lo.column_spec
        Dim trans_set As Boolean = False
        Dim culture_set As Boolean = False
        Dim res As String = ""
        Dim sqlstate As String = ""
        Dim lv As New load_runvars
        ' procok and load_rc start as a failure, so that every early Return below hands the caller
        ' a Critical message box style.
        procok = False
        load_rc = MsgBoxStyle.Critical
        ' Cleared here and checked every 10 rows in the loop, after DoEvents has let an abort
        ' click set it.
        abort = False
        Try
            res = check_load_options()
            If res <> "" Then Return res
            db = get_db(lo.dbname)
            ' When no open connection is found by name, the database object the options already
            ' hold is used instead.
            If db Is Nothing Then db = lo.db
            If db Is Nothing OrElse db.dbobj Is Nothing Then Return "Not connected to database " & lo.dbname
            lo.db = db
            sdb = db
            ' Table and query sources read from source_dbname when one is given; all other sources
            ' read from the target database.
            If lo.source_type = "T" Or lo.source_type = "Q" Then
                If lo.source_dbname <> "" Then sdb = get_db(lo.source_dbname)
                If sdb Is Nothing OrElse sdb.dbobj Is Nothing Then Return "Not connected to database " & lo.source_dbname
            End If
            If lo.local_filename = "" Then lo.local_filename = lo.filename
            ' The cancel and abort buttons are enabled only while the load runs; the Finally
            ' disables them again.
            If ca IsNot Nothing Then ca.Enabled = True
            If abortbutton IsNot Nothing Then abortbutton.Enabled = True

            ' The report, duplicate and error files of this load
            lo.actual_reportfile = load_data_replace_tname(db, lo.reportfile, lo.Tname)
            ' The duplicate and error file names are formed for this table the same way as the
            ' report file.
            lo.actual_dupfile = load_data_replace_tname(db, lo.dupfile, lo.Tname)
            lo.actual_errorfile = load_data_replace_tname(db, lo.errorfile, lo.Tname)
            lo.reportx = 0
            lo.report_rows_written = 0
            lo.rows_read = 0
            lo.rows_loaded = 0
            lo.dup_rows_written = 0
            lo.error_rows_written = 0
            ' A preview writes no rows, so the duplicate and error files of an earlier load are
            ' deleted only for a real load.
            If Not preview Then
                DeleteFile(lo.actual_dupfile)
                DeleteFile(lo.actual_errorfile)
            End If
            ' A script can only be generated from literal statements, which insert_mode and
            ' update_mode select, and never in preview.
            Dim gen_script As Boolean = lo.gen_script And (lo.insert_mode Or lo.update_mode) And Not preview
            If gen_script Then DeleteFile(scriptfile)

            ' The source
            Dim maxrows As Integer = lo.numrows
            ' Without the Extended Edition at most 100 rows are loaded.
            If regtype <> "X" And (maxrows = 0 Or maxrows > 100) Then maxrows = 100
            ' A preview shows at most 100 rows; for example, numrows 0 or numrows 500 both become
            ' 100.
            If preview And (maxrows = 0 Or maxrows > 100) Then maxrows = 100
            ' The row buffer is 1-based, with index 0 unused; each source type resizes it below.
            Dim data(1) As String
            Dim nsrc As Integer = 0
            Dim xlrow As Integer = 0
            Select Case lo.source_type
                Case "F"
                    Dim enc As Encoding = lo.GetEncoding()
                    If enc Is Nothing Then
                        ' With no encoding chosen, the reader is told to detect the encoding from
                        ' a byte order mark.
                        ifr = New IO.StreamReader(lo.local_filename, True)
                    Else
                        ifr = New IO.StreamReader(lo.local_filename, enc)
                    End If
                Case "X"
                    ' Paired with CultureReset in the Finally, which culture_set tells it to run.
                    CultureSet()
                    culture_set = True
                    Dim errm As String = ""
                    If lo.xl_use_native Then
                        ' A workbook the caller already holds in xwI is reused; an engine or
                        ' workbook created here goes back to the caller through the ByRef
                        ' parameters.
                        If xwI Is Nothing Then
                            If excelEngine Is Nothing Then excelEngine = New Syncfusion.XlsIO.ExcelEngine
                            xwI = excel_open_workbook(lo.local_filename, excelEngine.Excel, xwI, errm, xa, stat, lo.xl_readonly)
                        End If
                        If errm = "" Then xsI = excel_open_sheet(xwI, lo.sheetname, errm)
                    Else
                        xs = excel_open_file(lo.local_filename, lo.sheetname, xa, xw, errm, False, False, lo.xl_readonly)
                    End If
                    If errm <> "" Then Return errm
                    excel_check_startend_rowcol(lo, xs, xsI)
                    ' The width of an Excel row comes from the column range; for example, start
                    ' column 2 and end column 5 give 4 source columns.
                    nsrc = lo.xl_end_col - lo.xl_start_col + 1
                    ReDim data(nsrc)
                    ' Starts one row before the first row, because the loop increments xlrow
                    ' before it reads a row.
                    xlrow = lo.xl_start_row - 1
                Case "T", "Q"
                    ' A table source selects all of its columns, while a query source runs
                    ' querytext as given.
                    Dim ssql As String = IIf(lo.source_type = "T", "select * from " & lo.source_tname, lo.querytext)
                    Dim selok As Boolean = False
                    Dim qcols As Integer = 0
                    ' The open query is kept in sq and fetched one row at a time in the loop;
                    ' qcols returns its number of columns.
                    do_sql_new(sdb, ssql, 0, opt.maxcol(sdb), Nothing, "P", selok, res, qcols, False, stat, ca, sq, True, False, False, False, True)
                    If Not selok Then Return "Error reading the source: " & res
                    nsrc = qcols
                    ReDim data(nsrc)
            End Select

            ' Create (after dropping) or empty the target table
            If lo.create_table And Not preview Then
                If lo.drop_table Then
                    If lo.drop_warning And Not batchmode Then
                        ' Asks only in interactive mode; batch mode drops the table without
                        ' asking.
                        If MsgBox("Table " & lo.Tname & " will be dropped before it is created. Do you want this to proceed?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) = MsgBoxResult.No Then Return "Load cancelled"
                    End If
                    ' A table that is not there yet is not an error here.
                    SQLExecD(db, "drop table " & lo.Tname, True, sqlstate, True, True, ca, 0, abortbutton)
                End If
                Dim created As Boolean
                ' stmt holds the CREATE statement when created is True, and the error text
                ' otherwise.
                Dim stmt As String = load_gen_table_create(lo.Tname, sdb, db, stat, ca, xwI, created, lo, xa, xw, xs)
                If Not created Then Return stmt
                ' The user can see the generated CREATE statement and refuse it before it runs.
                If lo.create_table_prompt And Not batchmode Then
                    If MsgBox(stmt & vbCrLf & vbCrLf & "Do you want to create this table?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Return "Load cancelled"
                End If
                res = SQLExecD(db, stmt, True, sqlstate, True, True, ca, 0, abortbutton)
                If res <> "" Then Return "Error creating table " & lo.Tname & ": " & res
            ElseIf lo.delete_contents And Not preview Then
                If lo.del_warning And Not batchmode Then
                    If MsgBox("All rows in table " & lo.Tname & " will be deleted before the load. Do you want this to proceed?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) = MsgBoxResult.No Then Return "Load cancelled"
                End If
                ' Emptying the table is the alternative to creating it, so it is only done when
                ' create_table is off.
                res = SQLExecD(db, "delete from " & lo.Tname, True, sqlstate, True, True, ca, 0, abortbutton)
                If res <> "" Then Return "Error deleting the rows of " & lo.Tname & ": " & res
            End If

            ' The target columns: those named in column_spec, else all the table's columns
            Dim dg As Short = get_colinfo(db, lo.Tname, "", "", "", "", "", stat, ca, lo.create_table, False, False, "", Nothing, False, "T", True, "", False)
            Dim colnames() As String
            Dim numcols As Short
            If lo.column_spec <> "" Then
                ' With a column list, the load can go ahead even when dg is 0; types then come
                ' only from typelist.
                Dim cs As Collection = splitup_line_coll(lo.column_spec, ",", True, True, False, "", False, False, False, False, False)
                numcols = cs.Count
                ReDim colnames(numcols)
                For i As Integer = 1 To numcols
                    colnames(i) = cs(i)
                Next
            Else
                If dg = 0 Then Return "Cannot find table " & lo.Tname
                numcols = tabinfo(dg).cols.Count
                ReDim colnames(numcols)
                Dim k As Integer = 0
                For Each cl As column_type In tabinfo(dg).cols
                    k = k + 1
                    colnames(k) = format_col_name(db, cl.Name, False, True)
                Next
                ' Fills column_spec with the table's columns for the rest of this load; the
                ' Finally puts the caller's value back.
                lo.column_spec = String.Join(",", colnames, 1, numcols)
            End If
            If numcols = 0 Then Return "There are no columns to load into table " & lo.Tname
            ' The names as this database quotes them, for the update statements
            For i As Integer = 1 To numcols
                ' Removes any delimiters and then formats each name again, so names from
                ' column_spec and names from the table are quoted the same way.
                colnames(i) = format_col_name(db, remove_delim(db, colnames(i), False), False, False)
            Next

            ' Their types: as the caller gives them, else the table's own
            Dim types(numcols) As String
            Dim collen(numcols) As Integer
            For i As Integer = 1 To numcols
                ' A type given by the caller takes precedence over the table's own type.
                If typelist IsNot Nothing AndAlso i <= UBound(typelist) AndAlso typelist(i) <> "" Then types(i) = typelist(i)
                If dg > 0 Then
                    For Each cl As column_type In tabinfo(dg).cols
                        ' Names are compared ignoring case, delimiters and quotes.
                        If StrComp(cl.Name, dequote(remove_delim(db, colnames(i), False)), CompareMethod.Text) = 0 Then
                            If types(i) = "" Then types(i) = cl.typefull
                            ' A length is kept only for character columns, and only those can be
                            ' truncated further down.
                            If cl.datatype = "C" Then collen(i) = cl.len_Renamed
                        End If
                    Next
                End If
            Next

            ' The load spec of each column: <n> is source column n, with functions after colons
            Dim specs(numcols) As String
            For i As Integer = 1 To numcols
                ' By default target column i takes source column i; for example, column 3 gets
                ' "<3>".
                specs(i) = "<" & i & ">"
            Next
            ' A load spec, with one entry per target column separated by ^, replaces the defaults
            ' it covers.
            If lo.load_spec <> "" Then splitup_line_simple(lo.load_spec, "^", numcols, specs, True, False, False, False, "", False, False, False)
            load_set_default_mappings(db, lo, numcols, specs, types)

            ' The key columns that updates find their rows by
            Dim do_insert As Boolean = lo.Mode <> 2
            Dim do_update As Boolean = lo.Mode <> 0
            Dim pkcol(numcols) As Short
            If do_update Then
                ' The key list is split into slot 3 of indnum and indname, which the loop below
                ' reads.
                pk_splitcols(lo.update_pk, 3, db, lo.Tname)
                If indnum(3) = 0 Then Return "No key columns are given for the updates"
                For j As Integer = 1 To indnum(3)
                    For i As Integer = 1 To numcols
                        ' pkcol(j) is the position of key j among the target columns; for example,
                        ' with columns A, B, C and key C, pkcol(1) is 3.
                        If StrComp(dequote(remove_delim(db, colnames(i), False)), dequote(remove_delim(db, indname(3, j), False)), CompareMethod.Text) = 0 Then pkcol(j) = i
                    Next
                    If pkcol(j) = 0 Then Return "Key column " & indname(3, j) & " is not one of the columns loaded"
                Next
            End If

            ' The statements
            Dim numtypes As Short
            ' Filled by load_gen_upd_sql; run_load_stmt uses it to give update parameter k the
            ' value vals(parm_xref(k)).
            Dim parm_xref(numcols + 1) As Short
            Dim inssql As String = ""
            Dim updsql As String = ""
            ' The SQL type of each column, which the literal statements format values by:
            ' numbers bare, everything else quoted.
            Dim litparms As New Collection
            For i As Integer = 1 To numcols
                Dim pi As New aqtdbinterface.aqtparminfo
                ' The literal statements write parmtype 2 (numeric) values bare and parmtype 1
                ' values quoted.
                pi.parmtype = IIf(col_type2_string(types(i)) = "N", 2, 1)
                pi.parmdtype = types(i)
                litparms.Add(pi)
            Next
            ' Several rows go into one statement only with literal inserts and a limit above 1;
            ' for example, a limit of 50 runs one INSERT for every 50 rows.
            lv.bulk_insert = lo.insert_mode And lo.use_bulk_insert And lo.bulk_statement_limit > 1
            ' For Oracle, each row gets the insert text of its own (see the Append below), and
            ' load_data_gen_sql_oracle finishes the statement before it runs.
            lv.oracle_bulk_insert = lv.bulk_insert And db.aqt_type = "O"
            ' Without bulk insert the limit is 1, so every literal row runs as soon as it is
            ' built.
            lv.insert_statement_limit = IIf(lv.bulk_insert, lo.bulk_statement_limit, 1)
            lv.insert_statement = New StringBuilder
            If do_insert Then inssql = load_gen_insert_sql(db, sdb, numcols, lo.Tname, types, numtypes, colnames, lv.oracle_bulk_insert)
            ' A prepared update is needed only when updates are not written as literal statements;
            ' update_mode builds one for each row in load_data_do_update.
            If do_update And Not lo.update_mode Then updsql = load_gen_upd_sql(db, numcols, colnames, pkcol, lo.todate, lo.Tname, parm_xref, types, numtypes)
            If Not preview Then
                If do_insert And Not lo.insert_mode Then
                    q = prepare_load_stmt(db, inssql, res)
                    If q Is Nothing Then Return "Error preparing insert: " & res & vbCrLf & inssql
                End If
                If updsql <> "" Then
                    uq = prepare_load_stmt(db, updsql, res)
                    If uq Is Nothing Then Return "Error preparing update: " & res & vbCrLf & updsql
                End If
                ' Identity insert is switched on for database types S and E; the Finally switches
                ' it off again.
                If lo.identity_insert And (db.aqt_type = "S" Or db.aqt_type = "E") Then
                    SQLExecD(db, load_gen_identity(lo.Tname, "on"), True, sqlstate)
                End If
                ' Commit after every row is the connection's own auto-commit; else one transaction
                ' is committed every rows_before_commit rows (0: once at the end).
                If lo.rows_before_commit <> 1 And Not db.dbobj.InTransaction() Then
                    db_trans(db, True, False)
                    trans_set = True
                End If
            End If

            ' The rows
            Dim vals(numcols) As String
            Dim rowno As Integer = 0
            Dim numok, numupd, numdup, numerr, numnotupd, blanks As Integer
            Dim dupx_written, errorx_written As Boolean
            Dim errtype As String = ""
            Dim stopped As Boolean = False
            Dim inline As String = ""
            Dim preview_rows As New Collection
            Dim dlm As String = load_delim_decode(lo.delim)
            If stat IsNot Nothing Then stat.Text = "Loading data into " & lo.Tname
            ' Goes to the report file, which is opened through lo.reportx and closed in the
            ' Finally.
            load_print_reportline(lo, "Load of " & lo.Tname & " in " & db.Name & " started " & Now.ToString)
            Do
                ' Read the next source row into data(1..nsrc)
                Select Case lo.source_type
                    Case "F"
                        If ifr.EndOfStream Then Exit Do
                        inline = ifr.ReadLine()
                        rowno = rowno + 1
                        If rowno = 1 And lo.fileheader Then Continue Do
                        If rowno < lo.startrow Then Continue Do
                        ' Counting delimiters gives an upper bound for the split, and the count
                        ' that the split returns becomes nsrc.
                        nsrc = count_char(inline, dlm) + 1
                        ReDim data(nsrc)
                        nsrc = splitup_line_simple(inline, dlm, nsrc, data, False, True, False, False, lo.sdelim, False, False, True)
                        For i As Integer = 1 To nsrc
                            ' Removes string delimiters from around each field and turns doubled
                            ' delimiters inside it into single ones.
                            data(i) = unquote_field(data(i), lo.sdelim)
                        Next
                    Case "X"
                        xlrow = xlrow + 1
                        ' Reading stops after the last row of the range, because Excel rows have
                        ' no end-of-stream marker.
                        If xlrow > lo.xl_end_row Then Exit Do
                        rowno = rowno + 1
                        If rowno = 1 And lo.fileheader Then Continue Do
                        If rowno < lo.startrow Then Continue Do
                        Dim isdate As Boolean
                        Dim dd As DateTime
                        For i As Integer = 1 To nsrc
                            ' Source column i is read from sheet column xl_start_col + i - 1.
                            Dim v As String = Load_Get_Cell_Value(lo.xl_use_native, xs, xsI, xlrow, lo.xl_start_col + i - 1, isdate, dd)
                            data(i) = load_format_cells_initial(lo, v, isdate, dd)
                        Next
                    Case Else
                        ' A nonzero return, whether end of data or an error, ends the loop.
                        If sq.FetchOne(data, Integer.MaxValue) <> 0 Then Exit Do
                        rowno = rowno + 1
                End Select

                ' Blank rows are skipped before rows_read counts them, so they never count against
                ' maxrows; blanks only feeds the final message.
                If lo.ignoreblank Then
                    Dim allblank As Boolean = True
                    For i As Integer = 1 To nsrc
                        If Trim(data(i)) <> "" Then allblank = False
                    Next
                    If allblank Then
                        blanks = blanks + 1
                        Continue Do
                    End If
                End If
                ' The row that reaches maxrows + 1 is read but not counted, which leaves exactly
                ' maxrows rows processed.
                If maxrows > 0 And lo.rows_read >= maxrows Then Exit Do
                lo.rows_read = lo.rows_read + 1

                ' The value of each target column
                For i As Integer = 1 To numcols
                    ' Builds the value from the column's spec, the source row and the row number.
                    Dim v As String = load_setvalue(specs(i), data, nsrc, lo.rows_read)
                    ' A column loaded as it is keeps its null (load_setvalue gives "").
                    Dim k As Integer = spec_colno(specs(i))
                    ' A spec that is only <k> maps one source column directly, so a null in that
                    ' column stays a null and does not become "".
                    If k >= 1 And k <= nsrc AndAlso data(k) Is Nothing Then v = Nothing
                    If v IsNot Nothing Then
                        ' Right trimming and the number cleanups apply only to values that are not
                        ' null.
                        If lo.right_trim_strings Then v = RTrim(v)
                        If col_type2_string(types(i)) = "N" Then
                            ' Commas are removed before they could be turned into decimal points;
                            ' for example, "1,234" becomes "1234".
                            If lo.remove_commas Then v = Replace(v, ",", "")
                            If lo.convert_comma_to_dec Then v = Replace(v, ",", ".")
                        End If
                        ' For example, with a column length of 10, a 14-character value keeps its
                        ' first 10 characters.
                        If lo.truncate_strings And collen(i) > 0 AndAlso Len(v) > collen(i) Then
                            If lo.truncate_string_report Then load_print_reportline(lo, "Row=" & lo.rows_read & ". Column " & colnames(i) & " truncated to " & collen(i) & " characters")
                            v = Left(v, collen(i))
                        End If
                        ' An empty value becomes null when nullifblank is set, and a value that
                        ' isnullstring recognises always becomes null.
                        If (v = "" And lo.nullifblank) Or isnullstring(v) Then v = Nothing
                    End If
                    vals(i) = v
                Next

                If preview Then
                    ' vals is reused for every row, so each preview row is stored as a copy.
                    preview_rows.Add(vals.Clone)
                    Continue Do
                End If

                ' Insert the row (or add it to the statement of many rows); Mode 1 updates the row
                ' when it is already there, Mode 2 only updates.
                Dim result As String = ""
                Dim is_dup As Boolean = False
                Dim sqltype As String = ""
                Dim ran As Boolean = False
                ' Mode 2 never inserts, so every row goes straight to the update.
                Dim need_update As Boolean = lo.Mode = 2
                If do_insert Then
                    sqltype = "Insert "
                    If Not lo.insert_mode Then
                        ' The prepared insert runs with vals(1..numcols) as its parameters, in
                        ' column order.
                        result = run_load_stmt(q, vals, sqlstate, Nothing)
                        ran = True
                        If result = "" Then numok = numok + 1
                    Else
                        Dim rowsql As String = ""
                        Dim parm_part As String = ""
                        ' Turns the row's values into literal SQL in rowsql, formatted by the
                        ' types in litparms.
                        load_data_gen_insert_values(db, numcols, rowsql, parm_part, stat, ca, lo.todate, vals, litparms, sqlstate)
                        ' The first row of a batch clears the buffer and records its row number,
                        ' and (except for Oracle) starts the text with the insert text.
                        If lv.insert_statement_count = 0 Then
                            lv.insert_statement.Clear()
                            lv.insert_first_row = lo.rows_read
                            If Not lv.oracle_bulk_insert Then lv.insert_statement.Append(inssql)
                        ElseIf Not lv.oracle_bulk_insert Then
                            ' Each further row is appended after a comma to the same insert text.
                            lv.insert_statement.Append(",")
                        End If
                        If lv.oracle_bulk_insert Then lv.insert_statement.Append(vbCrLf & inssql)
                        lv.insert_statement.Append(vbCrLf & rowsql)
                        lv.insert_statement_count = lv.insert_statement_count + 1
                        lv.insert_last_row = lo.rows_read
                        ' Once the batch holds insert_statement_limit rows it runs, or is written
                        ' to the script.
                        If lv.insert_statement_count >= lv.insert_statement_limit Then
                            result = run_load_insert(db, lo, lv, gen_script, scriptfile, stat, ca, sqlstate, numok)
                            ran = True
                        End If
                    End If
                    ' SQLSTATE class 23 is an integrity constraint violation, which this code
                    ' treats as a duplicate row.
                    is_dup = result <> "" And Left(sqlstate, 2) = "23"
                    ' Only a single-row insert can become an update, because a failed statement of
                    ' many rows does not say which row was the duplicate.
                    If is_dup And do_update And Not lv.bulk_insert Then
                        need_update = True
                        result = ""
                    End If
                End If
                If need_update Then
                    sqltype = "Update "
                    ' The update replaces the insert's outcome, so a failing update is recorded as
                    ' an error, not as a duplicate.
                    is_dup = False
                    ' Starts at 1 because the literal update path reports no row count, and such
                    ' rows are counted as updated.
                    Dim rows_updated As Integer = 1
                    If lo.update_mode Then
                        Dim upd As String = ""
                        result = load_data_do_update(db, numcols, colnames, pkcol, lo.rows_read, upd, Not gen_script, stat, ca, lo.todate, lo.Tname, vals, litparms, sqlstate)
                        ' In script mode the update is not run (the argument given is Not
                        ' gen_script); its text is written to the script instead.
                        If gen_script Then save_file(scriptfile, upd & get_stmt_delim(db), True, True)
                    Else
                        result = run_load_stmt(uq, vals, sqlstate, parm_xref, rows_updated)
                    End If
                    ' A row that the insert found already there counts as updated even where the
                    ' database reports no row changed (the values were the same).
                    If result = "" Then
                        ' Only in Mode 2 does an update that finds no row count as not updated,
                        ' and it is also written to the report.
                        If rows_updated = 0 And lo.Mode = 2 Then
                            numnotupd = numnotupd + 1
                            load_print_reportline(lo, "Row=" & lo.rows_read & ". Row not found for update")
                        Else
                            numupd = numupd + 1
                        End If
                    End If
                End If
                If result <> "" Then
                    ' Records the row in the duplicate or error file and its counters; "o" means
                    ' those files could not be written, and "l" stops the load with no message of
                    ' its own.
                    Dim ret As String = load_data_error(inline, data, vals, lo.rows_read, is_dup, numdup, numerr, dupx_written, errorx_written, result, errtype, False, sqltype, nsrc, numcols, lv)
                    If ret = "o" Then
                        res = "Unable to write the duplicate or error file"
                        stopped = True
                        Exit Do
                    End If
                    If ret = "l" Then
                        stopped = True
                        Exit Do
                    End If
                End If
                ' After a batch has run, whether it succeeded or not, the next row starts a new
                ' batch; any error has already been recorded above.
                If ran And lo.insert_mode Then lv.insert_statement_count = 0
                ' For example, with rows_before_commit 500 the load commits at rows 500, 1000 and
                ' so on, and the end of the load commits the rest.
                If trans_set AndAlso lo.rows_before_commit > 1 AndAlso lo.rows_read Mod lo.rows_before_commit = 0 Then db_commit(db, False)

                If lo.rows_read Mod 10 = 0 Then
                    If stat IsNot Nothing Then stat.Text = lo.rows_read & " rows processed so far"
                    ' Lets the window repaint and handle a click on the abort button once every 10
                    ' rows.
                    System.Windows.Forms.Application.DoEvents()
                    If abort Then Exit Do
                End If
            Loop

            ' The rows still waiting in a statement of many rows
            If lv.insert_statement_count > 0 And Not stopped And Not abort Then
                ' Runs the last partial batch, unless the load was stopped or aborted.
                Dim result As String = run_load_insert(db, lo, lv, gen_script, scriptfile, stat, ca, sqlstate, numok)
                If result <> "" Then load_data_error(inline, data, vals, lo.rows_read, Left(sqlstate, 2) = "23", numdup, numerr, dupx_written, errorx_written, result, errtype, False, "Insert ", nsrc, numcols, lv)
            End If

            If preview Then
                ' A preview returns here, before any commit; it has prepared and changed nothing.
                show_load_preview(colnames, numcols, preview_rows)
                procok = True
                load_rc = MsgBoxStyle.Information
                Return preview_rows.Count & " rows shown"
            End If

            ' Commit, or roll back when the load stopped at an error that asks for it
            If trans_set Then
                Dim docommit As Boolean = True
                ' A stop caused by the error handling (res is still empty) commits or rolls back
                ' by the dup_commit or err_commit option of the kind of error that caused it.
                If stopped And res = "" Then docommit = IIf(errtype = "duplicate-row ", lo.dup_commit, lo.err_commit)
                If docommit Then db_commit(db, False) Else db_rollback(db, False, False)
            End If

            ' Counts both inserted and updated rows as loaded.
            lo.rows_loaded = numok + numupd
            lo.dup_rows_written = numdup
            lo.error_rows_written = numerr
            Dim msg As String = load_msg(do_insert, do_update, numok, numupd, numdup, numerr, numnotupd, blanks, lv)
            If gen_script Then msg = "Script written to " & scriptfile & ". " & msg
            If abort Then
                msg = "Load aborted. " & msg
            ElseIf stopped Then
                If res <> "" Then
                    msg = res & ". " & msg
                Else
                    ' For example: "Load stopped after duplicate-row errors (rolled back). "
                    ' followed by the counts.
                    msg = "Load stopped after " & errtype & "errors (" & IIf(errtype = "duplicate-row ", IIf(lo.dup_commit, "committed", "rolled back"), IIf(lo.err_commit, "committed", "rolled back")) & "). " & msg
                End If
            End If
            load_print_reportline(lo, msg)
            procok = True
            ' Rejected rows, a stop or an abort show the message as a warning rather than as
            ' information.
            load_rc = IIf(numdup + numerr > 0 Or stopped Or abort, MsgBoxStyle.Exclamation, MsgBoxStyle.Information)
            res = msg
        Catch ex As Exception
            res = "Processing error at " & fname & ": " & ex.Message
            load_rc = MsgBoxStyle.Critical
            ' An exception rolls back only a transaction that this load opened.
            If trans_set Then db_rollback(db, False, False)
        Finally
            ' Undoes the column list filled in from the table, so the caller's options are left as
            ' they were.
            lo.column_spec = saved_colspec
            If q IsNot Nothing Then q.CloseQuery(fname, True)
            If uq IsNot Nothing Then uq.CloseQuery(fname, True)
            If sq IsNot Nothing Then sq.CloseQuery(fname, True)
            If ifr IsNot Nothing Then ifr.Close()
            If culture_set Then CultureReset()
            ' Ends the transaction mode opened at the start, after the commit or rollback above.
            If trans_set Then db_trans(db, False, False)
            If db IsNot Nothing AndAlso lo.identity_insert AndAlso Not preview AndAlso (db.aqt_type = "S" Or db.aqt_type = "E") Then
                SQLExecD(db, load_gen_identity(lo.Tname, "off"), True, sqlstate)
            End If
            If lo.reportx <> 0 Then
                FileClose(lo.reportx)
                lo.reportx = 0
            End If
            ' Runs on every exit from the Try, and adds its own message to res.
            Dim dlmsg As String = load_data_upload_files_to_DL()
            If dlmsg <> "" Then res = res & vbCrLf & dlmsg
            If ca IsNot Nothing Then ca.Enabled = False
            If abortbutton IsNot Nothing Then abortbutton.Enabled = False
            If stat IsNot Nothing Then stat.Text = ""
        End Try
        Return res
    End Function

    ''' <summary>A statement prepared with its parameters described, or Nothing with the error in errmsg.</summary>
    Private Function prepare_load_stmt(ByVal db As AQTDatabase, ByVal sql As String, ByRef errmsg As String) As aqtdbinterface.aqtquery
        ' The statement is prepared and its parameters described, so that run_load_stmt can read
        ' their count from Parms.
        Dim q As aqtdbinterface.aqtquery = db.dbobj.CreateQuery(-1)
        If q Is Nothing Then
            errmsg = db.dbobj.GetError()
            Return Nothing
        End If
        Dim rc As Integer = q.Prepare(sql)
        If rc = SQL_SUCCESS Or rc = SQL_SUCCESS_WITH_INFO Then rc = q.GetParmInfo()
        If rc <> SQL_SUCCESS And rc <> SQL_SUCCESS_WITH_INFO Then
            errmsg = q.GetError()
            ' The query is closed when preparing fails, so the caller gets either a usable query
            ' or Nothing.
            q.CloseQuery("load_data", True)
            Return Nothing
        End If
        Return q
    End Function

    ''' <summary>
    ''' Runs a prepared statement with one row's values (vals(1..n), or vals(xref(k)) for parameter k).
    ''' Returns "" or the error, with its SQL state; rows_affected is what the database reports.
    ''' </summary>
    Private Function run_load_stmt(ByVal q As aqtdbinterface.aqtquery, ByVal vals() As String, ByRef sqlstate As String,
                                   ByVal xref() As Short, Optional ByRef rows_affected As Integer = 0) As String
        ' One value is passed for each parameter of the prepared statement, 1-based like vals.
        Dim n As Integer = q.Parms.Count
        Dim pv(n) As String
        For k As Integer = 1 To n
            ' With a cross-reference, for example xref(1) = 3, parameter 1 takes vals(3); without
            ' one, parameter k takes vals(k).
            pv(k) = If(xref Is Nothing, vals(k), vals(xref(k)))
        Next
        sqlstate = ""
        Dim rc As Integer = q.SetParms(pv)
        If rc = SQL_SUCCESS Or rc = SQL_SUCCESS_WITH_INFO Then rc = q.Execute(False)
        ' No data found, such as an update that matches no row, is not an error.
        If rc <> SQL_SUCCESS And rc <> SQL_SUCCESS_WITH_INFO And rc <> SQL_NO_DATA_FOUND Then
            sqlstate = q.GetSQLState()
            Return q.GetError()
        End If
        ' An update that matched nothing reports 0 rows, and Mode 2 counts it as not updated.
        rows_affected = IIf(rc = SQL_NO_DATA_FOUND, 0, q.GetNumRows())
        Return ""
    End Function

    ''' <summary>
    ''' Runs (or writes to the script) the INSERT statement of the rows gathered in lv; the caller
    ''' starts the next one once an error is recorded. numok counts the rows of a statement that ran.
    ''' </summary>
    Private Function run_load_insert(ByVal db As AQTDatabase, ByVal lo As AQTLoadOptions, ByVal lv As load_runvars, ByVal gen_script As Boolean,
                                     ByVal scriptfile As String, ByVal stat As ToolStripStatusLabel, ByVal ca As Button,
                                     ByRef sqlstate As String, ByRef numok As Integer) As String
        Dim result As String = ""
        sqlstate = ""
        ' Every batch passes through here before it runs or is written to the script.
        load_data_gen_sql_oracle(lv)
        If gen_script Then
            save_file(scriptfile, lv.insert_statement.ToString & get_stmt_delim(db), True, True)
        Else
            lv.num_insert_stmts_run = lv.num_insert_stmts_run + 1
            ' The batch is run for the rows gathered in lv.
            result = load_data_run_insert(db, 0, lo.rows_read, lv, stat, ca, sqlstate)
            If result = "" Then lv.num_insert_stmts_success = lv.num_insert_stmts_success + 1
        End If
        ' In script mode the rows count as loaded once they are written to the script.
        If result = "" Then numok = numok + lv.insert_statement_count
        Return result
    End Function

    ''' <summary>The text after each statement of a script: a semicolon and a new line.</summary>
    Private Function get_stmt_delim(ByVal db As AQTDatabase) As String
        ' The same text is returned for every database.
        Return ";" & vbCrLf
    End Function

    ''' <summary>n for a load spec that is only &lt;n&gt;, else 0.</summary>
    Private Function spec_colno(ByVal spec As String) As Integer
        ' Anything shorter than "<n>" or not enclosed in angle brackets is not a single column;
        ' for example, "<>" gives 0.
        If spec Is Nothing OrElse Len(spec) < 3 OrElse Left(spec, 1) <> "<" OrElse Right(spec, 1) <> ">" Then Return 0
        Dim n As String = Mid(spec, 2, Len(spec) - 2)
        ' Only digits may remain between the brackets: "<12>" gives 12, while "<a>" and
        ' "<1>:upper" give 0.
        If n <> "" AndAlso n.Trim("0123456789".ToCharArray) = "" Then Return CInt(n)
        Return 0
    End Function

    ''' <summary>A delimited field without the string delimiters around it ("a""b" gives a"b).</summary>
    Private Function unquote_field(ByVal s As String, ByVal sdelim As String) As String
        If s Is Nothing Or sdelim = "" Then Return s
        Dim t As String = Trim(s)
        ' For example, with sdelim set to a double quote, a field holding "a""b" with its outer
        ' quotes becomes a"b.
        If Len(t) >= 2 And t.StartsWith(sdelim) And t.EndsWith(sdelim) Then
            Return Replace(Mid(t, 2, Len(t) - 2), sdelim & sdelim, sdelim)
        End If
        ' A field without the delimiters at both ends is returned as it came, untrimmed.
        Return s
    End Function

    ''' <summary>The rows a load would load, one column per target column, in the detail window.</summary>
    Private Sub show_load_preview(ByVal colnames() As String, ByVal numcols As Integer, ByVal rows As Collection)
        ' The detail grid is rebuilt from nothing, with one string column titled by each target
        ' column name.
        Dim xg As Xceed.Grid.GridControl = dbadetail.xgDetail
        xg.DataRows.Clear()
        xg.Columns.Clear()
        For i As Integer = 1 To numcols
            Dim c As New Xceed.Grid.Column("c" & i, GetType(String))
            c.Title = colnames(i)
            xg.Columns.Add(c)
        Next
        For Each r As String() In rows
            Dim dr As Xceed.Grid.DataRow = xg.DataRows.AddNew
            For i As Integer = 1 To numcols
                ' Grid cells are 0-based while the row values are 1-based.
                dr.Cells(i - 1).Value = r(i)
            Next
            dr.EndEdit()
        Next
    End Sub

End Module
