' Builds an AQTDBGroup's database definition from a config source. The source is either the file
' named by fname, fetched from the repository first when IsDLFile says so, or the default_ini
' lines when fname is empty. Each line is split on ";" into words, and the first word picks the
' record kind (func, const, type, sysquery, menu headers, queries and so on), which is stored in
' the group's collections or fields. The menu1, menu2, menu3 and queries headers set a section
' that decides how the untagged lines after them are read, and the menu2 and menu3 headers also
' hold the record those lines are appended to. Bad values are reported per line and reading
' continues, while any runtime error ends the load through one handler; after the last line the
' table list count is stored and load_system_sql completes the group.
Imports System.ComponentModel
Imports Xceed.Grid.DataCards
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports Xceed.Grid
Imports Xceed.Grid.Reporting
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mail
Imports System.Windows.Forms
Imports Syncfusion.Diagram.Base

Imports System.Web.Services.Description

Partial Module Module1

    ' Load the database definitions from a config file or from the built-in default lines
    Sub load_system_info_new(ByRef dbg As AQTDBGroup, ByRef fname As String)
        ' Any runtime error from here on, such as a missing file or a failed conversion, jumps to
        ' L101, which reports it and abandons the rest of the load. Per-line validation problems
        ' go to L99 instead, and reading continues.
        On Error GoTo L101

        Dim fnum As Int16
        Dim linenum As Int16
        Dim args As Int16
        Dim type As String
        Dim doing_columns As Boolean
        Dim line As String
        Dim orig_line As String
        Dim qnum As String
        ' objlist and ObjDetail hold the most recent menu2 and menu3 header records, so the entry
        ' lines that follow a header are appended to that header's record.
        Dim objlist As AQTCfgObjList = Nothing
        Dim ObjDetail As AQTCfjObjDetail = Nothing
        Dim section As String
        Dim procname As String

        Dim menunum As String
        Dim errtext As String
        Dim j As Int16
        Dim eof_ini As Boolean
        Dim l As Int32
        Dim itmp, iname As String
        Dim iparms(5) As String
        Dim query As ExSysQuery
        Dim col_query As ExSysQueryCol
        Dim qnumber As Int16
        Dim objtreemenu As AQTCfgObjTree
        Dim objlistentry As AQTCfgObjListEntry
        Dim objdetailentry As AQTCfgObjDetailEntry
        Dim func As AQTCfgFunc
        Dim cnst As AQTCfgConst
        Dim objt As AQTCfgObjectTypes
        Dim xref As AQTCfgObjectXref
        Dim dispcol As display_coltype
        Dim objsrch As AQTCfgObjectSearch
        Dim config_option As AQTCfgOptions
        Dim combine As Boolean
        Dim coltype As ODBC_ColType
        Dim sqlparse As AQTDBGroup.AQTsqlparse
        Dim words As Collection
        Dim typeconv As AQTDBGroup.typeconv
        Dim l1 As Int16
        Dim a1, a2 As String
        Dim add As Boolean
        Dim tlist_count As Int16

        init_array(iparms)
        itmp = ""
        iname = ""
        ' queries refers to the same Collection as dbg.sysqueries, so each query added through it
        ' in the "q" section becomes part of the group, where schemalist lines later look for it.
        Dim queries As Collection
        queries = dbg.sysqueries
        procname = "load_system_info"
        If dbug Then
            mod_trace(procname, fname, "", "", "", "", "", "", "")
        End If

        ' doing_columns becomes True at the first func line and is never reset; the doing_columns
        ' branch further down shows its effect.
        doing_columns = False
        combine = False
        fnum = 0
        linenum = 0
        args = 0

        type = ""
        line = ""
        orig_line = ""
        section = ""
        qnum = ""
        menunum = ""
        errtext = ""
        l1 = 0
        j = 0
        tlist_count = 0

        doing_columns = False
        eof_ini = False
        ' An empty fname means no file is opened and the lines come from default_ini; the same
        ' test is repeated inside the loop and before FileClose.
        If Len(fname) > 0 Then
            ' A repository file is fetched and its local copy is read; a fetch error is shown and
            ' ends the load.
            If IsDLFile(fname) Then
                itmp = DLGetFileFromRepository(fname, errmsg, False)
                If errmsg <> "" Then
                    err_msg(errmsg)
                    Exit Sub
                End If
            Else
                itmp = fname
            End If
            ' FreeFile supplies an unused file number. itmp holds the local path here and is
            ' reused later as scratch for the menu1 type word.
            fnum = FreeFile()
            FileOpen(fnum, itmp, OpenMode.Input)
        End If

        ' iwords is used from index 1 to maxwords, with slot 0 unused. It starts with 50 slots and
        ' only grows, so a line's missing trailing fields read as empty strings.
        Dim maxwords As Int16
        maxwords = 50
        Dim iwords(maxwords) As String
        Do While eof_ini = False
            linenum = linenum + 1
            If Len(fname) > 0 Then
                line = LineInput(fnum)
                ' EOF is tested after the read, so the loop ends only once the final line has been
                ' processed.
                eof_ini = EOF(fnum)
            Else
                ' default_ini is indexed from 1 by linenum, and the end flag is set when linenum
                ' reaches its count, so the last default line is still handled.
                line = default_ini(linenum)
                eof_ini = (linenum >= default_ini.Count)
            End If
            orig_line = line

            ' Lines starting with an apostrophe are comments, but three markers after it act as
            ' switches: noparms clears useparms, aqtprocparms sets aqtprocparms, and v6 stops
            ' reading altogether, leaving the file close and load_system_sql to run on what was
            ' read.
            If Left(line, 1) = "'" Then
                If Mid(line, 2, 7) = "noparms" Then
                    dbg.useparms = False
                End If
                If Mid(line, 2, 12) = "aqtprocparms" Then
                    dbg.aqtprocparms = True

                End If
                If Mid(line, 2, 2) = "v6" Then
                    Exit Do
                End If
                Continue Do
            End If
            If Trim(line) = "" Then
                Continue Do
            End If
            Dim words1 As Collection
            ' The line becomes a Collection of words; word 1 is the keyword that selects the
            ' record kind below.
            words1 = splitup_line_coll(line, ";", True, True, True, "", False, False, False, False, False)

            If words1.Count = 0 Then
                Continue Do
            End If
            ' A line with more words than the array holds enlarges it. ReDim discards the old
            ' values, which does no harm because every slot is refilled just below.
            If words1.Count > maxwords Then
                maxwords = words1.Count
                ReDim iwords(maxwords)
            End If
            ' Every slot is rewritten for each line, so words from a longer previous line never
            ' carry over into a shorter one.
            For i As Int16 = 1 To maxwords
                If i <= words1.Count Then
                    iwords(i) = words1.Item(i)
                Else
                    iwords(i) = ""
                End If
            Next
            ' A trailing "*" on the column type in word 2 is stripped and sets exactmatch on every
            ' entry the line produces.
            If iwords(1) = "func" Then
                doing_columns = True
                If Right(iwords(2), 1) = "*" Then
                    iwords(2) = Left(iwords(2), Len(iwords(2)) - 1)
                    combine = True
                Else
                    combine = False
                End If
                ' Pairs are read from word 3 on (words 3 and 4, 5 and 6, up to maxwords-1), giving
                ' one AQTCfgFunc per pair of text and target type. Since args+1 never exceeds
                ' maxwords, pairs past the last word are added too, with empty text. For a text of
                ' "SUBSTR(x,1,2)", funcname becomes "SUBSTR", the part before the first "(".
                For args = 3 To maxwords - 1 Step 2
                    func = New AQTCfgFunc
                    func.coltype = iwords(2)
                    If args + 1 <= maxwords Then
                        func.text = iwords(args)
                        func.to_type = iwords(args + 1)
                        l1 = InStr(iwords(args), "(")
                        If l1 > 0 Then
                            func.funcname = Left(iwords(args), l1 - 1)
                        Else
                            func.funcname = iwords(args)
                        End If
                        func.exactmatch = combine
                        dbg.funcs.Add(func)
                    End If
                Next
            ElseIf iwords(1) = "const" Then
                ' The same trailing-* rule as func applies; then one AQTCfgConst is added for each
                ' word slot from 3 through maxwords, blank slots included.
                If Right(iwords(2), 1) = "*" Then
                    iwords(2) = Left(iwords(2), Len(iwords(2)) - 1)
                    combine = True
                Else
                    combine = False
                End If
                For args = 3 To maxwords
                    cnst = New AQTCfgConst
                    cnst.coltype = iwords(2)
                    cnst.text = iwords(args)
                    cnst.exactmatch = combine
                    dbg.consts.Add(cnst)
                Next
            ElseIf iwords(1) = "tablist" Then
                ' Each tablist line fills the next slot of dbg.tlist, starting at 1; the final
                ' count is copied to dbg.tlist_count after the loop.
                tlist_count = tlist_count + 1
                dbg.tlist(tlist_count).title = iwords(2)
                dbg.tlist(tlist_count).sql = iwords(3)

            ElseIf iwords(1) = "type" Then
                ' An existing column type of the same name is updated in place. Only an unknown
                ' name adds a new ODBC_ColType, so repeated type lines do not create duplicates.
                coltype = get_column_typeno(dbg, iwords(2))
                If IsNothing(coltype) Then
                    coltype = New ODBC_ColType
                    dbg.ODBC_ColTypes.Add(coltype)
                End If
                coltype.Name = iwords(2)

                ' The display name is the type name without parentheses, so "CHAR()" gives "CHAR",
                ' unless word 6 supplies one. Words 3 and 4 count as yes only when they equal "y"
                ' in any case, and word 5 goes through Val, so non-numeric text gives 0.
                coltype.disp_name = Replace(Replace(iwords(2), "(", ""), ")", "")
                coltype.has_length = StrComp(iwords(3), "y", CompareMethod.Text) = 0
                coltype.has_scale = StrComp(iwords(4), "y", CompareMethod.Text) = 0
                coltype.dtype = Val(iwords(5))
                If iwords(6) <> "" Then
                    coltype.disp_name = iwords(6)
                End If
                coltype.from_cfg = True
                coltype.two_length_fields = is_yes(iwords(7))

            ElseIf iwords(1) = "obj" Then
                '              desc    type
                objt = New AQTCfgObjectTypes
                objt.Desc = iwords(2)
                objt.type = iwords(3)
                dbg.object_types.Add(objt)
            ElseIf iwords(1) = "objxref" Then
                xref = New AQTCfgObjectXref
                xref.xrefno = Val(iwords(2))
                xref.colno = Val(iwords(3))
                ' Words 4 to 15 fill testval and objtype slots 1 to 12 (args-3). Each word is
                ' "value=type", split at the first "=", so "T=TABLE" gives testval "T" and objtype
                ' "TABLE". An empty word, or one without "=", leaves that testval empty and its
                ' objtype untouched.
                For args = 4 To 15
                    If iwords(args) <> "" Then
                        l1 = InStr(iwords(args), "=")
                        If l1 > 0 Then
                            xref.testval(args - 3) = Left(iwords(args), l1 - 1)
                            xref.objtype(args - 3) = Mid(iwords(args), l1 + 1)
                        Else
                            xref.testval(args - 3) = ""
                        End If
                    Else
                        xref.testval(args - 3) = ""
                    End If
                Next
                dbg.object_xref.Add(xref)
            ElseIf iwords(1) = "sysquery" Then
                ' Word 3 is converted once with Val into args, so the numeric settings become 0
                ' when it is not a number. The text settings further down read word 3 directly.
                args = Val(iwords(3))
                ' Setting names are matched after lowercasing, so any case is accepted; an
                ' unrecognised name is ignored without a message.
                Select Case LCase(iwords(2))
                    Case "fk"
                        dbg.fktab_query = args
                    Case "dep"
                        dbg.deptab_query = args
                    Case "uniq"
                        dbg.uniq_query = args
                    Case AQT_SCHEMA
                        dbg.schema_query = args
                    Case "tables"
                        dbg.table_query = args
                        ' For the tables setting, word 4 also gives the table type.
                        dbg.table_query_tabtype = iwords(4)
                    Case "explainlist"
                        dbg.explain_list = args
                    Case "explaincost"
                        dbg.explain_cost = args
                    Case "mode"
                        ' mode keeps the Val result as a string, and word 4 holds its show-if
                        ' condition.
                        dbg.mode_sql = CStr(args)
                        dbg.mode_showif = iwords(4)
                    Case "explaintstamp"
                        dbg.explain_timestamp = args
                    Case "monswitch"
                        dbg.monitor_switches = args
                    Case "oradbms"
                        dbg.oradbms = iwords(3)
                    Case "explainops"
                        dbg.explainops = iwords(3)
                    Case "explainstream"
                        dbg.explainstream = iwords(3)
                    Case "explainremarks"
                        dbg.explainremarks = iwords(3)
                    Case "explainremarksupd"
                        dbg.explainremarksupd = iwords(3)
                    Case "explainsql"
                        dbg.explainsql = iwords(3)
                    Case "explainsqlopt"
                        dbg.explainsqlopt = iwords(3)
                    Case "explainstep"
                        dbg.explainstep = iwords(3)
                    Case "explainpacklist"
                        dbg.explainpacklist = iwords(3)
                    Case "explainpackage"
                        dbg.explainpackage = iwords(3)
                    Case "pkgsections"
                        dbg.pkgsections = iwords(3)
                    Case "explaindelone"
                        dbg.explaindelone = iwords(3)
                    Case "explaindelall"
                        dbg.explaindelall = iwords(3)
                    Case "explaindelpack"
                        dbg.explaindelpack = iwords(3)
                End Select

            ElseIf iwords(1) = "dblist" Then
                dbg.dblist_query = iwords(2)
            ElseIf iwords(1) = "dbcurrent" Then
                dbg.dbcurrent_query = iwords(2)
            ElseIf iwords(1) = "dbms" Then
                ' dbms takes the raw line from its sixth character, past "dbms" and one separator,
                ' so the rest of the line is kept whole instead of being split into words.
                dbg.dbms_function = Mid(line, 6)
            ElseIf iwords(1) = "db2advis" Then
                '               cmd line
                dbg.db2advis = iwords(2)
            ElseIf iwords(1) = "db2exfmt" Then
                '               cmd line
                dbg.db2exfmt = iwords(2)
            ElseIf iwords(1) = "explain" Then

                dbg.explain_sql = iwords(2)
                ' Words 3 to 22 are copied into explain_sql_parms slots 1 to 20; words that are
                ' absent copy as empty strings.
                For args = 1 To 20
                    dbg.explain_sql_parms(args) = iwords(args + 2)
                Next
            ElseIf iwords(1) = "displaycol" Then
                'displaycol	col	func
                dispcol = New display_coltype
                dispcol.coltype = iwords(2)
                dispcol.func = iwords(3)
                dbg.display_coltypes.Add(dispcol)
            ElseIf iwords(1) = "schemalist" Then
                'schemalist	query number	schema list query
                l = Val(iwords(2))
                Dim query1 As ExSysQuery = Nothing
                Dim found_query As ExSysQuery = Nothing
                ' The schema list query is attached to the first system query with that number.
                ' Queries are added only as the queries section is read, so a schemalist line
                ' finds only queries that appear earlier in the source, and an unmatched number is
                ' ignored.
                For Each query1 In dbg.sysqueries
                    If query1.querynum = l Then
                        found_query = query1
                        Exit For
                    End If
                Next
                If Not IsNothing(found_query) Then
                    found_query.schemalist_query = iwords(3)
                End If
            ElseIf iwords(1) = "menu4" Then

            ElseIf iwords(1) = "objsearch" Then
                objsrch = New AQTCfgObjectSearch
                objsrch.Title = iwords(2)

                ' A non-numeric query number is reported through L99 and the search is not added.
                ' Word 5 goes through Val, so a blank right-grid query becomes 0.
                If IsNumeric(iwords(3)) Then
                    objsrch.Query = CInt(iwords(3))
                Else
                    errtext = "Query number invalid: " & iwords(3)
                    GoTo L99
                End If
                objsrch.ObjType = iwords(4)
                objsrch.RightGridQuery = CInt(Val(iwords(5)))
                dbg.ObjSearches.Add(objsrch)

            ElseIf iwords(1) = "options" Then
                config_option = New AQTCfgOptions
                ' Option names are stored lowercased. A value written as "<b>" is stored as a
                ' single space, which gives a way to configure a blank value.
                config_option.OptionName = iwords(2).ToLower
                config_option.OptionValue = iwords(3)
                If config_option.OptionValue = "<b>" Then
                    config_option.OptionValue = " "
                End If
                dbg.options.Add(config_option)

            ElseIf iwords(1) = "keywords" Then

                ' The comma-separated keyword list replaces whatever an earlier keywords line
                ' stored.
                dbg.keywords = splitup_line_coll(iwords(2), ",", True, False, False, "", False, False, False, False, False)

            ElseIf iwords(1) = "disconnect" Then
                'disconnect	1275
                dbg.disconnect_errcodes = iwords(2)
            ElseIf iwords(1) = "sqlparse" Then
                '    sqlparse()	S	select * from syscolumns
                sqlparse = New AQTDBGroup.AQTsqlparse
                ' The location is uppercased, and only the first two space-separated words of the
                ' SQL in word 3 are kept, uppercased; "select * from syscolumns" gives word1
                ' "SELECT" and word2 "*". A line with empty SQL adds nothing.
                sqlparse.location = iwords(2).ToUpper
                words = splitup_line_coll(iwords(3), " ", True, False, False, "", False, False, False, False, False)  ' breaks up the sql as well
                If words.Count > 0 Then
                    sqlparse.word1 = words.Item(1).ToUpper
                    If words.Count > 1 Then
                        sqlparse.word2 = words.Item(2).ToUpper
                    Else
                        sqlparse.word2 = ""
                    End If
                    dbg.sqlparse.Add(sqlparse)
                End If

            ElseIf iwords(1) = "datafind" Then
                ' The four case lists are created on first use and gain one value per line. Any
                ' other second word defines a searchable column type whose word 3 is a
                ' comma-separated list of column types.
                Select Case iwords(2)
                    Case "changecase"
                        If dbg.datafind_changecase Is Nothing Then dbg.datafind_changecase = New Collection
                        dbg.datafind_changecase.Add(iwords(3))
                    Case "caseon"
                        If dbg.datafind_caseon Is Nothing Then dbg.datafind_caseon = New Collection
                        dbg.datafind_caseon.Add(iwords(3))
                    Case "caseoff"
                        If dbg.datafind_caseoff Is Nothing Then dbg.datafind_caseoff = New Collection
                        dbg.datafind_caseoff.Add(iwords(3))
                    Case "caseq"
                        If dbg.datafind_caseq Is Nothing Then dbg.datafind_caseq = New Collection
                        dbg.datafind_caseq.Add(iwords(3))
                    Case "lower"
                        dbg.datafind_lower = iwords(3)

                    Case Else
                        Dim tmp As New AQTDBGroup.datafind_column_type
                        tmp.displayname = iwords(2)
                        tmp.coltypes = splitup_line_coll(iwords(3), ",", True, False, False, "", False, False, False, False, False)
                        tmp.searchtype = iwords(4)
                        tmp.CanDoCaseIndependentSearch = is_yes(iwords(5))
                        tmp.NumericType = is_yes(iwords(6))
                        tmp.searchstring = iwords(7)

                        dbg.datafind_types.Add(tmp)
                End Select
            ElseIf iwords(1) = "typeconv" Then


                ' The typeconvs collection is created on first use, and each line adds one
                ' conversion with its words stored as text.
                If IsNothing(dbg.typeconvs) Then dbg.typeconvs = New Collection
                typeconv = New AQTDBGroup.typeconv
                typeconv.to_db_type = iwords(2)
                typeconv.from_type = iwords(3)
                typeconv.to_type = iwords(4)
                typeconv.to_len = iwords(5)
                typeconv.to_dec = iwords(6)
                dbg.typeconvs.Add(typeconv)
            ElseIf doing_columns Then

            ElseIf iwords(1) = "menu1" Then
                ' The doing_columns branch above is tested before these headers. Once a func line
                ' has been seen, every later line that no earlier keyword matches is skipped,
                ' including the menu1, menu2, menu3 and queries headers and all section entries.
                section = "m1"
            ElseIf iwords(1) = "menu2" Then
                section = "m2"
                menunum = iwords(2)
                ' The menu number must be numeric. The new list becomes the target for the entry
                ' lines that follow, until the next header.
                If Not IsNumeric(menunum) Then
                    errtext = "Parameter 2 is not numeric: " & menunum
                    GoTo L99
                End If
                objlist = New AQTCfgObjList
                objlist.menunum = menunum
                objlist.header = iwords(3)
                dbg.ObjList.Add(objlist)

            ElseIf iwords(1) = "menu3" Then
                section = "m3"
                menunum = iwords(2)
                ObjDetail = New AQTCfjObjDetail
                ObjDetail.header = iwords(3)
                ' Words 4 to 8 fill obj_type slots 1 to 5 until a word equal to "*" or "@", which
                ' is stored as the flag and ends the scan. For example,
                ' "menu3;5;Table;TABLE;VIEW;*" gives the types TABLE and VIEW and the flag "*".
                For j = 1 To 5
                    If iwords(3 + j) = "*" Or iwords(3 + j) = "@" Then
                        ObjDetail.flag = iwords(3 + j)
                        Exit For
                    End If
                    ObjDetail.obj_type(j) = iwords(3 + j)
                Next
                dbg.ObjDetails.Add(ObjDetail)
            ElseIf iwords(1) = "queries" Then
                section = "q"
            Else
                ' Lines with no recognised keyword are entries of the section set by the latest
                ' header. Before any header, section is empty and such lines are ignored.
                Select Case section
                    Case "m1"
                        objtreemenu = New AQTCfgObjTree
                        '        menu1=TABLES(name)	1	200	BASE TABLE
                        '               title    menu2      obj menu   type desc     can show button?  showif:
                        itmp = UCase(iwords(4))

                        ' When only tables are wanted, an entry whose uppercased type word is not
                        ' a table type is skipped entirely.
                        If tablesonly Then
                            If Not is_tabletype(itmp) Then
                                Continue Do
                            End If
                        End If

                        ' Keys number the entries 1, 2, 3 and so on in the order they are added. A
                        ' blank type becomes "X", and Schema is "N" only when word 5 is exactly
                        ' "N".
                        objtreemenu.key = dbg.ObjTree.Count + 1
                        objtreemenu.title = iwords(1)
                        objtreemenu.query = iwords(2)
                        objtreemenu.type = UCase(iwords(4))
                        If Len(Trim(objtreemenu.type)) = 0 Then objtreemenu.type = "X"
                        objtreemenu.Schema = IIf(iwords(5) = "N", "N", "Y")
                        objtreemenu.ShowIf = iwords(6)
                        menunum = iwords(3)
                        If Not IsNumeric(menunum) Then
                            errtext = "Parameter 3 is not numeric: " & menunum
                            GoTo L99
                        End If
                        ' The menu number in word 3 must be numeric and between 1 and 100
                        ' inclusive; otherwise L99 reports it and the entry is dropped.
                        If CDbl(menunum) < 1 Or CDbl(menunum) > 100 Then
                            errtext = "Parameter 3 is out of range: " & menunum
                            GoTo L99
                        End If
                        objtreemenu.showmenu = CInt(menunum)
                        dbg.ObjTree.Add(objtreemenu)
                    Case "m2"
                        objlistentry = New AQTCfgObjListEntry
                        '        menu2=DTEXTCOLS	c	63x.DTEXTCOLS	DTEXTCOLS	A chart.vb
                        '        menu2=TABLES	c			TABLE....		
                        objlistentry.title = iwords(1)
                        objlistentry.query = iwords(2)
                        objlistentry.objtype = iwords(3)
                        objlistentry.ShowIf = iwords(4)
                        objlistentry.chartname = iwords(5)
                        ' The lowercased query flag completes an entry that is appended to the
                        ' list of the latest menu2 header.
                        objlistentry.queryflag = iwords(6).ToLower

                        objlist.ObjListEntry.Add(objlistentry)

                    Case "m3"
                        objdetailentry = New AQTCfgObjDetailEntry

                        ' The entry is added to the latest menu3 detail before its fields are
                        ' filled; being an object reference, it still receives them. popmenu is
                        ' set only when word 3 is numeric, and query goes through Val.
                        ObjDetail.ObjDetailEntry.Add(objdetailentry)

                        objdetailentry.title = iwords(1)
                        objdetailentry.query = Val(iwords(2))
                        If IsNumeric(iwords(3)) Then
                            objdetailentry.popmenu = iwords(3)
                        End If
                        objdetailentry.entry_obj_type = iwords(4)
                        objdetailentry.ShowIf = iwords(5)
                        objdetailentry.chartname = iwords(6)
                    Case "q"

                        ' A query line has the form number;type;label;text, followed by pairs of
                        ' column title and length:function. The number must be numeric, and the
                        ' query is added to sysqueries before its other fields are filled.
                        query = New ExSysQuery

                        qnum = iwords(1)
                        If Not IsNumeric(qnum) Then
                            errtext = "Parameter 1 not numeric: " & qnum
                            GoTo L99
                        End If
                        qnumber = Val(qnum)
                        query.querynum = qnumber
                        queries.Add(query)

                        ' The first letter of word 2, uppercased, is the query type. Several
                        ' letters also record the query number on the group: "C" sets column query
                        ' slots 1 and 2, a later "E" replaces slot 2, the first "F" fills slot 3
                        ' and each later "F" overwrites slot 4, so the order of these lines
                        ' decides which query wins.
                        type = UCase(Left(iwords(2), 1))
                        Select Case type
                            Case "A"
                                dbg.acc_query = qnumber
                            Case "B"
                                dbg.acc_query2 = qnumber
                                ' A "B" query whose text word is exactly "B" is stored with type
                                ' "O"; in the same way, "K" is stored as "M".
                                If iwords(4) = "B" Then
                                    type = "O"  ' if for the data dictionary, change type
                                End If
                            Case "C"
                                dbg.col_query(1) = qnumber
                                dbg.col_query(2) = qnumber
                                If Len(iwords(2)) > 1 Then
                                    dbg.col_parms(1) = Mid(iwords(2), 2, 1)
                                Else
                                    dbg.col_parms(1) = ""
                                End If
                                dbg.col_parms(2) = 0


                            Case "E"
                                dbg.col_query(2) = qnumber
                                dbg.col_parms(2) = ""
                            Case "F"
                                If dbg.col_query(3) = 0 Then
                                    dbg.col_query(3) = qnumber
                                    dbg.col_parms(3) = ""
                                Else
                                    dbg.col_query(4) = qnumber
                                    dbg.col_parms(4) = ""
                                End If
                            Case "K"
                                dbg.pk_query = qnumber
                                type = "M"
                            Case "P"
                                dbg.proc_query = qnumber
                            Case "U"
                                dbg.acc_user = qnumber
                            Case "R"
                                dbg.acc_role = qnumber
                            Case "W"
                                dbg.view_query = qnumber
                            Case "Z"
                                add = True
                                ' Each "Z" query number is kept only once in expl_queries; a
                                ' repeated number is not added again.
                                For Each i As Int16 In dbg.expl_queries
                                    If i = qnumber Then
                                        add = False
                                    End If
                                Next
                                If add Then
                                    dbg.expl_queries.Add(qnumber)
                                End If
                        End Select

                        query.type = type

                        If Len(iwords(2)) > 1 Then
                            query.parm_type = Mid(iwords(2), 2, 1)
                        End If
                        query.label = iwords(3)

                        ' Label prefixes are peeled in order: "(flag=...)" first, then "(...)" as
                        ' the show-if condition. For "(flag=R)(DB2)Tables", the first ")" is at
                        ' position 8, so flag is "R" and the label becomes "(DB2)Tables"; then ")"
                        ' is at 5, so showif is "DB2" and the label is "Tables".
                        If query.label.StartsWith("(flag=") Then
                            l1 = InStr(query.label, ")")
                            If l1 > 0 Then
                                query.flag = Mid(query.label, 7, l1 - 7)
                                query.label = Mid(query.label, l1 + 1)
                            End If

                        End If

                        If query.label.StartsWith("(") Then
                            l1 = InStr(query.label, ")")
                            If l1 > 0 Then
                                query.showif = Mid(query.label, 2, l1 - 2)
                                query.label = Mid(query.label, l1 + 1)
                            End If

                        End If

                        query.text = iwords(4)

                        ' starts up at argument 4 = 5th = first column
                        For args = 1 To CInt((maxwords - 4) / 2)
                            If args * 2 + 4 > maxwords Then
                                Exit For
                            ElseIf iwords(args * 2 + 3) = "" Then

                                Exit For
                            End If
                            col_query = New ExSysQueryCol("")

                            col_query.title = iwords(args * 2 + 3)
                            ' A title without a following word is reported, and the rest of the
                            ' line is dropped, though the query itself has already been added.
                            If iwords(args * 2 + 4) = "" Then

                                errtext = "Parameter " & args * 2 + 3 & " is unmatched: " & _
                                          iwords(args * 2 + 3)
                                GoTo L99
                            End If
                            ' The second word of the pair is split at ":" into a length, which
                            ' must be numeric, and a function name.
                            split_two(iwords(args * 2 + 4), ":", a1, a2, True)
                            col_query.func = a2
                            If IsNumeric(a1) Then
                                col_query.length = a1
                            Else
                                errtext = "Length field (parameter " & args * 2 + 4 & ") not numeric: " & iwords(args * 2 + 4)
                                GoTo L99
                            End If

                            query.cols.Add(col_query)


                        Next

                End Select
            End If
            ' Continue Do skips the error report for a line processed without problems; only GoTo
            ' L99 reaches it.
            Continue Do
