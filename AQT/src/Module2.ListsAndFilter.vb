' Fills list boxes, combo boxes, grid combo editors and context menus with the aggregate
' functions, configured column functions and constants that fit a column type, and applies text
' filters to grid rows and to single strings. The function and constant builders read their
' configuration lists from db.db_group and share one matching rule, while the aggregate list
' depends on what format_literal_string returns. The grid filter parses its prefix flags once and
' hands each cell value to do_filter_xg_one, which carries a regex validity flag across rows by
' reference. The module also strips comments from SQL text while keeping directive lines, keeps
' the recent-query list, shows the helper tip, reads registry settings and saves or loads a tree
' view as semicolon-separated lines.
Option Strict Off
Option Explicit On

Imports System.Text.RegularExpressions
Imports Xceed.Grid
Imports Microsoft.VisualBasic.Interaction
Imports Xceed.Editors

Partial Module Module2

#Region "Get_Setting_reg"

    'this function gets an .aqt setting from the windows registry
    Function Get_Setting_reg(ByRef sys2 As String, ByRef key As String) As String

        ' Reads from the local machine hive under the AQT key, with sys2 appended as the subkey;
        ' GetValue returns Nothing when the key or value is absent, and that Nothing is what the
        ' function returns.
        Dim loc As String = "HKEY_LOCAL_MACHINE" & "\SOFTWARE\Zalvitra\AQT\" & sys2
        Return My.Computer.Registry.GetValue(loc, key, Nothing)

    End Function

#End Region

#Region "build_func_listbox"

    ' fill the functions that can be applied to a particular column
    Sub build_func_listbox(ByRef db As AQTDatabase, ByRef cmbfunc As ListBox, ByRef ctype_Renamed As String, ByRef bgy As Boolean, ByRef initval As String)
        Dim dbg As aqtdbinterface.AQTDBGroup = db.db_group
        cmbfunc.Items.Clear()

        Dim dosum As Boolean
        Dim maxcol As Boolean
        Dim att As Boolean
        If bgy Then
            maxcol = False : att = False
            ' sum and avg are offered only when format_literal_string turns the literal 0 for this
            ' column type into exactly one character; min, max and count(*) are listed in every
            ' grouped case.
            dosum = (Len(format_literal_string(db, "0", ctype_Renamed, maxcol, att, False))) = 1
            If dosum Then cmbfunc.Items.Add("sum(:)")
            cmbfunc.Items.Add("min(:)")
            cmbfunc.Items.Add("max(:)")
            If dosum Then cmbfunc.Items.Add("avg(:)")
            cmbfunc.Items.Add("count(*)")
        Else
            For Each fj As aqtdbinterface.AQTCfgFunc In dbg.funcs
                ' And binds tighter than Or, so an entry matches either when it is exact and its
                ' coltype equals the column type ignoring case, or when it is not exact and its
                ' coltype occurs in the uppercased column type; for example a non-exact CHAR entry
                ' matches varchar(20). Both sides are evaluated, since And and Or do not
                ' short-circuit.
                If fj.exactmatch And StrComp(fj.coltype, ctype_Renamed, CompareMethod.Text) = 0 Or Not fj.exactmatch And InStr(UCase(ctype_Renamed), fj.coltype) > 0 Then
                    cmbfunc.Items.Add(fj.text)
                End If
            Next
            ' An empty initval leaves the current text as it is; otherwise initval becomes the
            ' displayed text.
            If Len(initval) = 0 Then Exit Sub
            cmbfunc.Text = initval
        End If

    End Sub
#End Region


