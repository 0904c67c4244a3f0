Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports xc = Xceed.Chart.Core
Imports Xceed.Grid
Imports Xceed.Grid.Reporting
Imports Xceed.Grid.Printing
Imports System.Collections.specialized
Imports System.Drawing
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports Xceed.Editors
Imports System.IO

Partial Module Module2
    Public Sub parms_read()
        On Error GoTo err_
        Dim fvalue As String = ""
        Dim fname As String = ""
        Dim tmp As String
        Dim num As Short
        Dim coll As Collection

        coll = read_file_lines(batch_parms_filename)
        num = coll.Count
        If num = 0 Then Exit Sub

        Dim xtmp As String
        Dim delim As String
        Dim space_flag As Boolean
        For Each xtmp In coll
            delim = ";"
            space_flag = True
            split_two(xtmp, delim, fname, fvalue, space_flag)
            If fname <> "" Then
                Dim tbat As New aqt_batch_parms
                tbat.Name = fname
                ' Values saved with the "<aqtenc>" prefix are decrypted past its 8 characters and
                ' flagged pwd, so parms_write encrypts them again.
                If fvalue.StartsWith("<aqtenc>") Then
                    fvalue = do_dec(Mid(fvalue, 9))
                    tbat.pwd = True
                End If
                tbat.Value = fvalue
                batch_parms.Add(tbat)
            End If
        Next
        Exit Sub
err_:
        err_msg_simple("parms_read", Err.Description, "")
    End Sub

    Public Function parms_replace(ByRef sql As String) As String
        Dim i As Short

        ' Any prefix other than "$" or ":" is reset to "$" and stored back into the option, so the
        ' setting changes for later calls too.
        If Not (opt_parms_char = "$" Or opt_parms_char = ":") Then
            opt_parms_char = "$"
        End If
        Dim outsql As String = sql

        ' Two passes let a value that itself contains a parameter reference be expanded: with A =
        ' "x$B" and B = "1", "$A" becomes "x$B" in pass one and "x1" in pass two if A is replaced
        ' after B. A reference first produced in pass two is left as is.
        For i = 1 To 2
            For Each tparm As aqt_batch_parms In batch_parms
                If tparm.Name <> "" Then
                    ' Replacement is case-sensitive (CompareMethod.Binary) and covers every
                    ' occurrence.
                    outsql = Replace(outsql, opt_parms_char & tparm.Name, tparm.Value, 1, -1, CompareMethod.Binary)
                End If
            Next
        Next
        Return outsql
    End Function
    Public Sub parms_write()
        On Error GoTo err_
        Dim fvalue As String = ""
        Dim coutln As String

        For Each tbat As aqt_batch_parms In batch_parms
            coutln = tbat.Value
            If tbat.pwd Then
                coutln = "<aqtenc>" & do_enc(coutln, 2)
            End If
            ' Each parameter is written as one "name;value" line. This is the layout parms_read
            ' splits on ";".
            fvalue &= tbat.Name & ";" & coutln & vbCrLf
        Next
        save_file(batch_parms_filename, fvalue, False, True, False, False, False, True)
        ' The changed flag is cleared only after the save. An error jumps past this line and
        ' leaves the flag set.
        batch_parms_changed = False
        Exit Sub
err_:
        err_msg_simple("parms_write", Err.Description, "")
    End Sub

    Public Sub pk_add(ByRef db As AQTDatabase, ByRef tablename As String, ByRef dbname As String, ByRef indexentry As Short)
        On Error GoTo err_
        Dim tfile As String
        Dim myfilen As Short
        Dim asave As String

        Dim pk As New pk_type
        pk.Tname = tablename
        pk.dbname = dbname
        pk.cols = pk_setcols(indexentry)
        db.has_pkfile = True
        tfile = pk_to_string(pk)
        asave = save_file(db.pk_filename, tfile, True, False, False, False, False, True)
        Exit Sub
