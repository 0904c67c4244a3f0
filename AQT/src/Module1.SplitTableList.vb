' Builds a registration status message, shows a file or help topic, and splits SQL text into table
' and column lists. splitsql_collist expands each "x.*" entry by matching x against tables already
' in sql_tabs, so that collection must be filled first. The matched table's columns are fetched
' through sql_get_tab_cols, and then sql_addalltablecols writes formatted column names into
' sql_cols. Derived tables, whose names start with "(", are described by running the expression;
' named tables first have their owner resolved. Two from-clause splitters exist: one fills a
' collection of table/correlation pairs, and the other writes raw join clauses into a caller-sized
' array.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.Win32
Imports System.Management
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Collection
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.Serialization.Formatters
Imports System.Environment
Imports Syncfusion.Windows.Forms
Imports System.Math
Imports System.Data.Odbc
Imports Xceed.Grid
Imports Xceed.Grid.Reporting
Imports Xceed.Grid.Commands
Imports Xceed.Grid.Printing
Imports System.Runtime.InteropServices
Imports Xceed.Chart
Imports Xceed.Chart.Server
Imports Syncfusion.Windows.Forms.Tools
Imports System.Text.Encoding
Imports System.Drawing.Drawing2D
Imports Syncfusion.Collections
Imports System.Data.Common

Partial Module Module1

''' <summary>
''' The message depends on regtype. "N" welcomes, "F" counts trial days and adds a purchase warning
''' from day 31 on, "D" gives the demo expiry, and "R" or "X" names the registrant. Any other code
''' returns an empty string. On an exception the error is reported and whatever message was built so
''' far is returned.
''' </summary>
Function regmsg() As String
    Dim msg As String = ""
    Try
        Select Case regtype
            Case "N"
                msg = ("Welcome to AQT!")
            Case "F"
                If regname_expired Then
                    msg = ("Expired license")
                Else
                    msg = ("Day " & regtdays & " of your 30-day trial period")
                    If regtdays > 30 Then msg = msg & ". You must purchase a license or uninstall AQT."
                End If
            Case "D"
                msg = ("Demo key expiring on " & regdate)
            Case "R", "X"
                If Not regname_expired Then
                    msg = ("Product registered to " & regname)
                    ' A trial expiry later than the OLE Automation base date counts as set. The
                    ' release-licence check and the upgrade-trial day count are only reached when
                    ' no trial expiry is set.
                    If reg_trial_expiry_date > Date.FromOADate(0) Then
                        msg = msg & " (trial key expiring on " & reg_trial_expiry_date & ")"
                    ElseIf Not licensed_for_this_release Then
                        Dim days_remaining As Integer = get_upgrade_days()
                        msg = msg & " (day " & days_remaining & " of your v10 trial period)"
                    End If
                Else
                    msg = "Trial key has expired"
                End If
        End Select
    Catch ex As Exception
        err_msg_simple("regmsg", ex.Message, "")
    End Try
    Return msg
End Function

Sub unused_Main()
End Sub

