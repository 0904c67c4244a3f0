' Provides the data-load helpers. It scans delimited files, Excel sheets (through Office
' automation or the Syncfusion XlsIO library), source tables or queries to infer column types,
' builds CREATE TABLE, INSERT and UPDATE statements, runs them, and records duplicate and error
' rows. Most routines read their settings from the shared load_options object, so it must be
' filled in before table creation, type scanning or statement generation; check_load_options
' validates it. Type inference runs from get_val_datatype on each value, through the per-column
' merge in get_file_datatypes, to a DBMS-specific type from get_datatype. load_data_mult runs many
' single loads: it swaps a per-table option set into load_options for each table and puts the
' saved options back at the end of a normal run.
Imports Syncfusion.XlsIO
Imports System.Text

Module ModLoad
    Public load_files As Collection
    Public load_tables As Collection
    Public load_tables_source As Collection
    Public load_files_excel As Collection
    Public load_filename As String
    ''' <summary>
    ''' Module-level Office objects. get_load_column_types passes them ByRef to get_file_datatypes,
    ''' so whatever application, workbook and sheet that scan opens stay referenced here after it
    ''' returns.
    ''' </summary>
    Dim xw As Microsoft.Office.Interop.Excel.Workbook
    Dim xa As Microsoft.Office.Interop.Excel.Application
    Dim xs As Microsoft.Office.Interop.Excel.Worksheet
    ''' <summary>
    ''' Mode keywords used in saved load specs. load_format_mode and load_unformat_mode translate
    ''' between them and the numeric modes 0, 1 and 2.
    ''' </summary>
    Public Const LOAD_LOAD As String = "load"
    Public Const LOAD_UPDATE As String = "load-update"
    Public Const UPDATE_ As String = "update"
    ''' <summary>
    ''' Options of the load currently being run. Many routines here read it directly instead of
    ''' taking it as an argument, and load_data_mult temporarily replaces it with a per-table set.
    ''' </summary>
    Public load_options As AQTLoadOptions
    Public load_options_mult As AQTLoadOptionsMult

    ' Get the column type for a datatype found when scanning a load file
    Public Function get_datatype(ByRef db As AQTDatabase, ByRef dt As String, ByRef dl As Integer, ByRef ds As Short, ByVal increase_varchar As Boolean) As String
        ' Maps a scan type code (N, C, D, S or T, as produced by get_val_datatype), plus the
        ' maximum length and decimals, to a column type for the target database's aqt_type. Whole
        ' numbers of up to 4 digits become INTEGER and longer ones a floating or DECIMAL type; for
        ' example, dl=6, ds=0 on type O gives DOUBLE PRECISION. An unknown code returns an empty
        ' string.
        Dim result As String = ""
        Dim vc As String
        Dim vlen As Integer
        Select Case dt
            Case "N"
                If ds = 0 Then
                    If dl > 4 Then
                        Select Case db.aqt_type
                            Case "M", "P"
                                result = "DECIMAL"
                            Case "O"
                                result = "DOUBLE PRECISION"
                            Case Else
                                result = "DOUBLE"
                        End Select
                    Else
                        result = "INTEGER"
                    End If
                Else
                    ' For numbers with decimals, dl holds only the digits before the point, so the
                    ' precision is dl+ds. For example, dl=5, ds=2 gives DECIMAL(7,2), except on
                    ' types A and M, which get an unsized NUMBER or DECIMAL.
                    Select Case db.aqt_type
                        Case "A"
                            result = "NUMBER"
                        Case "M"
                            result = "DECIMAL"
                        Case Else
                            result = "DECIMAL(" & CStr(dl + ds) & "," & CStr(ds) & ")"
                    End Select
                End If
            Case "C"
                Select Case db.aqt_type
                    Case "O"
                        vc = "VARCHAR2"
                    Case Else
                        vc = "VARCHAR"
                End Select
                ' dl is ByRef, so widening it also changes the caller's variable;
                ' get_file_datatypes passes its lenlst element here. With increase_varchar, dl=20
                ' becomes CInt(30.0)=30 and gives VARCHAR(30), and dl=5 becomes CInt(7.5)=8 under
                ' round-half-to-even.
                vlen = dl
                If increase_varchar Then
                    dl = CInt(vlen * 1.5)
                End If
                result = vc & "(" & CStr(dl) & ")"
            Case "D"
                Select Case db.aqt_type
                    Case "D", "3", "4", "P"
                        result = "DATE"
                    Case "O"
                        result = "DATE"
                    Case Else
                        result = "DATETIME"
                End Select
            Case "S"
                Select Case db.aqt_type
                    Case "D", "3", "4"
                        result = "TIMESTAMP"
                    Case "O", "P"
                        result = "TIMESTAMP"
                    Case Else
                        result = "DATETIME"
                End Select
            Case "T"
                Select Case db.aqt_type
                    Case "D", "3", "4", "P"
                        result = "TIME"
                    Case "O"
                        ' On type O a time-only value is stored as text sized to the longest value
                        ' seen, not as a time type.
                        result = "VARCHAR2(" & CStr(dl) & ")"
                    Case Else
                        result = "DATETIME"
                End Select
        End Select
        Return result
    End Function

    ' Work out the datatype, length and decimals of a value
    Public Sub get_val_datatype(ByRef s As String, ByRef dtype As String, ByRef dlen As Integer, ByRef dec As Short)
        ' Classifies one text value and returns its type code, length and decimals through the
        ' ByRef arguments. Blank values and null-marker values leave all three empty or zero,
        ' which get_file_datatypes treats as giving no type information for that row.
        dtype = ""
        dlen = 0
        dec = 0
        If Trim(s) = "" Then
            Exit Sub
        End If
        If ModString.isnullstring(s) Then
            Exit Sub
        End If
        ' For numeric text, the length counts everything before the first '.', including any sign,
        ' and dec counts everything after it. For example, '-12.50' gives N, dlen=3, dec=2, and
        ' '500' gives N, dlen=3, dec=0.
        If IsNumeric(s) Then
            dtype = "N"
            Dim p As Short = CShort(InStr(s, "."))
            If p = 0 Then
                dlen = Len(s)
                dec = 0
            Else
                dlen = Len(Left(s, p - 1))
                dec = CShort(Len(Mid(s, p + 1)))
            End If
        Else
            ' Non-numeric text: a value longer than 10 characters becomes S when its first 10
            ' characters parse as a date. A shorter value that parses as a date becomes D, or T if
            ' it contains a colon. Anything else stays C with its full length as dlen.
            dtype = "C"
            dlen = Len(s)
            If Len(s) > 10 Then
                If IsDate(Left(s, 10)) Then
                    dtype = "S"
                End If
            Else
                If IsDate(s) Then
                    dtype = "D"
                    If InStr(s, ":") > 0 Then
                        dtype = "T"
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the parenthesised value list for one row and returns it through loadsql; the function
    ''' result itself is always empty. Values accepted by isaqtfile become ? markers, numbered in
    ''' order by j and recorded in the shared sql_parms_* arrays, and their parm_text lines are
    ''' gathered in parm_part. All other values are rendered inline by format_literal. With three
    ''' columns where only the second is such a value, the output has the form '(L1, ?,L3)', because
    ''' markers are followed by ',' and literals by ', '.
    ''' </summary>
    Public Function load_data_gen_insert_values(ByRef db As AQTDatabase, ByRef numcols As Short, ByRef loadsql As String, ByRef parm_part As String,
                                                ByRef stat As ToolStripStatusLabel, ByRef ca As Button,
                                                ByRef do_todate As Boolean, ByRef vals() As String, ByRef parminfo As Collection, ByRef sqlstate As String) As String
        On Error GoTo err_handler
        load_data_gen_insert_values = ""
        Dim errmsg As String
        Dim inssql As String = ""
        Dim parm_text_new As String
        Dim j As Short = 0
        parm_part = ""
        parm_text_new = ""
        Dim gotsms As Boolean = False
        Dim sparm As String = ""
        Dim i As Short
        sqlstate = ""
        inssql = "("
        j = 0
        For i = 1 To numcols
            Dim type_parm As Short = 0
            Dim dtype As String
            Dim data_type_parm As String
            If isaqtfile(vals(i)) Then
                j = j + 1
                parm_text_new = parm_text(j, vals(i), "", "")
                parm_part = concat(parm_part, parm_text_new, vbCrLf)
                inssql = inssql & "?" & IIf(i < numcols, ",", "")
                sql_parms_value(j) = vals(i)
                sql_parms_ptype(j) = ParameterDirection.Input ' default
                sql_parms_dtype(j) = ""
                sql_gotsomeparms = True
            Else
                ' The column type comes from parminfo when it has an entry at this position.
                ' Columns beyond it are treated as input parameters of type char. Only the part of
                ' parmdtype before '(' is passed on, so 'varchar(20)' becomes 'varchar'.
                If i <= parminfo.Count Then
                    type_parm = CType(parminfo(i), aqtdbinterface.aqtparminfo).parmtype
                    dtype = CType(parminfo(i), aqtdbinterface.aqtparminfo).parmdtype
                    data_type_parm = text_before(dtype, "(")
                Else
                    type_parm = ParameterDirection.Input
                    data_type_parm = "char"
                End If

                inssql = inssql & format_literal(db, vals(i), type_parm, 0, do_todate, False, False, data_type_parm, True) & IIf(i < numcols, ", ", "")
            End If
        Next i
        loadsql = inssql & ")"
        Exit Function
' On a runtime error the message is shown and loadsql keeps what it held before, because it is
' only assigned after the whole list is built.
err_handler:
        errmsg = "load_data_gen_insert"
        err_msg_simple(errmsg, Err.Description, "")
    End Function


    ''' <summary>
    ''' Executes the statement accumulated in lv.insert_statement on a new query object and returns
    ''' an empty string on success or the error text. When a cancel button is given, it is enabled
    ''' and its Tag is set to the query key. The query is closed in Finally on every path, including
    ''' the early Exit Function.
    ''' </summary>
    Public Function load_data_run_insert(ByRef db As AQTDatabase, ByRef numcols As Short, ByRef rows_read As Integer, ByRef lv As load_runvars, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByRef sqlstate As String) As String
        Dim x_select As Short
        Dim inssql As String
        Dim res As Boolean
        Dim diag As String
        Dim q As aqtdbinterface.aqtquery = Nothing
        Dim fname As String

        fname = "load_data_run_insert"
        Try
            inssql = lv.insert_statement.ToString

            load_data_run_insert = ""
            res = False
            diag = ""
            ' A missing database or database object makes the function return an empty result
            ' without executing anything.
            If db IsNot Nothing Then
                If db.dbobj IsNot Nothing Then
                    q = db.dbobj.CreateQuery(-1)
                    If q Is Nothing Then
                        res = False
                        ' If no query object can be created, the database's own error text is
                        ' returned; q stays Nothing, so Finally has nothing to close.
                        load_data_run_insert = db.dbobj.GetError()
                        Exit Function
                    End If

                    If rows_read > 10 Then
                        q.SetAsyncMode(0)
                    End If
                    If ca IsNot Nothing Then
                        ca.Enabled = True
                        ca.Tag = q.GetKey()
                    End If
                    x_select = q.ExecDirect(inssql)

                    ' Any nonzero ExecDirect result counts as a failure. A result of 1 with dodiag
                    ' on replaces the error text with the fuller diagnostic information, and the
                    ' SQLSTATE is copied into the ByRef sqlstate argument.
                    If x_select <> 0 Then
                        res = False
                        diag = q.GetError
                        If x_select = 1 And dodiag Then
                            diag = q.GetDiagInfo
                        End If
                        sqlstate = q.GetSQLState  'take a copy for the caller
                    End If
                    ' res is never set to True in this method, so the result is diag, which stays
                    ' empty when ExecDirect returned 0.
                    If res = False Then
                        load_data_run_insert = diag
                    End If
                    If load_data_run_insert <> "" And dbug Then
                        Dim rowtext As String = CType(rows_read, String)
                        ' For a multi-row statement the trace names the covered row range, such as
                        ' '101 to 150', instead of the single rows_read count.
                        If lv.insert_statement_count > 1 Then
                            rowtext = CType(lv.insert_first_row, String) & " to " & CType(lv.insert_last_row, String)
                        End If

                        mod_trace(fname, "Error procesing row=" & rowtext & "." & diag, "", "", "", "", "", "", "")
                        mod_trace(fname, "sql=", clean_text(inssql, 200), "", "", "", "", "", "")
                    End If
                End If
            End If
        Catch ex As Exception
            err_msg_simple(fname, ex.Message, "")
        Finally
            If q IsNot Nothing Then
                q.CloseQuery(fname, True)
            End If
        End Try
    End Function

    ''' <summary>
    ''' Builds, and optionally runs, an UPDATE for one row with the values written inline. Columns
    ''' whose number appears in pkcolnum(1..indnum(3)) go to the WHERE clause joined by ' and ', and
    ''' the rest go to SET joined by ', '. For example, columns a, b, c with pkcolnum(1)=1 give
    ''' 'update T set b=.., c=.. where a=..'. updatesql receives the statement with any parameter
    ''' text lines in front; upsql, without them, is what gets executed.
    ''' </summary>
    Public Function load_data_do_update(ByRef db As AQTDatabase, ByRef numcols As Short,
                                        ByRef colnames() As String,
                                        ByRef pkcolnum() As Short,
                                        ByRef rows_read As Integer,
                                        ByRef updatesql As String,
                                        ByRef runit As Boolean,
                                        ByRef stat As ToolStripStatusLabel, ByRef ca As Button,
                                        ByRef do_todate As Boolean,
                                        ByRef full_tabname As String, ByRef vals() As String, ByRef parminfo As Collection, ByRef sqlstate As String) As String
        On Error GoTo err_handler
        Dim fname As String
        Dim upsql As String
        Dim setsql As String = ""
        Dim parmtext As String
        Dim j As Short = 0
        fname = ""
        parmtext = ""
        Dim res As Boolean = False
        Dim errmsg As String = ""
        Dim wsql As String = ""
        Dim v2 As String = ""
        sqlstate = ""
        Dim nt As Short = 0
        Dim x2 As Short = 0
        Dim ok As Boolean = False
        Dim v1 As String
        Dim req_numpk As Short
        Dim type_parm As Short

        load_data_do_update = ""
        j = 0

        For nt = 1 To numcols
            ' Values accepted by isaqtfile are bound as ? parameters in the shared sql_parms_*
            ' arrays. The variable fname is reused here to collect their parm_text lines and does
            ' not hold a routine name until the error handler.
            If isaqtfile(vals(nt)) = True Then
                j = j + 1
                parmtext = parm_text(j, vals(nt), "", "")
                fname = concat(fname, parmtext, vbCrLf)
                sql_parms_value(j) = vals(nt)
                sql_parms_ptype(j) = 1
                sql_parms_dtype(j) = ""
                sql_gotsomeparms = True

                v2 = "?"
            Else
                If nt <= parminfo.Count Then
                    type_parm = CType(parminfo(nt), aqtdbinterface.aqtparminfo).parmtype
                Else
                    type_parm = ""
                End If
                v2 = format_literal(db, vals(nt), type_parm, 0, do_todate, False, False, "", False)
            End If
            v1 = colnames(nt) & "=" & v2
            ok = False
            req_numpk = indnum(3)
            ' A linear scan of the key list decides whether column nt is a key column. The key
            ' count is read from indnum(3) for every column.
            For x2 = 1 To req_numpk
                If pkcolnum(x2) = nt Then
                    ok = True
                End If
            Next x2

            If ok = True Then
                wsql = concat(wsql, v1, " and ")
            Else
                setsql = concat(setsql, v1, ", ")
            End If
        Next nt
        upsql = "update " & full_tabname & " set " & setsql & " where " & wsql
        updatesql = upsql
        If fname <> "" Then
            updatesql = fname & vbCrLf & updatesql
        End If
        ' The statement is executed only when runit is True. The error text becomes the result, so
        ' an empty result means either success or not run.
        If runit = True Then
            do_sql_new(db, upsql, opt.maxrows(db), opt.maxcol(db), Nothing, "N", res, errmsg, 0, False, stat, ca, Nothing,
                       True, False, False, False, False, Nothing, Nothing, False, False, 1, False, 1, False, False, True, False, True,
                       False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, Nothing, Nothing, Nothing, sqlstate, Nothing)
            If res = False Then
                load_data_do_update = errmsg
            End If
            If load_data_do_update <> "" And dbug Then
                mod_trace("load_data_update", "Error procesing row=" & rows_read & ". SQL is: ", upsql, "", "", "", "", "", "")
            End If
        End If
        Exit Function
