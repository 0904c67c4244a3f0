''' <summary>
''' The data compare (dbadatacomp, dbadatacompM, "--aqt datacomp" and "--aqt datacompmult") and the
''' compare of two schemas' object lists (dbacomplist, "--aqt compschema"). Two tables or queries are
''' read, their rows are matched by key, and the rows found on one side only and the rows whose
''' values differ are shown, reported and optionally turned into a resync script.
''' </summary>
Module ModComp
    Public datacomp_filename As String = "" ' the last data compare spec file
    Public objcomp_filename As String = "" ' the last object compare spec file
    Public datacomp_options As datacomp_options_type ' the single compare the compare window and batch run
    Public datacomp_options_mult As AQTCompOptionsM ' the multiple-table compare
    Public comp As AQTComp ' the table definition compare that dbacomp carries out
    Public complist As New AQTCompList ' the schema compare that dbacomplist carries out

    ' Counts of the last compare_data, read by compare_data_mult for its grid row.
    Private last_read(1) As Integer
    Private last_same, last_diff, last_only1, last_only2 As Integer

    Private Const PREFIX As String = "--aqt datacomp"

    ''' <summary>
    ''' The options of one data compare. Two-element arrays hold the "Compare" side at index 0 and the
    ''' "Compare-To" side at index 1. gen_filename holds the script file (0) and the separate update,
    ''' insert and delete files (1 to 3). A "&lt;tname&gt;" in a file name is replaced by the table name
    ''' in the actual_ names that a run writes.
    ''' </summary>
    Public Class datacomp_options_type
        Public comp_table(1) As Boolean ' True: compare a table; False: compare a query
        Public dbname(1) As String
        Public table(1) As String
        Public query(1) As String
        Public pklist(1) As String
        Public whereclause(1) As String
        Public cols(1) As String ' column lists; a leading "*" leaves the column out of the compare
        Public orderby_mask(1) As String
        Public gen_sql_flag As Short ' 0 no script; 1 make side 1 like side 2; 2 make side 2 like side 1
        Public gen_filename(3) As String
        Public actual_gen_filename(3) As String
        Public gen_sepfiles, gen_sepfiles_only As Boolean
        Public gen_updates, gen_inserts, gen_deletes, gen_updates_as_delete_insert As Boolean
        Public gen72 As Boolean
        Public appendmode As Boolean
        Public show_script_file As Short
        Public showdiff As Boolean
        Public compare_blobs As Boolean
        Public do_report, report_show As Boolean
        Public report_filename As String
        Public actual_reportfile As String = ""
        Public report_rows_written As Integer
        Public maxrows, maxdiffs As Integer
        Public matchcase, matchnulls As Boolean
        Public numeric_compare As Short ' 0 compares numbers as text
        Public ignore_diff_in_tstamp_scale As Boolean
        Public twopass As Boolean
        Public twopass_delay As Integer
        Public twopass_use_parameterized_query As Boolean
        Public gen_diff As Boolean
        Public diff_file As String
        Public diff_file_in As String = ""
        Public actual_diff_file As String = ""
        Public xl_rpt_write, xl_rpt_onlydiff As Boolean
        Public xl_rpt_filename, xl_rpt_file_format, xl_rpt_sheetname As String
        Public xl_rpt_filename_actual As String = ""
        Public doing_mult_compare As Boolean

        ' Keyword, field and array index (-1 for a single value) of each saved option.
        Private Shared ReadOnly keywords(,) As String = {
            {"dbs1", "dbname", "0"}, {"dbs2", "dbname", "1"}, {"table1", "table", "0"}, {"table2", "table", "1"},
            {"query1", "query", "0"}, {"query2", "query", "1"}, {"pk1", "pklist", "0"}, {"pk2", "pklist", "1"},
            {"where1", "whereclause", "0"}, {"where2", "whereclause", "1"}, {"cols1", "cols", "0"}, {"cols2", "cols", "1"},
            {"orderby1", "orderby_mask", "0"}, {"orderby2", "orderby_mask", "1"},
            {"genscript", "gen_sql_flag", "-1"}, {"scriptfile", "gen_filename", "0"}, {"updfile", "gen_filename", "1"},
            {"insfile", "gen_filename", "2"}, {"delfile", "gen_filename", "3"}, {"sepfiles", "gen_sepfiles", "-1"},
            {"sepfilesonly", "gen_sepfiles_only", "-1"}, {"genupdates", "gen_updates", "-1"}, {"geninserts", "gen_inserts", "-1"},
            {"gendeletes", "gen_deletes", "-1"}, {"genupddelins", "gen_updates_as_delete_insert", "-1"}, {"gen72", "gen72", "-1"},
            {"scriptappend", "appendmode", "-1"}, {"showscript", "show_script_file", "-1"}, {"showdiff", "showdiff", "-1"},
            {"compareblobs", "compare_blobs", "-1"}, {"report", "do_report", "-1"}, {"reportfile", "report_filename", "-1"},
            {"showreport", "report_show", "-1"}, {"maxrows", "maxrows", "-1"}, {"maxdiffs", "maxdiffs", "-1"},
            {"matchcase", "matchcase", "-1"}, {"matchnulls", "matchnulls", "-1"}, {"numcompare", "numeric_compare", "-1"},
            {"ignoretsscale", "ignore_diff_in_tstamp_scale", "-1"}, {"twopass", "twopass", "-1"}, {"twopassdelay", "twopass_delay", "-1"},
            {"twopassparm", "twopass_use_parameterized_query", "-1"}, {"gendiff", "gen_diff", "-1"}, {"difffile", "diff_file", "-1"},
            {"xlwrite", "xl_rpt_write", "-1"}, {"xlfile", "xl_rpt_filename", "-1"}, {"xlformat", "xl_rpt_file_format", "-1"},
            {"xlsheet", "xl_rpt_sheetname", "-1"}, {"xlonlydiff", "xl_rpt_onlydiff", "-1"}}

        ''' <summary>
        ''' for_mult gives the defaults of the multiple-table compare, whose files are named per table.
        ''' </summary>
        Public Sub New(ByVal for_mult As Boolean)
            Dim dir As String = opt.defdir.value & "\compare\"
            Dim tn As String = IIf(for_mult, "_<tname>", "")
            For c As Integer = 0 To 1
                comp_table(c) = True
                dbname(c) = "" : table(c) = "" : query(c) = "" : pklist(c) = ""
                whereclause(c) = "" : cols(c) = "" : orderby_mask(c) = ""
            Next
            gen_filename(0) = dir & "datacomp_resync.sql"
            SetScriptFileNames()
            gen_updates = True : gen_inserts = True : gen_deletes = True
            do_report = True
            report_show = Not for_mult
            report_filename = dir & "datacomp_report" & tn & ".txt"
            diff_file = dir & "datacomp_diff" & tn & ".txt"
            maxrows = 0
            matchcase = True
            numeric_compare = 1
            twopass_delay = 5
            xl_rpt_filename = dir & "datacomp" & tn & ".xlsx"
            xl_rpt_file_format = "2010"
            xl_rpt_sheetname = "Compare"
            doing_mult_compare = for_mult
        End Sub

        ''' <summary>
        ''' Names the separate update, insert and delete files after the script file.
        ''' </summary>
        Public Sub SetScriptFileNames()
            gen_filename(1) = file_addtoname(gen_filename(0), "_upd")
            gen_filename(2) = file_addtoname(gen_filename(0), "_ins")
            gen_filename(3) = file_addtoname(gen_filename(0), "_del")
        End Sub

        ''' <summary>
        ''' True when every table's script goes into one file (the name holds no "&lt;tname&gt;").
        ''' </summary>
        Public ReadOnly Property IsSingleScriptFile() As Boolean
            Get
                Return InStr(gen_filename(0), "<") = 0
            End Get
        End Property

        Public Function Clone() As datacomp_options_type
            Dim c As datacomp_options_type = DirectCast(MemberwiseClone(), datacomp_options_type)
            For Each fi As Reflection.FieldInfo In GetType(datacomp_options_type).GetFields()
                If fi.FieldType.IsArray Then fi.SetValue(c, DirectCast(fi.GetValue(Me), Array).Clone())
            Next
            Return c
        End Function

        ''' <summary>
        ''' The options as a "--aqt datacomp" statement. Without full, the databases, tables, queries,
        ''' keys, filters and columns are left out, so the rest can be applied to other tables.
        ''' </summary>
        Public Function To_String(ByVal full As Boolean) As String
            Dim d As New datacomp_options_type(doing_mult_compare)
            Dim res As String = PREFIX
            For i As Integer = 0 To keywords.GetUpperBound(0)
                Dim idx As Integer = CInt(keywords(i, 2))
                Dim f As String = keywords(i, 1)
                Dim v As Object = GetValue(i)
                If idx >= 0 And f <> "gen_filename" Then
                    ' A side's source: its table or its query, with the keys, filter and columns.
                    If Not full Or v = "" Then Continue For
                    If (f = "table" And Not comp_table(idx)) Or (f = "query" And comp_table(idx)) Then Continue For
                ElseIf Not full And Object.Equals(v, d.GetValue(i)) And f <> "gen_sql_flag" Then
                    Continue For
                End If
                If TypeOf v Is Boolean Then v = set_yn(v) Else v = "(" & CStr(v) & ")"
                res = res & "," & keywords(i, 0) & "=" & v
            Next
            Return res
        End Function

        ''' <summary>
        ''' Reads a "--aqt datacomp" statement (the prefix may be left out). Returns "" or the error.
        ''' </summary>
        Public Function FromString(ByVal s As String) As String
            Dim n As String = "", v As String = ""
            s = Trim(Replace(Replace(s, vbCr, ""), vbLf, ""))
            If LCase(Left(s, Len(PREFIX))) = PREFIX Then s = Mid(s, Len(PREFIX) + 2)
            Dim named_sepfiles As Boolean = False, named_script As Boolean = False
            Try
                For Each w As String In splitup_line_coll(s, ",", True, True, True)
                    If w = "" Then Continue For
                    split_two(w, "=", n, v, True)
                    n = LCase(n)
                    Dim i As Integer = 0
                    Do While i <= keywords.GetUpperBound(0) AndAlso keywords(i, 0) <> n
                        i += 1
                    Loop
                    If i > keywords.GetUpperBound(0) Then Return "Unknown parameter: " & n
                    If Left(v, 1) = "(" Then v = removebrak(v) Else v = removechar(v, """")
                    SetValue(i, v)
                    If keywords(i, 1) = "table" Then comp_table(CInt(keywords(i, 2))) = True
                    If keywords(i, 1) = "query" Then comp_table(CInt(keywords(i, 2))) = False
                    If keywords(i, 1) = "gen_filename" Then
                        If keywords(i, 2) = "0" Then named_script = True Else named_sepfiles = True
                    End If
                Next
                ' The separate files are named after a script file given without them.
                If named_script And Not named_sepfiles Then SetScriptFileNames()
            Catch ex As Exception
                Return "Invalid compare options: " & ex.Message
            End Try
            Return ""
        End Function

        Private Function GetValue(ByVal i As Integer) As Object
            Dim fi As Reflection.FieldInfo = GetType(datacomp_options_type).GetField(keywords(i, 1))
            Dim idx As Integer = CInt(keywords(i, 2))
            If idx < 0 Then Return fi.GetValue(Me)
            Return DirectCast(fi.GetValue(Me), Array).GetValue(idx)
        End Function

        Private Sub SetValue(ByVal i As Integer, ByVal v As String)
            Dim fi As Reflection.FieldInfo = GetType(datacomp_options_type).GetField(keywords(i, 1))
            Dim idx As Integer = CInt(keywords(i, 2))
            Dim t As Type = IIf(idx < 0, fi.FieldType, fi.FieldType.GetElementType())
            Dim o As Object
            If t Is GetType(Boolean) Then
                o = is_yes(v)
            ElseIf t Is GetType(String) Then
                o = v
            Else
                o = Convert.ChangeType(Val(v), t)
            End If
            If idx < 0 Then fi.SetValue(Me, o) Else DirectCast(fi.GetValue(Me), Array).SetValue(o, idx)
        End Sub

        ''' <summary>
        ''' Fills the actual_ file names of a run: "&lt;tname&gt;" becomes the first table's name.
        ''' </summary>
        Friend Sub SetActualNames()
            Dim tn As String = IIf(comp_table(0), table(0), "query")
            tn = Replace(Replace(Replace(tn, """", ""), "\", "_"), "/", "_")
            For i As Integer = 0 To 3
                actual_gen_filename(i) = load_data_replace_tname(gen_filename(i), tn, "", dbname(0))
            Next
            actual_reportfile = load_data_replace_tname(report_filename, tn, "", dbname(0))
            Create_Dir_If_Doesnt_Exist(file_dir(actual_reportfile))
            actual_diff_file = load_data_replace_tname(diff_file, tn, "", dbname(0))
            xl_rpt_filename_actual = load_data_replace_tname(xl_rpt_filename, tn, "", dbname(0))
        End Sub
    End Class

    ''' <summary>
    ''' The options at start: a single compare with the default settings.
    ''' </summary>
    Public Sub datacomp_set_defaults()
        datacomp_options = New datacomp_options_type(False)
    End Sub

    ''' <summary>
    ''' Loads the single compare's options from a "--aqt datacomp" statement. Returns "" or the error.
    ''' </summary>
    Public Function datacomp_set_options(ByVal s As String) As String
        Dim o As New datacomp_options_type(False)
        Dim msg As String = o.FromString(s)
        If msg <> "" Then Return msg
        datacomp_options = o
        Return ""
    End Function

    Public Function datacomp_save_settings() As String
        Return datacomp_options.To_String(True)
    End Function

    ''' <summary>
    ''' Text for the resync choice: which side the script changes to match the other.
    ''' </summary>
    Public Function CompareResyncDesc(ByVal flag As Integer, ByVal name1 As String, ByVal name2 As String, ByVal dbname1 As String, ByVal dbname2 As String) As String
        Select Case flag
            Case 1
                Return "Script will make " & name1 & " in " & dbname1 & " the same as " & name2 & " in " & dbname2
            Case 2
                Return "Script will make " & name2 & " in " & dbname2 & " the same as " & name1 & " in " & dbname1
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Sets the per-table options of a multiple compare: the table objname in the first schema, the
    ''' table of the match mask in the second one, and the compare options of the multiple compare.
    ''' </summary>
    Public Sub compdata_set_comp_options(ByVal mult As AQTCompOptionsM, ByVal o As datacomp_options_type, ByVal objname As String)
        o.comp_table(0) = True
        o.comp_table(1) = True
        o.dbname(0) = mult.dbname1
        o.dbname(1) = mult.dbname2
        Dim t2 As String = load_replace_mask(IIf(mult.match_tables = "", AQTMultObjects.default_match_tables, mult.match_tables), mult.schema2, objname)
        o.table(0) = IIf(mult.schema1 <> "", mult.schema1 & "." & objname, objname)
        o.table(1) = IIf(mult.schema2 <> "" And InStr(t2, ".") = 0, mult.schema2 & "." & t2, t2)
        o.doing_mult_compare = True
        o.SetActualNames()
    End Sub

    ''' <summary>
    ''' Compares the two sources of datacomp_options. The rows of each are matched by their keys;
    ''' rows found on one side only and rows whose compared columns differ are counted, shown in
    ''' xg0 and xg1 (paired by position, cell 0 of xg0 holding the row's state), written to the report,
    ''' difference and Excel files and, when asked, turned into resync statements. In two-pass mode
    ''' both sides are read again after the delay, and only rows that differ both times count. rc is
    ''' 0 when the compare ran, 8 when it was aborted and 12 on an error. Returns the summary.
    ''' </summary>
    Public Function compare_data(ByVal batch As Boolean, ByRef rc As Short, ByVal stat As ToolStripStatusLabel, ByVal ca As Button, ByVal xg0 As Xceed.Grid.GridControl, ByVal xg1 As Xceed.Grid.GridControl) As String
        Dim o As datacomp_options_type = datacomp_options
        Dim db(1) As AQTDatabase
        Dim rows(1) As Collection
        Dim qcols(1) As Collection
        Dim keyidx(1) As List(Of Integer)
        Dim emsg As String = ""
        rc = 12
        last_read(0) = 0 : last_read(1) = 0
        last_same = 0 : last_diff = 0 : last_only1 = 0 : last_only2 = 0
        If o Is Nothing Then Return "No compare options set"
        o.SetActualNames()
        o.report_rows_written = 0
        abort = False
        Try
            emsg = datacomp_read(o, db, rows, qcols, keyidx, stat, ca)
            If emsg <> "" Then Return emsg
            Dim ncomp As Integer = Math.Min(qcols(0).Count, qcols(1).Count)
            If o.gen_sql_flag < 0 Or o.gen_sql_flag > 2 Then o.gen_sql_flag = 0
            Dim t As Integer = o.gen_sql_flag - 1 ' the side the script changes
            If o.gen_sql_flag <> 0 AndAlso Not o.comp_table(t) Then Return "A resync script needs a table on the side it changes"
            Dim pairs As List(Of Integer()) = datacomp_pair(o, rows, keyidx)
            If o.twopass Then
                ' Keys that differed the first time; the second reading decides for them.
                Dim firstdiff As New HashSet(Of String)
                For Each p As Integer() In pairs
                    If datacomp_state(o, rows, p, ncomp, Nothing) <> "ok" Then firstdiff.Add(datacomp_pair_key(o, rows, keyidx, p))
                Next
                If stat IsNot Nothing Then stat.Text = "Waiting " & o.twopass_delay & " seconds for the second pass"
                Dim until As Date = Now.AddSeconds(o.twopass_delay)
                Do While Now < until And Not abort
                    Application.DoEvents()
                    Threading.Thread.Sleep(100)
                Loop
                emsg = datacomp_read(o, db, rows, qcols, keyidx, stat, ca)
                If emsg <> "" Then Return emsg
                pairs = datacomp_pair(o, rows, keyidx)
                For i As Integer = pairs.Count - 1 To 0 Step -1
                    ' A row that was the same the first time is not a difference.
                    If Not firstdiff.Contains(datacomp_pair_key(o, rows, keyidx, pairs(i))) AndAlso datacomp_state(o, rows, pairs(i), ncomp, Nothing) <> "ok" Then pairs(i)(2) = 1
                Next
            End If
            last_read(0) = rows(0).Count
            last_read(1) = rows(1).Count

            Dim script As New Collection, supd As New Collection, sins As New Collection, sdel As New Collection
            Dim report As New System.Text.StringBuilder, diffs As New System.Text.StringBuilder
            ' The Excel report takes its rows from grids: the window's, or its own for a batch run or
            ' when only the differences go to it.
            Dim xl(1) As Xceed.Grid.GridControl
            If xg0 IsNot Nothing Then datacomp_setup_grid(xg0, qcols(0), True)
            If xg1 IsNot Nothing Then datacomp_setup_grid(xg1, qcols(1), False)
            If o.xl_rpt_write Then
                If xg0 Is Nothing Or o.xl_rpt_onlydiff Then
                    xl(0) = New Xceed.Grid.GridControl : xl(1) = New Xceed.Grid.GridControl
                    datacomp_setup_grid(xl(0), qcols(0), True)
                    datacomp_setup_grid(xl(1), qcols(1), False)
                Else
                    xl(0) = xg0 : xl(1) = xg1
                End If
            End If

            Dim ndiffs As Integer = 0
            Dim aborted As Boolean = False
            For Each p As Integer() In pairs
                If abort Then aborted = True : Exit For
                If o.maxdiffs > 0 And ndiffs >= o.maxdiffs Then Exit For
                Dim row0 As Collection = If(p(0) > 0, rows(0)(p(0)), Nothing)
                Dim row1 As Collection = If(p(1) > 0, rows(1)(p(1)), Nothing)
                Dim diffcols As New List(Of Integer)
                Dim state As String = IIf(p(2) = 1, "ok", datacomp_state(o, rows, p, ncomp, diffcols))
                If state = "ok" Then diffcols.Clear()
                Select Case state
                    Case "ok" : last_same += 1
                    Case "notok" : last_diff += 1
                    Case "tab1" : last_only1 += 1
                    Case "tab2" : last_only2 += 1
                End Select
                If state <> "ok" Then ndiffs += 1

                ' The resync statements for side t, taken from the other side's values.
                Dim stmts As New Collection
                If o.gen_sql_flag <> 0 And state <> "ok" Then
                    Dim trow As Collection = If(t = 0, row0, row1)
                    Dim srow As Collection = If(t = 0, row1, row0)
                    Dim tname As String = o.table(t)
                    If trow Is Nothing Then
                        If o.gen_inserts Then datacomp_add_stmt(stmts, sins, datacomp_insert(db(t), tname, qcols(t), srow, ncomp))
                    ElseIf srow Is Nothing Then
                        If o.gen_deletes Then datacomp_add_stmt(stmts, sdel, datacomp_delete(db(t), tname, qcols(t), trow, keyidx(t)))
                    ElseIf o.gen_updates Then
                        If o.gen_updates_as_delete_insert Then
                            datacomp_add_stmt(stmts, supd, datacomp_delete(db(t), tname, qcols(t), trow, keyidx(t)))
                            datacomp_add_stmt(stmts, supd, datacomp_insert(db(t), tname, qcols(t), srow, ncomp))
                        Else
                            datacomp_add_stmt(stmts, supd, datacomp_update(db(t), tname, qcols(t), srow, trow, keyidx(t), diffcols))
                        End If
                    End If
                    For Each s As String In stmts
                        script.Add(s)
                    Next
                End If

                If state <> "ok" Then
                    Dim side As Integer = If(row0 Is Nothing, 1, 0)
                    Dim keytext As String = datacomp_key_text(qcols(side), If(side = 0, row0, row1), keyidx(side))
                    Select Case state
                        Case "tab1" : report.AppendLine("Row only in table1: " & keytext)
                        Case "tab2" : report.AppendLine("Row only in table2: " & keytext)
                        Case Else
                            report.AppendLine("Row different: " & keytext)
                            For Each col As Integer In diffcols
                                report.AppendLine("    " & CType(qcols(0)(col), aqtdbinterface.aqtcolinfo).colname & ": " & datacomp_show(row0(col)) & " <> " & datacomp_show(row1(col)))
                            Next
                    End Select
                    o.report_rows_written += 1
                    diffs.AppendLine(state & vbTab & datacomp_row_text(row0) & vbTab & datacomp_row_text(row1))
                End If

                ' With showdiff the rows that are the same are hidden (Show All shows them).
                If xg0 IsNot Nothing Then datacomp_add_grid_row(xg0, row0, state, diffcols, True, stmts).Visible = Not (o.showdiff And state = "ok")
                If xg1 IsNot Nothing Then datacomp_add_grid_row(xg1, row1, state, diffcols, False, Nothing).Visible = Not (o.showdiff And state = "ok")
                If xl(0) IsNot Nothing AndAlso xl(0) IsNot xg0 AndAlso (state <> "ok" Or Not o.xl_rpt_onlydiff) Then
                    datacomp_add_grid_row(xl(0), row0, state, diffcols, True, stmts)
                    datacomp_add_grid_row(xl(1), row1, state, diffcols, False, Nothing)
                End If
                If stat IsNot Nothing And ((last_same + ndiffs) Mod 100) = 0 Then
                    stat.Text = "Compared " & (last_same + ndiffs) & " rows"
                    Application.DoEvents()
                End If
            Next

            Dim summary As String = "Compared " & o.dbname(0) & " " & IIf(o.comp_table(0), o.table(0), "query") & " (" & last_read(0) & " rows) to " &
                o.dbname(1) & " " & IIf(o.comp_table(1), o.table(1), "query") & " (" & last_read(1) & " rows). Same=" & last_same &
                ", different=" & last_diff & ", only in table1=" & last_only1 & ", only in table2=" & last_only2
            If aborted Then summary &= ". Compare aborted"
            If o.maxdiffs > 0 And ndiffs >= o.maxdiffs Then summary &= ". Stopped after " & o.maxdiffs & " differences"

            ' Files: the script (or the separate ones), the report and the difference file.
            If o.gen_sql_flag <> 0 Then
                Dim semi As String = opt.semidelim(db(t))
                If Not o.gen_sepfiles_only Then datacomp_write_script(o.actual_gen_filename(0), script, semi, o.appendmode)
                If o.gen_sepfiles Or o.gen_sepfiles_only Then
                    datacomp_write_script(o.actual_gen_filename(1), supd, semi, o.appendmode)
                    datacomp_write_script(o.actual_gen_filename(2), sins, semi, o.appendmode)
                    datacomp_write_script(o.actual_gen_filename(3), sdel, semi, o.appendmode)
                End If
                If script.Count > 0 Then summary &= ". " & script.Count & " script statements written"
            End If
            If o.do_report Then
                emsg = save_file(o.actual_reportfile, "Data compare run at " & Now & vbCrLf & report.ToString & summary & vbCrLf, False)
                If emsg <> "" Then Return emsg
                If o.report_show And Not batch Then view_file(o.actual_reportfile)
            End If
            If o.gen_diff Then
                emsg = save_file(o.actual_diff_file, diffs.ToString, False)
                If emsg <> "" Then Return emsg
                o.diff_file_in = o.actual_diff_file
            End If
            If xl(0) IsNot Nothing Then
                Dim xo As New CompareExportOptions
                xo.fname = o.xl_rpt_filename_actual
                xo.format = o.xl_rpt_file_format
                xo.sheet = load_data_replace_tname(o.xl_rpt_sheetname, IIf(o.comp_table(0), o.table(0), "query"), "", o.dbname(0))
                xo.newfilemode = Not o.doing_mult_compare
                xo.db = db(0)
                xo.tabname = o.table(0)
                emsg = ExportDataCompareToExcel(xo, xl(0), xl(1), IIf(o.comp_table(0), o.table(0), "query") & " in database " & o.dbname(0), IIf(o.comp_table(1), o.table(1), "query") & " in database " & o.dbname(1))
                If emsg <> "" Then summary &= ". " & emsg
            End If
            If o.gen_sql_flag <> 0 And o.show_script_file > 0 And Not batch And script.Count > 0 Then view_file(o.actual_gen_filename(0))
            rc = IIf(aborted, 8, 0)
            If stat IsNot Nothing Then stat.Text = summary
            Return summary
        Catch ex As Exception
            rc = 12
            Return "Processing error: " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Reads both sides and finds their key columns. Returns "" or the error.
    ''' </summary>
    Private Function datacomp_read(ByVal o As datacomp_options_type, ByVal db() As AQTDatabase, ByVal rows() As Collection, ByVal qcols() As Collection,
                                   ByVal keyidx() As List(Of Integer), ByVal stat As ToolStripStatusLabel, ByVal ca As Button) As String
        For c As Integer = 0 To 1
            db(c) = Databases.GetDBWithName(o.dbname(c))
            If db(c) Is Nothing Then Return "You are not signed onto database " & o.dbname(c)
            Dim sql As String = datacomp_sql(o, db(c), c)
            If sql = "" Then Return "No table or query given for side " & (c + 1)
            If stat IsNot Nothing Then stat.Text = "Reading " & IIf(o.comp_table(c), o.table(c), "query") & " in " & o.dbname(c)
            Dim numrows As Integer, numcols As Short, procok As Boolean, emsg As String = ""
            rows(c) = disp_colinfo_collection(db(c), sql, stat, ca, numrows, numcols, procok, False, qcols(c), emsg) ' untrimmed, a null stays Nothing
            If Not procok Then Return emsg
            If o.maxrows > 0 Then
                Do While rows(c).Count > o.maxrows
                    rows(c).Remove(rows(c).Count)
                Loop
            End If
            keyidx(c) = datacomp_key_columns(db(c), o.pklist(c), qcols(c))
            If keyidx(c) Is Nothing Then Return "Key column not found in the columns of side " & (c + 1) & ": " & o.pklist(c)
            If keyidx(c).Count = 0 Then Return "No key columns given for side " & (c + 1)
        Next
        If keyidx(0).Count <> keyidx(1).Count Then Return "The two sides have a different number of key columns"
        Return ""
    End Function

    ''' <summary>
    ''' The rows of both sides paired by key, in the first side's order, then the second side's
    ''' unmatched rows: {row of side 1 or 0, row of side 2 or 0, 0}.
    ''' </summary>
    Private Function datacomp_pair(ByVal o As datacomp_options_type, ByVal rows() As Collection, ByVal keyidx() As List(Of Integer)) As List(Of Integer())
        Dim index2 As New Dictionary(Of String, Integer)
        For r As Integer = 1 To rows(1).Count
            Dim k As String = datacomp_key(o, rows(1)(r), keyidx(1))
            If Not index2.ContainsKey(k) Then index2.Add(k, r)
        Next
        Dim matched(rows(1).Count) As Boolean
        Dim pairs As New List(Of Integer())
        For r As Integer = 1 To rows(0).Count
            Dim r2 As Integer = 0
            If index2.TryGetValue(datacomp_key(o, rows(0)(r), keyidx(0)), r2) AndAlso Not matched(r2) Then
                matched(r2) = True
            Else
                r2 = 0
            End If
            pairs.Add(New Integer() {r, r2, 0})
        Next
        For r2 As Integer = 1 To rows(1).Count
            If Not matched(r2) Then pairs.Add(New Integer() {0, r2, 0})
        Next
        Return pairs
    End Function

    Private Function datacomp_pair_key(ByVal o As datacomp_options_type, ByVal rows() As Collection, ByVal keyidx() As List(Of Integer), ByVal p As Integer()) As String
        If p(0) > 0 Then Return datacomp_key(o, rows(0)(p(0)), keyidx(0))
        Return datacomp_key(o, rows(1)(p(1)), keyidx(1))
    End Function

    ''' <summary>"ok", "notok" (the differing columns go into diffcols), "tab1" or "tab2".</summary>
    Private Function datacomp_state(ByVal o As datacomp_options_type, ByVal rows() As Collection, ByVal p As Integer(), ByVal ncomp As Integer, ByVal diffcols As List(Of Integer)) As String
        If p(0) = 0 Then Return "tab2"
        If p(1) = 0 Then Return "tab1"
        Dim row0 As Collection = rows(0)(p(0)), row1 As Collection = rows(1)(p(1))
        Dim state As String = "ok"
        For col As Integer = 1 To ncomp
            If Not datacomp_values_equal(o, row0(col), row1(col)) Then
                state = "notok"
                If diffcols Is Nothing Then Exit For
                diffcols.Add(col)
            End If
        Next
        Return state
    End Function

    ''' <summary>
    ''' The query of one side: the table's columns (all when no list is given) ordered by the keys,
    ''' or the query as given.
    ''' </summary>
    Private Function datacomp_sql(ByVal o As datacomp_options_type, ByVal db As AQTDatabase, ByVal c As Integer) As String
        If Not o.comp_table(c) Then Return Trim(o.query(c))
        If Trim(o.table(c)) = "" Then Return ""
        Dim collist As String = ""
        For Each col As String In splitup_line_coll(o.cols(c), ",", True, True, True)
            If col <> "" And Left(col, 1) <> "*" Then collist = concat(collist, col, ",")
        Next
        ' Keys that the column list leaves out are read too, at its end.
        For Each pk As String In splitup_line_coll(o.pklist(c), ",", True, True, True)
            If collist <> "" And pk <> "" And Not datacomp_list_has(collist, pk) Then collist = concat(collist, pk, ",")
        Next
        If collist = "" Then collist = "*"
        Dim sql As String = "SELECT " & collist & " FROM " & o.table(c)
        If Trim(o.whereclause(c)) <> "" Then sql &= " WHERE " & o.whereclause(c)
        Dim orderby As String = IIf(Trim(o.orderby_mask(c)) <> "", o.orderby_mask(c), o.pklist(c))
        If Trim(orderby) <> "" Then sql &= " ORDER BY " & orderby
        Return sql
    End Function

    Private Function datacomp_list_has(ByVal list As String, ByVal name As String) As Boolean
        For Each n As String In Split(list, ",")
            If StrComp(Trim(removechar(n, """")), Trim(removechar(name, """")), CompareMethod.Text) = 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The 1-based positions of the key columns in the result, Nothing when one is not found.
    ''' </summary>
    Private Function datacomp_key_columns(ByVal db As AQTDatabase, ByVal pklist As String, ByVal qcols As Collection) As List(Of Integer)
        Dim res As New List(Of Integer)
        For Each pk As String In splitup_line_coll(pklist, ",", True, True, True)
            If pk = "" Then Continue For
            Dim found As Integer = 0
            For i As Integer = 1 To qcols.Count
                If StrComp(CType(qcols(i), aqtdbinterface.aqtcolinfo).colname, removechar(pk, """"), CompareMethod.Text) = 0 Then found = i : Exit For
            Next
            If found = 0 Then Return Nothing
            res.Add(found)
        Next
        Return res
    End Function

    Private Function datacomp_norm(ByVal o As datacomp_options_type, ByVal v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
        Dim s As String = RTrim(CStr(v))
        If o.matchnulls And s = "" Then Return Nothing
        If Not o.matchcase Then s = s.ToUpperInvariant()
        If o.ignore_diff_in_tstamp_scale AndAlso s Like "####-##-##*.*#" Then s = s.TrimEnd("0"c).TrimEnd("."c)
        Return s
    End Function

    Private Function datacomp_key(ByVal o As datacomp_options_type, ByVal row As Collection, ByVal keyidx As List(Of Integer)) As String
        Dim k As New System.Text.StringBuilder
        For Each i As Integer In keyidx
            Dim v As String = datacomp_norm(o, row(i))
            If o.numeric_compare <> 0 AndAlso v IsNot Nothing AndAlso IsNumeric(v) Then v = CDec(v).ToString(Globalization.CultureInfo.InvariantCulture)
            k.Append(IIf(v Is Nothing, ChrW(0), v)).Append(ChrW(1))
        Next
        Return k.ToString
    End Function

    ''' <summary>
    ''' Two values are the same when both are null, or equal as text after the case, null and
    ''' timestamp options, or, with a numeric compare, equal as numbers.
    ''' </summary>
    Private Function datacomp_values_equal(ByVal o As datacomp_options_type, ByVal v1 As Object, ByVal v2 As Object) As Boolean
        Dim s1 As String = datacomp_norm(o, v1), s2 As String = datacomp_norm(o, v2)
        If s1 Is Nothing Or s2 Is Nothing Then Return s1 Is Nothing And s2 Is Nothing
        If s1 = s2 Then Return True
        If o.numeric_compare <> 0 AndAlso IsNumeric(s1) AndAlso IsNumeric(s2) Then
            Try
                Return CDec(s1) = CDec(s2)
            Catch
                Return Val(s1) = Val(s2)
            End Try
        End If
        Return False
    End Function

    Private Function datacomp_show(ByVal v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) Then Return opt.null_display.value
        Return CStr(v)
    End Function

    Private Function datacomp_row_text(ByVal row As Collection) As String
        If row Is Nothing Then Return ""
        Dim s As String = ""
        For i As Integer = 1 To row.Count
            s &= IIf(i > 1, ",", "") & datacomp_show(row(i))
        Next
        Return s
    End Function

    Private Function datacomp_key_text(ByVal qcols As Collection, ByVal row As Collection, ByVal keyidx As List(Of Integer)) As String
        Dim s As String = ""
        For Each i As Integer In keyidx
            s = concat(s, CType(qcols(i), aqtdbinterface.aqtcolinfo).colname & "=" & datacomp_show(row(i)), ", ")
        Next
        Return s
    End Function

    ''' <summary>
    ''' A value as an SQL literal: numbers as they are, text quoted, NULL for a null.
    ''' </summary>
    Private Function datacomp_literal(ByVal col As aqtdbinterface.aqtcolinfo, ByVal v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) Then Return "NULL"
        Dim s As String = CStr(v)
        Select Case col.coltype
            Case 2, 3, 4, 5, 6, 7, 8, -5, -6, -7
                If IsNumeric(s) Then Return s
        End Select
        Return "'" & Replace(s, "'", "''") & "'"
    End Function

    Private Function datacomp_where(ByVal db As AQTDatabase, ByVal qcols As Collection, ByVal row As Collection, ByVal keyidx As List(Of Integer)) As String
        Dim w As String = ""
        For Each i As Integer In keyidx
            Dim col As aqtdbinterface.aqtcolinfo = qcols(i)
            Dim lit As String = datacomp_literal(col, row(i))
            w = concat(w, format_col_name(db, col.colname) & IIf(lit = "NULL", " IS NULL", " = " & lit), " AND ")
        Next
        Return " WHERE " & w
    End Function

    Private Function datacomp_insert(ByVal db As AQTDatabase, ByVal tname As String, ByVal qcols As Collection, ByVal srow As Collection, ByVal ncomp As Integer) As String
        Dim names As String = "", vals As String = ""
        For i As Integer = 1 To ncomp
            Dim col As aqtdbinterface.aqtcolinfo = qcols(i)
            names = concat(names, format_col_name(db, col.colname), ", ")
            vals = concat(vals, datacomp_literal(col, srow(i)), ", ")
        Next
        Return "INSERT INTO " & tname & " (" & names & ") VALUES (" & vals & ")"
    End Function

    Private Function datacomp_delete(ByVal db As AQTDatabase, ByVal tname As String, ByVal qcols As Collection, ByVal trow As Collection, ByVal keyidx As List(Of Integer)) As String
        Return "DELETE FROM " & tname & datacomp_where(db, qcols, trow, keyidx)
    End Function

    Private Function datacomp_update(ByVal db As AQTDatabase, ByVal tname As String, ByVal qcols As Collection, ByVal srow As Collection, ByVal trow As Collection, ByVal keyidx As List(Of Integer), ByVal diffcols As List(Of Integer)) As String
        Dim sets As String = ""
        For Each i As Integer In diffcols
            Dim col As aqtdbinterface.aqtcolinfo = qcols(i)
            sets = concat(sets, format_col_name(db, col.colname) & " = " & datacomp_literal(col, srow(i)), ", ")
        Next
        Return "UPDATE " & tname & " SET " & sets & datacomp_where(db, qcols, trow, keyidx)
    End Function

    Private Sub datacomp_add_stmt(ByVal stmts As Collection, ByVal sep As Collection, ByVal s As String)
        If datacomp_options.gen72 Then s = datacomp_wrap72(s)
        stmts.Add(s)
        sep.Add(s)
    End Sub

    ''' <summary>
    ''' A statement in lines of at most 72 characters, broken at spaces outside string literals (a
    ''' longer literal stays whole).
    ''' </summary>
    Private Function datacomp_wrap72(ByVal s As String) As String
        Dim res As New System.Text.StringBuilder
        Dim start As Integer = 0, lastspace As Integer = -1
        Dim inq As Boolean = False
        For i As Integer = 0 To s.Length - 1
            If s(i) = "'"c Then inq = Not inq
            If s(i) = " "c And Not inq Then lastspace = i
            If i - start >= 72 And lastspace > start Then
                res.Append(s, start, lastspace - start).Append(vbCrLf)
                start = lastspace + 1
                lastspace = -1
            End If
        Next
        Return res.Append(s.Substring(start)).ToString
    End Function

    Private Sub datacomp_write_script(ByVal fname As String, ByVal stmts As Collection, ByVal semi As String, ByVal append As Boolean)
        Dim sb As New System.Text.StringBuilder
        For Each s As String In stmts
            sb.Append(s).Append(semi).Append(vbCrLf)
        Next
        If Not append Or sb.Length > 0 Then save_file(fname, sb.ToString, append)
    End Sub

    ''' <summary>
    ''' One column per result column, tagged so that both grids' compared columns pair up; the first
    ''' grid has a state column in front.
    ''' </summary>
    Private Sub datacomp_setup_grid(ByVal xg As Xceed.Grid.GridControl, ByVal qcols As Collection, ByVal first As Boolean)
        xg.DataRows.Clear()
        xg.Columns.Clear()
        If first Then
            Dim sc As New Xceed.Grid.Column("state", GetType(String))
            sc.Title = " "
            sc.Width = 20
            xg.Columns.Add(sc)
        End If
        For i As Integer = 1 To qcols.Count
            Dim col As New Xceed.Grid.Column("c" & i, GetType(String))
            col.Title = CType(qcols(i), aqtdbinterface.aqtcolinfo).colname
            col.Tag = "c" & i
            xg.Columns.Add(col)
        Next
    End Sub

    Private Function datacomp_add_grid_row(ByVal xg As Xceed.Grid.GridControl, ByVal row As Collection, ByVal state As String, ByVal diffcols As List(Of Integer), ByVal first As Boolean, ByVal stmts As Collection) As Xceed.Grid.DataRow
        Dim dr As Xceed.Grid.DataRow = xg.DataRows.AddNew()
        Dim off As Integer = IIf(first, 1, 0)
        If first Then
            dr.Cells(0).Tag = state
            dr.Cells(0).Value = IIf(state = "ok", "", IIf(state = "notok", "*", IIf(state = "tab1", "<", ">")))
            If stmts IsNot Nothing AndAlso stmts.Count > 0 Then
                Dim s As String = ""
                For Each st As String In stmts
                    s = concat(s, st, Chr(1))
                Next
                dr.Tag = s
            End If
        End If
        If row IsNot Nothing Then
            For i As Integer = 1 To row.Count
                If i - 1 + off < dr.Cells.Count Then dr.Cells(i - 1 + off).Value = row(i)
            Next
        End If
        For i As Integer = off To dr.Cells.Count - 1
            If row Is Nothing Then
                dr.Cells(i).BackColor = Color.LightGray
            ElseIf state = "tab1" Or state = "tab2" Then
                dr.Cells(i).BackColor = Color.LightPink
            ElseIf diffcols.Contains(i - off + 1) Then
                dr.Cells(i).Tag = "diff"
                dr.Cells(i).BackColor = Color.Yellow
            End If
        Next
        dr.EndEdit()
        Return dr
    End Function

    ''' <summary>
    ''' Compares each table of the list (each selected grid row's table, or with no list every table of
    ''' the first schema that the filter and the include and exclude lists let through) to its match in
    ''' the second schema, with the compare options of mult. Each grid row gets its counts and result;
    ''' the multiple compare's report gets a line for each. A pause or abort stops after the current
    ''' table. reason_stopped gets the summary.
    ''' </summary>
    Public Function compare_data_mult(ByVal coll As Collection, ByVal mult As AQTCompOptionsM, ByVal abortbutton As Button, ByVal stat As ToolStripStatusLabel, ByVal statcomp As ToolStripStatusLabel, ByVal reset_required As Boolean, ByVal retain As Boolean, ByRef reason_stopped As String) As String
        Dim numcompares, tablesok, tableserr, tablesaborted, tablesnopk, tablesdiff, numstmts As Integer
        Dim saved As datacomp_options_type = datacomp_options
        Try
            Dim msg As String = mult.SetDatabases()
            If msg <> "" Then Return msg
            If coll Is Nothing Then
                coll = New Collection
                For Each t As String In GetTableCollection2(mult.dbs1, mult.schema1, False, True)
                    If matches_filter(mult.filter, t) And mult.ShowTable(t) Then
                        Dim ol As New AQTMultObjects.objlist
                        ol.objname = t
                        coll.Add(ol)
                    End If
                Next
            End If
            Dim base As New datacomp_options_type(True)
            If mult.compopts <> "" Then base.FromString(mult.compopts)
            Create_Dir_If_Doesnt_Exist(file_dir(mult.report_filename))
            If reset_required Or Not retain Then msg = mult.InitializeReport(base)
            If msg <> "" Then Return msg
            ' One script file for every table is emptied once, then each table appends to it.
            If reset_required And base.IsSingleScriptFile And base.gen_sql_flag <> 0 Then
                For i As Integer = 0 To 3
                    DeleteFile(base.gen_filename(i))
                Next
            End If
            abort = False : pause = False
            If abortbutton IsNot Nothing Then abortbutton.Enabled = True
            For Each ol As AQTMultObjects.objlist In coll
                If abort Then tablesaborted += 1 : Exit For
                If pause Then Exit For
                Dim o As datacomp_options_type = base.Clone()
                compdata_set_comp_options(mult, o, ol.objname)
                If o.IsSingleScriptFile Then o.appendmode = True
                datacomp_options = o
                numcompares += 1
                If statcomp IsNot Nothing Then statcomp.Text = "Comparing " & numcompares & " of " & coll.Count & ": " & ol.objname
                mult.ReportBeforeCompare(o, stat)
                If o.pklist(0) = "" Then
                    o.pklist(0) = datacomp_get_pks(mult.dbs1, o.table(0))
                    o.pklist(1) = o.pklist(0)
                End If
                Dim rc As Short
                Dim res As String
                If o.pklist(0) = "" Then
                    res = "Not compared: no primary key found for " & o.table(0)
                    tablesnopk += 1
                    rc = 12
                Else
                    res = compare_data(True, rc, stat, Nothing, Nothing, Nothing)
                    If rc = 12 Then tableserr += 1
                    If rc = 8 Then tablesaborted += 1
                    If rc = 0 Then
                        If last_diff + last_only1 + last_only2 = 0 Then tablesok += 1 Else tablesdiff += 1
                    End If
                    If o.gen_sql_flag <> 0 Then numstmts += datacomp_count_lines(o.actual_gen_filename(0))
                End If
                mult.ReportAfterCompare(o, res)
                mult.ReportWriteSeparator()
                If ol.dr IsNot Nothing Then
                    Dim dr As Xceed.Grid.DataRow = ol.dr
                    dr.Tag = o
                    dr.Cells(3).Value = IIf(rc = 0, IIf(last_diff + last_only1 + last_only2 = 0, "Same", "Different"), clean_text(res, 0))
                    dr.Cells(3).Tag = res
                    If rc = 0 Then
                        dr.Cells(4).Value = last_read(0) : dr.Cells(5).Value = last_read(1) : dr.Cells(6).Value = last_same
                        dr.Cells(7).Value = last_only2 : dr.Cells(8).Value = last_only1 : dr.Cells(9).Value = last_diff
                    End If
                    If rc <> 0 Or last_diff + last_only1 + last_only2 > 0 Then dr.Cells(3).BackColor = Color.Yellow Else dr.Cells(3).ResetBackColor()
                    dr.Cells(0).Value = False
                End If
                Application.DoEvents()
            Next
            Dim compare_result As String = ""
            mult.ReportComplete(numcompares, tablesok, tableserr, tablesaborted, tablesnopk, tablesdiff, numstmts, compare_result, statcomp)
            reason_stopped = compare_result
            If pause Then reason_stopped = "Compare paused. " & reason_stopped
            If mult.show_rpt_file = 1 And Not batchmode Then view_file(mult.report_filename)
            Return reason_stopped
        Catch ex As Exception
            Return "Processing error: " & ex.Message
        Finally
            If abortbutton IsNot Nothing Then abortbutton.Enabled = False
            datacomp_options = saved
        End Try
    End Function

    Private Function datacomp_count_lines(ByVal fname As String) As Integer
        If Not IO.File.Exists(fname) Then Return 0
        Return IO.File.ReadAllLines(fname).Length
    End Function

    ''' <summary>
    ''' The primary key columns of a table, comma-separated, from the driver's catalog.
    ''' </summary>
    Private Function datacomp_get_pks(ByVal db As AQTDatabase, ByVal fullname As String) As String
        Dim own As String = "", tname As String = "", sl As Boolean, ln As String = "", srv As String = ""
        split_tabname(db, fullname, own, tname, sl, ln, srv)
        Dim res As String = ""
        Try
            Dim emsg As String = ""
            For Each pk As aqtdbinterface.aqtdb_PrimaryKey In db.dbobj.GetPrimaryKey("", own, tname, emsg)
                res = concat(res, format_col_name(db, pk.IndColName), ",")
            Next
        Catch ex As Exception
            err_msg_debug("datacomp_get_pks", ex.Message, "")
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Compares the object lists of two schemas into xg (object and column count of each side and
    ''' the result), and writes them to file when asked (writefile; replace or append; every object
    ''' or only the differences).
    ''' </summary>
    Public Sub do_tablist_compare(ByVal db1 As AQTDatabase, ByVal title1 As String, ByVal schema1 As String, ByVal filter As String, ByVal db2 As AQTDatabase, ByVal title2 As String, ByVal schema2 As String, ByVal dbname2 As String, ByVal compcols As Boolean, ByVal compbycol As Boolean, ByVal ca As Button, ByVal stat As ToolStripStatusLabel, ByVal writefile As Boolean, ByVal fname As String, ByVal filerep As Boolean, ByVal reportall As Boolean, ByVal xg As Xceed.Grid.GridControl)
        Try
            Dim tablesonly As Boolean = InStr(LCase(title1), "table") > 0
            Dim l1 As Collection = collection_sort(GetTableCollection2(db1, schema1, False, tablesonly))
            Dim l2 As Collection = collection_sort(GetTableCollection2(db2, schema2, False, tablesonly))
            Dim names As New SortedDictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)
            For Each t As String In l1
                If matches_filter(filter, t) And Not names.ContainsKey(t) Then names.Add(t, New String() {t, ""})
            Next
            For Each t As String In l2
                If Not matches_filter(filter, t) Then Continue For
                If names.ContainsKey(t) Then names(t)(1) = t Else names.Add(t, New String() {"", t})
            Next
            If xg IsNot Nothing Then xg.DataRows.Clear()
            Dim rep As New System.Text.StringBuilder
            rep.AppendLine("Compare of " & title1 & " in " & db1.Name & IIf(schema1 <> "", "." & schema1, "") & " to " & title2 & " in " & db2.Name & IIf(schema2 <> "", "." & schema2, ""))
            Dim ndiff As Integer = 0
            abort = False
            For Each pair As String() In names.Values
                If abort Then Exit For
                Dim n1 As String = "", n2 As String = "", result As String
                If compcols And pair(0) <> "" And pair(1) <> "" Then
                    Dim c1 As Collection = datacomp_table_cols(db1, schema1, pair(0))
                    Dim c2 As Collection = datacomp_table_cols(db2, schema2, pair(1))
                    n1 = c1.Count : n2 = c2.Count
                    result = datacomp_compare_cols(c1, c2, compbycol)
                ElseIf pair(0) = "" Then
                    result = "Not in " & title1
                ElseIf pair(1) = "" Then
                    result = "Not in " & title2
                Else
                    result = ""
                End If
                If result <> "" Then ndiff += 1
                If xg IsNot Nothing Then
                    Dim dr As Xceed.Grid.DataRow = xg.DataRows.AddNew()
                    dr.Cells(0).Value = pair(0) : dr.Cells(1).Value = n1
                    dr.Cells(2).Value = pair(1) : dr.Cells(3).Value = n2
                    dr.Cells(4).Value = result
                    If result <> "" Then dr.Cells(4).BackColor = Color.Yellow
                    dr.EndEdit()
                End If
                If reportall Or result <> "" Then rep.AppendLine(pair(0) & vbTab & n1 & vbTab & pair(1) & vbTab & n2 & vbTab & result)
                If stat IsNot Nothing Then stat.Text = "Compared " & pair(0) & pair(1)
            Next
            Dim summary As String = names.Count & " objects compared, " & ndiff & " differences"
            rep.AppendLine(summary)
            If writefile And fname <> "" Then save_file(fname, rep.ToString, Not filerep)
            If stat IsNot Nothing Then stat.Text = summary
        Catch ex As Exception
            err_msg_simple("do_tablist_compare", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' The columns of a table as "name type(length)" from the driver's catalog.
    ''' </summary>
    Private Function datacomp_table_cols(ByVal db As AQTDatabase, ByVal schema As String, ByVal tname As String) As Collection
        Dim res As New Collection
        Dim emsg As String = ""
        For Each c As aqtdbinterface.aqtdb_Column In db.dbobj.GetColumns("", schema, tname, schema <> "", emsg)
            res.Add(LCase(c.ColName) & " " & c.ColType & "(" & c.ColPrec & "," & c.ColScale & ")")
        Next
        Return res
    End Function

    Private Function datacomp_compare_cols(ByVal c1 As Collection, ByVal c2 As Collection, ByVal bycolno As Boolean) As String
        If c1.Count <> c2.Count Then Return "Different number of columns"
        For i As Integer = 1 To c1.Count
            If bycolno Then
                If c1(i) <> c2(i) Then Return "Column " & i & " differs"
            ElseIf Not collection_contains_value(c2, c1(i)) Then
                Return "Column " & Split(c1(i), " ")(0) & " differs"
            End If
        Next
        Return ""
    End Function
End Module