''' <summary>
''' Files recognised by IsDLFile go to DLViewFile, and files failing fileexists return with nothing
''' shown. Any other file is read with read_file and displayed in msg_box, with show_mono passed
''' through.
''' </summary>
Sub show_file(showfname As String, Optional ByRef frm As Form = Nothing, Optional ByRef show_mono As Boolean = False)
    On Error GoTo L0

    If dbug Then mod_trace("show_file", showfname, "", "", "", "", "", "", "")

    ' flag1 is shared state, so it is cleared before read_file. A value left by an earlier call
    ' could otherwise label this file as a sample.
    flag1 = False
    If IsDLFile(showfname) Then
        DLViewFile(showfname)
        Return
    ElseIf Not fileexists(showfname, True) Then
        Return
    End If

    Dim contents As String = read_file(showfname, MAXCOLSLIMIT, False, True, flag1, True, True, "")

    ' When flag1 comes back True, the title marks the text as only the first part of the file.
    If flag1 Then
        msg_box(contents, frm, "Sample of " & showfname & " (first 100K bytes shown)", False, False, False, False, Nothing, False, Nothing, show_mono, 0, False, False, "", False)
    Else
        msg_box(contents, frm, showfname, False, False, False, False, Nothing, False, Nothing, show_mono, 0, False, False, "", False)
    End If
    Exit Sub
L0:
    ' On any error the handler reports the error and closes file number x.
    err_msg_simple("show_file", Err.Description, showfname)
    FileClose(x)
End Sub
''' <summary>
''' Opens the topic whose id is contextid in helpfile, parented to dbamdi. If the help file is
''' missing, a warning box is shown instead and no help opens.
''' </summary>
Sub show_help(ByRef contextid As Integer)

    If dbug Then mod_trace("Help", contextid.ToString, "", "", "", "", "", "", "")
    If Not fileexists(helpfile, True) Then
        MsgBox("Help file " & helpfile & "  could not be found", vbExclamation)
    Else
        Help.ShowHelp(dbamdi, helpfile, HelpNavigator.TopicId, contextid.ToString)
    End If
End Sub

''' <summary>
''' The list is split on commas, and every entry except a matched "x.*" is added to sql_cols
''' trimmed. A "x.*" entry is compared, ignoring case, with each table's correlation name and then
''' its quoted name. The first match replaces the entry with that table's columns. If no table
''' matches, the "x.*" text is added unchanged.
''' </summary>
Sub splitsql_collist(ByRef db As AQTDatabase, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByRef sql_collist As String, ByRef sql_tabs As Collection, ByRef sql_cols As Collection, abortbutton As ToolStripButton)
    On Error GoTo L1
    Dim tname As String
    If dbug Then mod_trace("splitsql_collist", sql_collist, "", "", "", "", "", "", "")

    ' This is True only for databases whose left quote character is "[". It is passed to the
    ' splitter with the list.
    Dim tname_quoted As Boolean = db.dbms_char_left = "["

    Dim cols As Collection = splitup_line_coll(sql_collist, ",", True, True, True, "", tname_quoted, False, False, False, False)

    For Each c As String In cols

        ' For example "e.*" becomes "e". unformat_col_name removes name formatting before the
        ' comparison below.
        If Right(c, 2) = ".*" Then
            tname = unformat_col_name(db, (Left(c, Len(c) - 2)))  'the table or correl name, w/o trailing "."
            Dim s As Boolean = False
            For Each t As tablist_type In sql_tabs
                s = StrComp(t.correl, tname, CompareMethod.Text) = 0
                If Not s Then s = StrComp(t.tabname_quoted, tname, CompareMethod.Text) = 0
                If s Then
                    'all columns of this table were requested
                    If Left(t.tabname, 1) = "(" Then
                        'this is a derived table (not a real db table).
                        splitsql_getallcols_expression(db, stat, ca, t, True, abortbutton)
                    Else
                        splitsql_getallcols_onetab(db, stat, ca, t, True, "", abortbutton)
                    End If
                    sql_addalltablecols(db, t, sql_cols)
                    ' Jumping to getnext skips sql_cols.Add, so the "x.*" text is not added after
                    ' its expansion, and no further tables are checked.
                    GoTo getnext
                End If
            Next
        End If
        sql_cols.Add(Trim(c))
getnext:
    Next
    Exit Sub
L1:
    err_msg_simple("splitsql_collist", Err.Description, sql_collist)
End Sub
''' <summary>
''' Fetches columns for each table that has a name and whose got_cols is not set. A name starting
''' with "(" takes the expression path, and viewowner is only used on the named-table path.
''' </summary>
Sub splitsql_getallcols(ByRef db As AQTDatabase, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByRef sql_tabs As Collection, Optional ByRef viewowner As String = "")
    For Each t As tablist_type In sql_tabs
        If Len(t.tabname) > 0 And Not t.got_cols Then
            If Left(t.tabname, 1) = "(" Then
                'this is a derived table (not a real db table).
                splitsql_getallcols_expression(db, stat, ca, t, True, Nothing)
            Else
                splitsql_getallcols_onetab(db, stat, ca, t, True, viewowner, Nothing)
            End If
        End If
    Next
End Sub

Sub splitsql_getallcols_onetab(ByRef db As AQTDatabase, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByRef sqltab As tablist_type, _
       Optional ByRef setinsql As Boolean = True, Optional ByRef viewowner As String = "", Optional ByVal abortbutton As ToolStripButton = Nothing)

    'populate sqltab.qual_tabname, sqltab.cols by column characteristics for this table
    'also populate other columns in sqltab
    On Error GoTo L0

    Dim t1owner As String = "" 'owner of table t1
    Dim t1name As String = "" 'not qualified by owner
    Dim t1dbname As String = "" 'database for table t1
    Dim t1userset As Boolean = False

    ' split_tabname breaks the quoted name into database, owner and unqualified name. The owner
    ' may be empty when the name was not qualified.
    split_tabname(db, sqltab.tabname_quoted, t1owner, t1name, sqltab.quoted, t1dbname, "")

    If dbug Then mod_trace("splitsql_getallcols_onetab", get_dbname(db), sqltab.tabname_quoted, t1dbname, t1owner, t1name, "", "", "")

    ' With no explicit owner, the owner becomes dbms_user, converted to the database's configured
    ' name case. This happens only when dbms_owner is non-empty and qualify_unqual_tabname allows
    ' it; otherwise the owner stays empty.
    t1userset = (Len(t1owner) = 0)
    If t1userset Then
        If Len(db.dbms_owner) > 0 Then
            If opt.qualify_unqual_tabname(db) Then
                Select Case db.casenames
                    Case clsDBG.cDB_USERCASE.csUP
                        t1owner = UCase(db.dbms_user)
                    Case clsDBG.cDB_USERCASE.csLOW
                        t1owner = LCase(db.dbms_user)
                    Case Else
                        t1owner = db.dbms_user
                End Select
            Else
                t1owner = ""
            End If
        End If
    End If

    sql_get_tab_cols(db, t1dbname, t1owner, t1name, setinsql, stat, ca, sqltab, "", Nothing)
    ' Fallbacks run only for unqualified names that found no columns. Type "O" tries viewowner,
    ' then AQT_PUBLIC if still empty; types "M" and "E" retry with "dbo". The last owner tried
    ' goes into qual_tabname below even if no columns were found.
    If t1userset And sqltab.cols.Count = 0 Then
        If db.aqt_type = "O" Then
            If Len(viewowner) > 0 Then
                t1owner = viewowner
                sql_get_tab_cols(db, "", t1owner, t1name, True, stat, ca, sqltab, "", Nothing)
            End If
            If sqltab.cols.Count = 0 Then
                t1owner = AQT_PUBLIC
                sql_get_tab_cols(db, "", t1owner, t1name, True, stat, ca, sqltab, "", Nothing)
            End If
        End If
        If db.aqt_type = "M" Or db.aqt_type = "E" Then
            t1owner = "dbo" 'default schema in sql server (or sybase)
            sql_get_tab_cols(db, t1dbname, t1owner, t1name, True, stat, ca, sqltab, "", abortbutton)
        End If
    End If
    With sqltab
        ' The qualified name is built from the final owner, the unqualified name and the database
        ' part.
        .qual_tabname = get_tabname(db, t1owner, t1name, True, t1dbname, False, False, "")
    End With

    Exit Sub
L0:
    err_msg_simple("getallcols_onetab", Err.Description, "")
End Sub
Private Sub splitsql_getallcols_expression(ByRef db As AQTDatabase, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByRef sqltab As tablist_type, _
        Optional ByRef setinsql As Boolean = True, Optional ByVal abortbutton As ToolStripButton = Nothing)

    'sqltab is a table-valued expression.  find out the column characteristics by running the query
    sql_get_tab_cols(db, "", "", "", False, stat, ca, sqltab, sqltab.tabname_quoted, abortbutton)
End Sub
Private Sub sql_addalltablecols_old(ByRef db As AQTDatabase, ByRef tnum As Short, _
     ByRef sql_tabs() As tablist_type, ByRef sql_colexpressions() As String, ByRef sql_colexpressions_count As Short)


End Sub

''' <summary>
''' Otherwise each known column is marked as in the query and added as its formatted name. When the
''' table has a correlation name, the formatted correlation name and a dot come first; for example
''' correl "e" and column "id" give "e.id" before any quoting format_col_name applies.
''' </summary>
Private Sub sql_addalltablecols(ByRef db As AQTDatabase, ByRef sqltab As tablist_type, ByRef sql_cols As Collection)
    'no columns found in this table in this query.  Add col correl.*, to the column list
    Dim newcol As String
    If sqltab.cols.Count = 0 Then
        If Len(sqltab.correl) > 0 Then
            newcol = sqltab.correl & ".*"
        Else
            newcol = "*"
        End If
        sql_cols.Add(newcol)
    Else
        'add each known column of this table
        For Each col As sqlcolumn_type In sqltab.cols
            col.insql = True

            Dim t As String
            If Len(sqltab.correl) > 0 Then
                t = format_col_name(db, sqltab.correl, True, False) & "."
            Else
                t = ""
            End If
            newcol = t & format_col_name(db, col.colname, False, False)
            sql_cols.Add(newcol)
        Next
    End If
