' Fills Xceed grids with ODBC catalog details for one object: table privileges, primary key
' columns, foreign keys, indexes, the columns of one index and procedure parameters. It also loads
' startup options from stored settings and builds qualified table names. Each grid routine shows a
' wait cursor and calls a loader that either returns a collection or fills shared module state
' (indnum/indname, f_keys, ix_list, query_results with procparmnum). It then clears the grid, adds
' one row per entry and sizes the columns. Failures are reported through err_msg_simple by an On
' Error handler.
Option Strict Off
Option Explicit On
Partial Module Module1




    ''' <summary>
    ''' Lists privileges as grantor, grantee, privilege and grantable in cells 0 to 3. When showpref
    ''' is False, an empty schema is passed, so the lookup uses only the table name.
    ''' </summary>
    Public Sub get_odbc_tabacc_xg(ByRef db As AQTDatabase, ByRef xg As Xceed.Grid.GridControl, ByRef parm_creator As String, ByRef parm_tname As String, ByRef showpref As Boolean)
        On Error GoTo L1
        Dim firstname As String
        Dim lastname As String
        Dim rcount As Integer
        Dim entry As String
        Dim mname As String = "get_odbc_tabacc"

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If dbug Then
            mod_trace(mname, parm_creator, parm_tname, showpref)
        End If

        Dim privList As Collection
        If showpref Then
            privList = db.dbobj.GetTablePrivileges(parm_creator, parm_tname, errmsg)
        Else
            privList = db.dbobj.GetTablePrivileges("", parm_tname, errmsg)
        End If
        ' The grid is cleared only after the lookup returns, so a lookup error jumps to L1 and
        ' leaves the previous rows showing. An empty collection leaves the grid empty.
        xg.DataRows.Clear()
        For Each p As aqtdbinterface.aqtdb_TablePrivilege In privList
            With xg.DataRows.AddNew
                .Cells(0).Value = p.Grantor
                .Cells(1).Value = p.Grantee
                .Cells(2).Value = p.Privilege
                .Cells(3).Value = p.Grantable
                ' AddNew gives a row in edit mode, and EndEdit commits it to the grid.
                .EndEdit()
            End With
        Next
L0:
        ' Sizing runs on both the normal and the error path, because L1 jumps back here.
        resize_grid_xg(xg, 1.4)
        grid_resize_rows_xg(xg, db)
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub

L1:
        err_msg_simple(mname, Err, "")
        ' Leaving the handler with GoTo instead of Resume keeps it active, so an error raised
        ' while resizing goes to the caller instead of back to L1.
        GoTo L0

    End Sub

    '--- Name: get_options
    '--- Description: reads config file to get option defaults.
    Public Sub get_options()
        '--- get options

        Const SQL_ODBC_VER As Integer = 10    '-- ODBC VERSION
        Const SQL_ROW_UPDATES As Integer = 11    '-- ROW UPDATES
        Const SQL_ODBC_SAG_CLI_CONFORMANCE As Integer = &HCS    '-- ODBC ISO COMPLIANCE LEVEL
        Const SQL_ODBC_SQL_CONFORMANCE As Integer = &HFS    '-- ODBC SQL COMPLIANCE LEVEL

        Const SQL_MAX_COLUMN_NAME_LEN As Integer = 30    '-- MAXIMUM COLUMN NAME LENGTH
        Dim windir As String
        Dim rc As Integer
        Dim pos As Short
        Dim mask_in, firstname, lastname, entry, mdialign As String

        Dim name As String

        pos = 0
        ' Paired with Resume Next at L0, each failing statement is reported with the current pos
        ' value, and loading then carries on with the next statement.
        On Error GoTo L0

        ' opt must exist before this is called. Without it nothing is read.
        If opt Is Nothing Then
            entry = "Error: AQT options not initialized"
            err_msg((entry))
            Exit Sub
        End If

        ' An empty stored value falls back to get_default_directory, selected by a one-letter
        ' code: c for config, d for default, q for queries.
        opt.inidir.value = Get_Setting(OPTIONS, "CfgDir", "", False, False)
        If opt.inidir.value = "" Then
            opt.inidir.value = get_default_directory("c")
        End If

        pos = 1
        opt.defdir.value = Get_Setting(OPTIONS, "DefDir", "", False, False)
        If opt.defdir.value = "" Then
            opt.defdir.value = get_default_directory("d")
        End If

        pos = 2
        opt.querydir.value = Get_Setting(OPTIONS, "QueryDir", "", False, False)
        If opt.querydir.value = "" Then
            opt.querydir.value = get_default_directory("q")
        End If
        pos = 3
        ' Main packs several display flags into fixed character positions. With the default
        ' 11YNY0151 this gives oldoptmdialign 1, optmdisize 1, wrap on, window-list icon off,
        ' shrink on, caption 0, taskbar width 15 and alignment 1.
        entry = Get_Setting(OPTIONS, "Main", "11YNY0151", False, False)
        oldoptmdialign = Val(Left(entry, 1))
        optmdisize = Val(Mid(entry, 2, 1))
        optmwrap = (Mid(entry, 3, 1) = "Y")
        opt_display_windowlist_icon = (Mid(entry, 4, 1) = "Y")
        ' Shrink is tested against N, not Y, so a blank or short entry leaves it on, while wrap
        ' and the icon need an explicit Y.
        optmdishrink = (Mid(entry, 5, 1) <> "N")
        optmdicap = Val(Mid(entry, 6, 1))

        opt.taskbar_cap_width.value = Val(Mid(entry, 7, 2))
        ' Characters 7 and 8 must give a width from 8 to 30. For example, "05", or an entry too
        ' short to reach them, gives 5 or 0 and is reset to 15.
        If opt.taskbar_cap_width.value < 8 Or opt.taskbar_cap_width.value > 30 Then
            opt.taskbar_cap_width.value = 15
        End If

        pos = 4
        mdialign = Mid(entry, 9, 1)
        ' An entry shorter than nine characters gives an empty alignment, so the default of 1 is
        ' used.
        If mdialign = "" Then mdialign = "1"
        optmdialign = Val(mdialign)
        windir = GetWinDir()

        Dim lBufferSize As Integer
        ' GetTempPath writes into a 255-space buffer and returns the length it used, and the
        ' string is then cut to that length. A zero return leaves wintempdir empty.
        wintempdir = Space(255)
        lBufferSize = GetTempPath(255, wintempdir)
        wintempdir = Left(wintempdir, lBufferSize)

        pos = 5
        ' Three stored keys are read before they are descrambled below. regdate is reset to 0 on
        ' every call.
        regkey = Get_Registration_Key("Key4", False)
        regkeyU = Get_Registration_Key("KeyU", False)
        regkeyV = Get_Registration_Key("KeyV", False)
        regdate = 0
        optauthname = Get_Setting(OPTIONS, "AuthName", "", False, False)

        pos = 6
        regkey = descramble(regkey)
        regkeyU = descramble(regkeyU)
        regkeyV = descramble(regkeyV)
        ' When reghash is empty and the descrambled main key equals one of the listed values, the
        ' stored key, name and activation codes are erased. The in-memory regkey is not changed
        ' here.
        If reghash = "" And ((regkey = "<REVOKED_KEY_1>") Or (regkey = "<REVOKED_KEY_2>") Or (regkey = "<REVOKED_KEY_3>") Or (regkey = "<REVOKED_KEY_4>") Or (regkey = "<REVOKED_KEY_5>")) Then
            Save_Registration_Key("Key4", "")
            Save_Registration_Key("Name4", "")
            reg_del_activation_code_all("k")
        End If

        pos = 7
        ' The same stored entries are erased when reghash equals either listed value.
        If reghash = "lrmxtrdwnt" Or reghash = "ucvsbrcsnt" Then
            Save_Registration_Key("Key4", "")
            Save_Registration_Key("Name4", "")
            reg_del_activation_code_all("k")
        End If

        ' These clear only the in-memory keys whose hash surrlic accepts. Stored values are left
        ' unchanged.
        If surrlic(reghash) Then regkey = ""
        If surrlic(reghashU) Then regkeyU = ""
        If surrlic(reghashV) Then regkeyV = ""

        opt_backimage = ""

        pos = 8
        ' config_get_options runs before the fixed options, so anything set_options applies below
        ' is not overwritten by this call.
        config_get_options(False)

        pos = 9

        '-- fixed options are the options that cannot be changed locally by the user
        '-- they can only be changed by creating a definition file

        opt_fixed_options = Get_Setting(SETTINGS, "FixedOptions", "", True, True)
        ' Fixed options come from the definition-file settings (both flags True). They are applied
        ' after the normal options so the definition takes precedence.
        set_options((opt_fixed_options))

        pos = 10
        entry = Get_Setting(SETTINGS, "Mode2", "", True, True)

        ' A Mode2 value of Y both sets and locks the option, so the user cannot switch password
        ' saving back on.
        If entry = "Y" Then
            opt.disable_save_pwd.value = True
            opt.disable_save_pwd.locked = True
        End If

        pos = 11
        ' sqlpos holds a one-row flag in its first character and the toolbar width in the rest.
        ' The default "00" gives two rows and width 0.
        entry = Get_Setting("Toolbars", "sqlpos", "00", False, False)
        sql_toolbar_onerow = (Left(entry, 1) = "1")
        sql_toolbar_width = Val(Mid(entry, 2))

        entry = Get_Setting(SETTINGS, "Admin2", "", True, True)

        ' Admin2 and Sysmon work like Mode2: a value of Y turns on and locks the matching option.
        If entry = "Y" Then
            opt.disable_odbc_admin.value = True
            opt.disable_odbc_admin.locked = True
        End If

        pos = 12
        entry = Get_Setting(SETTINGS, "Sysmon", "", True, True)

        If entry = "Y" Then
            opt.disable_sysmon.value = True
            opt.disable_sysmon.locked = True
        End If

        Exit Sub