#Region "build_func_combobox"

    ' fill the functions that can be applied to a particular column
    Sub build_func_combobox(ByRef db As AQTDatabase, ByRef cmbfunc As ComboBox, ByRef ctype_Renamed As String, ByRef bgy As Boolean, ByRef initval As String, Optional ByVal doboth As Boolean = False)
        Dim dosum As Boolean
        Dim maxcol As Boolean
        Dim att As Boolean
        Dim dbg As aqtdbinterface.AQTDBGroup = db.db_group
        cmbfunc.Items.Clear()

        ' doboth puts the aggregates first and then falls through to append the configured
        ' functions; with only bgy set, the aggregate list is the whole result.
        If bgy Or doboth Then
            maxcol = False : att = False
            dosum = (Len(format_literal_string(db, "0", ctype_Renamed, maxcol, att, False))) = 1
            If dosum Then cmbfunc.Items.Add("sum(:)")
            cmbfunc.Items.Add("min(:)")
            cmbfunc.Items.Add("max(:)")
            If dosum Then cmbfunc.Items.Add("avg(:)")
            cmbfunc.Items.Add("count(*)")
            If Not doboth Then Exit Sub
        End If

        For Each fj As aqtdbinterface.AQTCfgFunc In dbg.funcs
            If fj.exactmatch And StrComp(fj.coltype, ctype_Renamed, CompareMethod.Text) = 0 Or Not fj.exactmatch And InStr(UCase(ctype_Renamed), fj.coltype) > 0 Then
                cmbfunc.Items.Add(fj.text)
            End If
        Next

        If Len(initval) = 0 Then Exit Sub
        cmbfunc.Text = initval

    End Sub
    ''' <summary>
    ''' Makes the same choice as the list and combo builders, but the items become menu entries and
    ''' no initial value is selected.
    ''' </summary>
    Sub build_func_menu(ByRef db As AQTDatabase, ByRef mn As ContextMenuStrip, ByRef ctype_Renamed As String, ByRef bgy As Boolean)
        Dim dosum As Boolean
        Dim maxcol As Boolean
        Dim att As Boolean
        Dim dbg As aqtdbinterface.AQTDBGroup = db.db_group

        mn.Items.Clear()

        If bgy Then
            maxcol = False : att = False
            dosum = (Len(format_literal_string(db, "0", ctype_Renamed, maxcol, att, False))) = 1
            If dosum Then mn.Items.Add("sum(:)")
            mn.Items.Add("min(:)")
            mn.Items.Add("max(:)")
            If dosum Then mn.Items.Add("avg(:)")
            mn.Items.Add("count(*)")
        Else
            For Each fj As aqtdbinterface.AQTCfgFunc In dbg.funcs
                If fj.exactmatch And StrComp(fj.coltype, ctype_Renamed, CompareMethod.Text) = 0 Or Not fj.exactmatch And InStr(UCase(ctype_Renamed), fj.coltype) > 0 Then
                    mn.Items.Add(fj.text)
                End If
            Next
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Grid combo variant of the function builders, where addCount decides whether count(*) ends
    ''' the aggregate list. On Error Resume Next skips any failing statement and carries on with the
    ''' next one, so one bad entry does not stop the remaining items from being added.
    ''' </summary>
    Sub build_func_xg(ByRef db As AQTDatabase, ByRef comb As WinComboBox, ByRef ctype_Renamed As String, ByRef bgy As Boolean, ByRef initval As String, Optional ByVal addCount As Boolean = True)
        On Error Resume Next
        Dim dosum As Boolean
        Dim maxcol As Boolean
        Dim att As Boolean
        Dim dbg As aqtdbinterface.AQTDBGroup = db.db_group

        comb.Items.Clear()

        If Not bgy Then
            Dim fj As aqtdbinterface.AQTCfgFunc
            For Each fj In dbg.funcs
                If fj.exactmatch And StrComp(fj.coltype, ctype_Renamed, CompareMethod.Text) = 0 Or Not fj.exactmatch And InStr(UCase(ctype_Renamed), fj.coltype) > 0 Then
                    comb.Items.Add(fj.text)
                End If
            Next
        Else
            maxcol = False : att = False
            dosum = (Len(format_literal_string(db, "0", ctype_Renamed, maxcol, att, False))) = 1
            If dosum Then
                comb.Items.Add("sum(:)")
            End If
            comb.Items.Add("min(:)")
            comb.Items.Add("max(:)")
            If dosum Then
                comb.Items.Add("avg(:)")
            End If
            If addCount Then
                comb.Items.Add("count(*)")
            End If
        End If

    End Sub

#Region "build_constants_combobox"
    Sub build_constants_combobox(ByRef db As AQTDatabase, ByRef cmbfunc As ComboBox, ByRef ctype_Renamed As String, ByRef groupquery As Boolean)
        Dim dbg As aqtdbinterface.AQTDBGroup = db.db_group
        cmbfunc.Items.Clear()

        ' A grouped query offers only count(*); otherwise NULL comes first, followed by each
        ' configured constant whose coltype fits the column type under the same rule as the
        ' function lists.
        If groupquery Then
            cmbfunc.Items.Add("count(*)")
        Else
            'build constant comboboxes with NULL and the constants for this dummy group
            cmbfunc.Items.Add("NULL")
            For Each fj As aqtdbinterface.AQTCfgConst In dbg.consts
                If fj.exactmatch And StrComp(fj.coltype, ctype_Renamed, CompareMethod.Text) = 0 Or Not fj.exactmatch And InStr(UCase(ctype_Renamed), fj.coltype) > 0 Then
                    cmbfunc.Items.Add(fj.text)
                End If
            Next
        End If

    End Sub
#End Region


#Region "build_constants_listbox"
    ''' <summary>
    ''' ListBox twin of build_constants_combobox with the same order: count(*) alone for grouped
    ''' queries, else NULL followed by the matching constants.
    ''' </summary>
    Sub build_constants_listbox(ByRef db As AQTDatabase, ByRef cmbfunc As ListBox, ByRef ctype_Renamed As String, ByRef groupquery As Boolean)
        Dim dbg As aqtdbinterface.AQTDBGroup = db.db_group
        cmbfunc.Items.Clear()

        If groupquery Then
            cmbfunc.Items.Add("count(*)")
        Else
            'build constant comboboxes with NULL and the constants for this dummy group
            cmbfunc.Items.Add("NULL")
            For Each fj As aqtdbinterface.AQTCfgConst In dbg.consts
                If fj.exactmatch And StrComp(fj.coltype, ctype_Renamed, CompareMethod.Text) = 0 Or Not fj.exactmatch And InStr(UCase(ctype_Renamed), fj.coltype) > 0 Then
                    cmbfunc.Items.Add(fj.text)
                End If
            Next
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Takes its items from build_constants_coll and copies them in order, so it shows the same
    ''' choices as the other constant builders.
    ''' </summary>
    Sub build_constants_xg(ByRef db As AQTDatabase, ByRef cbe As WinComboBox, ByRef ctype_Renamed As String, ByRef groupquery As Boolean)
        Dim cons As Collection = build_constants_coll(db, ctype_Renamed, groupquery)
        cbe.Items.Clear()
        For Each c As String In cons
            cbe.Items.Add(c)
        Next

    End Sub
    ''' <summary>
    ''' Returns a new Collection on each call; it is never empty, because count(*) or NULL is added
    ''' before anything else.
    ''' </summary>
    Function build_constants_coll(ByRef db As AQTDatabase, ByRef ctype_Renamed As String, ByRef groupquery As Boolean) As Collection
        Dim dbg As aqtdbinterface.AQTDBGroup = db.db_group
        Dim ans As New Collection
        If groupquery Then
            ans.Add("count(*)")
        Else
            'build constant comboboxes with NULL and the constants for this dummy group
            ans.Add("NULL")
            For Each fj As aqtdbinterface.AQTCfgConst In dbg.consts
                If fj.exactmatch And StrComp(fj.coltype, ctype_Renamed, CompareMethod.Text) = 0 Or Not fj.exactmatch And InStr(UCase(ctype_Renamed), fj.coltype) > 0 Then
                    ans.Add(fj.text)
                End If
            Next
        End If
        Return ans
    End Function


#Region "do screen msg"

    Public Sub do_screen_msg(ByRef txt As String, ByRef fgui As dbagui, Optional ByRef w As Short = 20, Optional ByRef nl As Short = 1, Optional ByRef msgid As String = "")
        ' Nothing happens unless showhelper is set; blank or whitespace-only text hides the tip
        ' instead of showing it.
        If Not showhelper Then Exit Sub
        If Len(Trim(txt)) = 0 Then
            dbattip.Hide()
        Else
            dbattip.Visible = True
            ' The tip is positioned only while its Left is zero or less, so once placed it keeps
            ' its position on later calls.
            If dbattip.Left <= 0 Then
                dbattip.Top = (fgui.Top + fgui.Height - 100) / 2
                dbattip.Left = (fgui.Left + fgui.Width) / 2
            End If
            dbattip.lblmsg.Text = txt
            ' The size grows with the arguments: the defaults w = 20 and nl = 1 give a width of
            ' 200 and a height of 520.
            dbattip.Width = w * 10
            dbattip.Height = 500 + nl * 20
            dbattip.BringToFront()
            old_screen_msgid = msgid
        End If

    End Sub

#End Region

#Region "add_query_history"

    Public Sub query_history(ByRef f As String)

        If Len(f) = 0 Then
            Exit Sub
        End If
        Dim i, j As Short
        Dim n As Integer
        i = savequerys.Count
        ' Walks from the end so that removing an item doesn't shift the indexes still to be
        ' visited; every earlier copy of f is dropped.
        Do While i >= 1
            If savequerys.Item(i) = f Then
                savequerys.Remove(i)
            End If
            i = i - 1
        Loop
        ' Inserting before item 1 puts the latest query at the front.
        savequerys.Add(f, , 1)
        ' n is how many entries exceed opt.SQLNumRecentEntries, and that many of the oldest
        ' entries are removed from the end. For example 11 entries with a limit of 10 remove one;
        ' when n is zero or negative the loop does not run.
        n = savequerys.Count - opt.SQLNumRecentEntries.value
        j = n
        For i = 1 To j
            savequerys.Remove(savequerys.Count)
        Next i

    End Sub

#End Region

#Region "do_filter_xg"
    ''' <summary>
    ''' Shows only the grid rows that pass the filter text and reports the counts in the status
    ''' label s when one is given. Despite its name, exclude holds whether a row passes, and it is
    ''' assigned straight to the row's Visible property.
    ''' </summary>
    Sub do_filter_xg(ByVal sstring As String, ByRef xg As Xceed.Grid.GridControl, ByRef s As System.Windows.Forms.ToolStripStatusLabel, Optional ByRef cellno As Short = 0, Optional ByRef dispcount As Integer = 0, Optional ByVal objname As String = "object", Optional ByVal cellno2 As Short = -1, Optional ByVal extra_test_cell As Short = -1, Optional ByVal extra_test_value As String = "")
        'apply actual filter
        Dim dr As Xceed.Grid.DataRow
        Dim exclude As Boolean
        Dim xc As Xceed.Grid.Cell
        Dim fstring As String
        Dim allcells As Boolean = False
        Dim findnot As Boolean = False
        Dim exactmatch As Boolean = False
        Dim nv As New Collection
        Dim i As Long
        Dim matchcount As Long = 0
        Dim val1 As String
        Dim endswith As Boolean = False
        Dim do_regex As Boolean
        Dim first_scan As Boolean
        first_scan = True
        do_regex = False

        ' The placeholder texts count as no filter.
        If sstring = "Filter objects" Or sstring = "Filter entries" Then
            sstring = ""
        End If
        Try
            fstring = sstring
            ' Prefix flags are stripped in a fixed order: # (search all cells), - (invert), .
            ' (match at the start), * (regular expression), + (match at the end). For example
            ' #-.abc searches every cell for values that don't start with abc, while .-abc looks
            ' for values starting with -abc.
            If Microsoft.VisualBasic.Left(fstring, 1) = "#" Then
                allcells = True
                fstring = Mid(fstring, 2)
            End If
            If Microsoft.VisualBasic.Left(fstring, 1) = "-" Then
                findnot = True
                fstring = Mid(fstring, 2)
            End If
            If Microsoft.VisualBasic.Left(fstring, 1) = "." Then
                fstring = Mid(fstring, 2)
                exactmatch = True
            End If
            If fstring.StartsWith("*") Then
                do_regex = True
                fstring = Mid(fstring, 2)
            End If
            If fstring.StartsWith("+") Then
                endswith = True
                fstring = Mid(fstring, 2)
            End If
            If s IsNot Nothing Then s.Text = "Applying filter..."

            DoEvents()
            Cursor.Current = Cursors.WaitCursor
            i = 0
            ' first_scan is passed by reference as the regex validity flag. Once a pattern fails
            ' to parse, every later row skips the regex and counts as a match, or as a non-match
            ' under the - prefix.
            For Each dr In xg.DataRows
                i = i + 1
                exclude = False
                ' With cellno -1 or the # prefix, a row passes as soon as any one cell passes;
                ' under - that means any cell that lacks the text.
                If cellno = -1 Or allcells Then
                    For Each xc In CType(dr, Xceed.Grid.CellRow).Cells
                        exclude = do_filter_xg_one(xc.Value, fstring, exactmatch, findnot, endswith, do_regex, first_scan)
                        If exclude Then Exit For
                    Next
                Else
                    val1 = Trim(CType(dr, Xceed.Grid.CellRow).Cells(cellno).Value)
                    exclude = do_filter_xg_one(val1, fstring, exactmatch, findnot, endswith, do_regex, first_scan)
                    ' The second column is tried only when the first fails, so the two columns are
                    ' combined with OR.
                    If cellno2 <> -1 Then
                        If Not exclude Then
                            val1 = Trim(CType(dr, Xceed.Grid.CellRow).Cells(cellno2).Value)
                            exclude = do_filter_xg_one(val1, fstring, exactmatch, findnot, endswith, do_regex, first_scan)
                        End If
                    End If
                End If
                ' The extra test only narrows the result: a row that already passes stays visible
                ' only if its extra cell equals extra_test_value ignoring case.
                If extra_test_cell <> -1 And exclude Then
                    'there is an extra test that must match as well as this test
                    Dim test_val As String
                    test_val = CType(dr, Xceed.Grid.CellRow).Cells(extra_test_cell).Value
                    exclude = (test_val.ToLower = extra_test_value.ToLower)
                End If
                If exclude Then matchcount = matchcount + 1
                ' matchcount has already been updated, so a failing row at every thousandth
                ' position is still made visible during the loop, but it is kept in nv and hidden
                ' again after the loop.
                If ((i Mod 1000) = 0 And Not exclude) Then
                    exclude = True
                    nv.Add(dr)
                End If
                dr.Visible = exclude

            Next
        Catch ex As Exception
            err_msg_simple("do_filter", ex, "")
        End Try
        Try
            For Each dr In nv
                dr.Visible = False
            Next

            xg.Visible = True
            Cursor.Current = Cursors.Default

            ' dispcount receives the number of rows that passed, counted before the thousandth-row
            ' adjustment.
            dispcount = matchcount
            If s IsNot Nothing Then
                ' Without a filter the label shows the total row count; with a filter it ends up
                ' showing the total, with the matching count in parentheses.
                s.Text = format_word(objname, xg.DataRows.Count, False) & " displayed"
                If Len(sstring) > 0 Then
                    s.Text = format_word(objname, matchcount, False) & " (" & dispcount & " displayed)"
                    s.Text = format_word(objname, xg.DataRows.Count, False) & " (" & matchcount & " displayed)"
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns whether one value passes. findstart, endswith and is_regex come from the ., + and *
    ''' prefixes, and findnot inverts the result in every mode.
    ''' </summary>
    Function do_filter_xg_one(val1 As String, fstring As String, findstart As Boolean, findnot As Boolean, endswith As Boolean, is_regex As Boolean, ByRef is_valid_regex As Boolean) As Boolean
        Dim ans As Boolean
        Dim c As Integer
        If is_regex Then
            ans = True
            ' A pattern already found invalid is not tried again, and ans stays True; a parse
            ' failure here clears the caller's flag for all later values.
            If is_valid_regex Then
                Try
                    ans = System.Text.RegularExpressions.Regex.IsMatch(val1, fstring, RegexOptions.IgnoreCase)
                Catch ex As Exception
                    is_valid_regex = False
                End Try
            End If
        Else
            c = AQTInstr(val1, fstring)
            ' findstart takes priority over endswith when both prefixes were given.
            If findstart Then
                ans = (c = 1)
            ElseIf endswith Then
                ' This is a match only when the last occurrence ends the value. For example
                ' "table_x" with "_x" gives c = 6 = 7 - 2 + 1.
                c = InStrRev(val1, fstring, -1, CompareMethod.Text)
                ans = c > 0 And c = Len(val1) - Len(fstring) + 1
            Else
                ans = (c > 0)
            End If
        End If
        If findnot Then ans = Not ans
        Return ans
    End Function

