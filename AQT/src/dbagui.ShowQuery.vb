Option Strict Off
Option Explicit On

''' <summary>
''' The query builder window: a query shown in it (setgui, from SQL or one statement of a union),
''' the table positions saved with the query (get_tabpos), the window's caption and menus, the
''' joins plane's selections, the hints of the grids and the default options.
''' </summary>
Partial Friend Class dbagui
    Inherits System.Windows.Forms.Form

    '--A line before the SQL for each table of each statement: "--tabpos statement:top:left:width:height"
    '--(in twips, as newtab reads them).
    Private Const TABPOS As String = "--tabpos "
    Private Const QBOPTIONS As String = "QBOptions"

#Region "Show a query"

    ''' <summary>
    ''' Shows the SQL in the builder: the table positions saved before it are taken off, the rest is
    ''' split on its unions and the first statement shown, then the tab tabnum. The window is set
    ''' up the first time.
    ''' </summary>
    Public Sub setgui(ByVal db As AQTDatabase, ByVal sql As String, Optional ByVal tabnum As Integer = 0)
        Dim pos As New Dictionary(Of Integer, String)
        Dim body As New List(Of String)
        Dim n As Integer
        Dim s As String
        On Error GoTo eh
        Me.db = db
        If Not db Is Nothing Then dbname = db.Name
        passed_sql = sql
        If MdiParent Is Nothing Then MdiParent = dbamdi
        If Qopt Is Nothing Then Form_Initialize_Renamed()
        If QBall Is Nothing Then
            QBall = New aqtQBall
            QBall.AddQB(QB)
            QBAll_current = 1
            build_grids()
            initialize_window()
        End If

        For Each ln As String In Split(Replace(sql, vbCr, ""), vbLf)
            If ln.StartsWith(TABPOS) Then
                s = Mid(ln, Len(TABPOS) + 1)
                n = CInt(Val(text_before(s, ":")))
                s = text_after(s, ":")
                If pos.ContainsKey(n) Then pos(n) = pos(n) & vbCrLf & s Else pos(n) = s
            Else
                body.Add(ln)
            End If
        Next

        gui_setting_up = True
        ClearTabsFromDisplay()
        QBall = New aqtQBall
        splitsql_union(Join(body.ToArray, vbCrLf), db, QBall, Qopt)
        If QBall.NumQBs = 0 Then QBall.AddQB(db, "", Qopt, "union", 0, 0, "")
        For Each n In pos.Keys
            QBall.SetTablePositions(CShort(n), pos(n))
        Next
        QBAll_current = 1
        setgui(GetQB(1))
        If tabnum > 0 And tabnum < sstab.TabCount Then sstab.SelectedIndex = tabnum

        ' What is shown now is the query as read.
        sql_modified = False
        query_sql = txtsql.Text
        set_caption()
        Exit Sub