End Sub

''' <summary>
''' All outputs are cleared, and tablist is split on commas. Each piece is cut at every " JOIN ",
''' and join-type words and any ON or USING condition are stripped. The table name is then separated
''' from its correlation name and resolved by sql_interpet_table_name. Each table/correl pair is
''' appended, and the first one also sets table1 and table1_quoted.
''' </summary>
Sub splitsql_tablist_simple(ByRef db As AQTDatabase, ByRef tablist As String, ByRef table1 As String, ByRef table1_quoted As String, ByRef table_list As Collection)
    'db is not necessarily current db - tablist may start with database name

    On Error GoTo L0
    Dim bpos As Integer = 0
    Dim clausestart As String = ""
    Dim tabname As String = ""
    Dim correl As String = ""
    Dim t1dbname As String = ""
    Dim t1server As String = ""
    Dim tquoted1 As Boolean = False
    Dim t1qualifier As String = ""
    Dim t1owner As String = ""
    Dim tabclause As String = ""
    Dim t1name As String = ""
    Dim qual_tabname1 As String = ""
    Dim joins_removed As Boolean = False
    Dim join_removed As Boolean = False
    Dim thisroutine As String = ""
    Dim pos As Integer = 0
    Dim finished As Boolean = False
    thisroutine = "splitsql_tablist_simple"

    table_list.Clear()
    table1 = ""
    table1_quoted = ""

    'handle tablist containing a select statement without leading select/from.
    'assume tablist contains a single expression containing nested parentheses

    If tablist.StartsWith("(") Then
        ' A leading "(" not followed by the select keyword is treated as an outer bracket pair and
        ' removed. A parenthesised select is kept whole as a derived table.
        If Not Mid(tablist, 2).Trim.ToLower.StartsWith(AQT_SELECT) Then
            tablist = remove_enclosing_brackets(tablist)
        End If
    End If

    Do Until finished
        ' get_line returns the next comma-separated piece and sets finished once the last piece
        ' has been taken.
        clausestart = get_line(tablist, ",", pos, finished, True, True, True, "", False)
        Do While Len(clausestart) <> 0

            ' Worked example: "a x inner join b y on x.k=y.k" finds " JOIN " at the space before
            ' it. The table clause becomes "a x inner" and the rest "b y on x.k=y.k", since bpos+6
            ' skips the six characters of " JOIN ".
            bpos = findstring(AQTUcase(clausestart, True), 1, outlen, " JOIN ", True, "", False, "", False, False, False)

            If bpos = 0 Then
                tabclause = Trim(clausestart)
                ' This handles the last table of a join chain. In "b y on x.k=y.k" the condition
                ' is cut off, leaving "b y".
                bpos = findstring(UCase(tabclause), 1, outlen, " ON ", True, "", False, "", False, False, False)
                If bpos = 0 Then 'could be a "Using" clause instead
                    bpos = findstring(AQTUcase(tabclause, True), 1, outlen, " USING ", True, "", False, "", False, False, False)
                End If

                If bpos > 0 Then
                    tabclause = Trim(Left(tabclause, bpos))
                End If
                clausestart = ""
            Else
                tabclause = Trim(Left(clausestart, bpos))
                clausestart = Mid(clausestart, bpos + 6)
                joins_removed = True
                ' The loop repeats while any word was removed, so stacked words such as "left
                ' outer" are both stripped. "a x left outer" becomes "a x".
                Do While joins_removed
                    'remove join types from the end of the table clause
                    tabclause = removefromend(tabclause, "outer", joins_removed)
                    tabclause = removefromend(tabclause, "inner", join_removed)
                    joins_removed = joins_removed Or join_removed
                    tabclause = removefromend(tabclause, "left", join_removed)
                    joins_removed = joins_removed Or join_removed
                    tabclause = removefromend(tabclause, "right", join_removed)
                    joins_removed = joins_removed Or join_removed
                    tabclause = removefromend(tabclause, "full", join_removed)
                    joins_removed = joins_removed Or join_removed
                Loop
            End If

            ' Bracket quotes are rewritten as double quotes, so later splitting sees one quoting
            ' style. This happens only when the clause starts with "[".
            If Left(tabclause, 1) = "[" Then
                tabclause = Replace(tabclause, "[", Chr(34))
                tabclause = Replace(tabclause, "]", Chr(34))
            End If

            Dim normal_db As Boolean = db IsNot Nothing AndAlso db.dbms_char_left = "["

            ' The first space normally ends the table name. If a dot sits just before that space,
            ' or is the next non-blank after it, the space lies inside a qualified name. The
            ' search for the separating space then restarts further on.
            bpos = findstring(tabclause, 1, outlen, " ", True, "", False, "", normal_db, False, False)
            If bpos > 0 Then
                Dim c As String = Mid(tabclause, bpos - 1, 1)
                Dim ucpos As Integer = findnb(tabclause, bpos, 1, False)
                If ucpos > 0 Then
                    Dim uc As String = Mid(tabclause, ucpos, 1)
                    If uc = "." Or c = "." Then
                        ucpos = findnb(tabclause, ucpos + 1, 1, False)
                        If ucpos > 0 Then
                            bpos = findstring(tabclause, ucpos, outlen, " ", True, "", False, "", normal_db, False, False)
                        End If
                    End If
                End If
            End If

            If bpos = 0 Then
                tabname = tabclause
                correl = ""

            Else
                tabname = Left(tabclause, bpos - 1)
                tabclause = Trim(Mid(tabclause, bpos + 1))
                'remove " as"
                bpos = findstring(tabclause, 1, outlen, " ", True, "", False, "", False, False, False)
                If bpos > 0 Then
                    ' A leading "as " keyword is dropped before the correlation name is taken. A
                    ' remainder starting with "on " means a condition followed the name directly,
                    ' so no correlation name is kept.
                    If StrComp(Left(tabclause, 3), "as ", CompareMethod.Text) = 0 Then
                        tabclause = Trim(Mid(tabclause, 4))
                        bpos = findstring(tabclause, 1, outlen, " ", True, "", False, "", False, False, False)
                    ElseIf StrComp(Left(tabclause, 3), "on ", CompareMethod.Text) = 0 Then
                        tabclause = "" ' closing paren missing on join to subquery
                        bpos = 0
                    End If
                End If
                If bpos = 0 Then
                    correl = tabclause
                Else
                    correl = Trim(Left(tabclause, bpos - 1))
                End If
            End If
            ' Name and correlation are passed joined by one space. The resolver returns the
            ' qualified name and the unqualified name, and also receives correl by reference.
            sql_interpet_table_name(db, tabname & " " & correl, t1dbname, t1server, correl, t1owner, t1qualifier, tquoted1, t1name, qual_tabname1)

            Dim t As New query_info.table_list_type
            With t
                .table = qual_tabname1
                .correl = correl
            End With
            table_list.Add(t)
            If table_list.Count = 1 Then
                table1 = t1name
                table1_quoted = qual_tabname1
            End If

            clausestart = Trim(clausestart)
        Loop

    Loop

    If dbug Then mod_trace(thisroutine, "Numtabs=" & table_list.Count, Replace(tablist, Chr(1), ";"), table1_quoted, "", "", "", "", "")
    Exit Sub