#End Region

#Region "matches_filter"

    ''' <summary>
    ''' Plain-string variant of the grid filter. It knows only the - and . prefixes, in that order,
    ''' and returns True for an empty, Nothing or placeholder filter; any exception yields False.
    ''' </summary>
    Public Function matches_filter(ByVal filter As String, ByVal inval As String) As Boolean
        Try
            'test if input string is if the filter string'
            If filter = "Filter objects" Or LCase(filter) = "filter" Then
                filter = ""
            End If
            If filter Is Nothing Or filter = "" Then Return True

            Dim findnot As Boolean = False
            Dim findstart As Boolean = False

            If Microsoft.VisualBasic.Left(filter, 1) = "-" Then
                findnot = True
                filter = Mid(filter, 2)
            End If
            If Microsoft.VisualBasic.Left(filter, 1) = "." Then
                filter = Mid(filter, 2)
                findstart = True
            End If

            Dim i As Long = AQTInstr(inval, filter)
            Dim ans As Boolean
            If findstart Then
                ans = (i = 1)
            Else
                ans = (i > 0)
            End If
            If findnot Then ans = Not ans
            Return ans
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "tidy_sql"

    Public Function tidy_sql(ByVal sqlline As String, ByRef delim As String, ByRef db As AQTDatabase, ByRef numaqt As Short) As String

        Dim i, ii, j, icnt As Integer
        Dim n As String = ""
        Dim s As String = ""
        Dim a As Boolean
        Dim k As Integer
        i = 1
        abort = False
        While i > 0 And Not abort
            ' findstring locates the next -- from position i; ii is the line feed that ends that
            ' comment, or 0 when the comment runs to the end of the text.
            i = findstring(sqlline, i, outlen, "--", False, "", False, "", False, False, False)
            If i > 0 Then
                ii = InStr(i, sqlline, vbLf)
                icnt = icnt + 1
                ' A --aqt line is a directive, named by the text up to the next comma after it;
                ' QUERYINFO directives are dropped like ordinary comments.
                a = (StrComp(Mid(sqlline, i, 5), "--aqt", vbTextCompare) = 0)
                If (a) Then
                    k = InStr(i, sqlline, ",")
                    If k > 0 Then
                        n = UCase(Trim(Mid(sqlline, i + 5, k - i - 5)))
                    Else
                        n = ""
                    End If
                    If n = "QUERYINFO" Then a = False
                End If
                If a Then
                    ' OUTPUT, PARMS and USE directives each add one to numaqt, which the caller
                    ' passes by reference.
                    If n = "OUTPUT" Or n = "PARMS" Or n = "USE" Then numaqt = numaqt + 1
                    If ii > 0 Then
                        s = Mid(sqlline, i, ii - i)
                        s = Trim(remove_last_char(s, vbCr))
                        s = Trim(remove_last_char(s, ";"))
                        ' The directive keeps its place, but after remove_last_char is applied for
                        ' a trailing CR and ;, its line ending becomes a semicolon. For example
                        ' --aqt output,x followed by CR LF and select becomes --aqt
                        ' output,x;select, and i moves onto that semicolon.
                        sqlline = Microsoft.VisualBasic.Left(sqlline, i - 1) & s & ";" & Mid$(sqlline, ii + 1)
                        i = i + Len(s)
                    Else
                        ' A directive with no later line feed is left as it is, and the search
                        ' moves past its --aqt.
                        i = i + 5
                    End If
                Else 'is a comment
                    'check to see if we are already inside another comment with this type of comment '
                    Dim cstart, cend As Integer
                    cstart = InStrRev(sqlline, "/*", i)
                    cend = InStrRev(sqlline, "*/", i)
                    If (cstart > 0 And (cstart > cend Or cend = 0)) Then
                        'it is enclosed '
                        i = ii
                    Else
                        If ii = 0 Then
                            sqlline = Microsoft.VisualBasic.Left(sqlline, i - 1)
                        Else
                            ' The comment and its line feed are cut out; i is not moved, because
                            ' the following text now starts at i.
                            sqlline = Microsoft.VisualBasic.Left(sqlline, i - 1) & Mid$(sqlline, ii + 1)
                        End If
                    End If
                End If
                ' Every tenth comment lets pending UI events run.
                If icnt Mod 10 = 0 Then Application.DoEvents()
            End If
        End While

        If Not db Is Nothing Then
            If db.aqt_type = "O" Then
                j = 1 'look for rem statements
                While j > 0 And Not abort
                    j = InStr(j, sqlline, "rem ", vbTextCompare)
                    If j > 0 Then
                        'check to see if this is the first thing on a line'
                        a = (j = 1)
                        If Not a Then
                            If Mid(sqlline, j - 1, 1) = vbLf Then a = True
                        End If
                        If a Then
                            ii = InStr(j, sqlline, vbLf)
                            If ii = 0 Then
                                sqlline = Microsoft.VisualBasic.Left(sqlline, j - 1)
                                j = 0
                            Else
                                ' j stays where it is after a line is removed, and the character
                                ' before j is still a line feed, so consecutive rem lines are
                                ' removed one after another.
                                sqlline = Microsoft.VisualBasic.Left(sqlline, j - 1) & Mid$(sqlline, ii + 1)
                            End If
                        Else
                            j = j + 1
                        End If
                    End If
                End While
            End If
        End If

        Return sqlline

    End Function

