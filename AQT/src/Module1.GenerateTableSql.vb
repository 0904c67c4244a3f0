' Builds default SELECT text for browsing a table and COMMENT ON COLUMN statements from the column
' list cached in tabinfo(slotno). Finds and substitutes SQL/MX catalog names, derives digit
' strings from a name or date, and saves and restores form geometry. SQL/MX discovery stores its
' results on the database object, so get_sqlmx_catschema must run before amend_sqlmx_system_query
' can fill its placeholders. Window handling shares window_info, dbamdi and mdimax.
' window_setpos_simple loads an entry and gives it the tabkey that window_savepos_simple later
' needs in order to persist it.
Imports aqtdbinterface

Partial Module Module1
    ''' <summary>
    ''' Module-wide flag: when set, window_setpos_simple shows a message box for an out-of-range
    ''' window index, and amend_sqlmx_system_query drops the node catalog qualifier for databases
    ''' whose name starts with HPSQLMX.
    ''' </summary>
    Public ralmevel As Boolean


    ' declare constants for SQLGetInfo (ODBC)


    Function gen_key(ByVal uname As String, ByRef rtype As String) As String
        ' Derives a five-group digit string from a name. The name is upper-cased and trimmed
        ' first, so letter case and outer spaces do not change the result, and a name shorter than
        ' five characters gives an empty string.
        uname = Trim(UCase(uname))
        Dim fault As Boolean
        Dim encopt As String


        Const filter As Integer = 9525
        Const startkey As String = "32"

        Dim curchar As Integer
        Dim newname, newname2, tw, tn, encstr As String
        Dim x As Integer
        Dim z As Integer


        Dim tempvar As String
        Dim tempnum As Integer
        Dim zz As Integer
        Dim namelen As Int16


        Dim key As String = ""

        gen_key = ""

        fault = False
        namelen = Len(uname)
        If namelen < 5 Then Exit Function

GenKey2:


        newname = ""
        ' Inner spaces are removed as well; if fewer than five characters remain, the function
        ' leaves through the GenKey label and still returns an empty string.
        For x = 1 To namelen
            If Mid(uname, x, 1) <> " " Then
                newname = newname & Mid(uname, x, 1)
            End If
        Next
        namelen = Len(newname)

        If Len(newname) < 5 Then GoTo GenKey

        ' The working string is always 20 characters. A name of 5 to 19 characters is repeated
        ' four times and cut, so a 5-character name fills exactly 20; a longer name is truncated.
        If namelen < 20 Then
            newname2 = Left(newname & newname & newname & newname, 20)
        Else
            newname2 = Left(newname, 20)
        End If
        curchar = filter
        tn = startkey
        encstr = ""
        z = 0
        ' z is a position-weighted checksum over the whole space-free name, not just its first 20
        ' characters; for ABCDE it is 65*1+66*2+67*3+68*4+69*5 = 1015.
        For x = 1 To namelen
            z = z + (Asc(Mid(newname, x, 1)) * x)
        Next

        ' Each round carries its last two digits into the next through tn, so one changed
        ' character alters every later digit. For ABCDE, round 1 computes (65+32+1)*9525-1015 =
        ' 932435; the last three digits 435 give output digit 4, and tn becomes 35.
        For x = 1 To 20
            tempnum = ((Asc(Mid(newname2, x, 1)) + CDbl(tn) + (x * x)) * curchar) - z
            tempvar = Right(Str(tempnum), 3)


            encstr = encstr & Left(tempvar, 1)
            tn = Right(tempvar, 2)

        Next
        ' The 20 digits are grouped 4-4-4-4-4 with the last two groups swapped, so digits 17-20
        ' come before digits 13-16.
        gen_key = Left(encstr, 4) & "-" & Mid(encstr, 5, 4) & "-" & Mid(encstr, 9, 4) & "-" & Mid(encstr, 17, 4) & "-" & Mid(encstr, 13, 4)
GenKey:

    End Function


    ''' <summary>
    ''' Returns the database name, or the text No database when no database object is passed.
    ''' </summary>
    Function get_dbname(ByVal db As AQTDatabase) As String
        If db Is Nothing Then Return "No database"
        Return db.Name
    End Function


    ''' <summary>
    ''' Returns Select * unless valid_results gets set. That happens through a row id, the
    ''' all-columns option, a column function or an included hidden column; in those cases an
    ''' explicit column list is returned. Any runtime error is reported, and the function falls back
    ''' to Select *.
    ''' </summary>
    Function gen_tabsql(ByRef db As AQTDatabase, ByRef slotno As Int16, ByRef tabname As String, ByRef hasblob As Boolean, ByRef tabtype As String, ByRef DoNotAddRowID As Boolean, ByVal include_hidden_cols As Boolean) As String
        On Error GoTo err_handler
        If tabtype = "" Then tabtype = "T"
        'align columns on database

        Dim showrowid As Boolean = opt.showrowid(db) And db.rowid_name <> ""
        If DoNotAddRowID Then showrowid = False

        ' On aqt_type B or DB2 connections, the row id is kept only for plain tables (tabtype T,
        ' which is the default when the type is blank).
        If showrowid And (db.aqt_type = "B" Or db.db2type) Then showrowid = (tabtype = "T")

        Dim x As Integer
        Dim tname, tname2 As String
        Dim s As String
        Dim specs_rowid As String


        Const l_defret As String = "Select * from "
        Dim default_ret As String

        Dim instr_default As String
        Dim valid_results As Boolean = False
        Dim needs_tabid As Boolean

        Dim db_group As AQTDBGroup = db.db_group
        Dim exclude_blob As Boolean = opt.exclude_blob(db)
        Dim oracle_tochar_tstamp As Boolean = opt.oracle_tochar_tstamp(db)
        Dim as400_show_headers As Boolean = (db.aqt_type = "4" And opt.as400_show_headers(db))

        default_ret = l_defret & tabname

        ' When none of these options or database types apply, Select * is returned without reading
        ' any column metadata.
        If Not showrowid And db.aqt_type <> "O" And db.aqt_type <> "H" And Not exclude_blob And Not as400_show_headers And db_group.display_coltypes.Count = 0 And Not opt.DefaultQueryUseAllCols(db) And Not opt.OracleNumberFix(db) Then
            Return default_ret
        End If


        instr_default = "Select "
        ' The row id expression uses : as a placeholder for the table name. Example: rowid_name
        ' ROWID, table EMP and columns A, B give Select ROWID, A, B from EMP.
        If showrowid Then
            specs_rowid = db.rowid_name
            specs_rowid = Replace(specs_rowid, ":", tabname)
            instr_default = "Select " & specs_rowid & ", "
            valid_results = True
        End If
        If db.aqt_type = "I" And showrowid Then
            Return "Select rowid,* from " & tabname
        End If
        If opt.DefaultQueryUseAllCols(db) Then valid_results = True
        'default specs is all columns

        If tabinfo(slotno).cols.Count = 0 Then
            ' With no cached columns, the row id is dropped too, and plain Select * is returned.
            Return default_ret
        End If
        x = 0
        s = ""
        For Each col As column_type In tabinfo(slotno).cols
            x = x + 1
            ' fname keeps the formatted name before any function is applied, because the as-alias
            ' is built from it rather than from the rewritten expression.
            tname = format_col_name(db, col.Name, False, False)
            Dim fname As String = tname
            Dim colfunc As Column_function_type = column_function(db, col, tname)
            If colfunc IsNot Nothing Then
                valid_results = True
                ' In the function template, : stands for the column and <len> and <scale> for its
                ' size. Replacement happens only outside single-quoted literals, so quoted text
                ' stays as written.
                tname = replace_outside_quotes(colfunc.func, ":", tname, "'")
                tname = replace_outside_quotes(tname, "<len>", format_column_length(col.len_Renamed), "'")
                tname = replace_outside_quotes(tname, "<scale>", col.dscale, "'")
                If colfunc.asname <> "" Then
                    tname2 = Replace(colfunc.asname, ":", fname)
                    tname2 = format_col_name(db, tname2, False, False)
                    tname = tname & " as " & tname2
                End If
                ' A template that needs a table alias sets needs_tabid, and the FROM clause then
                ' gets the alias z.
                If colfunc.needs_tabid Then needs_tabid = True
            End If

            ' Hidden columns are skipped unless include_hidden_cols is set; including one forces
            ' the explicit list even when nothing else would.
            If col.HiddenCol Then
                If include_hidden_cols Then
                    valid_results = True
                Else
                    Continue For
                End If
            End If
            If s <> "" Then s = s & ", "
            s = s & tname
        Next
        instr_default = instr_default & s & " from " & tabname
        If needs_tabid Then
            instr_default = instr_default & " z"
        End If

        If valid_results Then
            Return instr_default
        End If

        Return default_ret

