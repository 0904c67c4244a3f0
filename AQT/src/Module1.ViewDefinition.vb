' Lays out a stored view definition as a two-column grid: a header row, one row per view column
' paired with its defining expression, then the FROM part, one row per WHERE condition, and any
' trailing clauses. get_viewdef_xg drives this. It joins the text already held in the shared
' query_results array, has splitsql_queryinfo record clause positions in a query_info, loads the
' view's columns into tabinfo through get_colinfo, and has sql_splitup_into_parts cut the SQL into
' pieces plus a collection of column expressions. When stype is "Q" it instead shows the whole
' text in one row and opens it in a query form. The two get_vals overloads fill a ListBox or
' ComboBox from get_vals_coll.
Imports System.Windows.Forms.Form
Imports System.Data.OleDb
Imports System.Data.odbc
Imports System.Runtime.InteropServices.Marshal
Imports Syncfusion.Windows.Forms.Edit


Imports System.Collections.ObjectModel
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Diagnostics
Imports Syncfusion.Collections
Imports Syncfusion.Windows.Forms.Edit.Enums
Imports Syncfusion.Windows.Forms.Edit.Implementation
Imports Syncfusion.Windows.Forms.Edit.Interfaces
Imports Syncfusion.Windows.Forms.Edit.Utils
Imports Syncfusion.Windows.Forms.Edit.Structures
Imports VB = Microsoft.VisualBasic
Imports Syncfusion.Windows.Forms.Grid.Grouping