L0:
    err_msg_simple(thisroutine, Err.Description, "")
End Sub
''' <summary>
''' splitup_line fills the shared words array and words_count. Each piece gets its comma back except
''' the last, and ")join" gets a space. Tracing "a inner join b on c" gives clauses "a " and "inner
''' join b on c". The cut falls at the start of the join-type word (inner, left, right or full,
''' optionally followed by outer), or just after the space before JOIN when there is none.
''' </summary>
Sub splitsql_table_list(ByRef tablist As String, ByRef maxtabs As Short, ByRef numtabs As Short, ByRef tabclauses As String())
    'sets numtabs and tabclauses
    On Error GoTo L0

    Dim word As Short = 0
    Dim bpos As Short = 0
    Dim curword As String = ""
    Dim tabname As String = ""
    Dim prev_word As String = ""
    Dim oldnumtabs As String
    Dim wordstart As Integer = 0
    Dim checkstartpos As Integer = 0
    Dim clausestart As Integer
    oldnumtabs = ""
    numtabs = 0

    'This will not necessarily raise a missing ")" messagebox for a subquery. caller should check
    'for missing "(" or ")" later
    splitup_line(tablist, ",", True, True)

    For word = 1 To words_count
        curword = Trim(words(word)) & IIf(word < words_count, ",", "")
        curword = Replace(curword, ")join", ") join", 1, , CompareMethod.Text)
        bpos = 0
        ' oldnumtabs holds the start position of the current clause within the piece. It is reset
        ' to 1 for each piece.
        oldnumtabs = 1
        Do While Not Len(curword) = 0

            bpos = findstring(UCase(curword), bpos + 1, outlen, " JOIN ", False, "", False, "", False, False, False)
            If bpos = 0 Then
                tabname = Mid(curword, oldnumtabs)
                curword = ""
            Else
                checkstartpos = bpos + 1
                clausestart = bpos
                prev_word = prevword(curword, clausestart, wordstart, False)

                If LCase(prev_word) = "outer" Then
                    checkstartpos = wordstart
                    clausestart = wordstart - 1
                    prev_word = prevword(curword, clausestart, wordstart, False)
                End If

                Select Case LCase(prev_word)
                    Case "inner", "left", "right", "full"
                        checkstartpos = wordstart
                End Select

                tabname = Mid(curword, oldnumtabs, checkstartpos - oldnumtabs)
                oldnumtabs = checkstartpos
            End If
            numtabs = numtabs + 1
            tabclauses(numtabs) = tabname
            ' Clauses are written from index 1, so tabclauses must allow indexes up to maxtabs.
            ' Splitting stops as soon as maxtabs clauses exist.
            If numtabs >= maxtabs Then Exit Sub
        Loop
    Next


    Exit Sub
L0:
    err_msg_simple("splitsql_table_list", Err.Description, "")
End Sub


End Module