err_handler:
        Call err_msg_simple("gen_tabsql", Err.Description, "")
        Return default_ret
    End Function

    ''' <summary>
    ''' Variant of gen_tabsql that hard-codes its column rules inline. Here has_rowid marks that at
    ''' least one column was rewritten, and only that flag selects the explicit list, so a row id on
    ''' its own still yields Select *.
    ''' </summary>
    Public Function gen_tabsql_old(ByRef db As AQTDatabase, ByRef slotno As Int16, ByRef tabname As String, ByRef hasblob As Boolean, ByRef tabtype As String, ByRef DoNotAddRowID As Boolean) As String
        On Error GoTo err_handler

        If tabtype = "" Then tabtype = "T"
        'align columns on database

        Dim showrowid As Boolean = opt.showrowid(db) And db.rowid_name <> ""
        If DoNotAddRowID Then showrowid = False

        If showrowid And (db.aqt_type = "B" Or db.db2type) Then showrowid = (tabtype = "T")

        Dim x As Integer
        Dim tname As String
        Dim s As String
        Dim specs_rowid As String

        Dim has_rowid As Boolean
        Dim ora As Boolean = (db.aqt_type = "O")
        Dim coltype_table As String

        Const l_defret As String = "Select * from "
        Dim default_ret As String

        Dim instr_default As String
        Dim valid_results As Boolean = False
        Dim oracle_xml As Boolean
        Dim funcapplied As Boolean

        Dim display_coltype As display_coltype
        Dim db_group As AQTDBGroup = db.db_group
        Dim exclude_blob As Boolean = opt.exclude_blob(db)
        Dim oracle_tochar_tstamp As Boolean = opt.oracle_tochar_tstamp(db)
        Dim as400_show_headers As Boolean = (db.aqt_type = "4" And opt.as400_show_headers(db))

        default_ret = l_defret & tabname

        If Not showrowid And Not ora And db.aqt_type <> "H" And Not exclude_blob And Not as400_show_headers And db_group.display_coltypes.Count = 0 Then
            Return default_ret
        End If


        instr_default = "Select "
        If showrowid Then
            specs_rowid = db.rowid_name
            specs_rowid = Replace(specs_rowid, ":", tabname)
            instr_default = "Select " & specs_rowid & ", "
            valid_results = True
        End If
        If db.aqt_type = "I" Then
            Return "Select rowid,* from " & tabname
        End If
        'default specs is all columns

        If tabinfo(slotno).cols.Count = 0 Then
            Return default_ret
        End If
        x = 0
        s = ""
        For Each col As column_type In tabinfo(slotno).cols
            x = x + 1

            funcapplied = False
            tname = format_col_name(db, col.Name, False, False)
            Dim fname As String = tname
            coltype_table = col.type
            ' For Oracle, the type passed through removeinbrak is used in every comparison below,
            ' except the interval test, which reads the raw col.type.
            If db.aqt_type = "O" Then
                coltype_table = removeinbrak(coltype_table)
            End If
            ' An excluded LOB becomes a literal placeholder aliased to the column name and jumps
            ' to GetNextCol, so no later rule, including display column types, can replace it.
            If exclude_blob Then
                If islobtype(db, coltype_table, col.len_Renamed) Then
                    has_rowid = True
                    tname = "'(LOB value, not displayed)' as " & tname
                    GoTo GetNextCol
                End If
            End If
            If ora Then
                If StrComp(coltype_table, "nclob", vbTextCompare) = 0 Then
                    tname = "to_clob(" & tname & ") as " & tname ' replace nclob function with one that works in Oracle
                    has_rowid = True
                End If
                If oracle_tochar_tstamp Then
                    If InStr(1, coltype_table, AQT_TIMESTAMP, vbTextCompare) > 0 Or (InStr(1, col.type, "interval", vbTextCompare) > 0) Then
                        tname = "to_char(" & tname & ") as " & tname
                        has_rowid = True
                    End If
                End If
                ' XMLType is read through getClobval on alias a, which is why oracle_xml appends a
                ' to the FROM clause; funcapplied stops the user-defined-type rule from
                ' overwriting it.
                If StrComp(coltype_table, "xmltype", vbTextCompare) = 0 Then
                    tname = "a." & tname & ".getClobval() as " & tname
                    has_rowid = True
                    oracle_xml = True
                    funcapplied = True
                End If
                If col.type_schema <> "" And funcapplied = False Then
                    tname = "'(user-defined type, not displayed)' as " & tname
                    has_rowid = True
                End If
            End If
            ' AS/400 headers alias the column to its type_schema text, cleaned, limited to
            ' SQL_MAX_COLUMN_NAME_LEN and double-quoted, unless that text equals the formatted
            ' name.
            If as400_show_headers Then
                If col.type_schema <> "" And col.type_schema <> tname Then
                    tname = tname & " as """ & clean_text3(col.type_schema, SQL_MAX_COLUMN_NAME_LEN, False) & """"
                    has_rowid = True
                End If
            End If


            ' The first display column type that matches wins, and it rebuilds the expression from
            ' fname, discarding any Oracle or AS/400 rewrite made above.
            For Each display_coltype In db_group.display_coltypes
                If StrComp(coltype_table, display_coltype.coltype, vbTextCompare) = 0 Then
                    tname = replace_outside_quotes(display_coltype.func, ":", fname, "'") & " as " & fname
                    has_rowid = True
                    Exit For
                End If
            Next
GetNextCol:
            If s <> "" Then s = s & ", "
            s = s & tname
        Next
        instr_default = instr_default & s & " from " & tabname
        If oracle_xml Then
            instr_default = instr_default & " a"
        End If

        If has_rowid Then
            Return instr_default
        End If

        Return default_ret


err_handler:
        Call err_msg_simple("gen_tabsql", Err.Description, "")
        Return default_ret
    End Function



    ''' <summary>
    ''' Stores the node catalog and definition schema on db. The node is the text between the first
    ''' character and the first (, so \NODE1(x) gives NODE1. If ( is missing or at position 1 or 2,
    ''' the user is asked; an empty answer leaves the node catalog empty and the default schema in
    ''' place.
    ''' </summary>
    Sub get_sqlmx_catschema(ByVal db As AQTDatabase, ByVal instancename As String)
        Dim sql As String
        Dim node As String
        Dim count As Int32

        db.sqlmx_catschema = "DEFINITION_SCHEMA_VERSION_1200"
        db.sqlmx_node_catalog = ""
        count = InStr(instancename, "(")
        If count > 2 Then
            node = Mid(instancename, 2, count - 2)
        Else
            node = InputBox("AQT was unable to determine your SQL/MX " _
                            & "node name. Please enter this now")
            If node = "" Then Exit Sub
        End If

        db.sqlmx_node_catalog = "NONSTOP_SQLMX_" & node

        sql = "SELECT DISTINCT SCHEMA_NAME" _
        & " FROM " & db.sqlmx_node_catalog & ".SYSTEM_SCHEMA.SCHEMATA" _
        & " WHERE SCHEMA_NAME LIKE 'DEFINITION_SCHEMA_VERSION%'"

        ' The query fills the shared query_results arrays; the first cell replaces the default
        ' schema only when at least one row and one column came back.
        Call disp_colinfo_array_new(db, sql, Nothing, Nothing, True, "", "", "", Nothing, Nothing, -1, "", False)
        If query_results_cols > 0 And query_results_rows > 0 Then
            db.sqlmx_catschema = query_results(1, 1)
        End If

        If dbug Then
            Call mod_trace("sqlmx_nodecat", instancename, db.sqlmx_node_catalog, db.sqlmx_catschema, "", "", "", "", "")
        End If


    End Sub

    ''' <summary>
    ''' Fills &lt;defschema&gt; and &lt;nodecatalog&gt; from the values get_sqlmx_catschema stored
    ''' on db, so that routine must run first.
    ''' </summary>
    Function amend_sqlmx_system_query(ByVal db As AQTDatabase, ByVal sql As String) As String
        amend_sqlmx_system_query = Replace(sql, "<defschema>", db.sqlmx_catschema)
        amend_sqlmx_system_query = Replace(amend_sqlmx_system_query, "<nodecatalog>", db.sqlmx_node_catalog)
        ' Every occurrence of the node catalog followed by a dot is removed, leaving names
        ' unqualified by catalog.
        If ralmevel And Left(db.Name, 7) = "HPSQLMX" Then
            amend_sqlmx_system_query = Replace(amend_sqlmx_system_query, db.sqlmx_node_catalog & ".", "")
        End If
    End Function
    ''' <summary>
    ''' Uses gen_key's chained-digit scheme with its own constants; udate needs at least six
    ''' characters. z covers the first six, and the 12 rounds read the first 12 of udate doubled.
    ''' Style 0 prefixes TEMP_REG and interleaves udate pairs 5-6, 1-2 and 3-4 with digit groups
    ''' 4-7, 1-4 and 9-10. Style 1 joins the same pieces with dashes and no prefix; other styles
    ''' return an empty string.
    ''' </summary>
    Function gen_key_date(ByRef udate As String, Optional ByRef style As Int16 = 0) As String
        Dim curchar As Integer
        Dim newname2, tn, tl, encstr As String
        Dim x As Int16
        Dim z As Integer
        Dim tempvar As String
        Dim tempnum As Integer

        Const filter As Integer = 6523
        Const startkey As String = "41"
        tn = startkey
        encstr = ""
        z = 0
        gen_key_date = ""
        For x = 1 To 6
            z = z + (Asc(Mid(udate, x, 1)) * x)
        Next


        newname2 = udate & udate


        For x = 1 To 12
            tempnum = ((Asc(Mid(newname2, x, 1)) + CDbl(tn) + (x * x)) * filter) - z
            tempvar = Right(Str(tempnum), 3)


            encstr = encstr & Left(tempvar, 1)
            tn = Right(tempvar, 2)

        Next
        Select Case style
            Case 0
                gen_key_date = TEMP_REG & Mid(udate, 5, 2) & Mid(encstr, 4, 4) & Mid(udate, 1, 2) & Mid(encstr, 1, 4) & Mid(udate, 3, 2) & Mid(encstr, 9, 2)
            Case 1
                gen_key_date = Mid(udate, 5, 2) & Mid(encstr, 4, 4) & "-" & Mid(udate, 1, 2) & Mid(encstr, 1, 4) & "-" & Mid(udate, 3, 2) & "-" & Mid(encstr, 9, 2)
        End Select

    End Function

    ''' <summary>
    ''' Emits one Comment on Column statement, ended by ; and CRLF, for each column with a
    ''' description, doubling single quotes so a description of it's becomes 'it''s'. Table and
    ''' column names are inserted unformatted; if no column has a description, the result is empty.
    ''' </summary>
    Function gen_ddl_comm(ByRef db As AQTDatabase, ByRef slotno As Int16, ByRef tabname As String, ByRef ttype As String, ByRef tabcomm As String) As String
        On Error GoTo err_handler

        Dim sql As String = ""


        For Each col As column_type In tabinfo(slotno).cols
            If col.Desc <> "" Then
                sql = sql & "Comment on Column " & tabname & "." & col.Name & " is '" & Replace(col.Desc, "'", "''") & "';" & vbCrLf
            End If
        Next
        Return sql
err_handler:
        Call err_msg_simple("gen_ddl_comm", Err.Description, "")
        Return ""

    End Function


    Function unused_get_icon_fromval(ByRef testval As String, ByRef obj_type As String) As Int16
        Return 0
    End Function
    Function unused_get_icon_number(ByRef dbg As AQTDBGroup, ByRef objtype As String) As Int16

        Return 0
    End Function

    ''' <summary>
    ''' Restores form f from window_info(num), loading it once from the SCREENPOS setting under
    ''' tabkey. Positions are stored relative to dbamdi except for fType 2 or num 12, matching
    ''' window_savepos_simple. Dividor1 and Dividor2 return the stored values to the caller.
    ''' </summary>
    Sub window_setpos_simple(ByRef f As Form, Optional ByRef fType As Int16 = 0, Optional ByRef num As Int16 = 0, Optional ByRef tabkey As String = "", Optional ByRef never_maximised As Boolean = False, Optional ByRef check_valid_pos As Boolean = False, Optional ByRef Dividor1 As Integer = 0, Optional ByRef Dividor2 As Integer = 0, Optional ByRef min_width As Integer = 0, Optional ByRef min_height As Integer = 0, Optional is_dbamdi_form As Boolean = False)
        Dim temp As String
        Dim wid As Integer
        Dim L As Integer
        Dim T As Integer

        Dim ht As Integer
        Dim twin_form As Form = Nothing
        'setup and check window parameters

        Dim args As String

        Dim wi As AQTWindowInfo

        Dim temparray() As String
        Dim allow_write As Boolean = False

        On Error GoTo err_handler

        Const caller_name As String = "window_setpos"
        Dim formpos As Boolean = False

        ' An index outside window_info leaves the form untouched.
        If num < 1 Or num > UBound(window_info) Then
            If ralmevel Then MsgBox("Num invalid", MsgBoxStyle.OkOnly, caller_name)
            GoTo LeaveSub
        End If
        wi = window_info(num)

        ' On first use with a key, the stored string is loaded; an empty one sets allow_write,
        ' which forces the centring below.
        If Not wi.Initialized And Len(tabkey) <> 0 Then

            args = Get_Setting(SCREENPOS, tabkey, "", False, False)
            If dbug And ralmevel Then
                Call mod_trace("===>divpos,getsetting", args, "", "", "", "", "", "", "")
            End If

            wi.FromString(args)
            wi.Initialized = True
            wi.fType = fType
            wi.tabkey = tabkey
            If args = "" Then
                allow_write = True
            End If
        End If
        L = wi.LeftPos
        T = wi.Top
        ht = wi.Height
        wid = wi.Width

        If min_width <> 0 And wid < min_width Then wid = min_width
        If min_height <> 0 And ht < min_height Then ht = min_height

        If Not (fType = 2 Or num = 12) Then
            L = L + dbamdi.Left
            T = T + dbamdi.Top
        End If

        Dim wleft As Integer, rightmax As Int16
        wleft = 0
        For Each s As Screen In Screen.AllScreens
            If s.Bounds.Width > wleft Then
                wleft = s.Bounds.Width
            End If
        Next
        Const padd As Int16 = 200
        ' A stored height under 100 or width under 200 falls back to the form's current size.
        If ht < 100 Then ht = f.Height
        If wid < padd Then wid = f.Width

        ' With no saved position (0,0) or no stored setting, num 12 is centred on the primary
        ' screen, num 30 gets a fixed 500 by 520 and is centred over dbamdi, and others are
        ' centred over dbamdi.
        If (L = 0 And T = 0) Or allow_write Then
            If num = 12 Then
                L = (Screen.PrimaryScreen.Bounds.Width - wid) / 2
                T = (Screen.PrimaryScreen.Bounds.Height - ht) / 2
            Else
                If num = 30 Then
                    ht = 520
                    wid = 500
                End If
                L = dbamdi.Left + (dbamdi.Width - wid) / 2
                T = dbamdi.Top + (dbamdi.Height - ht) / 2
            End If
        End If
        Dividor1 = wi.Dividor1
        Dividor2 = wi.Dividor2
        Dim rightpos As Integer
        rightpos = 0
        Dim leftmin As Integer
        leftmin = 0
        ' Keeps at least padd pixels reachable across all screens. With one screen spanning 0 to
        ' 1920 and a width of 800, L is limited to the range -600 to 1720.
        For Each s As Screen In Screen.AllScreens
            If s.Bounds.Left < leftmin Then leftmin = s.Bounds.Left
            If s.Bounds.Right - padd > rightpos Then rightpos = s.Bounds.Right - padd
        Next
        If L + wid - padd < leftmin Then
            L = leftmin - wid + padd
        End If
        If L > rightpos Then L = rightpos
        Dim spread As Integer = 200
        ' Top is kept at least spread pixels above the bottom of the primary screen.
        If T > Screen.PrimaryScreen.Bounds.Height - spread Then T = Screen.PrimaryScreen.Bounds.Height - spread

        ' A second open form with the same name makes this one shift 15 pixels right and down, so
        ' the two do not overlap exactly.
        If fType = 2 Then
            temp = f.Name
            For Each frm As Form In My.Application.OpenForms
                If frm.Name = temp And Not Object.Equals(frm, f) Then
                    twin_form = frm
                End If
            Next
            If twin_form IsNot Nothing Then
                rightmax = 15
            End If
        End If


        If check_valid_pos Then
            If T > Screen.PrimaryScreen.Bounds.Height - 50 Then
                T = Screen.PrimaryScreen.Bounds.Height / 2
            End If
            If ht < 5 Then ht = 20
            If wid < 5 Then wid = 20
        End If

        ' The top minimum is 0 for the main MDI form and 10 for others; it is applied after the
        ' other clamps, so it takes precedence.
        If is_dbamdi_form Then
            If T < 0 Then T = 0
        Else
            If T < 10 Then T = 10
        End If

        f.Top = T + rightmax
        f.Left = L + rightmax

        ' fType 2 maximises only as the sole MDI child with mdimax set. fType 3 follows its stored
        ' Maximised flag unless never_maximised is set; other types keep their current size.
        Select Case fType
            Case 2
                If wid > 0 Then f.Width = wid
                If ht > 0 Then f.Height = ht
                If dbamdi.MdiChildren.Length = 1 Then
                    If mdimax Then
                        f.WindowState = FormWindowState.Maximized
                        formpos = True
                    End If
                End If
            Case 3
                If wid > 0 Then f.Width = wid
                If ht > 0 Then f.Height = ht
                If wi.Maximised And Not never_maximised Then
                    f.WindowState = FormWindowState.Maximized
                    formpos = True
                Else
                    f.WindowState = FormWindowState.Normal
                End If
        End Select


        If dbug Then
            temp = num.ToString
            args = fType.ToString
            Dim top_str As String = "top=" & T.ToString
            Dim left_str As String = "left=" & L.ToString
            Dim width_str As String = "width=" & wid.ToString
            Dim height_str As String = "height=" & ht.ToString
            Dim max_str As String = "max=" & formpos.ToString
            Call mod_trace(caller_name, temp, args, top_str, left_str, width_str, height_str, max_str, "")
        End If

        Exit Sub

LeaveSub:
        Exit Sub
err_handler:
        Call err_msg_simple(caller_name, Err.Description, CStr(num))
    End Sub

    ''' <summary>
    ''' Captures f's bounds into window_info(num), relative to dbamdi except for fType 2 or num 12,
    ''' so window_setpos_simple can restore them. Dividors are overwritten only when non-zero, and
    ''' the setting is written only if the entry has a tabkey.
    ''' </summary>
    Sub window_savepos_simple(ByRef f As Form, Optional ByRef fType As Int16 = 0, Optional ByRef num As Int16 = 0, Optional ByRef onlysavepos As Boolean = False, Optional ByVal Dividor1 As Integer = 0, Optional ByVal Dividor2 As Integer = 0)
        Dim wi As AQTWindowInfo
        On Error GoTo err_handler
        wi = window_info(num)
        If wi Is Nothing Then Exit Sub
        wi.changed = True

        'just before closure
        wi.Width = f.Width
        wi.LeftPos = f.Left
        wi.Top = f.Top
        wi.Height = f.Height
        If Not (fType = 2 Or num = 12) Then
            wi.LeftPos = f.Left - dbamdi.Left
            wi.Top = f.Top - dbamdi.Top
        End If

        wi.Maximised = (f.WindowState = FormWindowState.Maximized)
        If fType = 2 Then
            ' mdimax is updated only by the active MDI child, so that child's state decides
            ' whether window_setpos_simple maximises a sole child later.
            If dbamdi.ActiveMdiChild IsNot Nothing Then
                If Object.Equals(dbamdi.ActiveMdiChild, f) Then
                    mdimax = wi.Maximised
                End If
            End If
        End If
        If Dividor1 <> 0 Then wi.Dividor1 = Dividor1
        If Dividor2 <> 0 Then wi.Dividor2 = Dividor2


        If wi.tabkey <> "" Then
            Call Save_Setting(SCREENPOS, wi.tabkey, wi.ToString, False, False, False)
        End If
        If dbug And wi.tabkey = "DatabaseExplorer" Then
            Call mod_trace("window_savepos_simple", wi.ToString, "", "", "", "", "", "", "")
        End If
        Exit Sub

err_handler:
        Call err_msg_simple("win_savepos", Err.Description, "")
    End Sub

End Module