L0:
        entry = "Error in get_options: pos=" & pos & " desc=" & Err.Description
        err_msg((entry))
        ' Resume Next lets one bad setting fail without blocking the rest. Any field it failed to
        ' set keeps its earlier value.
        Resume Next

    End Sub

    Public Sub get_odbc_pk_xg(ByRef db As AQTDatabase, ByRef xg As Xceed.Grid.GridControl, ByRef parm1 As String, ByRef parm2 As String, ByRef D As String)

        Dim r As Short
        Dim rcount As Short

        On Error GoTo L0

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If dbug Then
            mod_trace("get_odbc_pk", parm1, parm2, D)
        End If

        rcount = db.db_group.pk_query

        If rcount > 0 Then
        End If

        ' Slot 3 of the shared index arrays receives the key columns. The loop below reads
        ' indname(3, 1) through indname(3, indnum(3)), one grid row per column.
        getODBCprimaryindex(db, 3, parm1, parm2, D, False)

        xg.DataRows.Clear()
        For r = 1 To indnum(3)
            With xg.DataRows.AddNew
                .Cells(0).Value = indname(3, r)
                .EndEdit()
            End With
        Next r
        resize_grid_xg(xg, 1.4)

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub

L0:

        err_msg_simple("get_tab_pk", Err.Description, "")

    End Sub

    ''' <summary>
    ''' keytype D shows dependent tables: their schema and name, then pklist and fklist. Any other
    ''' value shows the referenced table, with the two lists in the opposite order. Cells 4 to 6 are
    ''' filled only when the grid has that many columns, so a four-column grid also works.
    ''' </summary>
    Public Sub get_odbc_fk_xg(ByRef db As AQTDatabase, ByRef xg As Xceed.Grid.GridControl, ByRef parm1 As String, ByRef parm2 As String, ByRef keytype As String, Optional ByRef icon_no As Short = 0)
        Dim tempkey As fkobj
        Dim Ikey As System.Drawing.Bitmap
        Dim default_icon As String = ""
        Dim default_tabtype As String = "T"

        Const SQL_ODBC_VER As Integer = 10    '-- ODBC VERSION
        Const SQL_ROW_UPDATES As Integer = 11    '-- ROW UPDATES
        Const SQL_ODBC_SAG_CLI_CONFORMANCE As Integer = &HCS    '-- ODBC ISO COMPLIANCE LEVEL
        Const SQL_ODBC_SQL_CONFORMANCE As Integer = &HFS    '-- ODBC SQL COMPLIANCE LEVEL

        Const SQL_MAX_COLUMN_NAME_LEN As Integer = 30    '-- MAXIMUM COLUMN NAME LENGTH

        Dim r As Short
        Dim rcount As Short

        On Error GoTo L0

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If dbug Then
            mod_trace("get_odbc_fk", parm1, parm2)
        End If

        ' Fills the shared f_keys collection, which the loop below reads.
        getODBCForeignKeys(db, 3, parm1, parm2, keytype, False)

        With xg
        End With

        xg.DataRows.Clear()
        For Each tempkey In f_keys
            With xg.DataRows.AddNew
                If keytype = "D" Then
                    .Cells(0).Value = tempkey.fk_schema
                    .Cells(1).Value = tempkey.fk_tabname
                    .Cells(2).Value = tempkey.pklist
                    .Cells(3).Value = tempkey.fklist
                Else
                    .Cells(0).Value = tempkey.pk_schema
                    .Cells(1).Value = tempkey.pk_tabname
                    .Cells(2).Value = tempkey.fklist
                    .Cells(3).Value = tempkey.pklist
                End If
                If xg.Columns.Count > 4 Then
                    .Cells(4).Value = tempkey.f_kname
                End If
                If xg.Columns.Count > 5 Then
                    .Cells(5).Value = tempkey.del_rule
                End If
                If xg.Columns.Count > 6 Then
                    .Cells(6).Value = tempkey.upd_rule
                End If
                ' Every row is tagged T. The icon for T is looked up once, on the first row, then
                ' lowercased and reused for all later rows.
                .Tag = default_tabtype
                .EndEdit()

                If default_icon = "" Then
                    default_icon = grid_get_cell_icon_xg(db.db_group, default_tabtype).ToLower
                    ' Ikey is reset only when the icon is first looked up. The same variable is
                    ' then passed to every grid_set_image call.
                    Ikey = Nothing
                End If
                grid_set_image(.Cells(0), default_icon, Ikey)
            End With
        Next

        ' Column widths are capped by the per-connection maxwidthSys option, not resized by factor
        ' as in the other grids.
        GridSetColWidth(xg, opt.maxwidthSys.item(db), False, -1, False)

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub

L0:

        err_msg_simple("get_tab_fk", Err.Description, "")

    End Sub

    Public Sub get_odbc_index_xg(ByRef db As AQTDatabase, ByRef xg As Xceed.Grid.GridControl, ByRef parm1 As String, ByRef parm2 As String, Optional ByRef icon_no As Short = 0)
        Dim t As IndexType
        Dim c As IndexCol
        Dim unique_str As String

        Dim mname As String = "get_odbc_index"
        Dim r As Short
        Dim rcount As Short

        On Error GoTo L0

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If dbug Then
            mod_trace(mname, parm1, parm2)
        End If

        ' Fills the shared ix_list. Each entry becomes one row: schema, name, Y or N for unique,
        ' and its column list.
        getODBCIndexes(db, parm1, parm2, False)

        xg.DataRows.Clear()
        For Each t In ix_list
            With xg.DataRows.AddNew
                .Cells(0).Value = t.Schema
                .Cells(1).Value = t.Name
                .Cells(2).Value = IIf(t.Unique, "Y", "N")
                .Cells(3).Value = t.Collist
                .EndEdit()
            End With
        Next t

        resize_grid_xg(xg, 1.4)

        grid_resize_rows_xg(xg, db)
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub

L0:
        err_msg_simple(mname, Err.Description, "")

    End Sub

    Public Sub get_odbc_indexcols_xg(ByRef db As AQTDatabase, ByRef xg As Xceed.Grid.GridControl, ByRef IXName As String, ByRef TabName As String, Optional ByRef icon_no As Short = 0)
        Dim t As IndexType
        Dim c As IndexCol
        Dim unique_str As String

        Dim mname As String = "get_odbc_index"
        Dim r As Short
        Dim rcount As Short
        Dim parm1 As String

        On Error GoTo L0

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If dbug Then
            mod_trace(mname, TabName, IXName)
        End If

        parm1 = ""
        ' An empty schema is passed, so indexes of every schema for TabName are loaded and
        ' filtered by name below.
        getODBCIndexes(db, parm1, TabName, False)

        xg.DataRows.Clear()
        For Each t In ix_list

            ' The comparison is exact, so case must match. If indexes in two schemas share IXName,
            ' the columns of both are appended.
            If t.Name = IXName Then
                For Each c In t.Columns
                    With xg.DataRows.AddNew
                        .Cells(0).Value = c.ColName
                        .Cells(1).Value = IIf(c.Asc, "Asc", "Desc")
                        .EndEdit()
                    End With
                Next c
            End If
        Next t

        resize_grid_xg(xg, 1.4)

        grid_resize_rows_xg(xg, db)
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub

L0:
        err_msg_simple(mname, Err.Description, "")

    End Sub

    Public Sub get_odbc_procparm_xg(ByRef db As AQTDatabase, ByRef xg As Xceed.Grid.GridControl, ByRef parm1 As String, ByRef parm2 As String, ByRef dbname As String)
        Dim c As IndexCol
        Dim unique_str As String

        Const SQL_ODBC_VER As Integer = 10    '-- ODBC VERSION
        Const SQL_ROW_UPDATES As Integer = 11    '-- ROW UPDATES
        Const SQL_ODBC_SAG_CLI_CONFORMANCE As Integer = &HCS    '-- ODBC ISO COMPLIANCE LEVEL
        Const SQL_ODBC_SQL_CONFORMANCE As Integer = &HFS    '-- ODBC SQL COMPLIANCE LEVEL

        Const SQL_MAX_COLUMN_NAME_LEN As Integer = 30    '-- MAXIMUM COLUMN NAME LENGTH

        Dim r As Short
        Dim rcount As Short

        On Error GoTo L0

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If dbug Then
            mod_trace("get_odbc_procparm", parm1, parm2)
        End If

        ' Fills query_results rows 1 to procparmnum. Columns 1, 2, 5 and 7 of each row become the
        ' name, type, and cells 2 and 3.
        getODBCProcCols(db, parm1, parm2, dbname)

        xg.DataRows.Clear()
        For r = 1 To procparmnum
            With xg.DataRows.AddNew
                .Cells(0).Value = query_results(r, 1)
                ' The type code is stored as text. Val turns non-numeric text into 0 before
                ' format_parm_type receives it.
                .Cells(1).Value = format_parm_type(CShort(Val(query_results(r, 2))))
                .Cells(2).Value = query_results(r, 5)
                .Cells(3).Value = query_results(r, 7)
                .EndEdit()
            End With
        Next

        resize_grid_xg(xg, 1.4)

        grid_resize_rows_xg(xg, db)
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub

L0:

        err_msg_simple("get_tab_procparm", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Builds a qualified table name from server, database, schema and table. The length check runs
    ''' before trimming, so a name made only of spaces passes and then trims to empty. With db
    ''' Nothing, the type and owner are empty and only plain dot forms are produced.
    ''' </summary>
    Public Function get_tabname(ByRef db As AQTDatabase, ByVal creator As String, ByVal Tname As String, Optional ByRef quoted_name As Boolean = False, Optional ByRef dbname As String = "", Optional ByRef showfulloraclename As Boolean = False, Optional ByRef dontworryaboutcase As Boolean = False, Optional ByVal servername As String = "") As String
        Dim temp As String
        Dim creat As String
        Dim tabname As String
        Dim Server As String = ""
        Dim db_type As String
        Dim ownername As String

        get_tabname = ""
        If Len(Tname) = 0 Then Exit Function

        Tname = Trim(Tname)
        db_type = ""
        ownername = ""
        If Not db Is Nothing Then
            db_type = db.aqt_type
            ownername = db.dbms_owner
        End If

        If quoted_name Then
            tabname = format_col_name(db, Tname, dontworryaboutcase, False)
        Else
            tabname = Tname
        End If

        If quoted_name Then
            creat = format_col_name(db, creator, dontworryaboutcase, False)
        Else
            creat = creator
        End If

        ' With schemas enabled, creator SALES and table ORDERS give SALES.ORDERS. When the
        ' database type is 4 with system naming, they give SALES/ORDERS. An empty table name gives
        ' just the schema.
        If Len(creat) > 0 And (opt.UseSchemasInTableNames.item(db)) Then
            If db_type = "4" And opt.as400_sys_naming_convention.item(db) Then
                temp = Trim(creat) & IIf(Len(tabname) > 0, "/", "") & tabname
            Else
                temp = Trim(creat) & IIf(Len(tabname) > 0, ".", "") & tabname
            End If
            If Not db Is Nothing And Not showfulloraclename Then
                ' For database type O, a PUBLIC schema is dropped, so ORDERS is returned alone
                ' unless showfulloraclename is set.
                If db_type = "O" And creat = "PUBLIC" Then
                    temp = tabname
                End If
            End If
        Else
            temp = tabname
        End If

        Dim dm As String
        If Len(dbname) > 0 Then
            dm = format_col_name(db, dbname, False, False)
            ' For database type I, the unformatted dbname is joined with a colon, for example
            ' DB:SALES.ORDERS. Other types use the formatted name and a dot.
            If db_type = "I" Then
                temp = dbname & ":" & temp
            Else
                ' With no creator but a database owner set, a double dot leaves the owner part
                ' empty, for example DB..ORDERS.
                If Len(creator) = 0 And Len(ownername) > 0 Then   '- Sybase 12.5 using 2-part names for tables
                    temp = dm & ".." & temp
                Else
                    temp = dm & "." & temp
                End If
            End If
        End If

        If Len(servername) > 0 Then
            Server = format_col_name(db, servername, False, False)
            ' The server prefix follows the same rule. With no database and an owner set, the
            ' result is SRV..temp, otherwise SRV.temp.
            If Len(dbname) = 0 And Len(ownername) > 0 Then   '- Sybase 15 using 2-part names for tables
                temp = Server & ".." & temp
            Else
                temp = Server & "." & temp
            End If
        End If

        get_tabname = temp

    End Function

End Module
