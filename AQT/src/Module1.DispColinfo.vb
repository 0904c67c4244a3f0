' Maps column-type names to numeric codes and loads catalog query results into a tree view or an
' Xceed grid. The two tree routines build identical child nodes under basenode, one fetching rows
' through do_sql_new and the other reading an already-fetched collection; both clear schemacoll
' first and then add one schemaobj per node. disp_colinfo_xg runs a query and sets up grid columns
' only on a fresh or empty grid. It applies per-column functions from the system query definition
' and sets a per-row icon and object type. Each routine leaves its status in the shared errmsg and
' ends at a common label that restores the cursor and, where a query was opened, closes it.
Imports Xceed.Grid
Imports aqtdbinterface

Partial Module Module1

    ''' <summary>
    ''' Matches on the first four characters of c, upper-cased, so "varchar(30)" becomes "VARC" and
    ''' any length suffix is ignored. "BIT" matches only when c is exactly those three letters,
    ''' because any fourth character joins the prefix. Empty or unrecognised input falls to Case
    ''' Else and gets 1, the same code as CHAR.
    ''' </summary>
    Public Function unformat_col_type(ByRef c As String) As Short
        Select Case UCase(Left(c, 4))
            Case "CHAR"
                Return 1
            Case "NUME"
                Return 2
            Case "DECI"
                Return 3
            Case "INTE"
                Return 4
            Case "SMAL"
                Return 5
            Case "FLOA"
                Return 6
            Case "REAL"
                Return 7
            Case "DOUB"
                Return 8
            Case AQT_DATE
                Return 9
            Case AQT_TIME
                Return SQL_ODBC_VER
            Case "TMES"
                Return SQL_ROW_UPDATES
            Case "VARC"
                Return SQL_ODBC_SAG_CLI_CONFORMANCE
            Case "LONG"
                Return -1
            Case "BINA"
                Return -2
            Case "VARB"
                Return -3
            Case "BIGI"
                Return -5
            Case "TINY"
                Return -6
            Case "BIT"
                Return -7
            Case "TEXT"
                Return -8
            Case "BLOB"
                Return -98
            Case "CLOB"
                Return -99
            Case Else
                Return 1
        End Select
    End Function
    ''' <summary>
    ''' The return value is always 0, so callers must read procok and numitems for the outcome.
    ''' </summary>
    Public Function disp_colinfo_tv_new(ByRef db As AQTDatabase, ByRef basenode As TreeNode,
                                ByRef sql As String, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, schemacoll As Collection,
                                ByRef numitems As Integer, ByRef procok As Boolean) As Short
        Dim schema As New Collection, numtabs As Short, i As Integer, schema1, schema2, errmsg1 As String, scm As schemaobj
        Dim objrow As TreeNode = Nothing, enforce As String, found As Boolean, fnd As Boolean
        Dim hndl As SQLHANDLE, respmsg As String, cnt As Integer, cols, dcnt, l, icnt As Integer, origkey As String
        Dim no_col_wid, abortit As Boolean, found2 As Boolean, objtabkey As Integer, explore, skipit As Boolean
        Dim schemaobj, structobj, viewobj, indexobj, constrobj, trigobj, procobj As Boolean, tabobj, owner As String
        Dim j, k, m, ncols As Short, InStr1 As Integer, objkey, systcnt As Short
        Dim d As aqtquery = Nothing
        Dim coninfo(), defs(), asrs() As String, objtype As String
        Dim ndx As Integer
        Dim t1 As New aqttimer(1)
        Dim ea, ek As Integer, fetched As Short, objtyp As String, rr As Boolean
        Dim modname As String = "disp_colinfo_tv"

        On Error GoTo errhandler

        ' Outputs are reset first so that an early jump to disp_tab_end reports failure with zero
        ' items.
        procok = False
        respmsg = ""
        d = Nothing
        cnt = 0
        dcnt = 0
        j = 0
        objrow = Nothing
        numitems = 0
        ' schemacoll is cleared so it holds only this call's schemas, in the same order as the
        ' nodes added below.
        If IsNothing(schemacoll) = False Then schemacoll.Clear()

        If dbug Then mod_trace(modname, "", "", "", "", "", "", "", "")

        Cursor.Current = Cursors.WaitCursor
        disp_colinfo_tv_new = 0
        ' do_sql_new opens the query into d and sets procok, respmsg and fetched; fetched is then
        ' treated as the number of result columns.
        do_sql_new(db, sql, DLIM, 100, Nothing, "P", procok, respmsg, fetched, False, stat, ca, d,
                   True, False, False, False, False, Nothing, Nothing, True, False, 1, False, 1,
                   False, False, False, False, True, False, False, False, Nothing, False, False,
                   Nothing, "", Nothing, Nothing, Nothing, Nothing, Nothing, "", Nothing)
        ' A failed query or one with no columns skips the fetch loop; the cleanup still closes d
        ' if it was opened.
        If procok = False Or fetched = 0 Then
            errmsg = "Query failed with: " & respmsg
            GoTo disp_tab_end
        End If
        ' asrs is used 1-based, so it is sized fetched and element 0 stays unused.
        ReDim asrs(fetched)
        l = 0
        ncols = fetched
        ' Child names reuse the parent's name minus its first character. For a basenode named
        ' "S12", the nodes become "C12.1", "C12.2" and so on.
        tabobj = Mid(basenode.Name, 2)

        ' Stops at the first non-zero FetchOne return or after DLIM rows, whichever comes first.
        While d.FetchOne(asrs, opt.maxcol(db), "", False, False, True, False, False, True, "", "", "", False, False) = 0 And l < DLIM
            l += 1
            schema1 = RTrim(asrs(1))
            ' With a single-column result, column 1 serves as both creator and creatorid.
            If ncols > 1 Then
                schema2 = RTrim(asrs(2))
            Else
                schema2 = schema1
            End If
            If IsNothing(schemacoll) = False Then
                scm = New schemaobj
                scm.schemaname = schema1
                scm.db = db
                schemacoll.Add(scm)
            End If
            objrow = New TreeNode
            objrow.ImageKey = "closed"
            objrow.SelectedImageKey = "open"
            objrow.Name = "C" & tabobj & "." & l
            objrow.Text = schema1
            basenode.Nodes.Add(objrow)
            Dim aqtobjtree As New aqt_objtree
            aqtobjtree.creator = schema1
            aqtobjtree.creatorid = schema2
            aqtobjtree.is_parentitem = False
            aqtobjtree.objkey = 0
            ' Each node carries an aqt_objtree tag with objkey 0 and is_parentitem False, marking
            ' it as a leaf schema entry.
            objrow.Tag = aqtobjtree
        End While
        ' A non-empty respmsg after the loop means the fetch reported an error. Nodes already
        ' added stay in the tree.
        If Len(respmsg) > 0 Then
            errmsg = "Query failed with: " & respmsg
            procok = False
        Else ' everything's ok
            errmsg = format_word("object", l, False) & " displayed"
            procok = True
        End If
        GoTo disp_tab_end

' Falls through into disp_tab_end, so the query is still closed and numitems still counts the
' nodes added before the error.
errhandler:
        errmsg1 = modname & " " & tabobj
        err_msg_simple(errmsg1, Err.Description, "")
        procok = False

disp_tab_end:
        If IsNothing(d) = False Then
            d.CloseQuery(modname, True)
            d = Nothing
            If dbug Then mod_trace_spacer()
        End If

        Cursor.Current = Cursors.Default
        If dbug Then
            mod_trace(modname, t1.GetElapsed, "", "", "", "", "", "", "")
        End If
        ' numitems equals the number of nodes added, including on failure paths.
        numitems = l
    End Function

    ''' <summary>
    ''' Builds the same nodes as disp_colinfo_tv_new, but from incoll, whose items are collections
    ''' indexed from 1. No query is run here.
    ''' </summary>
    Public Sub disp_colinfo_tv_coll(ByRef db As AQTDatabase, ByRef basenode As TreeNode,
                                ByRef incoll As Collection, schemacoll As Collection,
                                ByRef numitems As Integer, ByRef procok As Boolean)
        Dim schema As New Collection, numtabs As Short, i As Integer, schema1, schema2 As String, scm As schemaobj
        Dim objrow As TreeNode = Nothing, old_num_tabs As Short, enforce As String, found As Boolean, fnd As Boolean
        Dim hndl As SQLHANDLE, errmsg, respmsg As String
        Dim cnt As Integer, cols, dcnt, l, icnt As Integer, origkey As String
        Dim no_col_wid, abortit As Boolean, found2 As Boolean, objtabkey As Integer, explore, skipit As Boolean
        Dim schemaobj, structobj, viewobj, indexobj, constrobj, trigobj, procobj As Boolean, tabobj, owner As String
        Dim fetched As Short, j, k, m, ncols As Short, InStr1 As Integer, objkey, systcnt As Short
        Dim d As aqtquery = Nothing
        Dim coninfo(), defs() As String, objtype As String
        Dim ndx As Integer
        Dim t1 As New aqttimer(1)
        Dim ea As Integer, objtyp As String, rr As Boolean
        Dim modname As String = "disp_colinfo_tv_coll"

        procok = False
        On Error GoTo errhandler

        cnt = 0
        numitems = 0
        objrow = Nothing
        If IsNothing(schemacoll) = False Then schemacoll.Clear()

        Cursor.Current = Cursors.WaitCursor

        If dbug Then mod_trace(modname, basenode.Name, CStr(incoll.Count), "", "", "", "", "", "")

        tabobj = Mid(basenode.Name, 2)
        For Each asrs As Collection In incoll
            ' The limit is tested before cnt is incremented. With DLIM = 2, items 1 to 3 are added
            ' and the loop exits on the fourth, so up to DLIM + 1 nodes can appear.
            If cnt > DLIM Then Exit For
            cnt += 1
            schema1 = RTrim(asrs(1))
            ' Items with one value use it as both creator and creatorid.
            If asrs.Count > 1 Then
                schema2 = RTrim(asrs(2))
            Else
                schema2 = schema1
            End If
            If IsNothing(schemacoll) = False Then
                scm = New schemaobj
                scm.schemaname = schema1
                scm.db = db
                schemacoll.Add(scm)
            End If
            objrow = New TreeNode
            objrow.ImageKey = "closed"
            objrow.SelectedImageKey = "open"
            objrow.Name = "C" & tabobj & "." & cnt
            objrow.Text = schema1
            basenode.Nodes.Add(objrow)
            Dim aqtobjtree As New aqt_objtree
            aqtobjtree.creator = schema1
            aqtobjtree.creatorid = schema2
            aqtobjtree.is_parentitem = False
            aqtobjtree.objkey = 0
            objrow.Tag = aqtobjtree
        Next
        ' procok becomes True once the loop finishes without raising; no item-level check is made.
        procok = True
        GoTo disp_tab_end

' Falls through to disp_tab_end, so numitems still reports the nodes added before the error.
errhandler:
        err_msg_simple(modname & tabobj, Err.Description, "")
        procok = False

disp_tab_end:
        If dbug Then mod_trace(modname, t1.GetElapsed, "", "", "", "", "", "", "")
        Cursor.Current = Cursors.Default
        numitems = cnt
    End Sub
    ''' <summary>
    ''' Returns 1 on normal completion, on query failure and on a runtime error. It returns 12 only
    ''' when the user aborts. sqlstate is filled from the query during cleanup.
    ''' </summary>
    Public Function disp_colinfo_xg(ByRef db As AQTDatabase, ByRef xg As GridControl,
                            ByRef sql As String, ByRef queryno As Short, ByRef gridno As Short, ByRef objtype As String,
                            ByRef result As String, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, filter_Renamed As String,
                            Optional tabcoll As Collection = Nothing, Optional abortbutton As ToolStripButton = Nothing,
                            Optional ByRef sqlstate As String = "",
                             Optional appendmode As Boolean = False) As Short
        Dim d As aqtquery = Nothing, retcnt As Integer
        Dim coltype, coldec, colsize As String, abortit, planning, browse, procok, appendix As Boolean, tabcoll2 As Integer
        Dim scmnames As Collection, scm As schemaobj = Nothing, sysno As Short, ndx As Integer
        Dim i, j, k, m, cnt, fetched, objtabkey, ea As Integer
        Dim asrs(), btn, dbname, stmp, out(), fldnames() As String, grp As AQTDBGroup, objname, result1 As String, rdbflag As Boolean
        Dim dataval, dateval As String, ctlx As Button, xgr As Xceed.Grid.DataRow, dtype As Integer
        Dim colname, objtabname, colselect, szname As String, istab As Boolean
        Dim image1 As System.Drawing.Bitmap
        Dim c, objkey, objclass As Integer
        Dim colnames() As String, collist As Collection, systcnt As Short
        Dim col As Object, find_col, okay, ignore_system_obj, base_findquery_on_cat, no_grid_repaint, found_tab As Boolean
        Dim ldx, tabsave As String
        Dim t1 As System.DateTime, colwidth() As System.Int16, sqlt, cmd As String, fildx As Long
        Dim grdsql, schemaname, objname2, imagex, errmsg1 As String
        Dim coninfo(), defs() As String, f, tabobjtype, itemname, subtype As String
        Dim types() As String, onbtn, found2, dbo_db, withdb As Boolean, img1 As System.Drawing.Bitmap
        Dim subtype1, ownername, procname As String
        Dim max_no As Short, curkey As Integer, reload, have_object As Boolean, tabobject, objren As AQTObjref
        Dim g As AQTGridStack, gtop, colmax As Integer, mx As Short, columns(,) As String
        Dim procdesc, collist1 As Collection, grpobj, isummary As Boolean
        Dim tabexp, gridrec, curtab As ModGrid.aqtgrid, objtree As aqt_objtree, farimage As String
        Dim imgkey, prockey As Integer, itemnames, list_item_count() As String, tree_file As System.IO.File, obj, prevobj As String
        Dim qr As QueryResults, cname, img As String, ret1 As Short, ctx As Integer
        Dim key, result4, colheads() As String, t2, t3, t4, t5 As Single, [ctype] As Short, incolinfo() As Object
        Dim found As Boolean, modname As String = "disp_colinfo_xg"
        Dim ex As aqtexport, rowdata() As String, lastobj As String = "", lastimgkey As String
        Dim coninfotmp() As String, conlist As Collection
        Dim objtree1 As aqt_objtree, exsys As ExSysQuery
        Dim syscol As ExSysQueryCol, hastotal, found3 As Boolean
        Dim dateparse, parsecol(), timeparse, wrk, prevobject, itmval, dataval2, numval, okval, colname2, grpcol, lastval As String
        Dim numrows As Integer, numsys As Integer, firstcol As Integer, t41, t42, t43, t44, t45, telap, try_time As Double, qstat, ret As Short, colinfobuild As Boolean
        Dim databuf, errmsg2, coltitle, stmt, colexp As String, coltyp As TypeCode, g1 As Integer, prevcolname, hdrtxt, numout As String, hdrfmt As AQTResult
        Dim precision, scale, coltype1 As Integer, objtyp As String, colout1, colalias, objheight As Integer, buf As Boolean

        On Error GoTo errhandler

        disp_colinfo_xg = 1
        browse = False
        d = Nothing
        fetched = 0
        itemnames = ""
        sqlstate = ""
        image1 = Nothing
        istab = False
        dtype = 0
        sysno = 0
        cnt = 0
        t4 = 0
        t5 = DateAndTime.Timer
        ReDim colheads(1)

        Cursor.Current = Cursors.WaitCursor
        grp = db.db_group
        ' In append mode tabcoll keeps its earlier entries, and no new entries are added further
        ' down.
        If IsNothing(tabcoll) = False And appendmode = False Then tabcoll.Clear()

        If dbug Then mod_trace(modname, CStr(gridno), appendmode, "", "", "", "", "", "")

        result = ""
        ' The grid is hidden while rows load and made visible again in the cleanup.
        xg.Visible = False

        If appendmode = False Then
            xg.DataRows.Clear()
        End If
        If IsNothing(ca) = False Then
            ca.Enabled = True
        End If
        If IsNothing(abortbutton) = False Then
            abortbutton.Enabled = True
        End If

        ' colout1 receives the result's column count and sizes the out buffer. abortbutton is
        ' passed so the user can cancel the fetch.
        do_sql_new(db, sql, DLIM, 10000, Nothing, "P", procok, result, colout1, False, stat, ca, d,
                   True, False, False, False, False, Nothing, Nothing, True, False, 1, False, 1,
                   False, False, True, True, True, False, False, False, Nothing, False, False,
                   Nothing, "", Nothing, Nothing, abortbutton, Nothing, Nothing, "", Nothing)

        If Not procok Then
            errmsg = modname & " failed with: " & result
            GoTo getcoltab_end
        End If
        If colout1 = 0 Then
            errmsg = "Query returned no data"
            GoTo getcoltab_end
        End If
        ReDim out(colout1)

        ' Columns are rebuilt from d.Columns only for a fresh load or an empty grid; a refresh
        ' keeps the existing layout.
        If appendmode = False Or xg.DataRows.Count = 0 Then
            setup_system_grid_xg(xg, queryno, db, d.Columns, appendmode)
        End If
        ' colheads receives per-column type information that grid_set_cell_value uses, indexed
        ' from 1 like out.
        grid_coltype_info(xg, colheads)

        grid_resize_rows_xg(xg, db)
        i = 0

        fetched = colout1
        hastotal = False
        ' exsys supplies each column's function, title and visibility. Any column with function
        ' "ascii" sets hastotal, which is passed to FetchOne.
        exsys = Get_System_Query(db, queryno)
        For Each syscol In exsys.cols
            If syscol.func = "ascii" Then
                hastotal = True
            End If
        Next

        ' A refresh that returns more columns than the grid holds adds the missing ones. For
        ' example, with a 5-column grid, 7 returned columns and 6 defined in exsys, column 6 takes
        ' its exsys title and column 7 is titled "Col7". colheads is then re-read.
        If appendmode Then      '  Query refresh:  don't reload
            If fetched > xg.Columns.Count Then
                j = xg.Columns.Count
                For k = j + 1 To fetched
                    If k > exsys.cols.Count Then
                        coltitle = "Col" & CStr(k)
                    Else
                        syscol = exsys.cols(k)
                        coltitle = syscol.title
                    End If
                    grid_setcols_xg(xg, coltitle, "", False, "s", "", "", True, "", True, "")
                Next
                grid_coltype_info(xg, colheads)
            End If
            For k = 1 To fetched
                If k > exsys.cols.Count Then Exit For
                syscol = exsys.cols(k)
                If syscol.visible = True Then
                    If k <= xg.Columns.Count Then
                        ' Grid columns are 0-based while k counts from 1.
                        xg.Columns(k - 1).Visible = True
                    End If
                End If
            Next
        End If

        ' fetched is clamped so that only existing grid cells are addressed; extra values in out
        ' are ignored.
        If fetched > xg.Columns.Count Then
            fetched = xg.Columns.Count
        End If
        ' Fetches the first row before any row is processed. l0 and L1 then form the loop: display
        ' the row, fetch the next one.
        GoTo L1

l0:
        ' The abort check runs before each row. It resets the global abort flag, returns 12 and
        ' reports how many rows were shown.
        If d.IsAborted = True Then
            abort = False
            disp_colinfo_xg = 12
            errmsg = "Display aborted after fetching " & CStr(i) & " rows"
            GoTo getcoltab_end
        End If
        dataval = ""
        t3 = DateAndTime.Timer

        With xg
            xgr = .DataRows.AddNew

            '   Perform system functions
            For j = 1 To fetched
                ' Columns beyond the exsys definitions get no function, and Nothing values are
                ' left untouched.
                If j > exsys.cols.Count Then Exit For
                syscol = exsys.cols(j)
                If syscol.func <> "" Then
                    If out(j) Is Nothing = False Then
                        out(j) = do_func(db, out(j), syscol.func)
                    End If
                End If
            Next
            Dim xcell As Cell
            Dim schemtab As schematab
            For j = 1 To fetched Step 1
                stmp = out(j)
                xcell = xgr.Cells(j - 1)
                ModGrid.grid_set_cell_value(xcell, stmp, colheads(j))

                If j = 1 Then
                    ' The row's object type is derived from the whole row and stored in the row's
                    ' Tag for later use.
                    objtyp = get_objtype_fromgrid(grp, objtype, gridno, out)
                    xgr.Tag = objtyp

                    If objtyp <> "" Then
                        ' The icon name is looked up only when the type differs from the previous
                        ' row's, and image1 is cleared at that point. Runs of same-type rows reuse
                        ' both values.
                        If objtyp <> lastobj Or lastobj = "" Then
                            imagex = grid_get_cell_icon_xg(grp, objtyp).ToLower
                            lastobj = objtyp
                            image1 = Nothing
                        End If
                        grid_set_image(xgr.Cells(0), imagex, image1)
                    End If
                    ' The table name comes from column 1 and is paired with the current imagex. If
                    ' objtyp is empty, imagex keeps the previous row's value.
                    If IsNothing(tabcoll) = False And appendmode = False Then
                        schemtab = New schematab
                        schemtab.tabname = out(1)
                        schemtab.imagename = imagex
                        tabcoll.Add(schemtab)
                    End If
                End If
            Next

            ' EndEdit commits the row added by AddNew.
            xgr.EndEdit()
            xgr = Nothing
        End With

        i += 1
        t4 += DateAndTime.Timer - t3
        ' Every 100 rows, UI events are pumped so the abort button can respond, and the status
        ' label shows the running count.
        If i Mod 100 = 0 Then
            System.Windows.Forms.Application.DoEvents()
            Database.fetch_message(stat, i, False)
        End If
        ' At exactly 100 rows, column widths are fixed once. no_grid_repaint then switches the
        ' final sizing to GridSetColWidthH.
        If i = 100 Then
            no_grid_repaint = True
            GridSetColWidth(xg, opt.maxwidthSys(db), False, -1, False)
        End If

' A return of 0 means a row was placed in out; any other value ends the loop, as does reaching
' DLIM rows.
L1:     ea = d.FetchOne(out, opt.maxcol(db), Nothing, False, False, True, False, hastotal, True, "", "", "", True, False)

        If ea = 0 And i < DLIM Then
            GoTo l0
        End If
        If dbug Then mod_trace(modname & " end fetch", "", "", "", "", "", "", "", "")

        ' A non-empty result after fetching signals a fetch error. The rows already loaded are
        ' still shown.
        If Len(result) > 0 Then
            errmsg = "Query failed with: " & result
            GoTo getcoltab_end
        End If

        i = 0
        GoTo getcoltab_end

' Falls through to getcoltab_end, so the buttons are reset, the query is closed and the grid is
' shown even after an error.
errhandler:
        err_msg_simple(modname, Err.Description, "")

' Every exit passes through here. The cancel controls are disabled and their Tag cleared so that
' later operations start from a clean state.
getcoltab_end:
        Cursor.Current = Cursors.Default
        If IsNothing(ca) = False Then
            ca.Enabled = False
            ca.Tag = ""
        End If
        If IsNothing(abortbutton) = False Then
            abortbutton.Enabled = False
            abortbutton.Tag = ""
        End If
        Application.DoEvents()

        If dbug Then
            mod_trace(modname & " ended", "", "", "", "", "", "", "", "")
        End If
        If IsNothing(d) = False Then
            ' SQLSTATE is read before CloseQuery, because d is released immediately afterwards.
            sqlstate = d.GetSQLState
            d.CloseQuery(modname, True)
            d = Nothing
            If dbug Then mod_trace_spacer()
        End If
        ' The filter is applied to the loaded rows, after the query has been closed.
        If Len(filter_Renamed) > 0 Then
            do_filter_xg(filter_Renamed, xg, stat, 0, numrows, "object", -1, -1, "")
        End If

        xg.Tag = numrows
        t2 = DateAndTime.Timer
        If no_grid_repaint Then
            GridSetColWidthH(xg, opt.maxwidthSys(db))
        Else
            GridSetColWidth(xg, opt.maxwidthSys(db), False, -1, False)
        End If
        xg.CurrentRow = Nothing
        xg.Visible = True

        ' Three timings are reported: t5 is the total run time, t4 the time spent adding rows, and
        ' t2 the time spent filtering and resizing.
        t2 = DateAndTime.Timer - t2
        t5 = DateAndTime.Timer - t5
        If dbug Then
            mod_trace(modname & " elap=" & t5.ToString & " addrows=" & t4.ToString & " resize=" & t2.ToString, "", "", "", "", "", "", "", "")
        End If
    End Function
End Module