eh:
        gui_setting_up = False
        err_msg_simple("setgui", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Shows one statement: a box for each of its tables (where get_tabpos left it), its
    ''' statement options, the grids of the tab on top and its SQL. A further statement of a union
    ''' that has no table yet asks for one.
    ''' </summary>
    Public Sub setgui(ByVal qb As aqtQB)
        Dim i As Short
        On Error GoTo eh
        gui_setting_up = True
        Me.QB = qb
        Me.QB.Qopt = Qopt

        queryinfo_line_coll = New Collection
        For Each ln As String In Split(qb.TablePositions, vbCrLf)
            queryinfo_line_coll.Add(ln)
        Next
        For Each qt As QTab In qb.QTabs
            i = CShort(i + 1)
            newtab(qt, db, i)
        Next
        queryinfo_line_coll = Nothing

        ' txttop first: a change of txtinitial (in build_options) also stores txttop's text.
        txttop.Text = qb.TopClauseText
        chktop.Checked = qb.UseTopClause
        For Each c As CheckBox In stmt_type_chkboxes
            If CStr(c.Tag) = qb.StmtType Then c.Checked = True
        Next
        txtselinto.Text = qb.IntoClause
        txtviewname.Text = qb.viewname
        chkviewcol.Checked = qb.sql_gen_viewcols
        chksumm.Checked = qb.GroupBy
        build_options()
        opt_chgtabs = True
        gui_setting_up = False

        If qb.QTabs.Count = 0 And QBall.NumQBs > 1 Then add_table("T", False)
        SSTab_SelectedIndexChanged(Nothing, Nothing)
        gensql(db)
        SetUnionButts(QBAll_current)
        num_tables_message()
        Exit Sub
eh:
        gui_setting_up = False
        err_msg_simple("setgui", Err.Description, "")
    End Sub

    ''' <summary>
    ''' The positions of the table boxes: of the statement shown, one "top:left:width:height" line
    ''' a table (current_only); else the lines saved before the query's SQL for every statement, or
    ''' "" when the options don't save positions.
    ''' </summary>
    Public Function get_tabpos(ByVal current_only As Boolean) As String
        Dim cur As String = ""
        Dim res As String = ""
        Dim i As Integer
        Dim g As dbaguitab
        On Error GoTo eh
        For Each qt As QTab In QB.QTabs
            i += 1
            If i > 1 Then cur &= vbCrLf
            g = qt.guitab
            If Not g Is Nothing Then cur &= g.Top * 15 & ":" & g.Left * 15 & ":" & g.Width * 15 & ":" & g.Height * 15
        Next
        If current_only Then Return cur
        If Not Qopt.savepos Then Return ""

        QBall.SetTablePositions(QBAll_current, cur)
        For n As Short = 1 To QBall.NumQBs
            If GetQB(n).TablePositions = "" Then Continue For
            For Each ln As String In Split(GetQB(n).TablePositions, vbCrLf)
                res &= TABPOS & n & ":" & ln & vbCrLf
            Next
        Next
        Return res
eh:
        Return ""
    End Function

    ''' <summary>"Build Query (n) - query* - database" on the window and its button.</summary>
    Public Sub set_caption()
        Dim caption As String
        Dim butt As String
        On Error Resume Next
        caption = "Build Query"
        If Not parent_window Is Nothing Then caption = "Build Expression"
        If dbagui_num > 0 Then caption = caption & " (" & CStr(dbagui_num + 1) & ")"
        butt = caption
        If Len(queryname) > 0 Then
            caption = caption & " - " & get_short_queryname(queryname)
            If sql_modified Then
                caption = caption & "*"
                butt = butt & "*"
            End If
        End If
        If Not db Is Nothing Then caption = caption & " - " & db.Name
        Me.Text = caption
        If Not sbutt Is Nothing Then
            sbutt.ToolTipText = caption
            My.Forms.dbamdi.set_button_caption(sbutt, butt)
        End If
        My.Forms.dbamdi.set_caption(db)
    End Sub

    Private Sub init_menu()
        On Error Resume Next
        init_menubar(MainMenu1)
        set_menu_image(menopen, "open")
        set_menu_image(mensave, "save")
        set_menu_image(mensaveas, "saveas")
        set_menu_image(menrun, "run")
        set_menu_image(menexport, "export")
        set_menu_image(mensql, "sql")
        set_menu_image(mencopyc, "copy")
        set_menu_image(menconn, "conn")
        set_menu_image(mentabadd, "newtab")
        set_menu_image(mentabrel, "newtabs")
        set_menu_image(mencache, "refresh")
        set_menu_image(menunion, "union")
        set_menu_image(menassist, "assistant")
        set_menu_image(menhelp, "help")
        set_menu_image(menclose, "close")
        set_button_image(comabort, "abort")
    End Sub

#End Region

#Region "Joins plane"

    ''' <summary>The boxes of the tables brought up to date: their captions and ticked columns.</summary>
    Public Sub build_guicols()
        On Error Resume Next
        For Each qt As QTab In QB.QTabs
            If Not qt.guitab Is Nothing Then
                qt.guitab.set_tabname(qt.formatted_name, qt.tabname_quoted, qt.Correl, Qopt.show_correl_first)
                qt.guitab.loadtxt(False)
            End If
        Next
        do_repaint()
    End Sub

    '--The columns of a join shown in the colours.
    Private Sub hightlight_join(ByVal j As QJoin, ByVal forecolor As Color, ByVal backcolor As Color)
        For Each jc As QJoinCol In j.JoinCols
            For Each tc As QTabCol In New QTabCol() {jc.TabCol1, jc.TabCol2}
                If Not tc Is Nothing AndAlso Not tc.txtbox Is Nothing Then
                    tc.txtbox.ForeColor = forecolor
                    tc.txtbox.BackColor = backcolor
                End If
            Next
        Next
    End Sub

    '--No column of the boxes shown as selected.
    Private Sub reset_selected_cols()
        For Each qt As QTab In QB.QTabs
            If qt.guitab Is Nothing Then Continue For
            For Each tc As QTabCol In qt.Cols
                If Not tc.txtbox Is Nothing Then
                    tc.txtbox.ResetForeColor()
                    tc.txtbox.ResetBackColor()
                End If
            Next
        Next
    End Sub

    ''' <summary>No join selected on the joins plane: its columns plain again, the tables' menu back.</summary>
    Public Sub reset_selected_join()
        On Error Resume Next
        reset_selected_cols()
        selectedjoin = Nothing
        pictgui.ContextMenuStrip = mentab
        menremem.Visible = False
        menjdelim.Visible = False
    End Sub

    '--A join dragged from a column and let go off any column is given up.
    Private Sub reset_doing_join()
        On Error Resume Next
        If Not sql_startjoin_txtbox Is Nothing Then
            sql_startjoin_txtbox.ResetBackColor()
            sql_startjoin_txtbox.ResetForeColor()
        End If
        If Not sql_startjoin_form Is Nothing Then sql_startjoin_form.Cursor = Cursors.Default
        sql_startjoin = Nothing
        sql_startjoin_txtbox = Nothing
        sql_startjoin_form = Nothing
    End Sub

    '--The tables grid above the joins grid, the two sharing the height of the tab.
    Private Sub resize_tablist()
        Dim h As Integer
        On Error Resume Next
        h = _sstab_TabPage1.ClientSize.Height - xgtabs.Top - Panel1.Height - frmjoin.Height - 47
        If h < 80 Then h = 80
        xgtabs.Height = CInt(h * 0.42)
        Panel1.Top = xgtabs.Top + xgtabs.Height + 6
        xgjoins.Top = Panel1.Top + Panel1.Height + 19
        Label2.Top = xgjoins.Top
        xgjoins.Height = h - xgtabs.Height
        frmjoin.Top = xgjoins.Top + xgjoins.Height + 6
    End Sub

#End Region

#Region "Messages"

    '--A column for the status line: table.column type description.
    Private Function set_col_msg(ByVal tc As QTabCol, ByVal sep As String) As String
        If tc Is Nothing Then Return ""
        Dim s As String = tc.Colname
        If Not tc.Tab Is Nothing Then s = tc.Tab.TabName & "." & s
        s = s & sep & tc.coltypefull
        If Trim(tc.coldesc) <> "" Then s = s & sep & tc.coldesc
        Return s
    End Function

    '--What a cell of the columns grid shows or does.
    Private Function get_cols_msg(ByVal col As Integer, ByVal row As Xceed.Grid.Row) As String
        Dim qc As QCol = Nothing
        If Not row Is Nothing AndAlso TypeOf row.Tag Is QCol Then qc = CType(row.Tag, QCol)
        Select Case col
            Case 1
                If Not qc Is Nothing Then Return set_col_msg(qc.TabCol, " ")
            Case 2
                If Not qc Is Nothing AndAlso Not qc.TabCol Is Nothing Then
                    Return qc.TabCol.Colname & vbCrLf & "Type: " & qc.TabCol.coltypefull & vbCrLf & qc.TabCol.coldesc
                End If
            Case 3
                If Not qc Is Nothing AndAlso Not qc.TabCol Is Nothing Then Return qc.TabCol.coldesc
            Case 4
                Return "Click to choose a function for the column"
            Case 5
                Return "Enter the name the column is shown with"
            Case 6
                Return "Left click to sort by the column or to sort by it later, right click to sort by it earlier or not at all"
            Case 7
                Return "Click to sort ascending or descending"
            Case 8
                Return "Left click to group by the column or to group by it later, right click to group by it earlier or not at all"
        End Select
        Return ""
    End Function

    '--What a cell of the where grid does; col 5 (none) the state of the conditions.
    Private Function get_where_msg(ByVal col As Integer, ByVal value As String) As String
        Dim nl, nr As Integer
        Select Case col
            Case 0
                If value <> "" Then Return "Click to change " & value & " to " & IIf(value = "AND", "OR", "AND")
            Case 1
                Return "Left click to add an opening bracket, right click to take one away"
            Case 2
                Return "Double click to modify: " & value
            Case 3
                Return "Left click to add a closing bracket, right click to take one away"
            Case 4
                Return "Tick to put the condition in the HAVING clause"
            Case 5
                For Each w As QWhere In QB.QWheres
                    nl += w.leftbrak
                    nr += w.rightbrak
                Next
                If nl <> nr Then Return "Warning: the brackets do not match (" & nl & " opening, " & nr & " closing)"
                If QB.QWheres.Count = 0 Then Return "Click New to add a search condition"
                Return "Click New to add a search condition, double click one to modify it"
            Case 6
                Return "Tick to leave the condition out of the query (it is kept as a comment)"
        End Select
        Return ""
    End Function

    '--In a summary query, the shown columns that neither have a function nor are grouped by.
    Private Sub check_summary()
        Dim s As String = ""
        For Each c As QCol In QB.QCols
            If c.ShowCol And c.GroupOrder = 0 And c.Func = "" And Not c.TabCol Is Nothing Then s = concat(s, c.colname, ", ")
        Next
        If s = "" Then Exit Sub
        s = "Warning: in a summary query each column must have a function or be grouped by: " & s
        If statmsg.Text <> s Then statmsg.Text = s
    End Sub

#End Region

#Region "Where and options"

    '--The current condition swapped with the one above (moveup) or below it.
    Private Sub where_move_old(ByVal moveup As Boolean)
        Dim towhere As QWhere
        Dim fromwhere As QWhere
        Dim iwr As Xceed.Grid.DataRow = Nothing
        Dim itemp As Integer

        If xgwhere.CurrentRow Is Nothing Then Exit Sub
        xg_MoveRow(xgwhere, moveup, "Seq", iwr)
        If iwr Is Nothing Then Exit Sub

        towhere = xgwhere.CurrentRow.Tag
        fromwhere = iwr.Tag
        itemp = towhere.whereorder
        towhere.whereorder = fromwhere.whereorder
        fromwhere.whereorder = itemp

        xgwhere_set_updown()
        txtwhere.Text = QB.GenWhereText(db, chkwnum.Checked, 0, "", opthaving(1).Checked)
        gensql(db)
    End Sub

    ''' <summary>The default options (as saved, else the builder's own) and the size of new table boxes.</summary>
    Private Sub load_options()
        On Error GoTo eh
        Qopt.LoadOptions(db)
        With Qopt
            .colnames_case = option_get("colnames_case", .colnames_case)
            .tabnames = option_get("tabnames", .tabnames)
            .keywords_case = option_get("keywords_case", .keywords_case)
            .inner_jtype = option_get("inner_jtype", .inner_jtype)
            .outer_jtype = option_get("outer_jtype", .outer_jtype)
            .tabb = option_get("tabb", .tabb)
            .onb = option_get("onb", .onb)
            .keyb = option_get("keyb", .keyb)
            .whereb = option_get("whereb", .whereb)
            .colb = option_get("colb", .colb)
            .qual = option_get("qual", .qual)
            .qualcase = option_get("qualcase", .qualcase)
            .ordnames = option_get("ordnames", .ordnames)
            .groupnames = option_get("groupnames", .groupnames)
            .selast = option_get("selast", .selast)
            .tabid_opt = option_get("tabid_opt", .tabid_opt)
            .tabid_numchars = option_get("tabid_numchars", .tabid_numchars)
            .tabid_numchars_end = option_get("tabid_numchars_end", .tabid_numchars_end)
            .tabid_numchars_off = option_get("tabid_numchars_off", .tabid_numchars_off)
            .tabid_numchars_end_off = option_get("tabid_numchars_end_off", .tabid_numchars_end_off)
            .savepos = option_get("savepos", .savepos)
            .newcols = option_get("newcols", .newcols)
            .sortcols = option_get("sortcols", .sortcols)
            .useAS = option_get("useAS", .useAS)
            .QualCol = option_get("QualCol", .QualCol)
            .format_case = option_get("format_case", .format_case)
            .show_correl_first = option_get("show_correl_first", .show_correl_first)
            .comma_before_colname = option_get("comma_before_colname", .comma_before_colname)
            .WithGenCols = option_get("WithGenCols", .WithGenCols)
        End With
        optsql_gui_width = option_get("TableWidth", 160)
        optsql_gui_height = option_get("TableHeight", 180)
        build_options()
        gensql(db)
        Exit Sub
eh:
        err_msg_simple("load_options", Err.Description, "")
    End Sub

    ''' <summary>The options as they are now become the defaults of every query builder.</summary>
    Private Sub save_options()
        On Error GoTo eh
        With Qopt
            option_put("colnames_case", .colnames_case)
            option_put("tabnames", .tabnames)
            option_put("keywords_case", .keywords_case)
            option_put("inner_jtype", .inner_jtype)
            option_put("outer_jtype", .outer_jtype)
            option_put("tabb", .tabb)
            option_put("onb", .onb)
            option_put("keyb", .keyb)
            option_put("whereb", .whereb)
            option_put("colb", .colb)
            option_put("qual", .qual)
            option_put("qualcase", .qualcase)
            option_put("ordnames", .ordnames)
            option_put("groupnames", .groupnames)
            option_put("selast", .selast)
            option_put("tabid_opt", .tabid_opt)
            option_put("tabid_numchars", .tabid_numchars)
            option_put("tabid_numchars_end", .tabid_numchars_end)
            option_put("tabid_numchars_off", .tabid_numchars_off)
            option_put("tabid_numchars_end_off", .tabid_numchars_end_off)
            option_put("savepos", .savepos)
            option_put("newcols", .newcols)
            option_put("sortcols", .sortcols)
            option_put("useAS", .useAS)
            option_put("QualCol", .QualCol)
            option_put("format_case", .format_case)
            option_put("show_correl_first", .show_correl_first)
            option_put("comma_before_colname", .comma_before_colname)
            option_put("WithGenCols", .WithGenCols)
        End With
        option_put("TableWidth", optsql_gui_width)
        option_put("TableHeight", optsql_gui_height)
        Exit Sub
eh:
        err_msg_simple("save_options", Err.Description, "")
    End Sub

    '--An option kept as a number (True as -1).
    Private Function option_get(ByVal key As String, ByVal default_value As Object) As Integer
        Return CInt(Val(Get_Setting(QBOPTIONS, key, CStr(CInt(default_value)))))
    End Function

    Private Sub option_put(ByVal key As String, ByVal v As Object)
        Save_Setting(QBOPTIONS, key, CStr(CInt(v)))
    End Sub

#End Region

End Class