Partial Module Module1

    ''' <summary>
    ''' Precondition: query_results holds the definition in column 1, one fragment per row, with
    ''' query_results_rows and query_results_cols set by an earlier query. When gridno is 3 or 4 and
    ''' ec is given, the definition text is also copied into ec.
    ''' </summary>
    Public Sub get_viewdef_xg(ByRef db As aqtdatabase, ByRef xg As Xceed.Grid.GridControl, ByRef gridno As Short, ByRef stype As String, ByRef creator As String, ByRef Tname As String, ByRef creator_id As String, ByRef tname_id As String, ByRef sgrid As Boolean, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByRef ec As Syncfusion.Windows.Forms.Edit.EditControl, Optional ByVal abortbutton As ToolStripButton = Nothing)
        ' Only errors before the handler switch below come here; they are reported without
        ' resizing the grid.
        On Error GoTo L3

        Dim irow As Short = 0
        Dim notvalidview As Boolean = False
        Dim viewdef As String = ""
        Dim pos_with_in_sub_query As Integer
        Dim pos_with As Integer
        Dim pos_sql_select As Integer = 0
        Dim pos_as As Integer
        Dim qinfo As query_info = Nothing
        init_query_info_type(qinfo)
        Dim sql_part1 As String = ""
        Dim sql_part2 As String = ""
        Dim tabno As Short = 0
        Dim sql_part3 As String = ""
        Dim sql_part1_selpart As String = ""
        Dim sql_part1_frompart As String = ""
        Dim replace_collist_with_string As Boolean
        Dim replace_coll As New Collection
        Dim v_mod_text As String = ""

        Cursor.Current = Cursors.WaitCursor
        ' From here any runtime error jumps to L2, which sets notvalidview and goes to gotset2, so
        ' the grid is still sized and the error is reported there.
        On Error GoTo L2

        If dbug Then mod_trace("get_viewdef", creator, Tname, stype, CStr(query_results_rows), "", "", "", "")
        notvalidview = False
        xg.Columns.Clear()
        xg.DataRows.Clear()
        ' Two grid columns are set up: "View Columns" and "Column Definition".
        grid_setcols_xg(xg, "View Columns,Column Definition", "", False, "", "", "", True, "", False, "")
        Dim tabname As String = get_tabname(db, creator, Tname, False, "", False, False, "")
        viewdef = ""

        If query_results_rows = 0 Or query_results_cols = 0 Then
            MsgBox("View definition could not be found")
            Exit Sub
        End If

        ' Fragments are joined with no separator, each losing only its trailing blanks.
        For irow = 1 To query_results_rows
            viewdef = viewdef & RTrim(query_results(irow, 1))
        Next irow

        ' The final semicolon is removed so it does not end up in the last grid row.
        If VB.Right(viewdef, 1) = ";" Then 'trim final end of command
            viewdef = VB.Left(viewdef, Len(viewdef) - 1)
        End If

        viewdef = get_viewtext_format(db, viewdef, tabname, True, True, True)


        'remove with ... select from clause
        pos_with_in_sub_query = InStrRev(viewdef, " with ", -1, CompareMethod.Text)
        ' A " with " lying within the last SQL_DATA_SOURCE_READ_ONLY characters is treated as a
        ' trailing clause, for example WITH CHECK OPTION. It is moved into v_mod_text, kept out of
        ' the parsing, and shown as its own row at the end.
        If pos_with_in_sub_query = 0 Or pos_with_in_sub_query < Len(viewdef) - SQL_DATA_SOURCE_READ_ONLY Then
        Else
            v_mod_text = Trim(Mid(viewdef, pos_with_in_sub_query + 1))
            viewdef = Trim(VB.Left(viewdef, pos_with_in_sub_query))
        End If
        ' Fills qinfo with the clause positions (pos_sel, pos_with, pos_from, pos_collist and
        ' others), the WHERE text and the table list that the rest of this routine uses.
        splitsql_queryinfo(db, viewdef, qinfo, False, False)

        ' If there is no SELECT, the grid shows "(not a view)". The gotset1 path still copies that
        ' row into the edit control.
        If Len(Trim(viewdef)) = 0 Or query_results_rows = 0 Or qinfo.pos_sel = 0 Then
            xg.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Left
            grid_add_row(xg, "(not a view)")
            GoTo gotset1
        End If

        If qinfo.is_with Then
            Dim with_clause_all As String = Mid(viewdef, qinfo.pos_with)
            Dim with_clause As String = Interpret_WITH_statement(with_clause_all, qinfo.tabexpressions)
            with_clause = Replace(with_clause, vbTab, " ")
            with_clause = Trim(Replace(with_clause, vbLf, " "))
            qinfo.stmt_type = "W"
        End If



        ' p marks where the query body starts: the SELECT, or the WITH when a common table
        ' expression comes before it.
        Dim p As Integer = qinfo.pos_sel
        If qinfo.pos_with > 0 And qinfo.pos_with < qinfo.pos_sel Then
            p = qinfo.pos_with
        End If
        Dim s As String = VB.Left(viewdef, p)
        ' pos_with is reused here as the position of a "(" in the header before the body, meaning
        ' the view declares its own column list.
        pos_with = findstring(s, 1, outlen, "(", False, "", False, "", False, False, False)

        s = UCase(VB.Left(viewdef, p))
        pos_sql_select = findstring(s, 1, outlen, " AS ", True, "", False, "", False, False, False)

        'process sql_part1

        replace_collist_with_string = False
        ' With no "(" before " AS ", the column names come from get_colinfo instead. In "Q" mode
        ' they are spliced in as a list such as "(A, B) " after the first pos_with characters.
        ' Otherwise each name becomes its own grid row.
        If pos_with = 0 Or (pos_with > pos_sql_select) Then
            pos_with = pos_sql_select
            tabno = get_colinfo(db, "", creator, Tname, "", creator_id, tname_id, stat, ca, False, False, False, "", Nothing, False, "T", True, "", False)
            Dim sout As String
            If stype = "Q" Then

                sout = "("
                Dim i As Short = 0
                For Each col_info As column_type In tabinfo(tabno).cols
                    i = i + 1
                    sout = sout & col_info.Name & IIf(i = tabinfo(tabno).cols.Count, ") ", ", ")
                Next

                If pos_with > 0 Then
                    viewdef = VB.Left(viewdef, pos_with) & sout & Mid(viewdef, pos_with + 1)
                End If
            Else
                For Each col_info As column_type In tabinfo(tabno).cols
                    grid_add_row(xg, col_info.Name)
                Next
            End If
            replace_collist_with_string = True
        End If

        ' Query mode puts the whole definition in one word-wrapped row, hides the second column,
        ' and hands the text to a fresh dbagui form through setgui before it is shown.
        If stype = "Q" Then
            xg.WordWrap = True
            xg.DataRowTemplate.MinHeight = CInt(opt.db_rowheight(db) / 10)
            xg.DataRowTemplate.MaxHeight = 10000
            xg.Columns(0).Title = "View Definition (click to see in full or to copy)"
            xg.Columns(1).Visible = False
            xg.DataRows.Clear()
            grid_add_row(xg, Trim(viewdef))
            xg.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Left
            Dim dbamdiform As dbagui
            dbamdiform = dbamdi.getguiform(False, True)

            dbamdiform.queryname = ""
            dbamdiform.querytime = ""
            dbamdiform.query_read_only = False
            dbamdiform.db = db
            dbamdiform.dbname = db.Name
            dbamdiform.dbasql_form = Nothing
            dbamdiform.viewowner = creator
            dbamdiform.setgui(db, viewdef, 0)
            dbamdiform.Show()
            dbamdiform.Activate()
            GoTo gotset1
        End If


        ' tabno indexes tabinfo, whose cols collection holds the view's columns in order.
        tabno = get_colinfo(db, "", creator, Tname, "", creator_id, tname_id, stat, ca, False, False, False, "", Nothing, False, "T", True, "", False)

        ' Fills the FROM text, the GROUP BY/HAVING/ORDER BY tail and replace_coll, which gets one
        ' select expression per output column.
        Call sql_splitup_into_parts(db, qinfo, stat, ca, _
            sql_part1_selpart, sql_part1_frompart, sql_part3, _
            replace_coll, abortbutton)


        xg.WordWrap = True

        ' Builds the header pieces. For example, "CREATE VIEW V (A, B) AS SELECT " splits at the
        ' last " AS " into sql_part2 "AS SELECT " and sql_part1 "CREATE VIEW V (A, B) ". sql_part1
        ' is then cut just after its first "(", giving "CREATE VIEW V (".
        If qinfo.pos_collist > 1 Then
            sql_part1 = VB.Left(viewdef, qinfo.pos_collist - 1)
        Else
            sql_part1 = VB.Left(viewdef, qinfo.pos_sel + 7)
        End If
        pos_as = InStrRev(sql_part1, " AS ", -1, CompareMethod.Text)
        If pos_as > 0 Then
            sql_part2 = Mid(sql_part1, pos_as + 1)
            sql_part1 = VB.Left(sql_part1, pos_as)
        End If
        Dim ltemp As Integer
        ltemp = InStr(sql_part1, "(")
        If ltemp > 0 Then
            sql_part1 = VB.Left(sql_part1, ltemp)
        End If

        ' Ensures rows 0 to cols.Count exist: row 0 for the header and one row per column. An
        ' empty grid with three columns gets four rows added. If the earlier loop already added
        ' three rows, only one more is added.
        For irow = xg.DataRows.Count To tabinfo(tabno).cols.Count
            xg.DataRows.AddNew.EndEdit()
        Next irow
        CType(xg.DataRows(0), Xceed.Grid.CellRow).Cells(0).Value = sql_part1
        CType(xg.DataRows(0), Xceed.Grid.CellRow).Cells(1).Value = sql_part2


        irow = 0
        ' The collection is 1-based, so column n pairs with the nth select expression. Columns
        ' beyond replace_coll.Count get an empty definition.
        For Each col_info As column_type In tabinfo(tabno).cols
            irow = irow + 1
            CType(xg.DataRows(irow), Xceed.Grid.CellRow).Cells(0).Value = col_info.Name
            If irow <= replace_coll.Count Then
                CType(xg.DataRows(irow), Xceed.Grid.CellRow).Cells(1).Value = replace_coll(irow)
            Else
                CType(xg.DataRows(irow), Xceed.Grid.CellRow).Cells(1).Value = ""
            End If
        Next

        irow = tabinfo(tabno).cols.Count

        If Len(sql_part1_frompart) > 0 Then
            grid_add_row(xg, "", sql_part1_frompart)
        End If
        ' Each pass finds the earliest "AND ", "OR " or "WITH " after the current start. The text
        ' before it becomes a row and the remainder keeps the keyword. The next search starts past
        ' the remainder's first space, so the same keyword is not matched again. For example, "A=1
        ' AND B=2 OR C=3" gives rows "A=1" and "AND B=2", and "OR C=3" is added after the loop.
        If Len(qinfo.Where) > 0 Then
            Dim where_clause As String = qinfo.Where
            Dim pos_and_in_sub_query As Integer
            Dim pos_or_in_sub_query As Integer
            Dim pos_with_in_sub_query2 As Integer
            Dim first_end As Integer

            pos_with_in_sub_query = 0
            Do Until pos_with_in_sub_query < 0
                pos_with_in_sub_query = pos_with_in_sub_query + 1
                pos_and_in_sub_query = findstring(UCase(where_clause), pos_with_in_sub_query, outlen, "AND ", True, "", False, "", False, False, False)
                pos_or_in_sub_query = findstring(UCase(where_clause), pos_with_in_sub_query, outlen, "OR ", True, "", False, "", False, False, False)
                pos_with_in_sub_query2 = findstring(UCase(where_clause), pos_with_in_sub_query, outlen, "WITH ", True, "", False, "", False, False, False)
                first_end = Len(where_clause)
                If pos_and_in_sub_query > 0 And pos_and_in_sub_query < first_end Then first_end = pos_and_in_sub_query
                If pos_or_in_sub_query > 0 And pos_or_in_sub_query < first_end Then first_end = pos_or_in_sub_query
                If pos_with_in_sub_query2 > 0 And pos_with_in_sub_query2 < first_end Then first_end = pos_with_in_sub_query2
                ' The loop ends only here, once no keyword comes before the end of the text.
                If first_end = Len(where_clause) Then Exit Do
                pos_with_in_sub_query = first_end
                grid_add_row(xg, "", Trim(Mid(where_clause, 1, pos_with_in_sub_query - 1)))
                where_clause = Mid(where_clause, pos_with_in_sub_query)
                pos_with_in_sub_query = InStr(where_clause, " ")
            Loop
            If Len(Trim(where_clause)) > 0 Then
                grid_add_row(xg, "", Trim(where_clause))
            End If
        End If

        'fill in sql_part3
        If Len(v_mod_text) > 0 Then
            grid_add_row(xg, "", v_mod_text)
        End If
        If Len(sql_part3) > 0 Then
            grid_add_row(xg, "", sql_part3)
        End If

' Common exit for every path: sizes columns by a factor of 1.4, adjusts row heights, restores the
' cursor and reports any error caught by L2.
gotset2:
        resize_grid_xg(xg, 1.4)


        grid_resize_rows_xg(xg, db)
        Cursor.Current = Cursors.Default
        If notvalidview Then
            err_msg_simple("get_viewdef", Err.Description, "")
            errmsg = "Error at get_viewdef " & Err.Description
        End If

        Exit Sub
gotset1:
        ' And binds tighter than Or, so gridno 3 always copies, while gridno 4 copies only when
        ' rows exist.
        If gridno = 3 Or gridno = 4 And xg.DataRows.Count > 0 Then
            'put view definition into EditControl

            Dim stemp As String = CType(CType(xg.DataRows(0), Xceed.Grid.CellRow).Cells(0).Value, String)
            ' LF becomes CRLF, then CR CR collapses to CR. Text that already had CRLF, such as "a"
            ' CR LF "b", becomes "a" CR CR LF "b" and then returns to a single CRLF.
            stemp = Replace(stemp, Chr(10), vbCrLf)
            stemp = Replace(stemp, vbCr & vbCr, vbCr)
            If ec IsNot Nothing Then

                ec.Text = stemp
                ec.MoveToBeginning()
            End If
        End If
        GoTo gotset2
L2:
        notvalidview = True
        GoTo gotset2
L3:

        err_msg_simple("get_viewdef_xg", Err.Description, "")


    End Sub

    ''' <summary>
    ''' All positions in qinfo are 1-based offsets into qinfo.sql. The uppercased copy is used for
    ''' searching so that offsets line up with the original text.
    ''' </summary>
    Public Sub sql_splitup_into_parts(ByRef db As aqtdatabase, ByRef qinfo As query_info, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, _
    ByRef sql_part1 As String, ByRef sql_part2 As String, ByRef sql_part3 As String, _
    ByRef sql_cols As Collection, _
    Optional ByVal abortbutton As ToolStripButton = Nothing)
        'on entry qinfo holds the query info for the query
        'on exit the sql is split into 3 parts and sql_cols holds the columns in the select
        'the end of part1 ends just before the colums in the select
        'the end of part two ends just before any where clause
        'part 3 starts with any group by, having or order by

        On Error GoTo ErrorHandler

        Dim upsql As String
        Dim jj As Short = 0
        Dim startpos As Integer
        Dim pos_where As Integer = 0
        Dim pos_other As Integer = 0
        Dim pos_end As Integer
        Dim tabl_list As New Collection
        sql_part1 = ""
        sql_part2 = ""
        sql_part3 = ""

        'split up the sql command into three parts

        If qinfo.sql = "" Then Exit Sub
        upsql = UCase(qinfo.sql)

        If qinfo.is_with Then
            ' findnb is called forward from just past the WITH or SELECT keyword to reach the
            ' first column. One is subtracted so part1 ends just before it.
            startpos = findnb(upsql, qinfo.pos_with + 5, 1, False) - 1
        Else
            startpos = findnb(upsql, qinfo.pos_sel + 7, 1, False) - 1
        End If
        If startpos > 0 Then
            sql_part1 = VB.Left(qinfo.sql, startpos)
        End If


        If qinfo.is_with Then
            ' findnb is called backward from FROM to the last non-blank before it. One is added so
            ' part2 starts at the FROM clause; the leading blanks are removed by Trim.
            pos_end = findnb(upsql, qinfo.pos_from, -1, False) + 1
        Else
            pos_end = findnb(upsql, qinfo.pos_from, -1, False) + 1
        End If
        'now find the start of any group by, having or order by
        pos_other = qinfo.pos_group
        ' The tail starts at GROUP BY if present, otherwise HAVING, otherwise ORDER BY.
        If pos_other = 0 Then
            pos_other = qinfo.pos_having
        End If
        If pos_other = 0 Then
            pos_other = qinfo.pos_order
        End If

        If pos_other > 0 Then
            ' pos_where is reused to mark where part3 begins: one past the last non-blank before
            ' that clause.
            pos_where = findnb(upsql, pos_other - 1, -1, False) + 1   'find beginning of group or order by
        End If
        ' part2 runs from FROM up to WHERE, or up to the tail, or to the end of the text. The
        ' WHERE text is not in any part; callers read it from qinfo.Where.
        If qinfo.pos_where > 0 Then
            sql_part2 = Trim(Mid(qinfo.sql, pos_end, qinfo.pos_where - pos_end))
        Else
            If pos_other > 0 Then
                sql_part2 = Trim(Mid(qinfo.sql, pos_end, pos_where - pos_end + 1))
            Else
                sql_part2 = Trim(Mid(qinfo.sql, pos_end))
            End If
        End If


        If pos_other > 0 Then
            sql_part3 = Trim(Mid(qinfo.sql, pos_where))
        End If

        tabl_list.Clear()
        Dim temp_tablist_type As tablist_type
        ' Both tabname and tabname_quoted take the table name as qinfo holds it.
        For Each qitemp As query_info.table_list_type In qinfo.table_list
            temp_tablist_type = New tablist_type
            temp_tablist_type.tabname = qitemp.table
            temp_tablist_type.tabname_quoted = qitemp.table
            temp_tablist_type.correl = qitemp.correl
            tabl_list.Add(temp_tablist_type)
        Next


        'find cols and replace *
        If qinfo.collist = "*" Then
            Call splitsql_getallcols(db, stat, ca, tabl_list, "")
            jj = 1
            For Each tl As tablist_type In tabl_list
                If Len(tl.tabname) Then
                    jj += tl.cols.Count
                End If
            Next

            For Each tl As tablist_type In tabl_list
                If Len(tl.tabname) > 0 Then
                    Call sql_addalltablecols(db, tl, sql_cols)
                End If
            Next
        Else
            ' An explicit column list is parsed into sql_cols, one entry per select item.
            splitsql_collist(db, stat, ca, qinfo.collist, tabl_list, sql_cols, abortbutton)
        End If
        Exit Sub
ErrorHandler:

        ' Outputs may be left partly filled when an error lands here.
        err_msg_simple("sql_splitup_into_parts", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Clears the list, then adds up to numrows values (500 by default). Empty or all-blank values
    ''' are shown as "(blank)". On failure the status label shows errmsg.
    ''' </summary>
    Public Sub get_vals(ByRef db As aqtdatabase, ByRef cname As String, ByRef lstval As ListBox, _
              ByRef stat As ToolStripStatusLabel, ByRef comabort As Button, ByRef valtname As String, _
              Optional ByRef wclause As String = "", Optional ByRef numrows As Integer = 500, Optional ByVal coltype As String = "", Optional ByVal abortbutton As ToolStripButton = Nothing, Optional ByVal alt_msg As Boolean = False, Optional ByVal actual_colname As String = "")
        'fills list box with column values

        On Error GoTo get_vals_err
        Dim vallist As Collection
        Dim val As String

        lstval.Items.Clear()
        vallist = get_vals_coll(db, cname, stat, comabort, valtname, wclause, numrows, coltype, Nothing, False, abortbutton, Nothing, alt_msg, actual_colname)
        For Each val In vallist
            If Len(Trim(val)) = 0 Then val = "(blank)"
            lstval.Items.Add(val)
        Next val

        Exit Sub
get_vals_err:

        err_msg_simple("get_vals", Err.Description, "")

        stat.Text = "Get Values failed with: " & errmsg

    End Sub


    ''' <summary>
    ''' Unlike the ListBox version, the existing items are not cleared, so values are appended.
    ''' coltype_short is passed through to get_vals_coll.
    ''' </summary>
    Public Sub get_vals(ByRef db As aqtdatabase, ByRef cname As String, ByRef lstval As ComboBox, _
              ByRef stat As ToolStripStatusLabel, ByRef comabort As Button, ByRef valtname As String, _
              Optional ByRef wclause As String = "", Optional ByRef numrows As Integer = 500, Optional ByVal coltype As String = "", Optional ByVal abortbutton As ToolStripButton = Nothing, _
              Optional ByRef coltype_short As Short = Nothing)
        'fills combo box with column values

        On Error GoTo get_vals_err
        Dim vallist As Collection
        Dim val As String

        vallist = get_vals_coll(db, cname, stat, comabort, valtname, wclause, numrows, coltype, coltype_short, False, abortbutton, 0, False, "")
        For Each val In vallist
            If Len(Trim(val)) = 0 Then val = "(blank)"
            lstval.Items.Add(val)
        Next val

        Exit Sub
get_vals_err:

        err_msg_simple("get_vals", Err.Description, "")

        stat.Text = "Get Values failed with: " & errmsg


    End Sub

End Module