#End Region

    ''' <summary>
    ''' Writes the tree depth first, each node before its children, one line per node from
    ''' tv_export_node.
    ''' </summary>
    Sub tv_export(nd As TreeNode, fw As IO.StreamWriter)
        Dim s As String = tv_export_node(nd)
        fw.WriteLine(s)
        For Each tn As TreeNode In nd.Nodes
            tv_export(tn, fw)
        Next
    End Sub

    Function tv_export_node(nd As TreeNode) As String
        Dim tj As aqt_objtree
        Dim st As String = ""
        Dim s As String
        If nd.Tag IsNot Nothing Then
            If TypeOf nd.Tag Is aqt_objtree Then
                tj = nd.Tag
                st = tj.creator & ";" & tj.creatorid & ";" & tj.nodefilter
            Else
                st = nd.Tag.ToString
            End If
        End If
        ' Each line has the form FullPath;ImageKey;tag;, where an aqt_objtree tag expands to
        ' creator;creatorid;nodefilter and a missing tag leaves that field empty.
        s = nd.FullPath & ";" & nd.ImageKey & ";" & st & ";"
        Return s
    End Function

    ''' <summary>
    ''' Rebuilds the tree from a file written by tv_export: it clears the existing nodes, then
    ''' passes each line to tv_import_node.
    ''' </summary>
    Sub tv_import(tv As TreeView, filename As String)
        Dim line As String
        Dim str As IO.StreamReader = Nothing
        Try
            filename = format_filename(filename)
            str = New IO.StreamReader(filename)
            tv.Nodes.Clear()
            Do While Not str.EndOfStream
                line = str.ReadLine
                tv_import_node(tv, line)
            Loop
            ' An empty file leaves no nodes to expand; any read error is reported.
            If tv.Nodes.Count > 0 Then tv.Nodes(0).ExpandAll()
        Catch ex As Exception
            err_msg_simple("tv_import", ex, "")
        End Try
        ' The reader is closed after the Try block, so it is released whether or not reading
        ' failed.
        If str IsNot Nothing Then str.Close()
    End Sub

End Module