err_:
        err_msg_simple("pk_add", Err.Description, "")
    End Sub

    Public Function pk_get(ByRef db As AQTDatabase, ByRef tablename As String, ByRef dbname As String, ByRef cols As String) As Boolean
        On Error GoTo err_
        Dim tfile As String
        Dim myfilen As Short
        Dim words(4) As String
        Dim oline As String

        Dim pk As New pk_type

        ' Returns False when no line matches or when an error occurs. The first matching line
        ' wins.
        pk_get = False
        Dim coll As Collection
        coll = read_file_lines(db.pk_filename)
        For Each oline In coll
            pk.FromString(oline)
            ' Table and db names must match exactly, including case.
            If pk.Tname = tablename And pk.dbname = dbname Then
                pk_get = True
                cols = removebrak(pk.cols)
                Exit Function
            End If
        Next
        Exit Function
err_:
        err_msg_simple("pk_get", Err.Description, "")
    End Function
    Public Sub pk_remove(ByRef db As AQTDatabase, ByRef tablename As String, ByRef dbname As String)
        On Error GoTo err_
        Dim i As Short
        Dim tfile As String
        Dim words(4) As String
        Dim tname As String
        Dim dname As String
        Dim newfile As String
        Dim oline As String

        Dim pk As New pk_type
        newfile = ""
        Dim coll As Collection
        coll = read_file_lines(db.pk_filename)
        For Each oline In coll
            pk.FromString(oline)
            ' The file is rewritten with every line except those matching both names, so all
            ' duplicates for that table are removed at once.
            If pk.Tname <> tablename Or pk.dbname <> dbname Then
                newfile = concat(newfile, oline, vbCrLf)
            End If
        Next
        save_file(db.pk_filename, newfile, False, True, False, False, False, False)
        Exit Sub
