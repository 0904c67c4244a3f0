' Loads one database group's configuration into dbg. The text comes from a config file, or from
' the built-in default_ini lines when fname is empty. Each non-comment line is split on ";" into
' the shared words array, and its first word selects which dbg field or collection it fills. The
' section headers menu1, menu2, menu3 and queries set inlist. Later lines whose first word is not
' a known keyword are then read as entries of that section, and menu2/menu3 entries attach to the
' most recent header's object. A bad line is reported and skipped, while a runtime error aborts
' the whole load through bombout. Once reading stops, load_system_sql(dbg) is called.
Partial Module Module1


    ''' <summary>
    ''' dbg is filled in place. fname may be empty, which selects default_ini, or it may be a
    ''' repository reference, which is fetched to a local file before it is read.
    ''' </summary>
    Public Sub load_system_info(ByRef dbg As AQTDBGroup, ByRef fname As String)


        Dim e As Short
        Dim sysquery As ExSysQuery
        Dim sysquerycol As ExSysQueryCol
        Dim c As Short
        ' Set by the first "func" line. From then on, any line that falls to Case Else is skipped,
        ' so section headers and their entries only load if they come before the first func line.
        Dim selfound As Boolean
        ' inlist holds the current section: "m1", "m2", "m3", "q" or "" before any header. It
        ' decides how Case Else lines are read.
        Dim inlist, type As String
        Dim tabtypenames As String
        Dim exactmatch As Boolean
        Dim num, length As String
        Dim l, linein, errtext As String
        ' tlist_count counts tablist lines and is used as the 1-based index into dbg.tlist.
        Dim flagpos, j, i, tlist_count As Short
        Dim vb_eof As Boolean
        Dim querynum As Short
        ' objdetail and list2 hold the most recent menu3 and menu2 objects, so that the entry
        ' lines that follow can be appended to them.
        Dim objdetail As AQTCfjObjDetail = Nothing
        Dim list1 As AQTCfgObjTree
        Dim list2 As AQTCfgObjList = Nothing
        Dim sptext(5) As String
        Dim lineno As Short

        ' Any runtime error jumps to bombout and ends the whole load. An example is CShort on a
        ' non-numeric query number in a menu1 or menu2 entry. Checked problems instead go to
        ' cant_parse_line and reading continues.
        On Error GoTo bombout
        Dim list3En As AQTCfgObjDetailEntry
        e = 0
        c = 0
        exactmatch = False
        selfound = False
        lineno = 0
        l = ""
        linein = ""
        inlist = ""
        num = ""
        tabtypenames = ""
        errtext = ""
        flagpos = 0
        vb_eof = False
        j = 0
        tlist_count = 0
        init_array(sptext)
        length = ""
        ' This is the same collection as dbg.sysqueries. Query lines add to it here, and
        ' schemalist lines search it through dbg.sysqueries.
        Dim sysqueries As Collection = dbg.sysqueries

        Dim subname As String = "load_system_info"
        If dbug Then
            mod_trace(subname, fname, "", "", "", "", "", "", "")
        End If


        selfound = False
        Dim fname1 As String
        If fname <> "" Then
            ' If fetching a repository file sets errmsg, the error is reported and the sub returns
            ' before anything is parsed or opened.
            If ModDocLoc.IsDLFile(fname) Then
                fname1 = ModDocLoc.DLGetFileFromRepository(fname, errmsg, False)
                If errmsg <> "" Then
                    err_msg(errmsg)
                    Exit Sub
                End If
            Else
                fname1 = fname
            End If
            e = FreeFile()
            FileOpen(e, fname1, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
        End If
        'read input file to resolve parm substitutions
        lineno = 0
        vb_eof = False
        ' lineno counts every line read, blank and comment lines included, so error messages give
        ' the line's position in the file.
        Do While Not vb_eof
            lineno += 1
            If fname <> "" Then
                l = LineInput(e)
                ' EOF is tested after the read, so the last line is still processed before the
                ' loop ends.
                vb_eof = EOF(e)
            Else
                ' default_ini is read from index 1. vb_eof turns true on its last entry, and that
                ' entry is still processed in this pass.
                l = default_ini(lineno)
                vb_eof = lineno >= default_ini.Count
            End If

            linein = l
            ' Lines starting with an apostrophe are comments. The word right after the apostrophe
            ' can switch off parameter use, switch on aqtprocparms, or, with "v6", stop reading.
            ' After a stop the file is still closed and load_system_sql still runs.
            If Left(l, 1) = "'" Then
                If Mid(l, 2, 7) = "noparms" Then
                    dbg.useparms = False
                End If
                If Mid(l, 2, 12) = "aqtprocparms" Then
                    dbg.aqtprocparms = True
                End If
                If Mid(l, 2, 2) = "v6" Then
                    Exit Do
                End If
            Else
                If Trim(l) = "" Then
                    Continue Do
                End If
                ' splitup_line fills the module-level words and words_count. The cases below then
                ' read fixed positions of words, such as words(7) or words(22).
                splitup_line(l, ";", False, True)
                Select Case words(1)
                    Case "func"
                        selfound = True
                        ' A trailing "*" on the column type marks an exact match and is removed.
                        ' For example, "func;CHAR*;..." gives coltype "CHAR" with exactmatch True.
                        If Right(words(2), 1) = "*" Then
                            words(2) = Microsoft.VisualBasic.Left(words(2), Len(words(2)) - 1)
                            exactmatch = True
                        Else
                            exactmatch = False
                        End If

                        ' The words after the type come in pairs: text at c and target type at
                        ' c+1. For example, words 3 to 6 produce two AQTCfgFunc entries for the
                        ' same column type.
                        For c = 3 To words_count Step 2
                            Dim afunc As AQTCfgFunc = New AQTCfgFunc
                            afunc.coltype = words(2)
                            afunc.text = words(c)
                            afunc.to_type = words(c + 1)


                            ' funcname is the text before the first "(". For example,
                            ' "SUBSTR(x,1,2)" gives "SUBSTR", and text without "(" is used whole.
                            flagpos = InStr(words(c), "(")
                            If flagpos > 0 Then
                                afunc.funcname = Microsoft.VisualBasic.Left(words(c), flagpos - 1)
                            Else
                                afunc.funcname = words(c)
                            End If

                            afunc.exactmatch = exactmatch
                            dbg.funcs.Add(afunc)
                        Next
                    Case "const"
                        If Right(words(2), 1) = "*" Then
                            words(2) = Microsoft.VisualBasic.Left(words(2), Len(words(2)) - 1)
                            exactmatch = True
                        Else
                            exactmatch = False
                        End If

                        ' Every word from position 3 onward becomes its own constant entry for the
                        ' column type, with the same exact-match rule as func.
                        For c = 3 To words_count
                            Dim aconst As AQTCfgConst = New AQTCfgConst
                            aconst.coltype = words(2)
                            aconst.text = words(c)
                            aconst.exactmatch = exactmatch
                            dbg.consts.Add(aconst)
                        Next
                    Case "tablist"

                        ' tablist entries are written by position into dbg.tlist, starting at 1.
                        ' The final count is copied to dbg.tlist_count after the loop.
                        tlist_count += 1
                        dbg.tlist(tlist_count).title = words(2)
                        dbg.tlist(tlist_count).sql = words(3)
                        'tablist contains pairs of descriptions and sql
                    Case "type"
                        ' An existing type with the same name is reused and overwritten, so a
                        ' later type line replaces an earlier one instead of adding a duplicate.
                        Dim t As ODBC_ColType = get_column_typeno(dbg, words(2))
                        If t Is Nothing Then
                            t = New ODBC_ColType
                            dbg.ODBC_ColTypes.Add(t)
                        End If
                        t.Name = words(2)
                        ' The display name defaults to the type name with parentheses removed,
                        ' e.g. "DECIMAL()" becomes "DECIMAL". A non-empty words(6) replaces it.
                        t.disp_name = Replace(Replace(words(2), "(", ""), ")", "")
                        t.has_length = StrComp(words(3), "y", vbTextCompare) = 0
                        t.has_scale = StrComp(words(4), "y", vbTextCompare) = 0
                        t.dtype = CShort(Val(words(5)))
                        If words(6) <> "" Then
                            t.disp_name = words(6)
                        End If
                        t.from_cfg = True
                        t.two_length_fields = is_yes(words(7))
                    Case "obj"
                        Dim aobjtype As AQTCfgObjectTypes = New AQTCfgObjectTypes
                        aobjtype.Desc = words(2)
                        aobjtype.type = words(3)
                        dbg.object_types.Add(aobjtype)
                    Case "objxref"
                        Dim objxref As AQTCfgObjectXref = New AQTCfgObjectXref
                        objxref.xrefno = CShort(Val(words(2)))
                        objxref.colno = CShort(Val(words(3)))
                        ' Words 4 to 15 fill slots 1 to 12 as "value=objtype". For example,
                        ' words(4) = "T=TABLE" sets testval(1) = "T" and objtype(1) = "TABLE". A
                        ' word without "=" or an empty word clears testval and leaves objtype
                        ' alone.
                        For j = 4 To 15
                            If words(j) <> "" Then
                                flagpos = InStr(words(j), "=")
                                If flagpos > 0 Then
                                    objxref.testval(j - 3) = Microsoft.VisualBasic.Left(words(j), flagpos - 1)
                                    objxref.objtype(j - 3) = Mid(words(j), flagpos + 1)
                                Else
                                    objxref.testval(j - 3) = ""
                                End If
                            Else
                                objxref.testval(j - 3) = ""
                            End If
                        Next j
                        dbg.object_xref.Add(objxref)
                    Case "sysquery"
                        ' querynum uses Val, so a non-numeric third word yields 0 rather than an
                        ' error. Unrecognised role names fall through without effect.
                        querynum = CShort(Val(words(3)))
                        Select Case LCase(words(2))
                            Case "fk"
                                dbg.fktab_query = querynum
                            Case "dep"
                                dbg.deptab_query = querynum
                            Case "uniq"
                                dbg.uniq_query = querynum
                            Case AQT_SCHEMA
                                dbg.schema_query = querynum
                            Case "tables"
                                dbg.table_query = querynum
                                dbg.table_query_tabtype = words(4)
                            Case "explainlist"
                                dbg.explain_list = querynum
                            Case "explaincost"
                                dbg.explain_cost = querynum
                            Case "mode"
                                ' mode keeps the query number as a string, along with a show-if
                                ' condition from words(4). oradbms below stores the raw third word
                                ' instead of a number.
                                dbg.mode_sql = CStr(querynum)
                                dbg.mode_showif = words(4)
                            Case "explaintstamp"
                                dbg.explain_timestamp = querynum
                            Case "monswitch"
                                dbg.monitor_switches = querynum
                            Case "oradbms"
                                dbg.oradbms = words(3)
                            Case "explainops"
                                dbg.explainops = querynum
                            Case "explainstream"
                                dbg.explainstream = querynum
                            Case "explainremarks"
                                dbg.explainremarks = querynum
                            Case "explainremarksupd"
                                dbg.explainremarksupd = querynum
                            Case "explainsql"
                                dbg.explainsql = querynum
                            Case "explainsqlopt"
                                dbg.explainsqlopt = querynum
                            Case "explaindelone"
                                dbg.explaindelone = querynum
                            Case "explaindelall"
                                dbg.explaindelall = querynum
                            Case "explaindelpack"
                                dbg.explaindelpack = querynum
                            Case "explainstep"
                                dbg.explainstep = querynum
                            Case "explainobj"
                                dbg.explainobj = querynum
                            Case "explainpacklist"
                                dbg.explainpacklist = querynum
                            Case "explainpackage"
                                dbg.explainpackage = querynum
                            Case "pkgsections"
                                dbg.pkgsections = querynum

                        End Select

                    Case "dblist"
                        dbg.dblist_query = words(2)
                    Case "dbcurrent"
                        dbg.dbcurrent_query = words(2)
                    Case "dbms"
                        ' Mid(l, 6) takes the raw line after the five characters "dbms;". Any
                        ' further semicolons stay in the value instead of being split.
                        dbg.dbms_function = Mid(l, 6)
                    Case "db2advis"
                        dbg.db2advis = words(2)
                    Case "db2exfmt"
                        dbg.db2exfmt = words(2)
                    Case "explain"
                        dbg.explain_sql = words(2)
                        ' Up to 20 explain parameters are taken from words 3 to 22 in order.
                        For i = 1 To 20
                            dbg.explain_sql_parms(i) = words(i + 2)
                        Next
                    Case "displaycol"
                        Dim coldisp As display_coltype = New display_coltype
                        coldisp.coltype = words(2)
                        coldisp.func = words(3)
                        dbg.display_coltypes.Add(coldisp)
                    Case "schemalist"
                        Dim sysquery1 As ExSysQuery
                        ' The query number is looked up among queries already loaded. The queries
                        ' section must therefore come earlier in the file, or the schemalist line
                        ' is silently ignored.
                        c = CShort(Val(words(2)))
                        sysquery = Nothing
                        For Each sysquery1 In dbg.sysqueries
                            If sysquery1.querynum = c Then
                                sysquery = sysquery1
                                Exit For
                            End If
                        Next
                        If sysquery IsNot Nothing Then
                            sysquery.schemalist_query = words(3)
                        End If
                    ' menu4 is accepted and ignored, so it does not reach Case Else or change the
                    ' current section.
                    Case "menu4"
                    Case "objsearch"
                        Dim OBjsr As New AQTCfgObjectSearch
                        OBjsr.Title = words(2)
                        ' The query number must be numeric, or the line is reported and skipped
                        ' without adding the search.
                        If IsNumeric(words(3)) Then
                            OBjsr.Query = CInt(words(3))
                        Else
                            errtext = "Query number invalid: " & words(3)
                            GoTo cant_parse_line
                        End If
                        OBjsr.ObjType = words(4)
                        OBjsr.RightGridQuery = CShort(Val(words(5)))
                        dbg.ObjSearches.Add(OBjsr)

                    Case "options"
                        Dim optionparam As AQTCfgOptions = New AQTCfgOptions
                        optionparam.OptionName = words(2).ToLower
                        optionparam.OptionValue = words(3)
                        ' The marker "<b>" in the file is stored as a single space.
                        If optionparam.OptionValue = "<b>" Then
                            optionparam.OptionValue = " "
                        End If
                        dbg.options.Add(optionparam)

                    Case "keywords"
                        dbg.keywords = splitup_line_coll(words(2), ",", True, False, False, "", False, False, False, False, False)
                    Case "disconnect"
                        dbg.disconnect_errcodes = words(2)
                    Case "sqlparse"
                        Dim parse As AQTDBGroup.AQTsqlparse = New AQTDBGroup.AQTsqlparse
                        parse.location = words(2).ToUpper
                        ' The third word is split on spaces, and only its first two words are
                        ' kept, in upper case. If there are no words, the entry is not added.
                        Dim sqlparse As Collection = splitup_line_coll(words(3), " ", True, False, False, "", False, False, False, False, False)
                        If sqlparse.Count > 0 Then
                            parse.word1 = sqlparse(1).ToUpper()
                            If sqlparse.Count > 1 Then
                                parse.word2 = sqlparse(2).ToUpper()
                            Else
                                parse.word2 = ""
                            End If
                            dbg.sqlparse.Add(parse)
                        End If
                    Case "datafind"
                        ' The four case lists are created when first needed and collect every
                        ' matching line. Any other second word defines a searchable column type
                        ' instead, with its column types split on ",".
                        Select Case words(2)

                            Case "changecase"
                                If dbg.datafind_changecase Is Nothing Then dbg.datafind_changecase = New Collection
                                dbg.datafind_changecase.Add(words(3))
                            Case "caseon"
                                If dbg.datafind_caseon Is Nothing Then dbg.datafind_caseon = New Collection
                                dbg.datafind_caseon.Add(words(3))
                            Case "caseoff"
                                If dbg.datafind_caseoff Is Nothing Then dbg.datafind_caseoff = New Collection
                                dbg.datafind_caseoff.Add(words(3))
                            Case "caseq"
                                If dbg.datafind_caseq Is Nothing Then dbg.datafind_caseq = New Collection
                                dbg.datafind_caseq.Add(words(3))
                            Case "lower"
                                dbg.datafind_lower = words(3)
                            Case Else

                                Dim dt_type As AQTDBGroup.datafind_column_type = New AQTDBGroup.datafind_column_type
                                dt_type.displayname = words(2)
                                dt_type.coltypes = splitup_line_coll(words(3), ",", True, False, False, "", False, False, False, False, False)
                                dt_type.searchtype = words(4)
                                dt_type.CanDoCaseIndependentSearch = is_yes(words(5))
                                dt_type.NumericType = is_yes(words(6))
                                dt_type.searchstring = words(7)
                                dbg.datafind_types.Add(dt_type)
                        End Select
                    Case "typeconv"
                        ' typeconvs is created on first use. Each typeconv line adds one
                        ' conversion, keeping every field as text.
                        If dbg.typeconvs Is Nothing Then dbg.typeconvs = New Collection
                        Dim type_conv As AQTDBGroup.typeconv = New AQTDBGroup.typeconv
                        type_conv.to_db_type = words(2)
                        type_conv.from_type = words(3)
                        type_conv.to_type = words(4)
                        type_conv.to_len = words(5)
                        type_conv.to_dec = words(6)
                        dbg.typeconvs.Add(type_conv)
                    Case "unionverbs"
                        ' Up to five non-empty verbs, from words 2 to 6, are appended.
                        For i = 2 To 6
                            If words(i) <> "" Then
                                dbg.unionverbs.Add(words(i))
                            End If
                        Next i
                    Case "insertcol"
                        Dim coldisp As display_coltype = New display_coltype
                        coldisp.coltype = words(2)
                        coldisp.func = words(3)
                        dbg.insert_coltypes.Add(coldisp)
                    Case Else
                        ' Non-keyword lines are ignored once any func line has been read, as
                        ' described at selfound.
                        If selfound Then
                            Continue Do
                        End If
                        'Standard drilldown definition
                        If words(1) = "menu1" Then
                            inlist = "m1"
                            Continue Do
                        End If
                        If words(1) = "menu2" Then
                            inlist = "m2"
                            num = words(2)
                            ' A menu2 header needs a numeric menu number. Its list becomes the
                            ' parent for the m2 entry lines that follow.
                            If Not IsNumeric(num) Then
                                errtext = "Parameter 2 is not numeric: " & num
                                GoTo cant_parse_line
                            End If
                            list2 = New AQTCfgObjList
                            list2.menunum = CShort(num)
                            list2.header = words(3)
                            dbg.ObjList.Add(list2)
                            Continue Do
                        End If
                        If words(1) = "menu3" Then
                            inlist = "m3"
                            num = words(2)
                            objdetail = New AQTCfjObjDetail
                            objdetail.header = words(3)
                            ' Object types are taken from words 4 to 8 until a "*" or "@" appears,
                            ' which is stored as the flag. For example, "menu3;1;Hdr;TABLE;VIEW;*"
                            ' gives obj_type(1) = "TABLE", obj_type(2) = "VIEW" and flag "*".
                            For j = 1 To 5
                                If words(3 + j) = "*" Or words(3 + j) = "@" Then
                                    objdetail.flag = words(3 + j)
                                    Exit For
                                Else
                                    objdetail.obj_type(j) = words(3 + j)
                                End If
                            Next
                            dbg.ObjDetails.Add(objdetail)
                            Continue Do
                        End If

                        'end of drilldown definition
                        If words(1) = "queries" Then
                            inlist = "q"
                            Continue Do
                        End If
                        If inlist = "q" Then
                            sysquery = New ExSysQuery
                            num = words(1)
                            If Not IsNumeric(num) Then
                                errtext = "Parameter 1 not numeric: " & num
                                GoTo cant_parse_line
                            End If
                            querynum = Val(num)
                            sysquery.querynum = querynum
                            ' The query is added before its label and columns are parsed. If a
                            ' column error jumps to cant_parse_line, it stays in the collection
                            ' with only the columns parsed so far.
                            sysqueries.Add(sysquery)
                            ' The first letter of words(2) gives the query's role and type, and a
                            ' second letter, if present, becomes parm_type. "K" is stored as type
                            ' "M", and "B" becomes "O" when words(4) is exactly "B".
                            type = UCase(Left(words(2), 1))
                            Select Case type
                                Case "A" 'and query
                                    dbg.acc_query = querynum
                                Case "B" 'and join then or join
                                    dbg.acc_query2 = querynum
                                    If words(4) = "B" Then type = "O" 'And_or join query
                                Case "C" 'Column query
                                    ' "C" fills column-query slots 1 and 2. A later "E" line
                                    ' replaces slot 2 only.
                                    dbg.col_query(1) = querynum
                                    dbg.col_query(2) = querynum
                                    If Len(words(2)) > 1 Then
                                        dbg.col_parms(1) = Mid(words(2), 2, 1)
                                    Else
                                        dbg.col_parms(1) = ""
                                    End If
                                    dbg.col_parms(2) = 0
                                Case "E" 'col query OBJECT
                                    dbg.col_query(2) = querynum
                                    dbg.col_parms(2) = ""
                                Case "F" 'column query
                                    ' The first "F" query fills slot 3, and every later "F" query
                                    ' overwrites slot 4.
                                    If dbg.col_query(3) = 0 Then
                                        'Find the first and second column queries
                                        dbg.col_query(3) = querynum
                                        dbg.col_parms(3) = ""
                                    Else
                                        dbg.col_query(4) = querynum
                                        dbg.col_parms(4) = ""
                                    End If
                                Case "K" 'pk query
                                    dbg.pk_query = querynum
                                    type = "M" 'make them all the same - don't bother about pk_uniq etc
                                Case "P" 'proc query
                                    dbg.proc_query = querynum
                                Case "U" 'user query
                                    dbg.acc_user = querynum
                                Case "R" 'role query
                                    dbg.acc_role = querynum
                                Case "W" 'view query
                                    dbg.view_query = querynum
                                Case "Z" 'explain query
                                    ' The flag is cleared when the number is already in the list,
                                    ' so each explain query number is added only once.
                                    Dim found As Boolean = True
                                    For Each explquery1 As Short In dbg.expl_queries
                                        If explquery1 = querynum Then
                                            found = False
                                        End If
                                    Next
                                    If found Then
                                        dbg.expl_queries.Add(querynum)
                                    End If
                            End Select

                            sysquery.type = type
                            If Len(words(2)) > 1 Then
                                sysquery.parm_type = Mid(words(2), 2, 1)
                            End If

                            sysquery.label = words(3)
                            ' The label may start with "(flag=...)" and then "(showif)". For
                            ' example, "(flag=abc)(T)Tables" gives flag "abc", showif "T" and
                            ' label "Tables".
                            If sysquery.label.StartsWith("(flag=") Then
                                flagpos = InStr(sysquery.label, ")")
                                If flagpos > 0 Then
                                    sysquery.flag = Mid(sysquery.label, 7, flagpos - 7)
                                    sysquery.label = Mid(sysquery.label, flagpos + 1)
                                End If
                            End If

                            If sysquery.label.StartsWith("(") Then
                                flagpos = InStr(sysquery.label, ")")
                                If flagpos > 0 Then
                                    sysquery.showif = Mid(sysquery.label, 2, flagpos - 2)
                                    sysquery.label = Mid(sysquery.label, flagpos + 1)
                                End If
                            End If

                            sysquery.text = words(4)
                            ' Columns come in pairs after the SQL text: title at word c*2+3 and
                            ' "length:func" at c*2+4. For example, c=1 uses words 5 and 6. The
                            ' loop stops at the first empty title word or past words_count, with
                            ' at most 50 columns; a title without a length word is an error.
                            For c = 1 To 50 'only want to support this number of columns
                                If words(c * 2 + 3) = "" Or c * 2 + 3 > words_count Then Exit For
                                sysquerycol = New ExSysQueryCol("")
                                sysquerycol.title = words(c * 2 + 3)
                                If words(c * 2 + 4) = "" Or c * 2 + 4 > words_count Then
                                    errtext = "Parameter " & c * 2 + 3 & " is unmatched: " & words(c * 2 + 3)
                                    GoTo cant_parse_line
                                End If
                                ' The length word has the form "length:func". For example,
                                ' "20:upper" gives length 20 and func "upper". Note that the
                                ' variable named length holds the func part.
                                split_two(words(c * 2 + 4), ":", num, length, True)
                                sysquerycol.func = length
                                If IsNumeric(num) Then
                                    sysquerycol.length = CShort(num)
                                Else
                                    errtext = "Length field (parameter " & c * 2 + 4 & ") not numeric: " & words(c * 2 + 4)
                                    GoTo cant_parse_line
                                End If
                                sysquery.cols.Add(sysquerycol)
                            Next
                        End If
                        If inlist = "m1" Then
                            list1 = New AQTCfgObjTree
                            tabtypenames = UCase(words(4))
                            ' When tablesonly is set, entries whose type is not a table type are
                            ' skipped. Skipped entries use no key, so keys stay consecutive.
                            If tablesonly Then
                                If Not Module2.is_tabletype(tabtypenames) Then
                                    Continue Do
                                End If
                            End If
                            ' key is the entry's 1-based position in ObjTree at the time it is
                            ' added.
                            list1.key = dbg.ObjTree.Count + 1
                            list1.title = words(1)
                            ' CShort on a non-numeric query word raises a runtime error. That goes
                            ' to bombout and ends the load, not just this line.
                            list1.query = CShort(words(2))
                            list1.type = UCase(words(4))
                            If Len(Trim(list1.type)) = 0 Then
                                list1.type = "X"
                            End If

                            ' Schema is "N" only when words(5) is exactly "N"; any other value,
                            ' including empty, gives "Y".
                            list1.Schema = IIf(words(5) = "N", "N", "Y")
                            list1.ShowIf = words(6)
                            num = words(3)
                            If Not IsNumeric(num) Then
                                errtext = "Parameter 3 is not numeric: " & num
                                GoTo cant_parse_line
                            End If
                            ' The menu number must be from 1 to 100 inclusive; 0 or 101 are
                            ' reported as out of range.
                            If num < 1 Or num > 100 Then
                                errtext = "Parameter 3 is out of range: " & num
                                GoTo cant_parse_line
                            End If
                            list1.showmenu = CShort(num)
                            dbg.ObjTree.Add(list1)
                        End If
                        If inlist = "m2" Then
                            ' Each m2 entry is appended to the list created by the latest menu2
                            ' header.
                            Dim list2En As AQTCfgObjListEntry = New AQTCfgObjListEntry
                            list2En.title = words(1)
                            list2En.query = CShort(words(2))
                            list2En.objtype = words(3)
                            list2En.ShowIf = words(4)
                            list2En.chartname = words(5)
                            list2En.queryflag = words(6).ToLower
                            list2.ObjListEntry.Add(list2En)
                        End If
                        ' m3 entries go under the latest menu3 header. The query uses Val, so a
                        ' non-numeric value becomes 0, and popmenu is set only when words(3) is
                        ' numeric.
                        If inlist = "m3" Then
                            list3En = New AQTCfgObjDetailEntry
                            objdetail.ObjDetailEntry.Add(list3En)
                            list3En.title = words(1)
                            list3En.query = CShort(Val(words(2)))
                            If IsNumeric(words(3)) Then
                                list3En.popmenu = CShort(words(3))
                            End If
                            list3En.entry_obj_type = words(4)
                            list3En.ShowIf = words(5)
                            list3En.chartname = words(6)
                        End If
                End Select
                ' This skips the error report on normal lines. cant_parse_line is reached only
                ' through GoTo.
                Continue Do

cant_parse_line:
                ' After the report the loop goes on with the next line, so one bad line does not
                ' stop the load.
                err_msg("Error processing line " & CStr(lineno) & " in file " & fname & vbCr & errtext & vbCr & linein)
            End If
        Loop
        If fname <> "" Then
            FileClose(e)
        End If
        dbg.tlist_count = tlist_count
        ' Runs only when reading ends normally or at a "'v6" line. The bombout path returns
        ' without calling it.
        load_system_sql(dbg)

        If dbug Then
            mod_trace(subname, "numlines=" & CStr(lineno), "", "", "", "", "", "", "")
        End If

        Exit Sub
bombout:
        ' The wait cursor is reset before the error messages are shown.
        Cursor.Current = Cursors.Default
        If fname <> "" Then
            FileClose(e)
        End If
        ' Error 53 is Visual Basic's "file not found", which gets its own message. Every other
        ' error reports its code, description and the line reached.
        If Err.Number = 53 Then
            err_msg("Could not find database config file " & fname & vbCr & "System started in default mode")
        Else
            err_msg("Error while loading system info in file " & fname & " (line number " & CStr(lineno) & " Code=" & Str(Err.Number) & " Desc=" & Err.Description)
        End If

        If dbug Then
            mod_trace(subname, "error=" & Err.Description & " at line " & CStr(lineno), "", "", "", "", "", "", "")
        End If
        Exit Sub
        Resume Next
    End Sub


End Module