L99:
            ' The message gives the line number, the file, the reason and the untouched original
            ' line, and then the loop goes on with the next line.
            err_msg("Error processing line " & linenum & " in file " & fname & vbCr & errtext & vbCr & orig_line)
L100:
        Loop

        If fname <> "" Then
            FileClose(fnum)
        End If

        ' The number of tablist lines read is what the group later relies on for how many tlist
        ' slots are filled.
        dbg.tlist_count = tlist_count

        ' load_system_sql runs only after a complete read; the L101 error path returns without
        ' calling it.
        load_system_sql(dbg)

        If dbug Then
            mod_trace(procname, "numlines=" & CStr(linenum), "", "", "", "", "", "", "")
        End If

        Exit Sub
L101:

        ' The cursor is set back to the default before the error message is shown.
        Cursor.Current = Cursors.Default
        If fname <> "" Then
            FileClose(fnum)
        End If

        ' Error 53 is the file-not-found code and is reported as a missing config file. Any other
        ' error is shown with its code, its description and the line number reached.
        If Err.Number = 53 Then
            err_msg("Could not find database config file " & fname & _
                   vbCr & "System started in default mode")
        Else
            err_msg("Error while loading system info in file " & fname & _
            " (line number " & linenum & " Code=" & Str(Err.Number) & " Desc=" & _
            Err.Description)
        End If

        If dbug Then
            mod_trace(procname, "error=" & Err.Description & " at line " & linenum, "", "", "", "", "", "", "")
        End If
        Exit Sub
        Resume Next
    End Sub
End Module