err_:
        err_msg_simple("pk_rem", Err.Description, "")
    End Sub

    Public Sub pk_splitcols(ByRef cols As String, ByRef indexnum As Short, ByRef db As AQTDatabase, ByRef tabname As String)
        'this takes a char string like "col,col2,col3" and splits it up into the various columns
        Dim temp1 As String
        Dim j As Short

        ' At most 40 columns are split. The count goes into indnum and the names, without double
        ' quotes, into indname from index 1.
        indnum(indexnum) = splitup_line_simple(cols, ",", 40, words, True, False, True, False, "", False, False, False)

        For j = 1 To indnum(indexnum)
            indname(indexnum, j) = removechar(words(j), """", False)
        Next j
        index_tabname(indexnum) = tabname
        index_dbname(indexnum) = db.Name
    End Sub

    Public Function pk_to_string(ByRef pk As pk_type) As String
        Dim s As String

        ' Gives "table=...;db=...;cols=(...);". The db part is left out when dbname is empty.
        s = "table=" & add_delim(pk.Tname, ";") & ";"

        If pk.dbname <> "" Then
            s &= "db=" & add_delim(pk.dbname, ";") & ";"
        End If
        s &= "cols=(" & pk.cols & ");"
        pk_to_string = s
    End Function

    Public Function unused_recent_dbs_flatten(ByRef recdbs As DB_list_type) As String
        'takes a contents of a recent_dbs database connect entry and flattens it into a semicolon delimited line for
        'the registry
        Dim rval As String

        If recdbs.connect_string <> "" Then
            'if the database connection is via a custom connect string, then save that only
            rval = recdbs.dbs & New String(";"c, 6) & Replace(recdbs.Desc, ";", " ") & ";""" &
                recdbs.connect_string & """;" &
                set_yn(recdbs.connect_on_start, False) & ";"
        Else
            ' Field order is dbs;uid;pwd;database;prompt_type;oracle_priv;Desc;;Y/N. Field 8 stays
            ' empty, so unflatten sees no connect string. Semicolons in Desc become spaces so the
            ' field count stays fixed.
            rval = recdbs.dbs & ";" &
           recdbs.uid & ";" &
           recdbs.pwd & ";" &
           recdbs.database & ";" &
           recdbs.prompt_type & ";" &
           recdbs.oracle_priv & ";" &
               Replace(recdbs.Desc, ";", " ") & ";;" &
               set_yn(recdbs.connect_on_start, False) & ";"
        End If
        unused_recent_dbs_flatten = rval
    End Function

    Public Function unused_recent_dbs_unflatten(ByRef s As String) As DB_list_type
        'takes a semicolon delmited line for a recent_dbs database connect entry and converts it into the
        'DB_list_type structure
        Dim words(10) As String
        Dim xstr As New DB_list_type
        splitup_line_simple(s, ";", 10, words, True, True, True, False, "", False, False, False)
        xstr.dbs = words(1)
        xstr.uid = words(2)
        xstr.pwd = words(3)
        xstr.database = words(4)
        xstr.prompt_type = Val(words(5))
        xstr.oracle_priv = words(6)
        xstr.Desc = removechar(words(7), """", False)
        xstr.connect_string = removechar(words(8), """", False)
        xstr.connect_on_start = (words(9) = "Y")
        ' A new key is made on every call, so unflattening the same line twice gives two entries
        ' with different keys.
        xstr.key = GetUniqueId()
        unused_recent_dbs_unflatten = xstr
    End Function

    Public Function saved_results_sql(ByRef fname As String, ByRef inc_layout As Boolean, Optional ByRef tabname As String = "",
                                      Optional ByRef dbname As String = "", Optional ByRef numrows As Integer = 0,
                                      Optional ByRef numcols As Integer = 0, Optional ByRef queryname As String = "") As String
        Dim jtemp As String = ""
        'this reads the first line of a saved results file and returns an equivalent sql stmt that can be exeucted
        'to show the results again.  This sql statement does not try to deal with columns that have commas (),()
        'in the column or a result

        Dim rstr As String
        Dim pos As Integer
        rstr = read_file(fname, 5000, False, True, False, True, True, "")

        pos = InStr(rstr, vbCrLf)
        ' Only the first line is used. If the text starts with a line break (pos = 1), nothing is
        ' cut.
        If pos > 1 Then 'if more than one line, get rid of it
            rstr = Microsoft.VisualBasic.Left(rstr, pos - 1)
        End If

        splitup_line(rstr, vbTab, False, True)

        Dim layoutfile As String
        ' Fields of the tab-split header are 1 rows, 2 columns, 3 table, 4 db, 9 query name, 11
        ' SQL and 12 layout file.
        layoutfile = Trim(words(12))
        If layoutfile <> "" And inc_layout Then
            ' The layout file is passed as a leading "--aqt layout" comment line, and only when
            ' inc_layout is set.
            jtemp = "--aqt layout,file=" & layoutfile & vbCrLf
        End If

        jtemp &= words(11)

        numrows = Val(words(1))
        numcols = Val(words(2))
        tabname = words(3)
        dbname = words(4)
        queryname = words(9)
        Return jtemp
    End Function

    Public Sub select_text(ByRef tbox As System.Windows.Forms.TextBox)
        'written because SelectAll doesn't seem to work inside a KeyPress event
        'gets called by tbox_GotFocus events for many of the DynGrid textboxes

        On Error Resume Next '20131225
        tbox.SelectAll()
    End Sub

    Public Function unused_get_next_sql(ByRef inline As String, ByRef spos As String, ByRef have_stmt As Boolean, ByRef get_next_line As Boolean) As String
        Return ""
    End Function

    Public Function get_objdesc_from_type(ByRef dbg As AQTDBGroup, ByRef objtype As String) As String
        'this converts a db object type like "A" to its description like "Table" . There can be
        'multiple names for each type delimted by ~ like Table~type.  Error out if multiple types match
        Dim erm As String
        If Not dbg Is Nothing Then
            ' Types from the cfg file are checked first, so they take precedence over the built-in
            ' fallbacks below.
            For Each oot As AQTCfgObjectTypes In dbg.object_types
                If oot.type = objtype Then
                    Return oot.Desc
                End If
            Next
        End If
        'still here if dbg is nothing or dbg.object_types does not contain objtype

        If objtype = "Z" Then
            Return "tabview"
        ElseIf objtype = "query" Then
            Return "squery"
        ElseIf objtype = "grd" Then
            Return objtype
        ElseIf objtype = "xcf" Then
            Return objtype
        ElseIf objtype = "" Then
            ' An empty type returns "" without any message.
            Return ""
        Else
            erm = "get_objdesc_from_type: Cannot find an object with type " & objtype & ". This needs to be added to cfg file"
            If ralmevel Then
                MsgBox((erm))
            End If
            If dbug Then mod_trace(erm, "", "", "", "", "", "", "", "")
            ' Unknown types are reported by message box only when ralmevel is set, and traced only
            ' when dbug is set.
            Return "unknown"
        End If
    End Function

    Public Sub show_saved_results(ByRef fname As String, Optional ByVal sessFile As Boolean = False, Optional ByVal setwidths As Boolean = False) '20170215
        'Pops up a dbagrid form and pops a saved file into it

        Dim tdbadata As dbadata
        Dim header1 As String = ""
        If sessFile Then '20170215
            tdbadata = dbamdi.getform(True, "", "", "", header1) '20170215
        Else
            tdbadata = dbamdi.getform(False, "", "", "", header1)
        End If
        If tdbadata Is Nothing Then
            MsgBox("Unable to create a new Data Display window")
            Exit Sub
        End If
        tdbadata.cleanup_lobfiles()
        tdbadata.dbadata_locked = opt.newdatawindow.value
        tdbadata.dbadata_dbasql = Nothing
        tdbadata.dbadata_dbagui = Nothing

        tdbadata.setvars(Nothing, Nothing, 0, "", False, "", True, Nothing)
        ' If the file cannot be read, the window is closed so no empty data window is left open.
        If tdbadata.grid_read(tdbadata, fname, setwidths) Then '20170215
            tdbadata.setcols(Nothing)
            tdbadata.Show()
            tdbadata.Activate()
        Else
            tdbadata.Close()
        End If

    End Sub

    Public Function interpret_aqtcomm_closexl() As String
        On Error GoTo err_
        Dim XLapp As Object
        Dim erm As String

        interpret_aqtcomm_closexl = ""
        ' GetObject raises an error when no Excel instance is running. The handler then returns ""
        ' with no message.
        XLapp = GetObject(, "Excel.Application")
        If Not XLapp Is Nothing Then
            XLapp.Quit()
        End If
        Exit Function
err_:

    End Function

    Public Function interpret_aqtcomm_closexl_file(parmvalue() As String) As String
        On Error GoTo err_
        Dim XLapp As Object
        Dim erm As String
        Dim wb As Object

        interpret_aqtcomm_closexl_file = ""
        XLapp = GetObject(, "Excel.Application")
        If XLapp Is Nothing Then Exit Function
        For Each wb In XLapp.Workbooks
            ' The full path must match parmvalue(1) exactly. The workbook is saved before it is
            ' closed.
            If wb.fullname = parmvalue(1) Then
                wb.Save()
                wb.Close()
            End If
        Next
        Exit Function
err_:
        ' With no Excel instance running this returns "" as closexl does; a failed save or close is reported.
        If Not XLapp Is Nothing Then interpret_aqtcomm_closexl_file = "Error: " & Err.Description
    End Function

    Public Function format_elapsed_old(ByRef etime As Double) As String
        Dim hrs As Double
        Dim mins As Double
        Dim secs As Double
        Return ""
    End Function


    Public Sub unused_grid_fonts_save(ByRef dbadata_fontname As String, ByRef dbadata_fontsize As Short)
    End Sub

    Public Sub grid_set_options_xg(ByVal db As AQTDatabase, ByRef xg As Xceed.Grid.GridControl, ByRef datagrid As Boolean)
        'this sets the options in xgrid using an aqt options, additional_item services collection.  additionals take care of issues
        'not dealt with by straight option settings
        'the datagrid value will be true if xg relates to a data grid display .  It would be false for column information etc
        'which does not get the "show group by" functionality
        Dim additionals As New SortedList

        additionals.Add("groupby", opt.showgby.Item(db))

        With xg
            .ReadOnly = True
            ' Only data grids turn off trimming.
            If datagrid Then .Trimming = StringTrimming.None
        End With
    End Sub

    Public Function gen_table_create(ByRef sql As String, ByRef tablename As String, ByRef tablespace As String, ByRef source_db As AQTDatabase, ByRef target_db As AQTDatabase, ByRef stat As ToolStripStatusLabel, ByRef ca As Button) As String
        Dim ins As String
        Dim cretab As String
        Dim tabnum As Short
        Dim num As Short
        Dim j As Short
        Dim k As Short
        Dim typstr As String
        Dim colnames() As String
        Dim coltypes() As String

        On Error GoTo err_
        If sql = "" Then
            MsgBox("Query is blank")
            Return ""
        End If
        tabnum = get_colinfo(source_db, "(" & sql & ")", "", "", "", "", "", stat, ca, False, False, False, "", Nothing, False, "T", True, "", False)
        stat.Text = ""
        ' The return value holds this error text until the checks pass, so the early exits at a
        ' zero table number or an empty column list return it. An error raised before it is reset
        ' to "" below returns that text too. Otherwise an error returns "".
        gen_table_create = ("Error: unable to obtain information on query columns" & vbCrLf & errmsg)
        If tabnum = 0 Then Exit Function
        If tabinfo(tabnum).cols.Count = 0 Then Exit Function
        num = tabinfo(tabnum).cols.Count
        ' Both arrays are used from index 1 to num. Index 0 stays unused.
        ReDim coltypes(num)
        ReDim colnames(num)
        gen_table_create = ""
        k = 0
        For Each xc As column_type In tabinfo(tabnum).cols
            k = k + 1
            typstr = convert_coltype(source_db.db_group, target_db.db_group, xc.type)
            coltypes(k) = Module1.format_col_type(typstr, xc.len_Renamed, xc.dscale)
            colnames(k) = xc.Name
            j = 0
' A duplicate name gets a counter suffix and is checked again against every earlier column, up to
' 99 tries. For ID, ID, ID the result is ID, ID1, ID2.
L1:
            j = j + 1
            For k1 As Short = 1 To k - 1
                If colnames(k) = colnames(k1) Then
                    colnames(k) = xc.Name & Trim(Str(j))
                    If j < 100 Then GoTo L1
                End If
            Next
        Next
        'Rem goes thru all the columns without delimiter
        cretab = "create table " & tablename & " ("
        For k = 1 To num
            ' Types that convert to an empty string fall back to varchar(255).
            If coltypes(k) = "" Then coltypes(k) = "varchar(255)"
            cretab = cretab & vbCrLf & vbTab & format_col_name(target_db, colnames(k), True, False) &
                     " " & coltypes(k) & IIf(k < num, ",", "")
        Next k
        cretab = cretab & ")"
        If tablespace <> "" Then
            ' The tablespace clause is added only for the listed types. Any other target type
            ' ignores the tablespace argument.
            Select Case target_db.aqt_type
                Case "D", "3", "4" 'DB2
                    typstr = "in"
                Case "O"
                    typstr = "tablespace"
                Case "S", "M"
                    typstr = "on"
                Case Else
                    typstr = ""
            End Select
            If typstr <> "" Then
                cretab = cretab & vbCrLf & typstr & " " & tablespace
            End If
        End If
        Return cretab
err_:
        err_msg_simple("gen_create", Err.Description, "")
    End Function

    Public Sub purge_database_list(ByRef startkey As Short)
        On Error Resume Next
        ' Registry entries above startkey, up to the configured count, are deleted. The lookup
        ' skips keys that do not exist.
        For i As Short = startkey + 1 To opt_num_recent_databases
            Dim xtmp As String = GetSetting("Zalvitra", recent_signon_entry, "dbs" & CStr(i), "")
            If xtmp <> "" Then
                DeleteSetting("Zalvitra", recent_signon_entry, "dbs" & CStr(i))
            End If
        Next
    End Sub

    Public Sub unused_gen_output_ctl(ByRef db As AQTDatabase, ByRef do_insert_stuff As Boolean)

    End Sub

    Public Function get_current_datetime(ByRef db As AQTDatabase, ByRef dtype As String, Optional dateformat As String = "") As String
        'this returns the current date and time based on either the overall aqt options or the options for a particular database
        'dtype of "df" indicates that dateformat is passed as a value and should be used directly

        Dim dformat As String
        Dim tformat As String
        Dim tsdelim As String
        If db IsNot Nothing Then '20150104
            dformat = db.dformat
            tformat = db.tformat
            tsdelim = db.tsdelim
        Else
            dformat = opt.date_format.value
            tformat = opt.time_format.value
            ' Without a database, the date and time are joined by a single space.
            tsdelim = " "
        End If
        ' dtype is case-insensitive. Unknown codes return "?".
        Select Case LCase(dtype)
            Case "d"
                Return VB6Format(Now, dformat)
            Case "t"
                Return VB6Format(Now, tformat)
            Case "s"
                Dim tnow As Date = Now
                Return VB6Format(tnow, dformat) & tsdelim & VB6Format(tnow, tformat)
            Case "df"
                Return VB6Format(Now, dateformat)
            Case Else
                Return "?"
        End Select
    End Function

    Public Function get_host_name() As String
        'returns the current local hostname
        Dim myname As String
        On Error Resume Next
        ' On failure, error handling is suspended and Nothing is returned.
        myname = Net.Dns.GetHostEntry("localhost").HostName
        Return myname
    End Function


    Public Function get_db2_alias(db As AQTDatabase) As String
        'This looks for DBALIAS in the db.dbinfo.  If db.dbinfo does not contain it, then db2_alias is returned instead,
        'which is what is acquired from the expanded .ini options; see queries cfg

        Dim xdbname As String
        Dim xtype As String = "DBALIAS="
        xdbname = ""
        If InStr(db.dbinfo, xtype) > 0 Then
            xdbname = text_between(db.dbinfo, xtype, ";")
        End If

        ' Falls back to dsn_name when DBALIAS is missing or empty.
        If xdbname = "" Then
            xdbname = db.dsn_name
        End If
        Return xdbname

    End Function

    Public Function get_schemaname(ByRef db As AQTDatabase, ByRef creator As String, ByRef dbname As String) As String
        'returns either the creator or creator + db depending on database type
        'for DB2 use "node:creator"
        'for lots of others use "dbname.creator"


        Dim sname As String = ""

        ' An empty creator returns "" even when dbname is given.
        If Len(creator) = 0 Then
            Return sname
        End If

        sname = creator
        If Len(dbname) > 0 Then
            ' Type "I" joins with a colon and others with a dot. For creator "dbo" and dbname
            ' "sales" this gives "sales:dbo" or "sales.dbo".
            If db.aqt_type = "I" Then
                sname = dbname & ":" & sname
            Else
                sname = dbname & "." & sname
            End If
        End If
        Return sname
    End Function

    Public Function GetWinDir() As String
        Return System.Environment.SystemDirectory

    End Function

End Module