err_handler:
        ' A runtime error is reported and the fixed text 'Processing error' is returned, so
        ' callers always see a nonempty result on failure.
        fname = "load_data_do_update"
        err_msg_simple(fname, Err.Description, "")
        Return "Processing error"
    End Function

    ''' <summary>
    ''' Maps the numeric load mode to its keyword: 0 to load, 1 to load-update, 2 to update. Any
    ''' other value gives an empty string.
    ''' </summary>
    Public Function load_format_mode(ByRef s As Short) As String
        Select Case s
            Case 0
                load_format_mode = LOAD_LOAD
            Case 1
                load_format_mode = LOAD_UPDATE
            Case 2
                load_format_mode = UPDATE_
            Case Else
                load_format_mode = ""
        End Select
    End Function


    ' Generate the parameter marker for a column, converting dates or numbers where the database needs it
    Public Function load_gen_parm(ByRef db As AQTDatabase, ByRef DataType As String) As String
        Dim parm_string As String
        Dim s As String
        Dim p1 As Integer
        ' Starts from a plain marker, and only two cases wrap it. With todate on and type O, DATE
        ' columns and types starting with TIMESTAMP get a conversion call around ?. On type E,
        ' numeric column types are wrapped as convert(type,?); for example, 'decimal(10,2)' gives
        ' 'convert(decimal(10,2),?)', while non-numeric types keep '?'.
        parm_string = "?"
        If load_options.todate Then
            If db.aqt_type = "O" Then  ' oracle
                If StrComp(DataType, "DATE", CompareMethod.Text) = 0 Then
                    parm_string = format_date_todate(db, "?", False)
                ElseIf DataType.StartsWith("TIMESTAMP", StringComparison.CurrentCultureIgnoreCase) Then
                    parm_string = format_date_totimestamp(db, "?", False, True)
                End If
            End If
        End If
        If db.aqt_type = "E" Then '  extended database
            s = DataType
            ' Only the base type before '(' is tested for being numeric, but the full declared
            ' type, including its length, is placed inside convert.
            p1 = InStr(s, "(")
            If p1 > 0 Then
                s = Microsoft.VisualBasic.Left(s, p1 - 1)
            End If
            If is_coltype_numeric(db, s) Then
                parm_string = "convert(" & DataType & ",?)"
            Else
                parm_string = "?"
            End If
        End If

        Return parm_string
    End Function

    ''' <summary>
    ''' Builds the summary text shown after a load, joining each enabled part with '. '. An
    ''' insert-only load of 10 rows with 2 duplicates and no errors gives 'Loaded OK=10. Dups
    ''' rejected=2. Other error=0'. The duplicate count appears only for insert-only loads, the
    ''' not-found count only for update-only loads, and the blank-line count only when it is
    ''' nonzero.
    ''' </summary>
    Public Function load_msg(ByRef do_insert As Boolean, ByRef do_update As Boolean, ByRef numok As Integer, ByRef numupd As Integer, ByRef numdup As Integer, ByRef numerr As Integer, ByRef numnotupd As Integer, ByRef blank_rows_bypassed As Integer,
                             lv As load_runvars) As String
        Dim result As String

        result = ""
        If do_insert Then
            result = "Loaded OK=" & numok
        End If
        If do_update Then
            If result <> "" Then
                result = result & ". "
            End If
            result = result & "Updated OK=" & numupd
        End If

        ' Bulk loads also report how many insert statements ran and succeeded, because one
        ' statement can carry many rows.
        If lv.bulk_insert Then
            If result <> "" Then
                result = result & ". "
            End If
            result = result & "Inserts run=" & lv.num_insert_stmts_run & ". Inserts successful=" & lv.num_insert_stmts_success
        End If

        If do_insert And Not do_update Then
            result = result & ". Dups rejected=" & numdup
        End If

        If do_update And Not do_insert Then
            result = result & ". Rows not found=" & numnotupd
        End If
        result = result & ". Other error=" & numerr
        If blank_rows_bypassed > 0 Then
            result = result & ". Blank lines ignored=" & blank_rows_bypassed
        End If
        load_msg = result
    End Function


    ''' <summary>
    ''' Inverse of load_format_mode. Matching ignores case, and an unrecognised keyword falls back
    ''' to mode 0.
    ''' </summary>
    Public Function load_unformat_mode(ByRef s As String) As Short
        Dim Mode As Short
        Mode = 0
        ' 0=insert, 1=insert+update 2=update only
        Select Case LCase(s)
            Case LOAD_LOAD
                Mode = 0
            Case LOAD_UPDATE
                Mode = 1
            Case UPDATE_
                Mode = 2
        End Select
        Return Mode
    End Function


    Public Function load_gen_insert_sql(ByRef db As AQTDatabase, ByRef source_db As AQTDatabase, ByRef numcols As Short, ByRef full_table_name As String, ByRef full_typelist() As String, ByRef numtypes As Short, ByVal colnames() As String, ByVal oracle_bulk_insert As Boolean) As String
        On Error GoTo err_handler
        Dim result As String
        Dim schema_pref As String
        Dim j As Short
        Dim colvals As String = ""
        Dim errmsg As String
        Dim frontpart As String
        Dim parmtext As String

        ' Builds the fixed front of an INSERT statement. numtypes is returned as the upper bound
        ' of full_typelist (arrays here are used from index 1), and columns past it get a plain
        ' '?' rather than a load_gen_parm marker.
        numtypes = full_typelist.Length - 1
        For j = 1 To numcols
            parmtext = "?"
            If j <= numtypes Then
                parmtext = load_gen_parm(db, full_typelist(j))
            End If
            colvals = colvals & parmtext & IIf(j < numcols, ",", "")
        Next

        ' A database-name prefix such as '<logon_database>.' is added only on type E, when the
        ' target is the same object as the source and a logon database is set.
        If Object.Equals(db, source_db) And db.aqt_type = "E" And db.logon_database <> "" Then
            schema_pref = db.logon_database & "."
        Else
            schema_pref = ""
        End If
        frontpart = ""

        ' Format col names so that special characters (like embedded space) are supported
        Dim coldef As String
        ' When the DBMS quotes identifiers with a double quote, the column list is taken verbatim
        ' from load_options.column_spec. Otherwise each name is dequoted and re-formatted through
        ' format_col_name, with ', ' between names.
        If db.dbms_char_left = """" Then
            coldef = load_options.column_spec
        Else
            coldef = ""
            For j = 1 To numcols
                coldef = coldef & format_col_name(db, dequote(colnames(j)), False, False)
                If j < numcols Then
                    coldef = coldef & ", "
                End If
            Next j
        End If

        result = "insert " & frontpart & "into " & schema_pref & full_table_name & " (" & coldef & ") values"
        ' In insert_mode the text ends at 'values', leaving the row value lists to be appended, as
        ' load_data_gen_insert_values produces them. Otherwise the ? list is included for a
        ' parameterised single-row insert.
        If load_options.insert_mode = False Then
            result = result & "(" & colvals & ")"
        End If
        ' For an Oracle multi-row insert the leading 'insert' and the ? list are dropped, giving
        ' an 'into T (cols) values' clause to repeat for each row. load_data_gen_sql_oracle later
        ' adds the surrounding statement text.
        If oracle_bulk_insert = True Then
            result = "into " & schema_pref & full_table_name & " (" & coldef & ") values"
        End If
        Return result
err_handler:
        errmsg = "load_gen_insert_sql"
        err_msg_simple(errmsg, Err.Description, "")
    End Function

    ' Wrap a multi-row insert in the Oracle 'insert all' form
    Private Sub load_data_gen_sql_oracle(ByVal lv As load_runvars)
        ' Turns the accumulated 'into ...' clauses into one statement by putting 'insert all' at
        ' the very start and 'select 1 from dual' on a new line at the end. It does nothing unless
        ' oracle_bulk_insert is set. It changes the shared StringBuilder in place, so calling it
        ' twice on one batch would add the wrapping twice.
        If lv.oracle_bulk_insert Then
            lv.insert_statement.Insert(0, "insert all")
            lv.insert_statement.Append(vbCrLf & "select 1 from dual")
        End If
    End Sub

    ' Generate SQL for update
    Public Function load_gen_upd_sql(ByRef db As AQTDatabase, ByRef numcols As Short,
                                     ByRef colnames() As String,
                                     ByRef pkcolnum() As Short,
                                     ByRef do_todate As Boolean,
                                     ByRef full_tabname As String,
                                     ByRef parm_xref() As Short, ByRef full_typelist() As String, ByRef numtypes As Short) As String
        On Error GoTo err_handler
        Dim wsql As String = ""
        Dim v1 As String
        Dim errmsg As String
        Dim bind_pk_parm As Boolean
        Dim parmno As Short = 0
        Dim i As Short
        Dim setsql As String
        Dim j As Short
        Dim npks_in_table As Short
        Dim pk_parm_base As Short = 0

        ' Builds a parameterised UPDATE and fills parm_xref so the caller knows which data column
        ' feeds each ?, in order. SET markers take positions 1 to numcols-indnum(3), a count the
        ' variable npks_in_table holds, and key markers follow. For example, with 4 columns and
        ' column 2 the only key, SET columns 1, 3 and 4 map to positions 1, 2 and 3, and the WHERE
        ' column 2 maps to position 4. With no key columns it returns an empty string.
        setsql = ""
        load_gen_upd_sql = ""
        If indnum(3) = 0 Then
            Exit Function
        End If
        npks_in_table = numcols - indnum(3)
        For i = 1 To numcols
            bind_pk_parm = False
            For j = 1 To indnum(3)
                If pkcolnum(j) = i Then
                    bind_pk_parm = True
                End If
            Next j

            ' The marker can be a conversion wrapper from load_gen_parm when a type is known for
            ' the column; columns past numtypes get a plain '?'.
            v1 = "?"
            If i <= numtypes Then
                v1 = load_gen_parm(db, full_typelist(i))
            End If
            v1 = colnames(i) & "=" & v1

            If bind_pk_parm = True Then
                pk_parm_base = pk_parm_base + 1
                parm_xref(npks_in_table + pk_parm_base) = i

                wsql = concat(wsql, v1, " and ")
            Else
                setsql = concat(setsql, v1, ", ")
                parmno = parmno + 1
                parm_xref(parmno) = i
            End If
        Next
        Return "update " & full_tabname & " set " & setsql & " where " & wsql
err_handler:
        errmsg = "load_gen_upd_sql"
        err_msg_simple(errmsg, Err.Description, "")
    End Function

    Public Function load_delim_decode(ByRef v As String) As String
        ' Turns a delimiter name into its character: 'tab', 'space' and 'semi' match in any case,
        ' and anything else is returned as typed.
        Select Case LCase(v)
            Case "tab"
                load_delim_decode = vbTab
            Case "space"
                load_delim_decode = " "
            Case "semi"
                load_delim_decode = ";"
            Case Else
                load_delim_decode = v
        End Select
        ' A value starting with '0x' is read as hex through HexToStr. If that throws, a debug
        ' message is logged and the raw text, already set by Case Else, is returned.
        If v.ToLower.StartsWith("0x") Then
            Try
                Dim hex As String = Mid(v, 3)
                load_delim_decode = HexToStr(hex)
            Catch ex As Exception
                err_msg_debug("Delimiter not a valid hex value", v, ex.Message)
            End Try
        End If
        Return load_delim_decode
    End Function


    Public Function check_load_options() As String
        Dim errmsg As String

        ' Validates the shared load_options before a load and returns the first problem found, or
        ' an empty string. F and X sources need a filename; repository files skip both the
        ' existence check and the delimiter or sheet check. Local F files need a delimiter, and X
        ' files need a sheet name. T sources need a source table, and the same database name with
        ' the same table name as the target is rejected. Q sources need query text.
        errmsg = ""
        If load_options.Tname = "" Then
            errmsg = "No table specified"
            Return errmsg
        End If

        Select Case load_options.source_type
            Case "F", "X"
                If load_options.filename = "" Then
                    errmsg = "No filename was specified"
                    Return errmsg
                End If
                If ModDocLoc.IsDLFile(load_options.filename) Then
                    errmsg = ""
                    GoTo ret
                Else
                    If fileexists(load_options.filename, True) = False Then
                        errmsg = "File " & load_options.filename & " does not exist"
                        GoTo ret
                    Else
                        If load_options.source_type = "F" Then
                            If load_options.delim = "" Then
                                errmsg = "No delimiter specified"
                                GoTo ret
                            End If
                        Else
                            If load_options.sheetname = "" Then
                                errmsg = "No Worksheet specified"
                                GoTo ret
                            End If
                        End If
                    End If
                End If
            Case "T"
                If load_options.source_tname = "" Then
                    errmsg = "No source table name was specified"
                    GoTo ret
                End If
                If load_options.dbname = load_options.source_dbname And
                        load_options.Tname = load_options.source_tname Then
                    errmsg = "Source and target tables are the same"
                    GoTo ret
                End If
            Case "Q"
                If load_options.querytext = "" Then
                    errmsg = "No query text was specified"
                    GoTo ret
                End If
        End Select
ret:

        Return errmsg
    End Function

    Public Function excel_open_file(ByRef f As String, ByRef s As String, ByRef xa As Microsoft.Office.Interop.Excel.Application, ByRef xw As Microsoft.Office.Interop.Excel.Workbook, ByRef errmsg As String, Optional ByRef xl_already_open As Boolean = False, Optional ByRef wb_already_open As Boolean = False, Optional ByVal read_only As Boolean = False) As Microsoft.Office.Interop.Excel.Worksheet
        Dim xs As Microsoft.Office.Interop.Excel.Worksheet

        Dim m As String

        ' Opens a file through Office automation in three steps: get the Excel application, open
        ' or reuse the workbook, then find the named sheet. A failure text from either of the
        ' first two steps goes into errmsg and ends the chain, leaving the result Nothing. With a
        ' blank sheet name the workbook is opened and Nothing is returned. xl_already_open and
        ' wb_already_open are filled by the helper calls and passed back to the caller.
        xs = Nothing
        m = ""
        errmsg = ""
        If f = "" Then
            errmsg = "Filename is blank"
            GoTo ret
        End If

        xa = get_excel_application(m, xl_already_open)
        If m <> "" Then
            errmsg = m
            GoTo ret
        End If
        m = excel_open_workbook(f, xa, xw, wb_already_open, read_only)
        If m <> "" Then
            errmsg = m
            GoTo ret
        End If
        If s <> "" Then
            xs = excel_open_sheet(s, xa, xw)
            If m <> "" Then
                errmsg = m
            End If

        End If

ret:
        Return xs
    End Function

    Public Function unused_excel_open_file(ByRef f As String, ByRef s As String, ByRef xa As Syncfusion.XlsIO.IApplication) As Syncfusion.XlsIO.IWorkbook
        ' Returns Nothing for any input; nothing is opened.
        Return Nothing
    End Function


    Public Sub excel_close_file(ByRef xa As Microsoft.Office.Interop.Excel.Application, ByRef xw As Microsoft.Office.Interop.Excel.Workbook, ByVal close_xl As Boolean, ByVal close_wb As Boolean)
        ' With close_xl, the workbook (if any) is closed and Excel quits. Otherwise the workbook
        ' is closed when close_wb is set, or activated, and Excel is made visible. Both references
        ' are then cleared, so callers cannot reuse them. Nothing happens when xa is Nothing, and
        ' errors are only logged at debug level.
        Try
            If xa IsNot Nothing Then
                If close_xl Then
                    If xw IsNot Nothing Then
                        xw.Close()
                    End If
                    xa.Quit()
                Else
                    If xw IsNot Nothing Then
                        If close_wb Then
                            xw.Close()
                        Else
                            xw.Activate()
                        End If
                        xa.Visible = True
                    End If
                End If
                xa = Nothing
                xw = Nothing
            End If
        Catch ex As Exception
            err_msg_debug("excel_close_file", ex.Message)
        End Try
    End Sub

    Public Function excel_open_sheet(ByRef sheetname As String, ByRef xa As Microsoft.Office.Interop.Excel.Application, ByRef xw As Microsoft.Office.Interop.Excel.Workbook) As Microsoft.Office.Interop.Excel.Worksheet
        ' Finds a sheet by name, ignoring case, and returns it or Nothing. The failure text is
        ' written to errmsg, which is not declared in this method and is not a parameter.
        Dim xs As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        excel_open_sheet = Nothing
        If dbug Then
            mod_trace("Opening Excel worksheet", sheetname)
        End If
        errmsg = ""
        For Each sh As Microsoft.Office.Interop.Excel.Worksheet In xw.Sheets
            If StrComp(sh.Name, sheetname, CompareMethod.Text) = 0 Then
                xs = sh
                Exit For
            End If
        Next
        If xs Is Nothing Then
            errmsg = "Unable to find Excel Worksheet " & sheetname
        Else
            excel_open_sheet = xs
        End If
    End Function

    Public Function excel_open_sheet(ByRef xw As Syncfusion.XlsIO.IWorkbook, ByRef sheetname As String, ByRef errormsg As String) As Syncfusion.XlsIO.IWorksheet
        ' XlsIO version of the sheet lookup, with case-insensitive name matching and the message
        ' returned through errormsg. A Nothing workbook returns Nothing with errormsg left empty,
        ' so callers must check the result as well as the message.
        Dim xs As Syncfusion.XlsIO.IWorksheet
        If dbug Then
            mod_trace("Opening Excel worksheet", sheetname)
        End If
        errormsg = ""
        If xw Is Nothing Then
            Return Nothing
        End If
        For Each xs In xw.Worksheets
            If StrComp(xs.Name, sheetname, CompareMethod.Text) = 0 Then
                Return xs
            End If
        Next
        errormsg = "Unable to find Excel Worksheet " & sheetname
        Return Nothing
    End Function


    ' Open an Excel workbook through Office
    Function excel_open_workbook(ByRef fname As String, ByRef xa As Microsoft.Office.Interop.Excel.Application, ByRef xw As Microsoft.Office.Interop.Excel.Workbook, ByRef wb_already_open As Boolean, read_only As Boolean) As String
        On Error GoTo err_handler
        ' Gets a workbook into xw through Office automation, trying the cheapest option first: the
        ' workbook already in xw, then any workbook Excel already has open with the same full
        ' name, and only then opening the file. wb_already_open is True for the first two cases.
        ' Names compare without case, and a different workbook in xw is closed first. Returns an
        ' empty string on success or an error text.
        excel_open_workbook = ""
        Dim s As Short
        wb_already_open = False
        If dbug Then
            mod_trace("Opening Excel workbook", fname, "Read-only=" & read_only)
        End If
        ' See if the open workbook is already the one we want (saves a lot of calls)
        If xw IsNot Nothing Then
            If StrComp(xw.FullName, fname, CompareMethod.Text) = 0 Then
                If dbug Then
                    mod_trace("Excel file is already open")
                End If
                wb_already_open = True
                Exit Function
            Else
                If dbug Then
                    mod_trace("Closing Excel file", xw.FullName)
                End If
                xw.Close()
                xw = Nothing
            End If
        End If

        If xa IsNot Nothing Then
            For s = 1 To xa.Workbooks.Count
                If StrComp(xa.Workbooks(s).FullName, fname, CompareMethod.Text) = 0 Then
                    If dbug Then
                        mod_trace("Linking to open excel file")
                    End If
                    xw = xa.Workbooks(s)
                    wb_already_open = True
                    Exit For
                End If
            Next
        End If
        If xw Is Nothing Then
            If dbug Then
                mod_trace("Opening Excel file")
            End If
            If read_only Then
                ' The third positional argument of Workbooks.Open is ReadOnly, so the file is
                ' opened read-only without naming the other arguments.
                xw = xa.Workbooks.Open(fname, , True)
            Else
                xw = xa.Workbooks.Open(fname)
            End If
        End If
        If xw Is Nothing Then
            excel_open_workbook = "Unable to find Excel Workbook " & fname
            If dbug Then
                mod_trace(excel_open_workbook)
            End If
        End If
        Exit Function
err_handler:
        Return "Error opening Excel Workbook " & fname & " " & Err.Description
    End Function

    ' Open a native Excel workbook (not part of Office)
    Function excel_open_workbook(ByVal fname As String, ByRef xa As Syncfusion.XlsIO.IApplication, ByRef xw As Syncfusion.XlsIO.IWorkbook, ByRef errormsg As String, xlappl As Microsoft.Office.Interop.Excel.Application, ToolStripStatusLabel1 As ToolStripStatusLabel, read_only As Boolean) As Syncfusion.XlsIO.IWorkbook
        On Error GoTo err_handler
        ' XlsIO version of the reuse-or-open steps, returning the workbook and any error through
        ' errormsg. The filename is normalised by format_filename first, and any Office workbook
        ' with that name is closed through CloseWB before XlsIO opens the file.
        errormsg = ""
        If fname = "" Then
            Return Nothing
        End If
        fname = format_filename(fname)
        If dbug Then
            mod_trace("Opening Excel workbook (native)", fname, "Read-only=" & read_only)
        End If
        If xlappl IsNot Nothing Then
            CloseWB(xlappl, fname)
        End If

        If xw IsNot Nothing Then
            ' The open workbook's path is read from the WorkbookImpl object behind Names.Parent. A
            ' matching path returns the same workbook; otherwise that workbook is closed before
            ' the new file is opened.
            Dim f As String = CType(xw.Names.Parent, Syncfusion.XlsIO.Implementation.WorkbookImpl).FullFileName
            If StrComp(f, fname, CompareMethod.Text) = 0 Then
                If dbug Then
                    mod_trace("File is already open")
                End If
                Return xw
            Else
                If dbug Then
                    mod_trace("Closing Excel workbook (native)" & f)
                End If
                xw.Close()
                xw = Nothing
            End If
        End If
        If xw Is Nothing Then
            If ToolStripStatusLabel1 IsNot Nothing Then
                ToolStripStatusLabel1.Text = "Note: opening Excel file... "
                DoEvents()
            End If
            If dbug Then
                mod_trace("File not open: opening it")
            End If

            Dim ext As String = file_ext(fname)
            ' For .xlsx files the default version is set to Excel2010 before opening. The status
            ' label is set and cleared with DoEvents around the open, so the note is painted
            ' during the call.
            If ext.ToLower.Trim = "xlsx" Then
                xa.DefaultVersion = ExcelVersion.Excel2010
            End If

            If read_only Then
                xw = xa.Workbooks.OpenReadOnly(fname)
            Else
                xw = xa.Workbooks.Open(fname)
            End If
            If ToolStripStatusLabel1 IsNot Nothing Then
                ToolStripStatusLabel1.Text = ""
                DoEvents()
            End If
        End If
        If xw Is Nothing Then
            errormsg = "Unable to open Excel Workbook " & fname
            If dbug Then
                mod_trace(errormsg)
            End If
        End If
        Return xw
err_handler:
        ' The error handler returns Nothing. A 'Value cannot be null' failure gets an extra hint
        ' line in the message.
        errormsg = "Error opening Excel Workbook " & fname & " " & Err.Description
        If Err.Description.Contains("Value cannot be null") Then
            errormsg = errormsg & vbCrLf & "This error can happen if an xlsx file has been saved as an xls file"
        End If
        If dbug Then
            mod_trace(errormsg)
        End If
        Return Nothing
    End Function


    ' List of sheets in an Excel workbook (using the native Excel object model)
    Function excel_get_sheets_in_workbook(ByVal excelFile As Syncfusion.XlsIO.IWorkbook) As Collection

        ' Lists the sheet names in the order the workbook holds them.
        Dim coll As New Collection
        Dim mysheet As Syncfusion.XlsIO.IWorksheet
        For Each mysheet In excelFile.Worksheets
            coll.Add(mysheet.Name)
        Next mysheet
        Return coll
    End Function

    Private Function load_data_error(ByVal inline As String, ByVal sqldata() As String, ByVal insert_vals() As String, ByVal rows_read As Integer, ByVal is_dup As Boolean, ByRef numdup As Integer, ByRef numerr As Integer,
                                      ByRef dupx_written As Boolean, ByRef errorx_written As Boolean, ByVal result As String, ByRef errtype As String, ByVal errcommit As Boolean,
                                      sqltype As String, numquerycols As Integer, numcols As Integer,
                                      lv As load_runvars) As String

        ' Records one failed insert or update, or a whole failed multi-row statement, in the
        ' duplicate or error file and the report, and decides whether the load stops. It returns
        ' an empty string to continue, 'o' when the duplicate or error file could not be written,
        ' and 'l' when the stop-after limit is reached, with errtype set for the caller's message.
        ' Any exception is swallowed and gives an empty string.
        Dim validate_ret As String
        load_data_error = ""
        Try
            Dim reportline As String
            Dim msg As String
            Dim linecount As Integer
            ' For table, Excel and query sources the line written is rebuilt from the row values
            ' joined by commas. For bulk inserts the whole statement text is written instead.
            If load_options.source_type = "T" Or load_options.source_type = "X" Or load_options.source_type = "Q" Then
                inline = array_tostring(sqldata, numquerycols, ",")
            End If
            If lv.bulk_insert Then
                inline = lv.insert_statement.ToString
            End If
            ' linecount is the number of rows the failed item covered, so the counters grow by the
            ' statement's row count for bulk inserts and by 1 otherwise.
            If lv.bulk_insert Then
                msg = sqltype & "error. Rows=" & lv.insert_first_row & "-" & lv.insert_last_row
                linecount = lv.insert_statement_count
            Else
                msg = sqltype & "error. Row=" & rows_read
                linecount = 1
            End If
            If is_dup Then
                numdup = numdup + linecount
                validate_ret = save_file(load_options.actual_dupfile, inline, dupx_written, False, False, opt.do_unicode.value, dupx_written, False)
                If validate_ret <> "" Then
                    load_data_error = "o"
                    Exit Function
                End If
                dupx_written = True
                reportline = msg & " duplicate row " & clean_text(clean_errmsg(result), 500)
                load_print_reportline(load_options, reportline)

                ' For bulk inserts with a limit above 1, the row count is converted to statements
                ' before it is compared with the stop-after setting. With 50 rows per statement,
                ' numdup=100 gives di=2. CInt rounds half to even, so numdup=75 gives 2 (from 1.5)
                ' and numdup=125 also gives 2 (from 2.5).
                Dim di As Integer
                If lv.bulk_insert And lv.insert_statement_limit > 1 Then
                    di = CInt(numdup / lv.insert_statement_limit)
                Else
                    di = numdup
                End If

                ' The load stops only when continuing is off and the count has reached
                ' dup_stopafter. For example, dup_stopafter=20 stops on the 20th duplicate.
                If load_options.dup_continue = False And load_options.dup_stopafter <= di Then
                    errtype = "duplicate-row "
                    errcommit = load_options.dup_commit
                    load_data_error = "l"
                    Exit Function
                End If
            Else
                numerr = numerr + linecount
                validate_ret = save_file(load_options.actual_errorfile, inline, errorx_written, False, False, opt.do_unicode.value, errorx_written, False)
                errorx_written = True
                If validate_ret <> "" Then
                    load_data_error = "o"
                    Exit Function
                End If
                reportline = msg & " error. " & clean_text(result, 500)

                load_print_reportline(load_options, reportline)
                Dim ed As Integer
                If lv.bulk_insert And lv.insert_statement_limit > 1 Then
                    ed = CInt(numerr / lv.insert_statement_limit)
                Else
                    ed = numerr
                End If
                If load_options.err_continue = False And load_options.err_stopafter <= ed Then
                    errtype = ""
                    errcommit = load_options.err_commit
                    load_data_error = "l"
                    Exit Function
                End If

                ' In debug runs, the first few failures of a load not in insert mode trace every
                ' column value with its length; Nothing values show length 0.
                If dbug And numerr < 10 And Not load_options.insert_mode Then
                    Dim insmsg As String = "Error inserting data. Data is: "
                    Dim j As Integer

                    Dim l As Integer
                    For j = 1 To numcols
                        If insert_vals(j) Is Nothing Then
                            l = 0
                        Else
                            l = Len(insert_vals(j))
                        End If
                        insmsg = insmsg & j & ",val=" & clean_text(insert_vals(j), 50) & " len=" & l & ";"
                    Next j
                    mod_trace("load_data", insmsg)
                End If
            End If
        Catch
        End Try
    End Function


    Public Function load_data_upload_files_to_DL() As String
        Dim errprefix As String
        Dim profname As String
        Dim pl As Collection

        ' Copies the report, duplicate and error files to the document repository, for each file
        ' that has a repository (DL_*) name. Pairs of local path and repository name are collected
        ' in pl, and errprefix ends up as the error file's name if set, else the duplicate's, else
        ' the report's. One save call uploads them all under the DLProfileName option. Returns an
        ' empty string, the errmsg text (which is not declared locally) or the exception message.
        Try
            pl = New Collection
            errprefix = ""
            If load_options.DL_reportfile <> "" Then
                errprefix = load_options.DL_reportfile
                pl.Add(New twovals(load_options.actual_reportfile, load_options.DL_reportfile))
            End If
            If load_options.DL_dupfile <> "" Then
                errprefix = load_options.DL_dupfile
                pl.Add(New twovals(load_options.actual_dupfile, load_options.DL_dupfile))
            End If
            If load_options.DL_errorfile <> "" Then
                errprefix = load_options.DL_errorfile
                pl.Add(New twovals(load_options.actual_errorfile, load_options.DL_errorfile))
            End If
            If errprefix <> "" Then
                profname = opt.DLProfileName.value
                DLSaveFileToRepository("", "default", profname, errprefix, "", "", "", errmsg, pl, Nothing)
                If errmsg <> "" Then
                    Return errmsg
                End If
            End If
        Catch ex As Exception

            Return ex.Message

        End Try
        Return ""
    End Function

    Public Sub load_set_default_mappings(ByVal db As AQTDatabase, ByVal loadopt As AQTLoadOptions, ByVal numcols As Integer, ByVal source_spec() As String, ByVal typelist() As String)
        Dim xt As String
        Dim xi As Integer
        Dim coltx As String
        Dim tname As String
        Dim n As Integer
        Dim bix As Short
        Try
            ' Applies type-based column functions to source specs that are a bare column reference
            ' such as '<3>'. For each of the first n entries (numcols, capped at the upper bound
            ' of typelist), the type is the lowercase base before '(' of typelist(bix); it is
            ' taken from the entry's position, not from the number inside the brackets. The
            ' colfunctions in the shared load_options are tried in order: a coltype starting with
            ' '*' must equal that base exactly, and any other coltype only has to occur inside it.
            ' The first match rewrites the entry to '<3:func>'.
            If load_options.colfunctions.Count = 0 Then
                Exit Sub
            End If

            n = numcols
            If n > UBound(typelist) Then
                n = UBound(typelist)
            End If

            For bix = 1 To n
                xt = source_spec(bix)
                If xt.StartsWith("<") And xt.EndsWith(">") Then
                    xt = Mid(xt, 2, Len(xt) - 2)
                    ' Entries that already carry a function, such as '<3:f>', are left alone
                    ' because '3:f' is not numeric.
                    If IsNumeric(xt) Then
                        xi = bix
                        coltx = text_before(typelist(xi), "(").ToLower
                        tname = ""
                        For Each cf As AQTLoadOptions.colfunction_type In load_options.colfunctions
                            If cf.coltype.StartsWith("*") Then
                                If cf.coltype.Substring(1).ToLower = coltx Then
                                    tname = cf.colfunction
                                    Exit For
                                End If
                            Else
                                If coltx.Contains(cf.coltype.ToLower) Then
                                    tname = cf.colfunction
                                    Exit For
                                End If

                            End If

                        Next
                        If tname <> "" Then
                            source_spec(bix) = "<" & xt & ":" & tname & ">"
                        End If
                    End If
                End If
            Next
        Catch

        End Try
    End Sub

    ' Print a line to the report file
    Public Sub load_print_reportline(ByVal loadopt As AQTLoadOptions, ByVal outline As String)
        ' A reportx of 0 means no report file is open yet. The first line opens actual_reportfile
        ' for output, replacing earlier content, and later lines reuse the same file number. Each
        ' call counts one line in report_rows_written.
        If loadopt.reportx = 0 Then
            loadopt.reportx = FreeFile()
            FileOpen(loadopt.reportx, loadopt.actual_reportfile, OpenMode.Output)
        End If
        PrintLine(loadopt.reportx, outline)
        loadopt.report_rows_written = loadopt.report_rows_written + 1
    End Sub

    Public Function load_gen_identity(ByVal tabname As String, ByVal offon As String) As String
        ' For example, offon 'on' gives 'set identity_insert T on'.
        load_gen_identity = "set identity_insert " & tabname & " " & offon
    End Function

    ' Generate a CREATE TABLE statement
    Private Function load_gen_table_create_old(ByRef Tname As String, ByRef source_db As AQTDatabase, ByRef target_db As AQTDatabase, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByRef xwI As Syncfusion.XlsIO.IWorkbook, ByRef procok As Boolean, load_options As AQTLoadOptions, ByRef xa As Microsoft.Office.Interop.Excel.Application, ByRef xw As Microsoft.Office.Interop.Excel.Workbook, ByRef xs As Microsoft.Office.Interop.Excel.Worksheet) As String
        ' Builds CREATE TABLE text from a source table's or query's column info, or from a scan of
        ' the load file. Column names go into the shared words array. Names come from column_spec
        ' when it is set, else from the source columns or 'ColumnN'. If the source columns cannot
        ' be read, it returns an 'Error: ...' text and sets procok to False.
        Dim dg As Short
        Dim numcols As Short
        On Error GoTo err_handler
        Dim closedp As Short
        Dim i As Short
        Dim openp As Short
        Dim ty1 As String
        Dim stmt As String
        Dim tabnam As String
        Dim flist(1) As String
        Dim target_flist() As String
        Dim funclist() As String
        Dim newcols(1) As String
        Dim k As Short
        Dim kn As Short
        Dim datanull(1) As Boolean
        Dim target_null(1) As Boolean
        Dim si As Short
        Dim sps As Collection
        Dim p As Short
        Dim dname As String
        Dim spln As String
        Dim errname As String

        load_gen_table_create_old = ""
        procok = True

        Select Case load_options.source_type
            Case "T", "Q"
                If load_options.source_type = "T" Then
                    tabnam = load_options.source_tname
                Else
                    tabnam = "(" & load_options.querytext & ")"
                End If
                dg = get_colinfo(source_db, tabnam, "", "", "", "", "", stat, ca, False, False, False, "", Nothing, False, "T", True, "", False)
                If stat IsNot Nothing Then
                    stat.Text = ""
                End If
                If dg = 0 Then
                    GoTo err_gc
                End If
                If tabinfo(dg).cols.Count = 0 Then
                    GoTo err_gc
                End If
                numcols = tabinfo(dg).cols.Count
                ReDim flist(numcols), datanull(numcols)
                load_gen_table_create_old = ""
                i = 0
                For Each cl As column_type In tabinfo(dg).cols
                    i = i + 1
                    ' An explicit type_mapping entry takes priority. Otherwise convert_coltype
                    ' translates the type between the two database groups. Types that already
                    ' carry a size are used as given, and the rest get the source length and scale
                    ' through format_col_type_new.
                    If load_options.type_mapping <> "" Then
                        ty1 = convert_coltype_from_mapping(cl.type, load_options.type_mapping)
                    Else
                        ty1 = ""
                    End If
                    If ty1 = "" Then
                        ty1 = convert_coltype(source_db.db_group, target_db.db_group, cl.type)
                    End If
                    If cl.type = "SMALLINT" Then
                        cl.len_Renamed = 3
                    End If
                    If ty1.Contains("(") Then ' passed-in type may be varchar(30), number(5,2) etc
                        flist(i) = ty1
                    Else
                        flist(i) = format_col_type_new(target_db, ty1, cl.len_Renamed, cl.dscale)
                    End If
                    datanull(i) = (cl.nulls = "Y")
                Next

            Case "F", "X"
                ' File and Excel sources are scanned for types instead; their names then default
                ' to 'ColumnN' unless a column list is given.
                get_file_datatypes(load_options.local_filename, load_options.delim, load_options.sdelim, flist, datanull, numcols, xa, xw, xs, stat, ca, xwI, load_options.xl_use_native)

        End Select

        Dim ncol As Short
        If load_options.column_spec = "" Then
            si = numcols
            ncol = numcols
            For i = 1 To ncol
                If load_options.source_type = "T" Or load_options.source_type = "Q" Then
                    Dim na As column_type
                    na = CType(tabinfo(dg).cols(i), column_type)
                    words(i) = na.Name
                Else
                    words(i) = "Column" & CStr(i)
                End If
            Next i
        Else
            ' With a column list, its entry count, not the source column count, sets how many
            ' target columns are created.
            si = splitup_line_simple(load_options.column_spec, ",", 1000, words, True, False, True, False, "", False, False, False)
            For i = 1 To si
                words(i) = remove_delim(target_db, words(i), False) ' dequote first text on col spec only
            Next i
        End If

        ' With no columns the result is empty, and procok is still True.
        If si = 0 Then
            Exit Function
        End If

        ' column_spec_types and column_null override the scanned types and nullability position by
        ' position. Empty entries keep the scanned value, and entries beyond the arrays are
        ' ignored.
        sps = splitup_line_coll(load_options.column_spec_types, ",", True, False, True, "", False, False, False, False, False)
        i = 0
        For Each st As String In sps
            i = i + 1
            If i < flist.Length Then
                If st <> "" Then
                    flist(i) = st
                End If
            End If
        Next

        sps = splitup_line_coll(load_options.column_null, ",", True, False, False, "", False, False, False, False, False)
        i = 0
        For Each sn As String In sps
            i = i + 1
            If i < datanull.Length Then
                If sn <> "" Then
                    datanull(i) = is_yes(sn)
                End If
            End If
        Next

        ReDim target_flist(si), funclist(si), target_null(si)
        ' Each target column is mapped through load_spec, whose entries are split on '^'; by
        ' default column i maps to '<i>'. The number in the first '<...>' (before any ':' function
        ' list) picks the source column whose type and nullability the target inherits, so '<2:f>'
        ' takes column 2. Entries with no valid reference stay nullable with an empty type, which
        ' becomes varchar(255) below.
        If load_options.load_spec = "" Then
            For i = 1 To si
                funclist(i) = "<" & CStr(i) & ">"
            Next i
        Else
            splitup_line_simple(load_options.load_spec, "^", si, funclist, True, True, False, False, "", False, False, False)
        End If
        For i = 1 To si
            stmt = funclist(i)
            target_flist(i) = ""
            target_null(i) = True
            openp = InStr(stmt, "<")
            If openp > 0 Then
                closedp = InStr(openp, stmt, ">")
                If closedp > 0 Then
                    dname = Mid(stmt, openp + 1, closedp - openp - 1)
                    openp = InStr(dname, ":")
                    If openp > 0 Then
                        dname = Microsoft.VisualBasic.Left(dname, openp - 1)
                    End If
                    p = CShort(Val(dname))

                    If p > 0 And p <= numcols Then
                        target_flist(i) = flist(p)
                        target_null(i) = datanull(p)
                    End If
                End If
            End If
        Next i

        If si > 0 Then
            ReDim newcols(si)
        End If

        ' Blank or purely numeric names become 'ColumnN'. A repeated name gets a counter appended
        ' and is rechecked from the start, so a third 'A' tries 'A1', finds it taken, then gets
        ' 'A2'. Retrying stops after 100 attempts.
        For i = 1 To si
            words(i) = words(i).Trim
            If words(i) = "" Or IsNumeric(words(i)) Then
                words(i) = "Column" & CStr(i)
            End If
            newcols(i) = words(i)
            k = 0
re_pt:
            k = k + 1
            For kn = 1 To i - 1
                If newcols(i) = newcols(kn) Then
                    newcols(i) = words(i) & CStr(k)
                    If k < 100 Then
                        GoTo re_pt
                    End If
                End If
            Next
        Next

        stmt = "create table " & Tname & "("
        For i = 1 To si
            If target_flist(i) = "" Then
                target_flist(i) = "varchar(255)"
            End If
            stmt = stmt & vbCrLf & vbTab & format_col_name(target_db, newcols(i), True, False) & " " & target_flist(i) & IIf(target_null(i), "", " Not Null") & IIf(i < si, ",", "")
        Next i
        stmt = stmt & ")"
        ' A tablespace clause is added with the keyword the target type uses ('in', 'tablespace'
        ' or 'on'), and other types get none. Without a tablespace, type 3 can instead get 'in
        ' database <name>'.
        If load_options.tablespace_name <> "" Then
            Select Case target_db.aqt_type
                Case "D", "3", "4"
                    spln = "in"
                Case "O"
                    spln = "tablespace"
                Case "S", "M"
                    spln = "on"
                Case Else
                    spln = ""
            End Select
            If spln <> "" Then
                stmt = stmt & vbCrLf & spln & " " & load_options.tablespace_name
            End If
        Else
            If target_db.aqt_type = "3" And load_options.database_name <> "" Then
                stmt = stmt & vbCrLf & "in database " & load_options.database_name
            End If
        End If
        load_gen_table_create_old = stmt
        Exit Function
err_gc:
        ' errmsg is not local here. A 'Warning' prefix is dropped by Mid(errmsg, 10), which
        ' removes the first nine characters, and a leading lowercase 'u' is capitalised.
        If errmsg.StartsWith("Warning") Then
            errmsg = Mid(errmsg, 10)
        End If
        If errmsg.StartsWith("u") Then
            Mid(errmsg, 1, 1) = "U"
        End If
        load_gen_table_create_old = "Error: unable to generate Create Table statement." & vbCrLf & errmsg
        procok = False

        Exit Function
err_handler:
        errname = "gen_create"
        err_msg_simple(errname, Err.Description, "")
        Exit Function
        Resume Next
    End Function

    Private Function load_gen_table_create(ByRef Tname As String, ByRef source_db As AQTDatabase, ByRef target_db As AQTDatabase,
                                           ByRef stat As ToolStripStatusLabel,
                                           ByRef ca As Button, ByRef xwI As Syncfusion.XlsIO.IWorkbook,
                                           ByRef procok As Boolean, load_options As AQTLoadOptions,
                                           ByRef xa As Microsoft.Office.Interop.Excel.Application,
                                           ByRef xw As Microsoft.Office.Interop.Excel.Workbook,
                                           ByRef xs As Microsoft.Office.Interop.Excel.Worksheet) As String
        Dim ncol2 As Integer
        On Error GoTo err_handler
        Dim closedp As Short
        Dim i As Short
        Dim openp As Short
        Dim dg As Short
        Dim ty1 As String
        Dim stmt As String
        Dim tabnam As String
        Dim flist(1) As String
        Dim target_flist() As String
        Dim funclist() As String
        Dim ncs As Short
        Dim newcols(1) As String
        Dim k As Short
        Dim kn As Short
        Dim datanull(1) As Boolean
        Dim target_null(1) As Boolean
        Dim si As Short
        Dim sps3 As Collection
        Dim p As Short
        Dim dname As String
        Dim coltabletype As String
        Dim errname As String

        ' Builds the CREATE TABLE statement for loading into a new table Tname. Names, types and
        ' nullability come first from the source: table or query column info, or a file's header
        ' and scanned sample. Then column_spec, column_spec_types and column_null override them
        ' position by position, up to the source column count ncs, and load_spec decides which
        ' source column each target column takes its type from. procok is set to False and an
        ' 'Error: ...' text is returned when no columns can be found.
        load_gen_table_create = ""
        procok = True
        ncs = 0

        Select Case load_options.source_type
            Case "T", "Q"
                If load_options.source_type = "T" Then
                    tabnam = load_options.source_tname
                Else
                    tabnam = "(" & load_options.querytext & ")"
                End If
                dg = get_colinfo(source_db, tabnam, "", "", "", "", "", stat, ca, False, False, False, "", Nothing, False, "T", True, "", False)
                If stat IsNot Nothing Then
                    stat.Text = ""
                End If
                If dg = 0 Then
                    GoTo err_gc
                End If
                If tabinfo(dg).cols.Count = 0 Then
                    GoTo err_gc
                End If
                ncs = tabinfo(dg).cols.Count
                ReDim newcols(ncs), flist(ncs), datanull(ncs)
                load_gen_table_create = ""
                i = 0
                For Each cl As column_type In tabinfo(dg).cols
                    i = i + 1
                    If load_options.type_mapping <> "" Then
                        ty1 = convert_coltype_from_mapping(cl.type, load_options.type_mapping)
                    Else
                        ty1 = ""
                    End If
                    If ty1 = "" Then
                        ty1 = convert_coltype(source_db.db_group, target_db.db_group, cl.type)
                    End If
                    If cl.type = "SMALLINT" Then
                        cl.len_Renamed = 3
                    End If
                    If ty1.Contains("(") Then ' passed-in type may be varchar(30), number(5,2) etc
                        flist(i) = ty1
                    Else
                        flist(i) = format_col_type_new(target_db, ty1, cl.len_Renamed, cl.dscale)
                    End If
                    datanull(i) = (cl.nulls = "Y")
                    newcols(i) = cl.Name
                Next

            Case "F", "X"
                Dim sps1 As Collection = Nothing
                Dim sps2 As Collection = Nothing
                ncs = 0
                ' With a header row, names come from the first line of the file or sheet. The data
                ' is scanned for types only when no types were typed in or no header names were
                ' found. If there were no names either, the scan's column count gives 'Column1' to
                ' 'ColumnN'.
                If load_options.fileheader Then
                    If load_options.source_type = "F" Then
                        Load_Colnames_Fromfile(load_options.local_filename, 1, load_options.delim, load_options.sdelim, True, sps1, sps2)
                    ElseIf load_options.source_type = "X" Then
                        Load_Colnames_FromExcel(load_options.local_filename, load_options.sheetname, True, True, load_options.xl_use_native, load_options.xl_readonly, 1, sps1, sps2, xa, xw, xs, stat, ca, xwI)
                    End If
                    ncs = sps1.Count
                End If
                If load_options.column_spec_types = "" Or ncs = 0 Then
                    get_file_datatypes(load_options.local_filename, load_options.delim, load_options.sdelim, flist, datanull, ncol2, xa, xw, xs, stat, ca, xwI, load_options.xl_use_native)
                    If ncs = 0 Then
                        ncs = ncol2
                        sps1 = New Collection
                        For i = 1 To ncs
                            sps1.Add("Column" & CStr(i))
                        Next
                    End If
                End If

                If ncs = 0 Then
                    ' no data on file - try using entered column list
                    sps3 = splitup_line_coll(load_options.column_spec, ",", True, True, False, "", False, False, False, False, False)
                    ncs = sps3.Count
                    For i = 1 To ncs
                        sps1.Add(sps3(i))
                    Next
                End If
                If ncs = 0 Then
                    ' The errmsg set here is what the err_gc block puts into the returned message.
                    errmsg = "Cannot determine columns for table: input file may be empty"
                    GoTo err_gc
                End If
                ReDim newcols(ncs)
                For i = 1 To ncs
                    newcols(i) = CStr(sps1(i))
                Next
        End Select
        si = ncs

        ' Optionally map the column names from file columns
        Dim ncnt As Short
        ' column_spec renames existing columns but never adds columns beyond ncs.
        If load_options.column_spec <> "" Then
            sps3 = splitup_line_coll(load_options.column_spec, ",", True, True, False, "", False, False, False, False, False)
            ncnt = sps3.Count
            For i = 1 To ncnt
                If i <= ncs Then
                    newcols(i) = remove_delim(target_db, CStr(sps3(i)), False) ' dequote first text on col spec only
                End If
            Next i
        End If

        ' Optionally change the datatypes (if not specified, take from the sample values in the load file)
        If flist.Length < ncs Then
            ' flist can still be its initial two-element array when the scan was skipped, so it is
            ' grown to hold ncs entries before the typed-in types are stored.
            ReDim Preserve flist(ncs)
        End If
        If load_options.column_spec_types <> "" Then
            sps3 = splitup_line_coll(load_options.column_spec_types, ",", True, False, True, "", False, False, False, False, False)
            ncnt = sps3.Count
            For i = 1 To ncnt
                If i <= ncs Then
                    flist(i) = CStr(sps3(i))
                End If
            Next i
        End If

        ' Optionally specify which columns are Null (if not specified, take from the column sample in the file parse)
        If datanull.Length < ncs Then
            ' Same growth for the nullability array, which keeps any values already scanned.
            ReDim Preserve datanull(ncs)
        End If
        If load_options.column_null <> "" Then
            sps3 = splitup_line_coll(load_options.column_null, ",", True, False, False, "", False, False, False, False, False)
            ncnt = sps3.Count
            For i = 1 To ncnt
                If i <= ncs Then
                    datanull(i) = is_yes(CStr(sps3(i)))
                End If
            Next i
        End If

        ReDim target_flist(si), funclist(si), target_null(si)
        If load_options.load_spec = "" Then
            For i = 1 To si
                funclist(i) = "<" & CStr(i) & ">"
            Next i
        Else
            splitup_line_simple(load_options.load_spec, "^", si, funclist, True, True, False, False, "", False, False, False)
        End If
        For i = 1 To si
            stmt = funclist(i)
            target_flist(i) = ""
            target_null(i) = True
            openp = InStr(stmt, "<")
            If openp > 0 Then
                closedp = InStr(openp, stmt, ">")
                If closedp > 0 Then
                    dname = Mid(stmt, openp + 1, closedp - openp - 1)
                    openp = InStr(dname, ":")
                    If openp > 0 Then
                        dname = Microsoft.VisualBasic.Left(dname, openp - 1)
                    End If
                    p = CShort(Val(dname))

                    If p > 0 And p <= ncs Then
                        target_flist(i) = flist(p)
                        target_null(i) = datanull(p)
                    End If
                End If
            End If
        Next i

        If si > ncs Then
            ReDim Preserve newcols(si)
        End If
        For i = 1 To si
            If newcols(i) IsNot Nothing Then
                newcols(i) = newcols(i).Trim
            End If
            If newcols(i) = "" Or IsNumeric(newcols(i)) Then
                newcols(i) = "Column" & CStr(i)
            End If
            ' Duplicates are renamed from the trimmed base name kept in basen, so a third 'A'
            ' becomes 'A2' after 'A1' is found taken.
            Dim basen As String = newcols(i)
            k = 0
re_pt:
            k = k + 1
            For kn = 1 To i - 1
                If newcols(i) = newcols(kn) Then
                    newcols(i) = basen & CStr(k)
                    If k < 100 Then
                        GoTo re_pt
                    End If
                End If
            Next
        Next

        stmt = "create table " & Tname & "("
        For i = 1 To si
            If target_flist(i) = "" Then
                ' Columns with no known type default to 255-character text, using VARCHAR2 on type
                ' O.
                If target_db.aqt_type = "O" Then
                    target_flist(i) = "varchar2(255)"
                Else
                    target_flist(i) = "varchar(255)"
                End If
            End If
            stmt = stmt & vbCrLf & vbTab & format_col_name(target_db, newcols(i), True, False) & " " & target_flist(i) & IIf(target_null(i), "", " Not Null") & IIf(i < si, ",", "")
        Next i
        stmt = stmt & ")"
        If load_options.tablespace_name <> "" Then
            Select Case target_db.aqt_type
                Case "D", "3", "4"
                    coltabletype = "in"
                Case "O"
                    coltabletype = "tablespace"
                Case "S", "M"
                    coltabletype = "on"
                Case Else
                    coltabletype = ""
            End Select
            If coltabletype <> "" Then
                stmt = stmt & vbCrLf & coltabletype & " " & load_options.tablespace_name
            End If
        Else
            If target_db.aqt_type = "3" And load_options.database_name <> "" Then
                stmt = stmt & vbCrLf & "in database " & load_options.database_name
            End If
        End If
        load_gen_table_create = stmt
        Exit Function
err_gc:
        If errmsg.StartsWith("Warning") Then
            errmsg = Mid(errmsg, 10)
        End If
        If errmsg.StartsWith("u") Then
            Mid(errmsg, 1, 1) = "U"
        End If
        load_gen_table_create = "Error: unable to generate Create Table statement." & vbCrLf & errmsg
        procok = False

        Exit Function
err_handler:
        errname = "gen_create"
        err_msg_simple(errname, Err.Description, "")
        Exit Function
        Resume Next
    End Function

    ' Get the data types of the load columns. Returns False if the source table columns could not be read
    Public Function get_load_column_types(ByVal source_db As AQTDatabase, ByVal target_db As AQTDatabase,
                                          ByRef coltypes() As String, ByRef colnull() As Boolean,
                                          ByRef xwI As Syncfusion.XlsIO.IWorkbook,
                                          ByRef numcols_source As Short,
                                          stat As ToolStripStatusLabel, ca As Button) As Boolean

        ' Fills coltypes and colnull (from index 1) and numcols_source for the configured source
        ' without creating anything. For T and Q the source columns come from get_colinfo and are
        ' converted to target types as in table creation; if they cannot be read, the result is
        ' False. File and Excel sources are scanned by get_file_datatypes using the module-level
        ' Office objects, and these paths always return True.
        Dim di As Short = 0
        Dim dg As Short
        Dim ty1 As String
        Dim tabnam As String

        Select Case load_options.source_type
            Case "T", "Q"
                If load_options.source_type = "T" Then
                    tabnam = load_options.source_tname
                Else
                    tabnam = "(" & load_options.querytext & ")"
                End If

                dg = get_colinfo(source_db, tabnam, "", "", "", "", "", stat, ca, False, False, False, "", Nothing, False, "T", True, "", False)

                If stat IsNot Nothing Then
                    stat.Text = ""
                End If
                If dg = 0 Then
                    Return False
                End If
                If tabinfo(dg).cols.Count = 0 Then
                    Return False
                End If
                numcols_source = tabinfo(dg).cols.Count
                ReDim coltypes(numcols_source), colnull(numcols_source)
                di = 0
                For Each cc As column_type In tabinfo(dg).cols
                    di = di + 1
                    If load_options.type_mapping <> "" Then
                        ty1 = convert_coltype_from_mapping(cc.type, load_options.type_mapping)
                    Else
                        ty1 = ""
                    End If
                    If ty1 = "" Then
                        ty1 = convert_coltype(source_db.db_group, target_db.db_group, cc.type)
                    End If
                    ' If reading SMALLINT from Oracle, need at least 3 digits
                    If cc.type = "SMALLINT" Then
                        cc.len_Renamed = 3
                    End If
                    If ty1.Contains("(") Then ' passed-in type may be varchar(30), number(5,2) etc
                        coltypes(di) = ty1
                    Else
                        coltypes(di) = format_col_type_new(target_db, ty1, cc.len_Renamed, cc.dscale)
                    End If
                    colnull(di) = (cc.nulls = "Y")
                Next
            Case "F", "X"
                get_file_datatypes(load_options.filename, load_options.delim, load_options.sdelim, coltypes, colnull, numcols_source, xa, xw, xs, stat, ca, xwI, load_options.xl_use_native)
        End Select
        get_load_column_types = True
    End Function

    Private Sub get_file_datatypes(ByRef fname As String, ByVal delim As String, ByRef sdelim As String, ByRef DataType() As String, ByRef DataNull() As Boolean, ByRef numcols As Short,
                                     ByRef xa As Microsoft.Office.Interop.Excel.Application, ByRef xw As Microsoft.Office.Interop.Excel.Workbook, ByRef xs As Microsoft.Office.Interop.Excel.Worksheet,
                                    ByRef stat As ToolStripStatusLabel, ByRef ca As Button, Optional ByRef xwI As Syncfusion.XlsIO.IWorkbook = Nothing, Optional xlnative As Boolean = False)
        Dim stline As String
        Dim rowno As Integer
        Dim i As Short
        Dim dtype As String
        Dim dlen As Integer
        Dim dec As Short
        Dim flds(1) As String
        Dim typelst() As String
        Dim lenlst() As Integer
        Dim speclst(1) As Short
        ReDim lenlst(1)
        ReDim typelst(1)
        Dim startrow As Integer
        Dim endrow As Integer
        Dim startcol As Short
        Dim endcol As Short
        Dim res As Boolean
        Dim xsI As Syncfusion.XlsIO.IWorksheet
        Dim oksofar As Boolean
        Dim numrows As Integer
        Dim n As Short
        Dim filetext As String = ""
        Dim ifr As System.IO.StreamReader = Nothing
        Dim errname As String
        ' Infers each column's type, maximum length, decimals and nullability by reading sample
        ' rows from a delimited file or an Excel sheet. The results come back in DataType,
        ' DataNull and numcols, from index 1. A value's type code replaces the column's type only
        ' when the column is still untyped or the value is character. So one text value makes the
        ' whole column character, while numeric, date or timestamp values never change a type
        ' already set.
        stline = ""
        res = False
        rowno = 0
        i = 0
        dtype = ""
        dlen = 0
        dec = 0
        startrow = 0
        startcol = 0
        endrow = 0
        endcol = 0
        xsI = Nothing
        ReDim typelst(1)
        On Error GoTo err_handler
        If delim = "" Then
            delim = ","
        End If
        delim = load_delim_decode(delim)
        If fname = "" Then
            Exit Sub
        End If

        ' A create_scan_rows of -1 means use the saved setting, with defaults of 1000 rows for
        ' files and 100 for Excel. A value of 0 means scan every row.
        numrows = load_options.create_scan_rows
        If numrows = -1 Then
            If load_options.source_type = "F" Then
                numrows = Get_Setting("Settings", "LoadFileScan", 1000, False, False)
            Else
                numrows = Get_Setting("Settings", "LoadXLScan", 100, False, False)
            End If
        End If
        ' For a repository file, DLGetFileFromRepository returns a local path. When it also fills
        ' filetext, the scan is skipped.
        If ModDocLoc.IsDLFile(fname) Then
            fname = ModDocLoc.DLGetFileFromRepository(fname, filetext, False)
            If filetext <> "" Then
                Exit Sub
            End If
        End If
        If fileexists(fname, True) = False Then
            Exit Sub
        End If

        Dim lastcell As Object
        If load_options.source_type = "F" Then
            ifr = New System.IO.StreamReader(fname, True)
        Else
            CultureSet()
            res = True
            If xlnative Then
                xsI = excel_open_sheet(xwI, load_options.sheetname, filetext)
                If filetext <> "" Then
                    GoTo err_open
                End If
            Else
                xs = excel_open_file(load_options.local_filename, load_options.sheetname, xa, xw, filetext, False, False, load_options.xl_readonly)
                If filetext <> "" Then
                    GoTo err_open
                End If
            End If

            startrow = load_options.xl_start_row
            startcol = load_options.xl_start_col
            endrow = load_options.xl_end_row
            endcol = load_options.xl_end_col
            ' If any of the four range bounds is 0, the whole used range, from A1 to the last used
            ' cell, is scanned instead.
            If startrow = 0 Or startcol = 0 Or endrow = 0 Or endcol = 0 Then
                startrow = 1
                startcol = 1
                If xlnative Then
                    endrow = xsI.Range.LastRow
                    endcol = xsI.Range.LastColumn
                Else
                    lastcell = xs.Cells.SpecialCells(Microsoft.Office.Interop.Excel.XlCellType.xlCellTypeLastCell)
                    endrow = lastcell.row
                    endcol = lastcell.Column
                End If

                If endrow = 0 Then
                    endrow = 1
                End If
                If endcol = 0 Then
                    endcol = 1
                End If
            End If

            numcols = endcol - startcol + 1
        End If

        rowno = 0
        Module1.abort = False
        If ca IsNot Nothing Then
            ca.Enabled = True
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        oksofar = True
        Do
            If load_options.source_type = "F" Then
                If ifr.EndOfStream Then
                    Exit Do
                End If
                stline = ifr.ReadLine()
                If rowno = 0 Then
                    ' The first line's delimiter count gives the initial column count used to size
                    ' the arrays. After the first split it is replaced by the number of fields
                    ' splitup_line_simple returned, which can differ from the raw delimiter count.
                    numcols = count_char(stline, delim) + 1
                End If
            Else
                ' The Excel loop checks before advancing, so rows startrow to endrow are read
                ' inclusively. For example, startrow=1 and endrow=3 reads rows 1, 2 and 3, then
                ' stops when rowno reaches 3.
                If (rowno + startrow - 1) >= endrow Then
                    Exit Do
                End If
            End If

            If rowno = 0 Then
                ' The arrays are sized once, on the first row; lengths start at 1, decimals at 0
                ' and nullability at False.
                ReDim flds(numcols), typelst(numcols), lenlst(numcols), speclst(numcols), DataType(numcols), DataNull(numcols)
                For i = 1 To numcols
                    typelst(i) = ""
                    lenlst(i) = 1
                    speclst(i) = 0
                    DataNull(i) = False
                Next i
            End If
            rowno = rowno + 1

            ' Every 10 rows the status text is updated and the UI pumped, so the cancel button can
            ' set abort, which ends the scan early.
            If rowno Mod 10 = 0 Then
                If stat IsNot Nothing Then
                    stat.Text = "Scanning file for information on data types. " & rowno & " rows processed so far"
                End If
                System.Windows.Forms.Application.DoEvents()
                If abort Then
                    Exit Do
                End If
            End If

            If load_options.source_type = "F" Then
                n = splitup_line_simple(stline, delim, numcols, flds, False, True, False, False, sdelim, False, False, False)
                If rowno = 1 Then
                    numcols = n
                End If

                ' Once more than numrows rows have been read, the loop ends before that row is
                ' typed and oksofar is cleared. For example, numrows=1000 types rows 1 to 1000,
                ' and the header row counts toward that number. The character lengths are then
                ' widened by get_datatype.
                If rowno > numrows And numrows <> 0 Then
                    oksofar = False
                    Exit Do
                End If
            Else
                If xlnative Then
                    For i = 1 To numcols
                        Dim v As String = xsI.Range(rowno + startrow - 1, i + startcol - 1).Value
                        If v Is Nothing Then
                            flds(i) = Nothing
                        Else
                            flds(i) = v.ToString
                        End If
                    Next
                    If rowno > numrows And numrows <> 0 Then
                        oksofar = False
                        Exit Do
                    End If
                Else
                    For i = 1 To numcols
                        Dim v As Object
                        v = xs.Cells(rowno + startrow - 1, i + startcol - 1).text
                        If v Is Nothing Then
                            flds(i) = Nothing
                        Else
                            flds(i) = v.ToString
                        End If
                    Next
                    If rowno > numrows And numrows <> 0 Then
                        oksofar = False
                        Exit Do
                    End If
                End If
            End If

            ' The header row and rows before startrow are read but excluded from typing. With
            ' ignoreblank, a row whose values are all empty after removing the string delimiter
            ' (and right-trimming, if set) is skipped too.
            If load_options.fileheader = True And rowno = 1 Then
                Continue Do
            End If
            If rowno < load_options.startrow Then
                Continue Do
            End If

            If load_options.ignoreblank Then
                Dim allblank As Boolean
                allblank = True
                For i = 1 To numcols
                    Dim s1 As String = removechar(flds(i), load_options.sdelim, False)
                    If s1 Is Nothing Or isnullstring(s1) Then
                        s1 = ""
                    End If
                    If load_options.right_trim_strings = True Then
                        s1 = RTrim(s1)
                    End If
                    If s1 <> "" Then
                        allblank = False
                    End If
                Next
                If allblank = True Then
                    Continue Do
                End If
            End If
            For i = 1 To numcols
                get_val_datatype(flds(i), dtype, dlen, dec)
                If dtype <> "" Then
                    If typelst(i) = "" Then
                        typelst(i) = dtype
                    Else
                        Select Case dtype
                            Case "N"
                                ' keep existing type - don't set type = Numeric
                            Case "C"
                                ' Character type overrides numerics and dates
                                typelst(i) = "C"
                            Case "D"
                                ' don't overwrite character or dates types with numeric
                        End Select
                    End If
                End If
                ' Length and decimals keep their maxima across rows independently of the type
                ' code.
                If dlen > lenlst(i) Then
                    lenlst(i) = dlen
                End If
                If dec > speclst(i) Then
                    speclst(i) = dec
                End If

                If load_options.right_trim_strings = True Then
                    flds(i) = RTrim(flds(i))
                End If
                ' A column becomes nullable when any sampled value is a null marker, or blank with
                ' nullifblank set. Nothing sets it back to False once it is True.
                If flds(i) = "" Then
                    If load_options.nullifblank Then
                        DataNull(i) = True
                    End If
                Else
                    If ModString.isnullstring(flds(i)) Then
                        DataNull(i) = True
                    End If
                End If
            Next
        Loop

        ' Columns with no typed value default to 8-character text. get_datatype is asked to widen
        ' character lengths by half when the scan stopped at the row limit, and because it takes
        ' the length ByRef, lenlst is widened too.
        ReDim DataType(numcols)
        For i = 1 To numcols
            If typelst(i) = "" Then
                typelst(i) = "C"
                lenlst(i) = 8
            End If
            DataType(i) = get_datatype(load_options.db, typelst(i), lenlst(i), speclst(i), oksofar = False)
        Next

' Runs on success and on both error paths. It closes the file reader, clears the status text,
' disables cancel, and resets the culture only when CultureSet was called for an Excel source.
cleanup:
        On Error Resume Next
        If ifr IsNot Nothing Then
            ifr.Close()
        End If
        If stat IsNot Nothing Then
            stat.Text = ""
        End If
        If ca IsNot Nothing Then
            ca.Enabled = False
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        If res Then
            CultureReset()
        End If
        Exit Sub
err_handler:
        errname = "get_file_datatypes"
        err_msg_simple(errname, Err.Description, "")
        GoTo cleanup
err_open:
        err_msg(filetext)
        GoTo cleanup
    End Sub

    Public Sub load_open_excel(ByRef export_options As ModExport.export_options_type, ByRef xa As Microsoft.Office.Interop.Excel.Application, ByRef xw As Microsoft.Office.Interop.Excel.Workbook, ByRef xs As Microsoft.Office.Interop.Excel.Worksheet)
        Dim s As Short
        Dim m As String = ""

        ' Opens or reuses the workbook named in export_options through Office automation and
        ' selects the sheet. On Error Resume Next lets each later step run even after an earlier
        ' one fails. xlalreadyopen is set to True only while xlfirsttime is still True, on the
        ' first call.
        On Error Resume Next
        xa = Nothing
        xa = get_excel_application(m, False)
        If m <> "" Then
            err_msg(m)
            GoTo err_gc
        End If
        If xlfirsttime Then
            xlalreadyopen = True
        End If
        If dbug Then
            mod_trace("Excel already active")
        End If
        xlfirsttime = False

        ' A workbook in xw with a different name is closed. An open workbook with the same name is
        ' then reused, and only if none is found is the file opened.
        If xw IsNot Nothing Then
            If StrComp(xw.FullName, export_options.filename, CompareMethod.Text) <> 0 Then
                If dbug Then
                    mod_trace("Closing Excel file", xw.FullName)
                End If
                xw.Close()
                xw = Nothing
            End If
        End If
        ' check workbook
        For s = 1 To xa.Workbooks.Count
            If StrComp(xa.Workbooks(s).FullName, export_options.filename, CompareMethod.Text) = 0 Then
                If dbug Then
                    mod_trace("Linking to open excel file", export_options.filename)
                End If
                xw = xa.Workbooks(s)

                Exit For
            End If
        Next

        If xw Is Nothing Then
            If dbug Then
                mod_trace("Opening excel file", export_options.filename)
            End If
            xw = xa.Workbooks.Open(export_options.filename)
        End If
        ' With no sheet name, the active sheet is used. A named sheet is renamed to
        ' export_options.sheetname whenever its name differs.
        If export_options.sheetname <> "" Then
            For Each xs In xw.Sheets
                If StrComp(xs.Name, export_options.sheetname, CompareMethod.Text) = 0 Then
                    Exit For
                End If
            Next
        Else
            xs = xw.ActiveSheet
        End If
        If xs Is Nothing Then
            errmsg = "Unable to find sheet"
        End If
        If export_options.sheetname <> "" And export_options.sheetname <> xs.Name Then
            xs.Name = export_options.sheetname
        End If
err_gc:
    End Sub

    Public Function unused_load_set_options(ByVal load_options As AQTLoadOptions, ByVal s As String) As String
        On Error GoTo err_handler
        Dim i As Short = 0
        Dim n As String = ""
        Dim v As String = ""

        ' Parses a saved '--aqt load,key=value,...' spec into the load_options parameter, which
        ' shadows the shared object, after resetting it to defaults. Mid(s, 12) skips the
        ' 10-character prefix and its comma. The rest is split on commas into the shared words
        ' array, and each item is split at '='. An unknown key does not stop parsing; its name is
        ' returned, and the last unknown key wins.
        unused_load_set_options = ""
        If Microsoft.VisualBasic.Left(s, 10) = "--aqt load" Then
            s = Mid(s, 12)
        Else
            Return "Not an AQT load spec"
        End If
        load_options.SetDefaults()
        splitup_line(s, ",", True, True)

        For i = 1 To words_count
            split_two(words(i), "=", n, v, True)
            Select Case n
                Case "dbs"
                    load_options.dbname = v
                Case "tab"
                    load_options.Tname = v
                Case "tabcols"
                    load_options.column_spec = removebrak(v)
                Case "tabcols_types"
                    load_options.column_spec_types = removebrak(v)
                Case "tabcols_lens"
                Case "tabcols_nulls"
                    load_options.column_null = removebrak(v)
                Case "nullifblank"
                    load_options.nullifblank = LCase(v) <> "n"
                Case "todate"
                    load_options.todate = LCase(v) <> "n"
                Case "source"
                    Select Case v
                        Case "file"
                            load_options.source_type = "F"
                        Case "excel"
                            load_options.source_type = "X"
                        Case "table"
                            load_options.source_type = "T"
                        Case "query"
                            load_options.source_type = "Q"
                    End Select
                Case "loadcols"
                    load_options.load_spec = removebrak(v)
                Case "loadcols_names"
                    load_options.load_spec_names = removebrak(v)
                Case "loadcols_types"
                    load_options.load_spec_types = removebrak(v)
                Case "filename"
                    load_options.filename = v
                    load_options.local_filename = v
                Case "fileheader"
                    ' 'y'/'n' flags compare without case and any text other than 'y' means off,
                    ' while keys such as dupcont and errcommit go through CBool and need
                    ' True/False text.
                    load_options.fileheader = StrComp(v, "y", CompareMethod.Text) = 0
                Case "ignoreblank"
                    load_options.ignoreblank = StrComp(v, "y", CompareMethod.Text) = 0
                Case "sdelim"
                    load_options.sdelim = batch_delim_decode(v)
                Case "fromtab"
                    load_options.source_tname = v
                Case "fromdbs"
                    load_options.source_dbname = v
                Case "sheet"
                    load_options.sheetname = v
                Case "startrow"
                    load_options.startrow = CType(Val(v), Integer)
                Case "numrows"
                    load_options.numrows = CType(Val(v), Integer)
                Case "dupfile"
                    If v <> "" Then
                        load_options.dupfile = v
                    End If
                Case "errorfile"
                    If v <> "" Then
                        load_options.errorfile = v
                    End If
                Case "reportfile"
                    If v <> "" Then
                        load_options.reportfile = v
                    End If

                Case "dupcont"
                    load_options.dup_continue = CBool(v)
                Case "dupstopafter"
                    load_options.dup_stopafter = CType(Val(v), Integer)
                Case "dupcommit"
                    load_options.dup_commit = CBool(v)
                Case "errcont"
                    load_options.err_continue = CType(v, Short)
                Case "errstopafter"
                    load_options.err_stopafter = CType(Val(v), Integer)
                Case "errcommit"
                    load_options.err_commit = CBool(v)
                Case "xl_srow"
                    load_options.xl_start_row = CType(Val(v), Integer)
                Case "xl_scol"
                    load_options.xl_start_col = CType(Val(v), Short)
                Case "xl_erow"
                    load_options.xl_end_row = CType(Val(v), Integer)
                Case "xl_ecol"
                    load_options.xl_end_col = CType(Val(v), Short)
                Case "querytext"
                    ' '&dquote.' is the escape unused_load_save_settings writes for a double
                    ' quote, so query text survives a save and reload.
                    v = Replace(v, "&dquote.", """")
                    load_options.querytext = v
                Case "commitrows"
                    load_options.rows_before_commit = CType(Val(v), Integer)
                Case "delim"
                    load_options.delim = batch_delim_decode(v)
                Case "tabcreate"
                    load_options.create_table = StrComp(v, "y", CompareMethod.Text) = 0
                Case "tabprompt"
                    load_options.create_table_prompt = StrComp(v, "y", CompareMethod.Text) = 0
                Case "tabspace"
                    load_options.tablespace_name = v
                Case "tabdrop"
                    load_options.drop_table = StrComp(v, "y", CompareMethod.Text) = 0
                Case "imode"
                    load_options.insert_mode = StrComp(v, "y", CompareMethod.Text) = 0
                Case "umode"
                    load_options.update_mode = StrComp(v, "y", CompareMethod.Text) = 0
                Case "script"
                    load_options.gen_script = StrComp(v, "y", CompareMethod.Text) = 0
                Case "del"
                    load_options.delete_contents = StrComp(v, "y", CompareMethod.Text) = 0
                Case "mode"
                    load_options.Mode = load_unformat_mode(v)
                Case "pk"
                    load_options.update_pk = removebrak(v)
                Case "ident"
                    load_options.identity_insert = is_yes(v)
                Case Else
                    unused_load_set_options = "Unknown parameter: " & n
            End Select
        Next
        Exit Function

err_handler:
        v = "load_set_options"
        err_msg_simple(v, Err.Description, "")
    End Function


    Public Function unused_load_save_settings() As String
        Dim res As String
        ' Serialises the shared load_options into the same '--aqt load' spec format. Many settings
        ' are written only when they differ from their defaults: dupstopafter and errstopafter
        ' only when not 20, commitrows only when not 1, and the duplicate, error and report paths
        ' only when they differ from the load_dups, load_errors and load_report CSV names under
        ' opt.defdir. List values such as tabcols are wrapped in brackets.
        res = "--aqt load"
        res = res & ",dbs=" & load_options.dbname
        res = res & ",tab=" & load_options.Tname
        If load_options.column_spec <> "" Then
            res = res & ",tabcols=(" & load_options.column_spec & ")"
        End If
        If load_options.column_spec_types <> "" Then
            res = res & ",tabcols_types=(" & load_options.column_spec_types & ")"
        End If
        If load_options.column_null <> "" And load_options.create_table Then
            res = res & ",tabcols_nulls=(" & load_options.column_null & ")"
        End If
        ' nullifblank and todate are written only when they are off, so their flag text is always
        ' 'n'.
        If load_options.nullifblank = False Then
            res = res & ",nullifblank=" & IIf(load_options.nullifblank, "y", "n")
        End If
        If load_options.todate = False Then
            res = res & ",todate=" & IIf(load_options.todate, "y", "n")
        End If
        If load_options.source_type = "F" Then
            res = res & ",source=file"
            res = res & ",filename=" & load_options.filename
            If load_options.fileheader Then
                res = res & ",fileheader=" & IIf(load_options.fileheader, "y", "n")
            End If
            If load_options.ignoreblank Then
                res = res & ",ignoreblank=y"
            End If
            res = res & ",delim=" & batch_delim_encode(load_options.delim)
            If load_options.sdelim <> """" Then
                res = res & ",sdelim=" & batch_delim_encode(load_options.sdelim)
            End If
        ElseIf load_options.source_type = "X" Then
            res = res & ",source=excel"
            res = res & ",filename=" & load_options.filename
            If load_options.fileheader Then
                res = res & ",fileheader=" & IIf(load_options.fileheader, "y", "n")
            End If

            res = res & ",sheet=" & load_options.sheetname
            res = res & ",xl_srow=" & load_options.xl_start_row
            res = res & ",xl_scol=" & load_options.xl_start_col
            res = res & ",xl_erow=" & load_options.xl_end_row
            res = res & ",xl_ecol=" & load_options.xl_end_col
        ElseIf load_options.source_type = "T" Then
            res = res & ",source=table"
            res = res & ",fromdbs=" & load_options.source_dbname
            res = res & ",fromtab=" & load_options.source_tname
        ElseIf load_options.source_type = "Q" Then
            res = res & ",source=query"
            ' Query text is cleaned, its double quotes are escaped as '&dquote.', and the whole
            ' value is wrapped in double quotes.
            Dim qt As String = clean_text(load_options.querytext, 10000)
            qt = Replace(qt, """", "&dquote.")
            res = res & ",querytext=""" & qt & """"
            res = res & ",fromdbs=" & load_options.source_dbname
        End If
        If load_options.load_spec <> "" Then
            res = res & ",loadcols=(" & load_options.load_spec & ")"
        End If
        If load_options.load_spec_names <> "" Then
            res = res & ",loadcols_names=(" & load_options.load_spec_names & ")"
        End If
        If load_options.load_spec_types <> "" Then
            res = res & ",loadcols_types=(" & load_options.load_spec_types & ")"
        End If
        If load_options.startrow > 1 Then
            res = res & ",startrow=" & load_options.startrow
        End If
        If load_options.numrows > 0 Then
            res = res & ",numrows=" & load_options.numrows
        End If
        If load_options.rows_before_commit <> 1 Then
            res = res & ",commitrows=" & load_options.rows_before_commit
        End If
        If load_options.dupfile <> opt.defdir.value & "\load_dups.csv" Then
            res = res & ",dupfile=" & load_options.dupfile
        End If
        If load_options.errorfile <> opt.defdir.value & "\load_errors.csv" Then
            res = res & ",errorfile=" & load_options.errorfile
        End If
        If load_options.reportfile <> opt.defdir.value & "\load_report.csv" Then
            res = res & ",reportfile=" & load_options.reportfile
        End If
        If load_options.dup_continue = False Then
            res = res & ",dupcont=" & load_options.dup_continue
        End If
        If load_options.dup_stopafter <> 20 Then
            res = res & ",dupstopafter=" & load_options.dup_stopafter
        End If
        If load_options.dup_commit = False Then
            res = res & ",dupcommit=" & load_options.dup_commit
        End If
        If load_options.err_continue Then
            res = res & ",errcont=" & load_options.err_continue
        End If
        If load_options.err_stopafter <> 20 Then
            res = res & ",errstopafter=" & load_options.err_stopafter
        End If
        If load_options.err_commit = False Then
            res = res & ",errcommit=" & load_options.err_commit
        End If
        If load_options.create_table Then
            res = res & ",tabcreate=" & IIf(load_options.create_table, "y", "n")
        End If
        If load_options.create_table_prompt = False Then
            res = res & ",tabprompt=" & IIf(load_options.create_table_prompt, "y", "n")
        End If
        If load_options.tablespace_name <> "" Then
            res = res & ",tabspace=" & load_options.tablespace_name
        End If
        If load_options.drop_table Then
            res = res & ",tabdrop=" & IIf(load_options.drop_table, "y", "n")
        End If
        If load_options.insert_mode = True Then
            res = res & ",imode=y"
        End If
        If load_options.update_mode = True Then
            res = res & ",umode=y"
        End If
        ' script=y is written only when insert or update mode is also on.
        If (load_options.insert_mode Or load_options.update_mode) And load_options.gen_script = True Then
            res = res & ",script=y"
        End If
        If load_options.delete_contents Then
            res = res & ",del=y"
        End If
        If load_options.Mode <> 0 Then
            res = res & ",mode=" & load_format_mode(load_options.Mode)
        End If
        If load_options.update_pk <> "" Then
            res = res & ",pk=(" & load_options.update_pk & ")"
        End If
        If load_options.identity_insert = True Then
            res = res & ",ident=y"
        End If
        Return res
    End Function

    'Get the 'load value' - used to generate the value used/loaded in the target table, when loading data
    Public Function load_setvalue(ByVal loadspec As String, ByRef data_array() As String, ByRef data_array_size As Short, ByVal lineno As Integer) As String
        Dim func As String
        Dim val_from_spec As String
        Dim va2 As String
        Dim j As Short
        Dim words(10) As String

        val_from_spec = ""
        func = ""
        va2 = ""
        j = 0

        ModString.init_array(words)
        Dim ss As Short = 0
        Dim procstring As String = ""
        Dim tok As String
        Dim openp As Short = 0
        Dim closedp As Short = 0
        tok = ""
        Dim num_words As Short = 0
        Dim outval As String = ""
        procstring = loadspec ' second part of spec is list of functions
        openp = InStr(procstring, "<")
        Do While openp > 0
            closedp = InStr(openp, procstring, ">")
            If closedp = 0 Then
                Exit Do
            End If
            tok = Mid(procstring, openp + 1, closedp - openp - 1)
            If InStr(tok, ":") = 0 Then
                val_from_spec = tok
                ss = 1
            Else
                ' At most 10 parts are split off, so one token carries up to nine functions. A
                ' token without ':' sets ss to 1, so no functions run for it.
                ss = splitup_line_simple(tok, ":", 10, words, True, False, False, False, "", False, False, False)
                val_from_spec = words(1)
            End If
            j = CShort(Val(val_from_spec))
            If j > 0 And j <= data_array_size Then
                va2 = data_array(j)
            Else
                If val_from_spec = "n" Then
                    va2 = lineno.ToString
                Else
                    va2 = ""
                End If
            End If
            outval = va2
            For num_words = 2 To ss
                func = words(num_words)
                If Len(func) > 0 Then
                    va2 = dofunc(va2, func, outval)
                End If
            Next
            procstring = Microsoft.VisualBasic.Left(procstring, openp - 1) & va2 & Mid(procstring, closedp + 1)
            ' The search resumes just after the inserted value, so '<' characters inside
            ' substituted data are never treated as new tokens.
            openp = InStr(openp + Len(va2), procstring, "<")
        Loop

        Return procstring
    End Function

    ' Display a load message.
    ' Note msgboxstyle is expected to include MsgBoxStyle.YesNo etc in the passed-in load_rc
    Public Sub load_show_msg(ByRef res As String, ByRef load_rc As Integer)
        ' Empty results and the 'Load cancelled' text show nothing. For an exclamation or critical
        ' style with a nonempty report file, the same icon is shown with Yes/No buttons added, and
        ' the report opens on Yes. Otherwise the message is shown with the given style.
        If res <> "Load cancelled" And res <> "" Then
            If (load_rc = MsgBoxStyle.Exclamation Or load_rc = MsgBoxStyle.Critical) And FileSize(load_options.reportfile) > 0 Then
                ' If a report file was written, ask the user if they want to view it
                If MsgBox(res & vbCrLf & "Do you want to view the error report (see the Error Handling tab for the error reports)?", CType(load_rc + MsgBoxStyle.YesNo, Microsoft.VisualBasic.MsgBoxStyle)) = MsgBoxResult.Yes Then
                    edit_file(load_options.reportfile)
                End If
            Else
                MsgBox(res, CType(load_rc, Microsoft.VisualBasic.MsgBoxStyle))
            End If
        End If
    End Sub


    Public Sub CloseWB(ByRef xa As Microsoft.Office.Interop.Excel.Application, ByVal wbFileName As String)
        Dim xw As Microsoft.Office.Interop.Excel.Workbook

        ' Closes the first workbook Excel has open whose full name matches, ignoring case. Errors
        ' are reported instead of thrown.
        Try
            If Not xa Is Nothing Then
                CultureSet()
                For Each xw In xa.Workbooks
                    If StrComp(xw.FullName, wbFileName, CompareMethod.Text) = 0 Then
                        xw.Close()
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            err_msg_simple("ModLoad > CloseWB: ", ex.Message, "")
        End Try
        CultureReset()
    End Sub

    Private Function check_oracle_numtype(ByVal numcols As Integer, ByVal lenlist() As Integer, ByVal typelist() As String) As Boolean
        Dim x As Integer
        Dim n As Integer
        ' Returns True when any column in range has type code N with length 0. The range is
        ' limited by numcols and both arrays' upper bounds, so the loop never indexes past either
        ' array. Errors are logged at debug level and give False.
        Try
            n = minI(numcols, typelist.GetUpperBound(0))
            n = minI(n, lenlist.GetUpperBound(0))
            For x = 1 To n
                If typelist(x) = "N" And lenlist(x) = 0 Then
                    Return True
                End If
            Next

        Catch ex As Exception

            err_msg_debug("check_oracle_numtype", ex.Message)
        End Try
        Return False
    End Function


    Friend Function excel_get_lastrow(ByVal xsI As Syncfusion.XlsIO.IWorksheet) As Integer
        ' Returns the last used row of an XlsIO sheet, or 1 when there is no sheet or reading
        ' fails, so callers always get a bound of at least 1.
        Try
            If xsI Is Nothing Then
                Return 1
            End If
            Return xsI.Range.LastRow
        Catch ex As Exception
            err_msg_debug("excel_get_lastrow1", ex.Message)
            Return 1
        End Try
    End Function

    Friend Function excel_get_lastrow(ByVal xs As Microsoft.Office.Interop.Excel.Worksheet) As Integer
        ' Office version, taken from the sheet's last used cell; it also falls back to 1.
        Try
            If xs Is Nothing Then
                Return 1
            End If
            Return xs.Cells.SpecialCells(Microsoft.Office.Interop.Excel.XlCellType.xlCellTypeLastCell).Row
        Catch ex As Exception
            err_msg_debug("excel_get_lastrow2", ex.Message)
            Return 1
        End Try
    End Function

    Friend Function excel_get_lastcol(ByVal xsI As Syncfusion.XlsIO.IWorksheet) As Integer
        ' Last used column of an XlsIO sheet, with the same fallback to 1.
        Try
            If xsI Is Nothing Then
                Return 1
            End If
            Return xsI.Range.LastColumn
        Catch ex As Exception
            err_msg_debug("excel_get_lastcol1", ex.Message)
            Return 1
        End Try
    End Function

    Friend Function excel_get_lastcol(ByVal xs As Microsoft.Office.Interop.Excel.Worksheet) As Integer
        ' Last used column from the Office sheet's last cell, with the same fallback to 1.
        Try
            If xs Is Nothing Then
                Return 1
            End If
            Return xs.Cells.SpecialCells(Microsoft.Office.Interop.Excel.XlCellType.xlCellTypeLastCell).Column
        Catch ex As Exception
            err_msg_debug("excel_get_lastcol2", ex.Message)
            Return 1
        End Try
    End Function

    Public Sub excel_check_startend_rowcol(ByVal load_options As AQTLoadOptions,
                                           ByVal xs As Microsoft.Office.Interop.Excel.Worksheet,
                                           ByVal xsi As Syncfusion.XlsIO.IWorksheet)
        ' Fills unset (0) range bounds in load_options. Starts default to 1, and ends to the
        ' sheet's last used row and column, read from the XlsIO or Office sheet according to
        ' xl_use_native; an end still 0 becomes 1. Bounds already set are kept, so a typed range
        ' such as rows 5 to 20 passes through unchanged.
        If load_options.xl_start_row = 0 Then
            load_options.xl_start_row = 1
        End If

        If load_options.xl_start_col = 0 Then
            load_options.xl_start_col = 1
        End If

        If load_options.xl_end_row = 0 Then
            If load_options.xl_use_native Then
                load_options.xl_end_row = excel_get_lastrow(xsi)
            Else
                load_options.xl_end_row = excel_get_lastrow(xs)
            End If
            If load_options.xl_end_row = 0 Then
                load_options.xl_end_row = 1
            End If
        End If
        If load_options.xl_end_col = 0 Then
            If load_options.xl_use_native Then
                load_options.xl_end_col = excel_get_lastcol(xsi)
            Else
                load_options.xl_end_col = excel_get_lastcol(xs)
            End If
            If load_options.xl_end_col = 0 Then
                load_options.xl_end_col = 1
            End If
        End If

    End Sub

    ' Replace the (possibly 3-part) table name in the dest/source filename with a single table name
    Public Function load_data_replace_tname(ByVal db As AQTDatabase, ByVal filename As String, ByVal fullname As String) As String
        Dim own As String = ""
        Dim tname As String = ""
        Dim dbname As String = ""
        Dim sl As Boolean = False
        Dim linkname As String = ""
        Dim server As String = ""
        ' Splits the possibly qualified fullname into owner and table with split_tabname, then
        ' fills the filename tokens with them and the database's basename, which is empty when db
        ' is Nothing.
        Call split_tabname(db, fullname, own, tname, sl, linkname, server)
        If db IsNot Nothing Then
            dbname = db.basename
        End If
        Return load_data_replace_tname(filename, tname, own, dbname)
    End Function


    Public Function load_data_replace_tname(ByVal filename As String, ByVal tname As String, ByVal creator As String, ByVal dbname As String) As String
        ' <tname> and <table> are synonyms, as are <creator> and <schema>. <date> and <time> use
        ' the current local time as yyyyMMdd and HHmmss, and tokens not listed here are left as
        ' typed.
        filename = Replace(filename, "<tname>", tname)
        filename = Replace(filename, "<table>", tname)
        filename = Replace(filename, "<creator>", creator)
        filename = Replace(filename, "<schema>", creator)
        filename = Replace(filename, "<dbname>", dbname)
        filename = Replace(filename, "<date>", Now().ToString("yyyyMMdd"))
        filename = Replace(filename, "<time>", Now().ToString("HHmmss"))
        Return filename
    End Function

    'Replace a mask of <name>, <schema> etc (usually from a file or table name spec) with actual text - only
    ' supports schema and tname
    ' mask - mask for a file or table - e.g. <name>.filetype
    ' schema - schema for table
    ' tname - table name without schema or dbname
    Public Function load_replace_mask(ByVal mask As String, ByVal schema As String, ByVal tname As String) As String
        ' load the name and schema into the parameter list
        Dim pl(2) As String
        ' Schema and name are placed as columns 1 and 2, and '<schema' and '<name' are rewritten
        ' to '<1' and '<2', so load_setvalue performs the substitution and applies any ':function'
        ' suffix. For example, mask '<name>.csv' with tname T becomes '<2>.csv' and then 'T.csv'.
        ' Because lineno is 0, an '<n>' token expands to '0'.
        pl(1) = schema
        pl(2) = tname

        Dim m As String
        m = Replace(mask, "<schema", "<1")
        m = Replace(m, "<name", "<2")
        ' run the 'load_setvalue' function with the parameters mapped in (which will substitute in those values when it runs)
        Dim resvalue As String
        resvalue = load_setvalue(m, pl, 2, 0)
        ' An empty expansion, for example from an empty mask, falls back to the bare table name.
        If resvalue = "" Then
            resvalue = tname
        End If
        Return resvalue
    End Function

    Public Function load_data_mult(ByVal TableList As Collection, ByVal loadmult As AQTLoadOptionsMult,
                                   ByVal stat As ToolStripStatusLabel, ByVal target_coll As Collection,
                                   ByVal loadstat As ToolStripStatusLabel) As String
        ' Load-multi function
        ' TableList is a collection of table names - if this is empty; generate the list of tables using the load criteria
        Dim do_show_report As Boolean
        ' Runs one load per object in TableList, building each table's options from the base
        ' option string in loadmult. The shared load_options is saved first, replaced by each
        ' table's set while Interpret_AQTComm_Load runs, and put back after the loop. Report lines
        ' are written before and after each load, with a summary at the end. When TableList is
        ' Nothing, the list is produced from loadmult's filters.
        Try
            Dim initmsg As String
            Dim errmsg As String = ""
            Dim load_iter As Integer = 0
            Dim rc As Short
            Dim res As String
            Dim errnum As Integer = 0
            Dim abortnum As Integer = 0
            abort = False
            rc = 0

            ModFile.Create_Dir_If_Doesnt_Exist(file_dir(loadmult.report_filename))
            initmsg = loadmult.InitializeReport()
            If initmsg <> "" Then
                Return initmsg
            End If

            initmsg = loadmult.SetDatabases()
            If initmsg <> "" Then
                Return initmsg
            End If
            Dim save_load_options As AQTLoadOptions = load_options
            Dim basix As AQTLoadOptions = New AQTLoadOptions(True)
            basix.FromString(loadmult.loadopts, False)
            ' In create-table mode the target's existing tables are fetched here if they were not
            ' passed in, so load_data_set_load_options can tell new targets from existing ones.
            If loadmult.create_table_mode And target_coll Is Nothing Then
                target_coll = loadmult.GetTargetColl(True)
            End If

            If TableList Is Nothing Then
                Dim TN As Collection = load_data_mult_get_table_list(loadmult, stat)
                TableList = New Collection
                For Each t As String In TN
                    Dim x As AQTMultObjects.objlist = New AQTMultObjects.objlist
                    x.objname = t
                    TableList.Add(x)
                Next
            End If
            For Each li As AQTMultObjects.objlist In TableList
                ' abort ends the run and is recorded in the report, while pause just stops before
                ' the next table without a report entry.
                If abort Then
                    loadmult.ReportAborted()
                    Exit For
                End If
                If pause Then
                    Exit For
                End If

                Dim lo As AQTLoadOptions = New AQTLoadOptions(False)
                ' Each table starts from basix.Clone, then gets its own names and paths from
                ' load_data_set_load_options.
                lo = CType(basix.Clone, AQTLoadOptions)
                load_data_set_load_options(loadmult, lo, li.objname, target_coll)

                ' When the list comes from a grid, the row's Tag holds the options, and column 3
                ' shows the running status in green.
                If Not li.dr Is Nothing Then
                    With li.dr
                        .Tag = lo
                        .Cells(3).Value = "Running load....."
                        .Cells(3).BackColor = Color.LightGreen
                        .Cells(3).ResetForeColor()
                        .BringIntoView()
                    End With
                End If

                loadmult.ReportBeforeLoad(lo, stat)
                load_options = lo
                res = Interpret_AQTComm_Load("", loadstat, Nothing, Nothing, errmsg, rc)

                loadmult.ReportAfterLoad(lo, errmsg)
                load_iter = load_iter + 1

                ' A return code of 48 or 16 marks the load as finished with errors, and an
                ' 'aborted' message marks it as aborted. Both are counted for the final report.
                Dim erred As Boolean = (rc = 48 Or rc = 16) ' for 'OK with errors'
                Dim aborted As Boolean = errmsg.Contains("aborted")
                If erred Then
                    errnum = errnum + 1
                End If
                If aborted Then
                    abortnum = abortnum + 1
                End If

                ' Grid columns 4 to 7 receive the rows read, loaded, duplicate and error counts
                ' from the options the load left in load_options. Duplicate and error cells turn
                ' orange-red when nonzero, and the column 0 check box is cleared.
                If Not li.dr Is Nothing Then
                    With li.dr
                        .Tag = lo
                        If aborted Then
                            initmsg = "aborted"
                        Else
                            initmsg = "completed"
                        End If
                        .Cells(3).Value = "Load " & initmsg & IIf(erred, " with errors", "")
                        .Cells(3).Tag = errmsg
                        .Cells(0).Value = False
                        .Cells(4).Value = load_options.rows_read
                        .Cells(5).Value = load_options.rows_loaded
                        .Cells(6).Value = load_options.dup_rows_written
                        .Cells(7).Value = load_options.error_rows_written
                        'For 'all rows read' - set to N if errors or the load was aborted
                        .Cells(4).Tag = IIf(erred Or aborted, "N", "Y")
                        If load_options.dup_rows_written <> 0 Then
                            .Cells(6).BackColor = Color.OrangeRed
                        Else
                            .Cells(6).ResetBackColor()
                        End If
                        If load_options.error_rows_written <> 0 Then
                            .Cells(7).BackColor = Color.OrangeRed
                        Else
                            .Cells(7).ResetBackColor()
                        End If
                        If erred Then
                            .Cells(3).BackColor = Color.OrangeRed
                        Else
                            If aborted Then
                                .Cells(3).BackColor = Color.Orange
                            Else
                                .Cells(3).ResetBackColor()
                            End If
                        End If
                    End With
                End If
                DoEvents()
            Next
            loadmult.ReportComplete(load_iter, errnum, abortnum, stat)
            ' In runs that are neither batch nor paused, show_report_file decides whether the
            ' report opens: never, after a Yes/No prompt, or always.
            If Not batchmode And Not pause Then
                Select Case loadmult.show_report_file
                    Case opt_report_file.never
                        do_show_report = False
                    Case opt_report_file.prompt
                        do_show_report = (MsgBox("Load has completed. Do you wish to view the Report File?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
                    Case opt_report_file.always
                        do_show_report = True

                End Select
                If do_show_report Then
                    show_file(loadmult.report_filename, Nothing, False)
                End If
            End If

            If loadstat IsNot Nothing Then
                loadstat.Text = ""
            End If
            ' Puts back the options that were active before the multi-load.
            load_options = save_load_options
            Return ""
        Catch ex As Exception
            Return "Processing error at load_data_mult " & ex.Message

        End Try
    End Function

    Public Sub load_data_set_load_options(ByVal loadmult As AQTLoadOptionsMult, ByVal lo As AQTLoadOptions, ByVal objname As String, ByVal target_coll As Collection)
        ' Fills one table's options from the multi-load settings. In create-table mode the listed
        ' object is the source, and the target name comes from applying the match_tables mask.
        ' Otherwise the listed object is an existing target, and the mask gives the source name.
        ' For example, mask '<name>_copy' with object T names the target 'T_copy' in create mode.
        lo.dbname = loadmult.dbname
        lo.source_type = loadmult.source_type

        Dim m2 As String = load_replace_mask(loadmult.match_tables, loadmult.schema, objname)
        Dim source_obj_name As String
        Dim target_obj_name As String
        If loadmult.create_table_mode Then
            target_obj_name = m2
            source_obj_name = objname
        Else
            target_obj_name = objname
            source_obj_name = m2
        End If

        lo.Tname = get_tabname(loadmult.db, loadmult.schema, target_obj_name, True, "", False, True, "") ' use replaced mask for real db name
        Select Case loadmult.source_type
            Case "T"
                lo.source_dbname = loadmult.source_dbname
                lo.source_tname = get_tabname(loadmult.source_db, loadmult.source_schema, source_obj_name, True, "", False, False, "")
            Case "F"
                ' File sources read '<directory>\<name>.<filetype>', with a trailing backslash
                ' removed from the directory first so it is not doubled. Excel sources all use one
                ' workbook, with the object name as the sheet.
                lo.filename = remove_last_char(loadmult.directory, "\") & "\" & source_obj_name & "." & loadmult.filetype
                lo.fileheader = loadmult.first_line_has_colnames
                lo.delim = loadmult.delim

            Case Else 'Excel
                lo.filename = loadmult.excel_filename
                lo.sheetname = source_obj_name
                lo.fileheader = loadmult.first_line_has_colnames
        End Select
        If loadmult.create_table_mode Then
            ' In create table mode, keep the create table setting if the target table name is not yet in the target collection
            ' (if it is in the target collection, the table already exists, so only create it if it is being dropped)
            If collection_contains_value(target_coll, target_obj_name, False) Then
                lo.create_table = lo.drop_table
            Else
                lo.create_table = True
                lo.delete_contents = False
            End If
        End If
    End Sub

    Public Function load_data_mult_get_table_list(ByVal loadmult As AQTLoadOptionsMult, ByVal statmsg As ToolStripStatusLabel) As Collection
        Dim newcoll As New Collection
        Try
            Dim s As Collection
            Dim filter_re As String
            ' Collects candidate object names. In create-table mode they come from the source
            ' (tables, files in the directory, or worksheets); otherwise from the target's tables.
            ' Each name must pass the filter and loadmult.ShowTable. An exception returns the
            ' names collected so far instead of failing.
            If loadmult.create_table_mode Then
                Select Case loadmult.source_type
                    Case "T"
                        s = loadmult.GetSourceColl(True)
                    Case "F"
                        s = loadmult.GetFilesInDirectory()
                    Case Else
                        s = loadmult.GetWorksheetsInExcelFile(statmsg)
                End Select
            Else
                s = loadmult.GetTargetColl(True)
            End If
            For Each t As String In s
                filter_re = loadmult.filter
                If matches_filter(filter_re, t) Then
                    If loadmult.ShowTable(t) Then
                        newcoll.Add(t)
                    End If
                End If
            Next
            Return newcoll
        Catch
            Return newcoll
        End Try
    End Function

    ' Convert a coltype using a mapping list
    ' mapping list is a comma-separated list of coltypes - <source type>-><target type>
    ' e.g. varchar2(128)->varchar(128),number(10)->integer
    Public Function convert_coltype_from_mapping(ByVal coltype As String, ByVal mapping As String) As String
        Dim xol As Collection
        Dim tok As String
        Dim before_str As String
        Dim after_str As String
        convert_coltype_from_mapping = ""
        Try
            before_str = ""
            after_str = ""
            ' Splits the mapping on commas and each entry at '->'. The whole source type must
            ' match without case, so 'NUMBER(10)' matches 'number(10)->integer' but 'NUMBER(12)'
            ' matches nothing. The first match wins, and no match, an empty mapping or an
            ' exception gives an empty string.
            If mapping = "" Then
                Exit Function
            End If
            xol = splitup_line_coll(mapping, ",", True, False, False, "", False, False, False, False, False)

            For Each tok In xol
                split_two(tok, "->", before_str, after_str, True)
                If before_str.ToLower = coltype.ToLower Then
                    convert_coltype_from_mapping = after_str
                    Exit For
                End If
            Next
        Catch
        End Try
    End Function

    Friend Sub Load_Colnames_Fromfile(ByVal fname As String, ByVal startrow As Integer, ByRef delim As String, ByRef sdelim As String, ByRef colheadings As Boolean, ByRef colnames As Collection, ByRef coldata As Collection)
        Dim s As String
        Dim rowno As Integer
        Dim i As Short
        Dim ifr As System.IO.StreamReader = Nothing
        Dim errm As String
        Try
            ' Reads a delimited file's column names and one sample row into new collections. Row 1
            ' always supplies the names: the header values with string delimiters removed when
            ' colheadings is set, otherwise 'Field1' to 'FieldN'. The sample comes from startrow,
            ' which is raised to 2 when it is row 1 and that row holds headings, and reading stops
            ' there.
            colnames = New Collection
            coldata = New Collection
            s = ""
            If delim = "" Then
                delim = ","
            End If
            If fname = "" Then
                Exit Sub
            End If
            If startrow < 1 Then
                startrow = 1
            End If
            If startrow = 1 And colheadings = True Then
                startrow = 2
            End If

            errm = ""
            fname = ModDocLoc.DLGetFile(fname, errm)
            ' A blank name, a repository lookup returning no path, or a missing file leaves both
            ' collections empty.
            If fname = "" Then
                Exit Sub
            End If
            If fileexists(fname, True) = False Then
                Exit Sub
            End If
            ifr = New System.IO.StreamReader(fname)
            rowno = 0

            Do While ifr.EndOfStream = False

                s = ifr.ReadLine()
                ' The whole line is trimmed when the shared load_options delimiter decodes to a
                ' space.
                If load_delim_decode(load_options.delim) = " " Then
                    s = Trim(s)
                End If
                Dim sps As Collection = splitup_line_coll(s, load_delim_decode(delim), False, False, False, sdelim, False, False, False, False, False)
                rowno = rowno + 1
                Dim oo As String = ""
                If rowno = 1 Then
                    For i = 1 To CType(sps.Count, Short)
                        If colheadings Then
                            oo = CType(sps(i), String)
                            oo = removechar(oo, load_options.sdelim, False)
                        Else
                            oo = "Field" & i
                        End If

                        colnames.Add(oo)
                    Next
                End If
                If rowno = startrow Then
                    For i = 1 To CType(sps.Count, Short)
                        coldata.Add(removechar(CType(sps(i), String), load_options.sdelim, False))
                    Next
                    Exit Do
                End If
            Loop
        Catch ex As Exception
            errm = "ModLoad>Load_Colnames_Fromfile"
            err_msg_simple(errm, Err.Description, "")
        End Try
        ' The reader is closed after the main Try on both the success and the error path, and
        ' close errors are ignored.
        Try
            If ifr IsNot Nothing Then
                ifr.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub Load_Colnames_FromExcel(ByVal fname As String, ByRef sheetname As String, ByRef colheadings As Boolean, ByRef redo_source_grid As Boolean, ByVal xlnative As Boolean, ByVal xlro As Boolean,
                                     ByRef startrow As Integer,
                                     ByRef colnames As Collection, ByRef coldata As Collection, ByRef xa As Microsoft.Office.Interop.Excel.Application, ByRef xw As Microsoft.Office.Interop.Excel.Workbook, ByRef xs As Microsoft.Office.Interop.Excel.Worksheet,
                                     ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByRef xwI As Syncfusion.XlsIO.IWorkbook)
        Dim c As Boolean
        Dim isdate As Boolean
        Dim dd As DateTime
        Dim colno As Integer
        Dim zz As Syncfusion.XlsIO.IWorksheet = Nothing
        Dim errm As String = ""

        Try
            ' Excel counterpart of Load_Colnames_Fromfile: it returns header names and one sample
            ' row for the configured column range. The sheet comes from the already open XlsIO
            ' workbook, which must be set, or through Office automation, reusing xw when it is
            ' set. The culture is switched while reading and reset at the end.
            colnames = New Collection
            coldata = New Collection
            If fname = "" Then
                Exit Sub
            End If
            fname = ModDocLoc.DLGetFile(fname, errm)
            If errm <> "" Then
                err_msg(errm)
                Exit Sub
            End If
            CultureSet()
            c = True

            ' open the Excel file
            If xlnative Then
                If xwI Is Nothing Then
                    errm = "Excel file not open"
                    GoTo rc
                End If
                zz = excel_open_sheet(xwI, sheetname, errm)
            Else
                If xw Is Nothing Then
                    xs = excel_open_file(fname, sheetname, xa, xw, errm, False, False, xlro)
                Else
                    xs = excel_open_sheet(sheetname, xa, xw)
                End If
            End If
            If errm <> "" Then
                err_msg(errm)
                GoTo rc
            End If

            ' The range bounds are normalised first. The sample row is counted from xl_start_row:
            ' with xl_start_row=3, headings on and startrow=1, rn becomes 2+3-1=4, and it is
            ' capped at xl_end_row.
            excel_check_startend_rowcol(load_options, xs, zz)
            Dim rn As Integer = startrow

            If rn < 1 Then
                rn = 1
            End If
            If colheadings = True And rn = 1 Then
                rn = 2
            End If
            ' factor in start row for Excel file
            rn = rn + load_options.xl_start_row - 1
            If rn > load_options.xl_end_row Then
                rn = load_options.xl_end_row
            End If

            ' Column numbers are absolute sheet columns, so without headings a range starting at
            ' column 3 yields 'Field3', 'Field4', and so on. Header text comes from row
            ' xl_start_row and is passed through clean_text4.
            For colno = load_options.xl_start_col To load_options.xl_end_col
                Dim s As String = "Field" & colno
                If colheadings Then
                    If xlnative Then
                        Dim r As Syncfusion.XlsIO.IRange
                        r = zz.Range(load_options.xl_start_row, colno)
                        If Not IsDBNull(r.Value) And r.Value IsNot Nothing Then
                            s = r.DisplayText
                        End If
                    Else
                        Dim rr As Microsoft.Office.Interop.Excel.Range = CType(xs.Cells(load_options.xl_start_row, colno), Microsoft.Office.Interop.Excel.Range)
                        If Not IsDBNull(rr.Value) And rr.Value IsNot Nothing Then
                            s = CStr(rr.Text)
                        End If
                    End If
                    s = clean_text4(s)

                End If
                colnames.Add(s)

                Dim cellval As String = ""
                ' The sample value is read by Load_Get_Cell_Value, then date formatting and the
                ' blank-to-null rule are applied by load_format_cells_initial.
                cellval = Load_Get_Cell_Value(xlnative, xs, zz, rn, colno, isdate, dd)
                cellval = load_format_cells_initial(load_options, cellval, isdate, dd)
                coldata.Add(cellval)
            Next

        Catch ex As Exception
            errm = "load_excel"
            err_msg_simple(errm, ex, "")
        End Try
rc:

        Try
            If c = True Then
                CultureReset()
            End If
        Catch
        End Try
    End Sub

    Private Function Load_Get_Cell_Value(ByVal xlnative As Boolean, ByRef xs As Microsoft.Office.Interop.Excel.Worksheet, ByRef xsI As Syncfusion.XlsIO.IWorksheet, ByVal rowno As Integer, ByVal colno As Integer,
                                        ByRef isdate As Boolean, ByRef d As DateTime) As String
        ' Returns one cell's value as text from either library. Formula cells give their cached
        ' result by kind: dates as yyyy-MM-dd, and an unrecognised kind as 'Unrecognized formula'.
        ' Date cells give their display text and set isdate and d. Other cells give
        ' Value.ToString. On an exception the error is logged at debug level and v is returned as
        ' it stood, which is an empty string if nothing had been set.
        Dim v As String = ""
        Dim emsg As String = "Unrecognized formula"
        ' row and col number from 1
        Try
            isdate = False
            If xlnative Then
                Dim k As Syncfusion.XlsIO.IRange = xsI.Range(rowno, colno)
                If k Is Nothing Then
                    Return ""
                Else
                    If k.HasFormula Then
                        If k.HasFormulaNumberValue Then
                            v = k.FormulaNumberValue.ToString
                        ElseIf k.HasFormulaStringValue Then
                            v = k.FormulaStringValue
                        ElseIf k.HasFormulaDateTime Then
                            v = k.FormulaDateTime.ToString("yyyy-MM-dd")
                        ElseIf k.HasFormulaBoolValue Then
                            v = k.FormulaBoolValue.ToString
                        Else
                            v = emsg
                        End If
                    Else
                        If k.HasDateTime Then
                            isdate = True
                            d = k.DateTime
                            v = k.DisplayText
                        Else
                            v = k.Value.ToString
                        End If
                    End If
                End If
            Else
                Dim k As Microsoft.Office.Interop.Excel.Range = CType(xs.Cells(rowno, colno), Microsoft.Office.Interop.Excel.Range)
                If k Is Nothing Then
                    Return ("")
                End If
                If k.HasFormula Then
                    If k.HasFormulaNumberValue Then
                        v = k.FormulaNumberValue.ToString
                    ElseIf k.HasFormulaStringValue Then
                        v = k.FormulaStringValue
                    ElseIf k.HasFormulaDateTime Then
                        v = k.FormulaDateTime.ToString("yyyy-MM-dd")
                    ElseIf k.HasFormulaBoolValue Then
                        v = k.FormulaBoolValue.ToString
                    Else
                        v = emsg
                    End If
                Else
                    If k.HasDateTime Then
                        isdate = True
                        d = k.DateTime
                        v = k.Text
                    Else
                        v = k.Value.ToString
                    End If

                End If
            End If
        Catch ex As Exception
            err_msg_debug("Load_Get_Cell_Value row=" & rowno & " cell=" & colno, ex.Message)
        End Try
        Return v
    End Function

    Private Function load_format_cells_initial(ByVal lo As AQTLoadOptions, ByVal s As String, ByVal isdate As Boolean, ByVal dd As DateTime) As String
        ' With format_dates, a value whose time of day is zero is rewritten as yyyy-MM-dd. The
        ' date comes from dd when the cell held a date, or from parsing the text when is_date
        ' accepts it; values with a time part keep their text. With nullifblank, an empty string
        ' becomes Nothing.
        If lo.format_dates Then
            If isdate Then
                If dd.TimeOfDay.TotalSeconds = 0 Then
                    s = dd.ToString("yyyy-MM-dd")
                End If
            ElseIf is_date(s) Then
                Dim dd2 As DateTime = CType(s, Date)
                If dd2.TimeOfDay.TotalSeconds = 0 Then
                    s = dd2.ToString("yyyy-MM-dd")
                End If
            End If
        End If
        If lo.nullifblank Then
            If s = "" Then
                s = Nothing
            End If
        End If
        Return s
    End Function

    ' Contains variables used during a 'run' of the load function
    Friend Class load_runvars
        ''' <summary>
        ''' Holds the state of one load run's batched inserts. It keeps the statement being built,
        ''' how many rows it carries and the limit at which it runs, and the first and last source
        ''' rows it covers for messages. Its run and success counters are reported by load_msg.
        ''' </summary>
        Public insert_statement_count As Integer ' rows in insert statement
        Public insert_statement_limit As Integer ' when we run the insert
        Public insert_statement As StringBuilder
        Public num_insert_stmts_run As Integer = 0
        Public num_insert_stmts_success As Integer = 0
        Public insert_first_row As Integer
        Public insert_last_row As Integer
        ''' <summary>
        ''' bulk_insert switches load_data_error and load_msg to per-statement reporting.
        ''' oracle_bulk_insert additionally makes load_data_gen_sql_oracle wrap the batch as one
        ''' 'insert all' statement.
        ''' </summary>
        Public bulk_insert As Boolean             ' using bulk oracle insert
        Public oracle_bulk_insert As Boolean

    End Class
End Module
