''' <summary>
''' The administration actions of the Database Explorer (the Create / Administer / DDL menus and the
''' admin toolbar): the actions, queries and DDL statements of a database's adm cfg file and of the
''' user's own file beside it, the SQL an action builds from its parameters, and the windows that
''' carry an action out.
''' An adm cfg file is read line by line; a line starting with a quote is a comment:
'''   action;id;object types (comma-separated);menu group;title;screen type;showif;image
'''   parm;text                 (a parameter of the action above, as admconfig writes it)
'''   query;number;SQL
'''   ddl;number;SQL
''' Line breaks and tabs inside SQL are kept as &lt;crlf&gt; and &lt;tab&gt;.
''' </summary>
Module sysadmin
    ''' <summary>A generated statement and the result of running it.</summary>
    Public Structure adm_sql_type
        Public sql As String
        Public result As String
        Public source_num1 As Integer ' the grid row (1-based) the statement came from
        Public source_num2 As Integer ' the grid column (1-based) the statement came from
    End Structure

    ''' <summary>Where generated DDL goes (ddl_options.output_type).</summary>
    Public Enum ddl_output_type
        window = 0
        singlefile = 1
        multfiles = 2
        disabled = 3
    End Enum

    ''' <summary>One entry of the list of things an object compare covers: the object, its
    ''' sub-objects ("sub") and its related objects ("rel").</summary>
    Public Class compare_obj_type
        Public title As String = ""
        Public type As String = ""
        Public obj As admobj
        Public Do_Compare As Boolean
        Public Compare_Result As String = ""
        Public Compare_OK As Boolean
    End Class

    Public adm_sql() As adm_sql_type
    Public adm_sql_size As Integer
    Public adm_sql_count As Integer
    Public abortddl As Boolean
    Public admmoncust_changed As Boolean
    Public passparm_db As AQTDatabase
    Public passparm_dbg As AQTDBGroup
    Public passparm_adm As admobj
    ' The compare result images (blank placeholders).
    Public BMnormal, BMnotok, BMnotcomp As System.Drawing.Bitmap

    Private Const CRLF_TOKEN As String = "<crlf>"
    Private Const TAB_TOKEN As String = "<tab>"

    Public Sub init_admin()
        BMnormal = New System.Drawing.Bitmap(16, 16)
        BMnotok = New System.Drawing.Bitmap(16, 16)
        BMnotcomp = New System.Drawing.Bitmap(16, 16)
        adm_sql_count = 0
        If adm_sql Is Nothing Then ReDim adm_sql(adm_sql_size)
    End Sub

#Region "cfg file"
    ''' <summary>
    ''' Reads an adm cfg file into the group's actions. The system file replaces what was there; the
    ''' user's file (is_user) adds its entries, an action or query of the same number taking the
    ''' place of the system one (which the action keeps as system_entry).
    ''' </summary>
    Public Sub load_admin_info(ByVal dbg As AQTDBGroup, ByVal fname As String, ByVal db As AQTDatabase, ByVal is_user As Boolean)
        Dim acts As AQTAdminActions = dbg.actions
        Dim lineno As Integer = 0
        Try
            If Not is_user Then
                acts.admactions.Clear()
                acts.admqueries.Clear()
                acts.admddls.Clear()
                acts.has_monitor = False
            End If
            acts.loaded_cfg = True
            If fname = "" OrElse Not fileexists(fname, False) Then Exit Sub
            Dim act As admactionobj = Nothing
            For Each l As String In read_file_lines(fname)
                lineno += 1
                If Trim(l) = "" Or Left(l, 1) = "'" Then Continue For
                Dim kw As String = "", rest As String = ""
                split_two(l, ";", kw, rest, False)
                Select Case LCase(Trim(kw))
                    Case "action"
                        Dim w() As String = Split(rest, ";")
                        ReDim Preserve w(6)
                        act = New admactionobj
                        act.actionno = CShort(Val(w(0)))
                        For Each t As String In Split(w(1), ",")
                            If Trim(t) <> "" Then act.objtypes.Add(Trim(t))
                        Next
                        act.menu_group = Trim(w(2))
                        act.title = w(3)
                        act.actiontype = Trim(w(4))
                        act.ShowIf = Trim(w(5))
                        act.image = Trim(w(6))
                        act.user_entry = is_user
                        If act.menu_group = "mon" Or act.actiontype = "mon" Then acts.has_monitor = True
                        Dim old As admactionobj = adm_get_action(dbg, act.actionno)
                        If old IsNot Nothing Then
                            act.system_entry = IIf(old.user_entry, old.system_entry, old)
                            acts.RemoveAction(old)
                        End If
                        acts.admactions.Add(act)
                    Case "parm"
                        If act IsNot Nothing Then act.ActionParms.Add(adm_unreplace_ctl_chars(rest))
                    Case "query"
                        Dim no As String = "", sql As String = ""
                        split_two(rest, ";", no, sql, True)
                        Dim q As New admqueryobj
                        q.queryno = CShort(Val(no))
                        q.sql = adm_unreplace_ctl_chars(sql)
                        q.numparms = count_char(q.sql, "?")
                        q.userentry = is_user
                        Dim oldq As admqueryobj = adm_get_query(dbg, q.queryno, is_user)
                        If oldq IsNot Nothing Then acts.RemoveQuery(oldq)
                        acts.admqueries.Add(q)
                    Case "ddl"
                        Dim no As String = "", sql As String = ""
                        split_two(rest, ";", no, sql, True)
                        Dim d As New admddlobj
                        d.ddlno = CShort(Val(no))
                        d.sql = adm_unreplace_ctl_chars(sql)
                        acts.admddls.Add(d)
                End Select
            Next
        Catch ex As Exception
            err_msg("Error while loading admin info in file " & fname & " (line number " & lineno & "): " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the actions to an adm cfg file: the user's entries (user_only) or the system ones,
    ''' with the queries and DDL statements when asked.
    ''' </summary>
    Public Sub write_admin_info(ByVal acts As AQTAdminActions, ByVal fname As String, ByVal user_only As Boolean, ByVal with_queries As Boolean, ByVal with_ddl As Boolean)
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("' " & IIf(user_only, "User", "System") & " administration configuration written " & Now)
        For Each a As admactionobj In acts.admactions
            If a.user_entry <> user_only Then Continue For
            sb.AppendLine("action;" & a.actionno & ";" & delimited_list_obj(a.objtypes, ",", False) & ";" & a.menu_group & ";" & a.title & ";" & a.actiontype & ";" & a.ShowIf & ";" & a.image)
            For Each p As String In a.ActionParms
                sb.AppendLine("parm;" & adm_replace_ctl_chars(p))
            Next
        Next
        If with_queries Then
            For Each q As admqueryobj In acts.admqueries
                If q.userentry = user_only And q.sql <> "" Then sb.AppendLine("query;" & q.queryno & ";" & adm_replace_ctl_chars(q.sql))
            Next
        End If
        If with_ddl And Not user_only Then
            For Each d As admddlobj In acts.admddls
                sb.AppendLine("ddl;" & d.ddlno & ";" & adm_replace_ctl_chars(d.sql))
            Next
        End If
        Dim msg As String = save_file(fname, sb.ToString, False)
        If msg <> "" Then err_msg(msg)
    End Sub

    Private Function adm_replace_ctl_chars(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return Replace(Replace(Replace(s, vbCrLf, CRLF_TOKEN), vbLf, CRLF_TOKEN), vbTab, TAB_TOKEN)
    End Function

    ''' <summary>Turns the line break and tab tokens of cfg text back into the characters.</summary>
    Public Function adm_unreplace_ctl_chars(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return Replace(Replace(s, CRLF_TOKEN, vbCrLf, 1, -1, CompareMethod.Text), TAB_TOKEN, vbTab, 1, -1, CompareMethod.Text)
    End Function

    ''' <summary>Text from the licence service or a cfg file, ready to show.</summary>
    Public Function replace_adm_strings(ByVal s As String) As String
        Return adm_unreplace_ctl_chars(Replace(s, "\n", vbCrLf))
    End Function
#End Region

#Region "actions"
    Public Function adm_get_action(ByVal dbg As AQTDBGroup, ByVal actionno As Integer) As admactionobj
        If dbg Is Nothing OrElse dbg.actions Is Nothing Then Return Nothing
        For Each a As admactionobj In dbg.actions.admactions
            If a.actionno = actionno Then Return a
        Next
        Return Nothing
    End Function

    Public Function adm_get_new_action_no(ByVal dbg As AQTDBGroup) As Short
        Dim n As Short = 0
        For Each a As admactionobj In dbg.actions.admactions
            If a.actionno > n Then n = a.actionno
        Next
        Return n + 1
    End Function

    ''' <summary>The value of an action parameter "name=value" ("" when absent), without brackets.</summary>
    Public Function adm_get_one_parm_obj(ByVal act As admactionobj, ByVal name As String) As String
        If act Is Nothing Then Return ""
        For Each p As String In act.ActionParms
            Dim n As String = "", v As String = ""
            split_two(p, "=", n, v, True)
            If StrComp(n, name, CompareMethod.Text) = 0 Then Return removebrak(v)
        Next
        Return ""
    End Function

    Private Function adm_action_has_type(ByVal act As admactionobj, ByVal objtype As String) As Boolean
        For Each t As String In act.objtypes
            If StrComp(t, objtype, CompareMethod.Text) = 0 Or t = "*" Then Return True
        Next
        Return False
    End Function

    ''' <summary>The number of the action that defines an object type (0 when there is none).</summary>
    Public Function adm_get_action_for_obj(ByVal db As AQTDatabase, ByVal dbg As AQTDBGroup, ByVal objname As String) As Short
        Dim found As admactionobj = Nothing
        ' The object's own entry (objname=), a user's before the cfg's; else an action on it.
        For Each a As admactionobj In dbg.actions.admactions
            If StrComp(adm_get_one_parm_obj(a, "objname"), objname, CompareMethod.Text) = 0 Then
                If found Is Nothing OrElse a.user_entry Then found = a
            End If
        Next
        If found IsNot Nothing Then Return found.actionno
        For Each a As admactionobj In dbg.actions.admactions
            If StrComp(adm_get_one_parm_obj(a, "obj"), objname, CompareMethod.Text) = 0 Then Return a.actionno
            If found Is Nothing AndAlso adm_action_has_type(a, objname) AndAlso (a.menu_group = "prop" Or a.menu_group = "comp") Then found = a
        Next
        If found IsNot Nothing Then Return found.actionno
        Return 0
    End Function

    ''' <summary>The titled actions of an object type whose ShowIf holds for the database.</summary>
    Public Sub get_actions_for_obj(ByVal db As AQTDatabase, ByVal objtype As String, ByRef acts As Collection)
        If acts Is Nothing Then acts = New Collection
        For Each a As admactionobj In db.db_group.actions.admactions
            If a.title <> "" AndAlso adm_action_has_type(a, objtype) AndAlso (a.ShowIf = "" OrElse adm_showif(db, a.ShowIf)) Then acts.Add(a)
        Next
    End Sub

    ''' <summary>The actions of the "new" menu group, for every object type.</summary>
    Public Sub get_actions_new(ByVal db As AQTDatabase, ByRef acts As Collection)
        If acts Is Nothing Then acts = New Collection
        For Each a As admactionobj In db.db_group.actions.admactions
            If a.title <> "" And a.menu_group = "new" Then acts.Add(a)
        Next
    End Sub

    ''' <summary>The actions that generate the DDL of every object of a kind.</summary>
    Public Function get_actions_ddl_all(ByVal db As AQTDatabase) As Collection
        Dim acts As New Collection
        For Each a As admactionobj In db.db_group.actions.admactions
            If a.title <> "" And a.menu_group = "ddl_all" AndAlso (a.ShowIf = "" OrElse adm_showif(db, a.ShowIf)) Then acts.Add(a)
        Next
        Return acts
    End Function

    ''' <summary>The image key of an action: its own, else one for its menu group.</summary>
    Public Function admin_get_image(ByVal act As admactionobj) As String
        If act.image <> "" Then Return act.image
        Select Case act.menu_group
            Case "new" : Return "new"
            Case "drop" : Return "delete"
            Case "ddl", "ddl_all" : Return "ddl"
            Case "auth" : Return "auth"
            Case "comp" : Return "compare"
            Case Else : Return "properties"
        End Select
    End Function

    ''' <summary>Sets the object types of an action from a comma-separated list.</summary>
    Public Sub set_admin_action_objtype(ByVal acts As AQTAdminActions, ByVal act As admactionobj, ByVal types As String)
        act.objtypes.Clear()
        For Each t As String In Split(types, ",")
            If Trim(t) <> "" Then act.objtypes.Add(Trim(t))
        Next
    End Sub

    Public Sub adm_copy_action_obj(ByVal fromact As admactionobj, ByVal toact As admactionobj)
        toact.objtypes = New Collection
        For Each t As String In fromact.objtypes
            toact.objtypes.Add(t)
        Next
        toact.title = fromact.title
        toact.actiontype = fromact.actiontype
        toact.menu_group = fromact.menu_group
        toact.ShowIf = fromact.ShowIf
        toact.image = fromact.image
        toact.ActionParms = New Collection
        For Each p As String In fromact.ActionParms
            toact.ActionParms.Add(p)
        Next
    End Sub

    ''' <summary>True when two actions are the same (with compare_number, their numbers too).</summary>
    Public Function adm_compare_action_obj(ByVal a As admactionobj, ByVal b As admactionobj, ByVal compare_number As Boolean) As Boolean
        If a Is Nothing Or b Is Nothing Then Return a Is b
        If compare_number And a.actionno <> b.actionno Then Return False
        If a.title <> b.title Or a.actiontype <> b.actiontype Or a.menu_group <> b.menu_group Or a.ShowIf <> b.ShowIf Or a.image <> b.image Then Return False
        If delimited_list_obj(a.objtypes, ",", False) <> delimited_list_obj(b.objtypes, ",", False) Then Return False
        If a.ActionParms.Count <> b.ActionParms.Count Then Return False
        For i As Integer = 1 To a.ActionParms.Count
            If a.ActionParms(i) <> b.ActionParms(i) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' A parameter as an action entry: its 22 fields in brackets, in the order of admconfig's
    ''' column grid; a field holding a comma or a bracket is put in double quotes.
    ''' </summary>
    Public Function adm_save_parm(ByVal parmname As String, ByVal id As String, ByVal source As String, ByVal parmtype As String, ByVal datavals As String, ByVal defaultval As String,
                                  ByVal mand As Boolean, ByVal readonly_parm As Boolean, ByVal datatype As String, ByVal sectionno As String, ByVal desc As String, ByVal format_parm As String,
                                  ByVal alter_sql As String, ByVal showparm As String, ByVal special_type As String, ByVal showif As String, ByVal enabled As String, ByVal alt_enabled As String,
                                  ByVal do_compare As String, ByVal warn As String, ByVal crit As String, ByVal saveparm As Boolean) As String
        Dim f() As Object = {parmname, id, source, parmtype, datavals, defaultval, set_yn(mand), set_yn(readonly_parm), datatype, sectionno, desc, format_parm,
                             alter_sql, showparm, special_type, showif, enabled, alt_enabled, do_compare, warn, crit, set_yn(saveparm)}
        Dim s As String = ""
        For i As Integer = 0 To f.Length - 1
            Dim v As String = IIf(f(i) Is Nothing, "", CStr(f(i)))
            If v.IndexOfAny(",()".ToCharArray()) >= 0 Then v = """" & v & """"
            s &= IIf(i > 0, ",", "") & v
        Next
        Return "(" & s & ")"
    End Function
#End Region

#Region "queries"
    ''' <summary>The query of a number: the user's own entry (user) or the system one.</summary>
    Public Function adm_get_query(ByVal dbg As AQTDBGroup, ByVal queryno As Integer, ByVal user As Boolean) As admqueryobj
        For Each q As admqueryobj In dbg.actions.admqueries
            If q.queryno = queryno And q.userentry = user Then Return q
        Next
        Return Nothing
    End Function

    Public Function adm_get_query_text(ByVal dbg As AQTDBGroup, ByVal queryno As Integer, ByVal user As Boolean) As String
        Dim q As admqueryobj = adm_get_query(dbg, queryno, user)
        If q Is Nothing Then Return ""
        Return q.sql
    End Function

    ''' <summary>
    ''' The SQL of a query reference: a number gives that query's text (the user's version when it
    ''' has one), anything else is taken as SQL.
    ''' </summary>
    Public Function adm_get_sql2(ByVal db As AQTDatabase, ByVal query As String) As String
        If Not IsNumeric(Trim(query)) Then Return query
        Dim s As String = adm_get_query_text(db.db_group, CInt(query), True)
        If s = "" Then s = adm_get_query_text(db.db_group, CInt(query), False)
        Return s
    End Function

    ''' <summary>
    ''' The skeleton SQL of an action: a number refers to a DDL statement of the cfg file, anything
    ''' else is the skeleton itself.
    ''' </summary>
    Public Function adm_get_sql_obj(ByVal dbg As AQTDBGroup, ByVal sql As String, ByVal adm As admobj) As String
        If Not IsNumeric(Trim(sql)) Then Return adm_unreplace_ctl_chars(sql)
        For Each d As admddlobj In dbg.actions.admddls
            If d.ddlno = CInt(sql) Then Return adm_unreplace_ctl_chars(d.sql)
        Next
        Return ""
    End Function
#End Region

#Region "SQL generation"
    ''' <summary>
    ''' Fills a skeleton: each &lt;name&gt; becomes the value of the parameter of that name, or, when
    ''' a result row is given, the value of its column of that name (or number). A name that nothing
    ''' matches is left as it is. missing is set when a parameter named has no value; anyvalue when
    ''' one has.
    ''' </summary>
    Public Function adm_gen_sql_obj(ByVal db As AQTDatabase, ByVal skel As String, ByVal adm As admobj, ByRef missing As Boolean, ByRef anyvalue As Boolean,
                                    Optional ByVal flags As Integer = 0, Optional ByVal unused1 As Object = Nothing, Optional ByVal unused2 As Object = Nothing,
                                    Optional ByVal quote_values As Boolean = False, Optional ByVal unused3 As Boolean = False, Optional ByVal startrow As Integer = 1,
                                    Optional ByVal row_values() As String = Nothing, Optional ByVal columns() As String = Nothing, Optional ByVal result_columns As Integer = 0) As String
        If skel Is Nothing Then Return ""
        Dim res As New System.Text.StringBuilder
        Dim pos As Integer = 1
        Do
            Dim p1 As Integer = InStr(pos, skel, "<")
            Dim p2 As Integer = IIf(p1 > 0, InStr(p1 + 1, skel, ">"), 0)
            If p1 = 0 Or p2 = 0 Then res.Append(Mid(skel, pos)) : Exit Do
            res.Append(Mid(skel, pos, p1 - pos))
            Dim name As String = Mid(skel, p1 + 1, p2 - p1 - 1)
            Dim found As Boolean = False
            Dim v As String = adm_lookup_value(name, adm, row_values, columns, result_columns, found)
            If found Then
                If v = "" Then missing = True Else anyvalue = True
                If quote_values Then
                    v = "'" & Replace(v, "'", "''") & "'"
                ElseIf p1 > 1 AndAlso Mid(skel, p1 - 1, 1) = "'" AndAlso Mid(skel, p2 + 1, 1) = "'" Then
                    v = Replace(v, "'", "''") ' a value inside a string literal of the skeleton
                End If
                res.Append(v)
            Else
                res.Append("<" & name & ">")
            End If
            pos = p2 + 1
        Loop
        Return res.ToString
    End Function

    Private Function adm_lookup_value(ByVal name As String, ByVal adm As admobj, ByVal row_values() As String, ByVal columns() As String, ByVal result_columns As Integer, ByRef found As Boolean) As String
        found = True
        If row_values IsNot Nothing Then
            If IsNumeric(name) AndAlso CInt(name) >= 1 AndAlso CInt(name) <= UBound(row_values) Then Return row_values(CInt(name))
            If columns IsNot Nothing Then
                For i As Integer = 1 To Math.Min(result_columns, UBound(columns))
                    If StrComp(columns(i), name, CompareMethod.Text) = 0 Then Return row_values(i)
                Next
            End If
        End If
        If adm IsNot Nothing Then
            For Each p As admparm In adm.Parameters
                If StrComp(p.parmname, name, CompareMethod.Text) = 0 Then Return IIf(p.Value Is Nothing, "", CStr(p.Value))
            Next
            Select Case LCase(name)
                Case "schema", "creator" : Return adm.Schema
                Case "name", "tname" : Return adm.Tname
                Case "fullname" : Return adm.fullname
            End Select
        End If
        found = False
        Return ""
    End Function

    ''' <summary>
    ''' True when a ShowIf condition holds for the database. Empty holds; "!" negates; "Vn" holds
    ''' from major version n on; eq/ne/gt/ge/lt/le(a,b) and in(a,b,c...) compare their arguments
    ''' after &lt;name&gt; substitution (parameters of adm, and version, dbms, user, type of the
    ''' database); "a|b" holds when either does; any other word holds when the DBMS name or the
    ''' database type contains it.
    ''' </summary>
    Public Function adm_showif(ByVal db As AQTDatabase, ByVal cond As String, Optional ByVal adm As admobj = Nothing) As Boolean
        cond = Trim(cond)
        If cond = "" Then Return True
        If db Is Nothing Then Return False
        If InStr(cond, "|") > 0 And InStr(cond, "(") = 0 Then
            For Each c As String In Split(cond, "|")
                If adm_showif(db, c, adm) Then Return True
            Next
            Return False
        End If
        If Left(cond, 1) = "!" Then Return Not adm_showif(db, Mid(cond, 2), adm)
        Dim p As Integer = InStr(cond, "(")
        If p > 1 And Right(cond, 1) = ")" Then
            Dim fn As String = LCase(Trim(Left(cond, p - 1)))
            Dim args As New List(Of String)
            For Each a As String In splitup_line_coll(Mid(cond, p + 1, Len(cond) - p - 1), ",", True, True, True)
                args.Add(adm_showif_value(db, a, adm))
            Next
            If args.Count < 2 Then Return False
            Dim c As Integer
            If IsNumeric(args(0)) And IsNumeric(args(1)) Then
                c = Math.Sign(Val(args(0)) - Val(args(1)))
            Else
                c = Math.Sign(StrComp(args(0), args(1), CompareMethod.Text))
            End If
            Select Case fn
                Case "eq" : Return c = 0
                Case "ne" : Return c <> 0
                Case "gt" : Return c > 0
                Case "ge" : Return c >= 0
                Case "lt" : Return c < 0
                Case "le" : Return c <= 0
                Case "in" : Return args.Skip(1).Any(Function(x) StrComp(x, args(0), CompareMethod.Text) = 0)
                Case Else : Return False
            End Select
        End If
        If cond Like "[Vv]#*" AndAlso IsNumeric(Mid(cond, 2)) Then Return Val(db.dbms_ver) >= Val(Mid(cond, 2))
        Return InStr(db.dbms_name, cond, CompareMethod.Text) > 0 Or StrComp(db.aqt_type, cond, CompareMethod.Text) = 0
    End Function

    Private Function adm_showif_value(ByVal db As AQTDatabase, ByVal a As String, ByVal adm As admobj) As String
        a = removechar(Trim(a), """")
        If Left(a, 1) <> "<" Or Right(a, 1) <> ">" Then Return a
        Dim name As String = LCase(Mid(a, 2, Len(a) - 2))
        Select Case name
            Case "version", "ver" : Return CStr(Val(db.dbms_ver))
            Case "dbms" : Return db.dbms_name
            Case "user" : Return db.dbms_user
            Case "type" : Return db.aqt_type
        End Select
        Dim found As Boolean
        Return adm_lookup_value(name, adm, Nothing, Nothing, 0, found)
    End Function

    ''' <summary>A value in a parameter's format: "upper", "lower", "trim" or "quote".</summary>
    Public Function adm_format_value_obj(ByVal db As AQTDatabase, ByVal value As String, ByVal fmt As String, ByVal adm As admobj) As String
        Select Case LCase(Trim(fmt))
            Case "upper", "u" : Return UCase(value)
            Case "lower", "l" : Return LCase(value)
            Case "trim" : Return Trim(value)
            Case "quote", "q" : Return "'" & Replace(value, "'", "''") & "'"
            Case Else : Return value
        End Select
    End Function

    Private Sub adm_add_sql(ByVal sql As String, ByVal n1 As Integer, ByVal n2 As Integer)
        adm_sql_count += 1
        If adm_sql Is Nothing OrElse adm_sql_count > UBound(adm_sql) Then ReDim Preserve adm_sql(adm_sql_count + 50)
        adm_sql(adm_sql_count).sql = sql
        adm_sql(adm_sql_count).result = ""
        adm_sql(adm_sql_count).source_num1 = n1
        adm_sql(adm_sql_count).source_num2 = n2
    End Sub

    ''' <summary>The generated statements as a script, up to the first failed one with stop_at_error.</summary>
    Public Function adm_sql_from_array(ByVal db As AQTDatabase, ByVal stop_at_error As Boolean) As String
        Dim semi As String = opt.semidelim(db)
        Dim s As New System.Text.StringBuilder
        For i As Integer = 1 To adm_sql_count
            If stop_at_error And adm_sql(i).result <> "" And adm_sql(i).result <> "OK" Then Exit For
            s.Append(adm_sql(i).sql).Append(semi).Append(vbCrLf)
        Next
        Return s.ToString
    End Function
#End Region

#Region "passed parameters and object parameters"
    ''' <summary>The object an action is started on, in the slots adm_get_passparms reads.</summary>
    Public Sub adm_set_passparms(ByRef parms() As String, Optional ByVal creator As String = "", Optional ByVal tname As String = "", Optional ByVal fullname As String = "",
                                 Optional ByVal creator_id As String = "", Optional ByVal tname_id As String = "", Optional ByVal sql As String = "",
                                 Optional ByVal switchdb As String = "", Optional ByVal tname_id2 As String = "")
        If parms Is Nothing OrElse UBound(parms) < 8 Then ReDim Preserve parms(10)
        parms(1) = creator : parms(2) = tname : parms(3) = fullname
        parms(4) = creator_id : parms(5) = tname_id : parms(6) = sql
        parms(7) = switchdb : parms(8) = tname_id2
    End Sub

    ''' <summary>Puts the passed object into the object's passed values and its parameters.</summary>
    Public Sub adm_get_passparms(ByVal adm As admobj, ByVal parms() As String, ByVal right_grid As Object)
        If parms Is Nothing OrElse UBound(parms) < 8 Then Exit Sub
        For i As Short = 1 To CShort(UBound(parms))
            adm(i) = parms(i)
        Next
        adm_set_object_parms_obj(adm, parms(1), parms(2), parms(3), parms(4), parms(5), parms(6), parms(7), parms(8))
    End Sub

    ''' <summary>
    ''' Sets the schema, name and full name of the object an action works on, and the values of its
    ''' parameters of special type schema ("s"), name ("n") and parent ("p").
    ''' </summary>
    Public Sub adm_set_object_parms_obj(ByVal adm As admobj, ByVal creator As String, ByVal tname As String, ByVal fullname As String, ByVal creator_id As String,
                                        ByVal tname_id As String, ByVal sql As String, ByVal switchdb As String, ByVal tname_id2 As String)
        If adm Is Nothing Then Exit Sub
        adm.Schema = creator
        adm.Tname = tname
        adm.fullname = fullname
        For Each p As admparm In adm.Parameters
            Select Case p.Special_Type
                Case "s" : p.Value = creator
                Case "n" : p.Value = tname
                Case "p" : p.Value = fullname
            End Select
        Next
    End Sub

    ''' <summary>The number of the parameter of an object with the name of another's parameter id.</summary>
    Public Function adm_get_parm_from_name_obj(ByVal adm As admobj, ByVal id As String, ByVal defaultno As Integer) As Integer
        Dim i As Integer = 0
        For Each p As admparm In adm.Parameters
            i += 1
            If StrComp(p.id, id, CompareMethod.Text) = 0 Then Return i
        Next
        Return 0
    End Function

    ''' <summary>"Tables" for "table", "Indexes" for "index".</summary>
    Public Function adm_get_object_title_plural(ByVal s As String) As String
        If s = "" Then Return s
        Select Case LCase(Right(s, 1))
            Case "s", "x", "h" : Return s & "es"
            Case "y" : If InStr("aeiou", LCase(Mid(s, Len(s) - 1, 1))) = 0 Then Return Left(s, Len(s) - 1) & "ies"
        End Select
        Return s & "s"
    End Function
#End Region

#Region "windows"
    ''' <summary>Opens the window of an action's mode on the passed object.</summary>
    Public Sub admin_show_object(ByVal dbg As AQTDBGroup, ByVal db As AQTDatabase, ByVal parms() As String, ByVal actno As Short, ByVal mode As String,
                                 Optional ByVal obtype As String = "", Optional ByVal selected_item As Collection = Nothing, Optional ByVal auth_mode As Boolean = False,
                                 Optional ByVal f As dbatab = Nothing, Optional ByVal rightgrid As Boolean = False)
        Try
            Select Case LCase(mode)
                Case "auth"
                    Dim frm As New admauth
                    frm.setvars(db, actno, parms, f, obtype, rightgrid)
                Case "mult", "index", "pk", "fk"
                    Dim frm As New admmult
                    frm.setvars(db, actno, parms, obtype, auth_mode, Nothing, If(f Is Nothing, "", f.txtfilter.Text), "False", "False", selected_item, rightgrid)
                    frm.Show()
                Case "comp"
                    Dim frm As New admcompare
                    If frm.setvars(db, actno, parms, "", rightgrid) Then frm.Show()
                Case "mon"
                    Dim frm As New admmon
                    frm.setvars(db, actno, parms)
                    frm.Show()
                Case "tab"
                    Dim frm As New admtab
                    frm.setvars(db, actno, parms, obtype, rightgrid)
                Case Else
                    Dim frm As New admsing
                    frm.setvars(db, actno, parms, obtype, mode, rightgrid)
            End Select
        Catch ex As Exception
            err_msg_simple("admin_show_object", ex.Message, "")
        End Try
    End Sub
#End Region

#Region "grids"
    ''' <summary>
    ''' One column per parameter of the object (parameter i in column i-1): check parameters as
    ''' check boxes, the rest as text, read-only unless the mode edits them.
    ''' </summary>
    Public Sub adm_setup_grid_mult_xg(ByVal db As AQTDatabase, ByVal xg As Xceed.Grid.GridControl, ByVal adm As admobj, ByVal modeindex As Integer,
                                      ByVal stat As ToolStripStatusLabel, ByVal ca As Button, ByVal editable As Boolean, ByVal showall As Boolean,
                                      Optional ByVal unused1 As Object = Nothing, Optional ByVal unused2 As Boolean = False, Optional ByVal unused3 As Boolean = False)
        xg.DataRows.Clear()
        xg.Columns.Clear()
        Dim i As Integer = 0
        For Each p As admparm In adm.Parameters
            i += 1
            ' A check parameter, and a first one with no source (the select column), are check boxes.
            Dim t As Type = IIf(p.ParmType = "c" Or (i = 1 And p.source = ""), GetType(Boolean), GetType(String))
            Dim col As New Xceed.Grid.Column("p" & i, t)
            col.Title = IIf(p.Desc <> "", p.Desc, p.parmname)
            col.Tag = p
            col.Visible = showall OrElse p.showif = "" OrElse adm_showif(db, p.showif, adm)
            col.ReadOnly = Not editable Or (i > 1 And p.ReadOnly_Renamed)
            xg.Columns.Add(col)
        Next
    End Sub

    ''' <summary>
    ''' Fills the grid from the object's first query: one row per result row, each column the value
    ''' of its parameter's source for that row. Rows of the selected items are ticked.
    ''' </summary>
    Public Sub adm_populate_grid_mult_xg(ByVal db As AQTDatabase, ByVal xg As Xceed.Grid.GridControl, ByVal adm As admobj, ByVal selected_items As Collection,
                                         ByVal stat As ToolStripStatusLabel, ByVal ca As Button, ByVal append As Boolean, ByVal filter As String, ByVal query As String,
                                         Optional ByVal b1 As Boolean = False, Optional ByVal b2 As Boolean = True, Optional ByVal s1 As String = "", Optional ByVal b3 As Boolean = False,
                                         Optional ByVal o1 As Object = Nothing, Optional ByVal b4 As Boolean = True, Optional ByVal o2 As Object = Nothing, Optional ByVal b5 As Boolean = False)
        If Not append Then xg.DataRows.Clear()
        Dim sql As String = query
        If sql = "" And adm.queries.Count > 0 Then sql = adm.queries.Item(1).get_sql(db, db.db_group)
        If sql = "" Then Exit Sub
        adm_fill_rows(db, xg, adm, sql, stat, ca, filter, selected_items, False)
    End Sub

    Private Sub adm_fill_rows(ByVal db As AQTDatabase, ByVal xg As Xceed.Grid.GridControl, ByVal adm As admobj, ByVal sql As String, ByVal stat As ToolStripStatusLabel,
                              ByVal ca As Button, ByVal filter As String, ByVal selected_items As Collection, ByVal set_baseline As Boolean)
        Dim m1, m2 As Boolean
        If adm.queries.Count > 0 Then
            Dim q As admquery = adm.queries.Item(1)
            For i As Short = 1 To 4
                If q(i) <> "" Then sql_parms_value(i) = adm_gen_sql_obj(db, q(i), adm, m1, m2)
            Next
        End If
        Dim numrows As Integer, numcols As Short, procok As Boolean, qcols As Collection = Nothing, emsg As String = ""
        Dim rows As Collection = disp_colinfo_collection(db, sql, stat, ca, numrows, numcols, procok, True, qcols, emsg)
        If Not procok Then
            If stat IsNot Nothing Then stat.Text = emsg
            Exit Sub
        End If
        Dim colnames(numcols) As String
        For c As Integer = 1 To numcols
            colnames(c) = CType(qcols(c), aqtdbinterface.aqtcolinfo).colname
        Next
        For Each r As Collection In rows
            Dim vals(numcols) As String
            For c As Integer = 1 To numcols
                vals(c) = If(r(c), "")
            Next
            If filter <> "" AndAlso Not matches_filter(filter, vals(1)) Then Continue For
            Dim dr As Xceed.Grid.DataRow = xg.DataRows.AddNew()
            Dim i As Integer = 0
            For Each p As admparm In adm.Parameters
                i += 1
                If i - 1 >= dr.Cells.Count Then Exit For
                Dim isbool As Boolean = dr.Cells(i - 1).ParentColumn.DataType Is GetType(Boolean)
                If isbool And p.source = "" Then
                    ' The select column: ticked for the items selected in the calling window.
                    dr.Cells(i - 1).Value = selected_items IsNot Nothing AndAlso collection_contains_value(selected_items, vals(1))
                Else
                    Dim v As String = adm_gen_sql_obj(db, p.source, adm, m1, m2, 0, Nothing, Nothing, False, False, 1, vals, colnames, numcols)
                    If isbool Then dr.Cells(i - 1).Value = is_yes(v) Else dr.Cells(i - 1).Value = v
                End If
                ' The value as read, which changes are measured against.
                If set_baseline Then dr.Cells(i - 1).Tag = dr.Cells(i - 1).Value
            Next
            dr.EndEdit()
        Next
        If stat IsNot Nothing Then stat.Text = format_word("row", xg.DataRows.Count, True) & " loaded"
    End Sub

    ''' <summary>The authorities grid: the object query's rows with the parameters' values.</summary>
    Public Sub adm_populate_grid_auth_xg(ByVal db As AQTDatabase, ByVal xg As Xceed.Grid.GridControl, ByRef sqlstring As String, ByVal adm As admobj,
                                         ByVal stat As ToolStripStatusLabel, ByVal ca As Button, ByVal append As Boolean, ByVal filter As String)
        If adm.queries.Count = 0 Then Exit Sub
        sqlstring = adm.queries.Item(1).get_sql(db, db.db_group)
        If Not append Then xg.DataRows.Clear()
        adm_fill_rows(db, xg, adm, sqlstring, stat, ca, filter, Nothing, True)
    End Sub

    ''' <summary>
    ''' Adds a row for each user or group the query lists that the grid does not show yet, its name in the first
    ''' column; the rows there (the authorities read) stay. With replace the grid is emptied first.
    ''' </summary>
    Public Sub adm_populate_users_xg(ByVal db As AQTDatabase, ByVal xg As Xceed.Grid.GridControl, ByVal sql As String, ByVal adm As admobj,
                                     ByVal stat As ToolStripStatusLabel, ByVal ca As Button, ByVal replace As Boolean)
        If replace Then xg.DataRows.Clear()
        Dim procok As Boolean
        For Each u As String In get_data_into_collection(db, sql, 0, stat, ca, procok)
            If xg.DataRows.Cast(Of Xceed.Grid.DataRow).Any(Function(r) CStr(r.Cells(0).Value) = u) Then Continue For
            Dim dr As Xceed.Grid.DataRow = xg.DataRows.AddNew()
            dr.Cells(0).Value = u
            dr.EndEdit()
        Next
    End Sub

    ''' <summary>Adds a row for each table of a schema (the list given, else all of them).</summary>
    Public Sub adm_populate_tables_xg(ByVal db As AQTDatabase, ByVal xg As Xceed.Grid.GridControl, ByVal schema As String, ByVal tablelist As Collection, ByVal adm As admobj,
                                      ByVal stat As ToolStripStatusLabel, ByVal ca As Button, ByVal append As Boolean, ByVal filter As String)
        If Not append Then xg.DataRows.Clear()
        Dim tabs As Collection = tablelist
        If tabs Is Nothing OrElse tabs.Count = 0 Then tabs = GetTableCollection2(db, schema, False, False)
        For Each t As String In tabs
            If filter <> "" AndAlso Not matches_filter(filter, t) Then Continue For
            Dim dr As Xceed.Grid.DataRow = xg.DataRows.AddNew()
            dr.Cells(0).Value = get_tabname(db, schema, t)
            dr.EndEdit()
        Next
    End Sub

    ''' <summary>
    ''' The GRANT and REVOKE statements for the authorities grid. Each row's cells become its
    ''' parameters' values; each authority column (special type "a") whose value differs from the
    ''' value read (gen_mode 0), or every one (1 grant all, 2 revoke all), gives the grant or revoke
    ''' skeleton filled with &lt;auth&gt; (the column's privilege), &lt;grantopt&gt; (for "G"),
    ''' &lt;grantee&gt;, &lt;usertype&gt;, &lt;grantor&gt; and the parameters. A grantee is the user of
    ''' the window (user_mode) or the row's user parameter (special type "u").
    ''' </summary>
    Public Sub adm_gen_auth_fromgrid_xg(ByVal db As AQTDatabase, ByVal dbg As AQTDBGroup, ByVal xg As Xceed.Grid.GridControl, ByVal adm As admobj, ByVal gen_mode As Integer,
                                        ByVal user_mode As Boolean, ByVal unused As String, ByVal username As String, ByVal usertype As String, ByVal grantor As String,
                                        ByVal skel_grant As String, ByVal skel_revoke As String, ByVal stat As ToolStripStatusLabel)
        adm_sql_count = 0
        Dim m1, m2 As Boolean
        Dim cols() As String = {"", "auth", "grantopt", "grantee", "usertype", "grantor"}
        For r As Integer = 0 To xg.DataRows.Count - 1
            Dim dr As Xceed.Grid.DataRow = xg.DataRows(r)
            Dim grantee As String = username, gtype As String = usertype
            For c As Integer = 0 To Math.Min(dr.Cells.Count, adm.Parameters.Count) - 1
                Dim p As admparm = adm.Parameters.Item(c + 1)
                p.Value = CStr(If(dr.Cells(c).Value, ""))
                If Not user_mode And p.Special_Type = "u" Then grantee = p.Value
                If Not user_mode And p.Special_Type = "t" Then gtype = p.Value
            Next
            For c As Integer = 0 To Math.Min(dr.Cells.Count, adm.Parameters.Count) - 1
                Dim p As admparm = adm.Parameters.Item(c + 1)
                If p.Special_Type <> "a" Then Continue For
                Dim newv As String = adm_auth_value(dr.Cells(c).Value), oldv As String = adm_auth_value(dr.Cells(c).Tag)
                Dim grant As Boolean
                Select Case gen_mode
                    Case 1 : grant = True : newv = IIf(newv = "", "Y", newv)
                    Case 2 : grant = False
                    Case Else
                        If newv = oldv Then Continue For
                        grant = newv <> ""
                End Select
                Dim vals() As String = {"", IIf(p.Alter_SQL <> "", p.Alter_SQL, p.parmname), IIf(grant And newv = "G", "WITH GRANT OPTION", ""), grantee, gtype, grantor}
                Dim sql As String = adm_gen_sql_obj(db, IIf(grant, skel_grant, skel_revoke), adm, m1, m2, 0, Nothing, Nothing, False, False, 1, vals, cols, 5)
                adm_add_sql(Trim(sql), r + 1, c + 1)
            Next
        Next
        If stat IsNot Nothing Then stat.Text = format_word("statement", adm_sql_count, True) & " generated"
    End Sub

    ''' <summary>An authority cell's value: "" for none ("N" or empty), else "Y" or "G".</summary>
    Private Function adm_auth_value(ByVal v As Object) As String
        Dim s As String = UCase(Trim(CStr(If(v, ""))))
        If s = "N" Or s = "FALSE" Then Return ""
        If s = "TRUE" Then Return "Y"
        Return s
    End Function
#End Region

#Region "DDL"
    ''' <summary>
    ''' The DDL of one object: its parameters are read with the object's query for the object named
    ''' by the parameter values given (schema, name ...), then each SQL skeleton of the action (its
    ''' DDL form when it has one) is filled with them. Related objects' DDL is kept in each related
    ''' object, with its commit, for admddl_get_parent_ddl and admddl_get_child_ddl.
    ''' </summary>
    Public Function adm_gen_ddl_obj(ByVal db As AQTDatabase, ByVal dbg As AQTDBGroup, ByVal cname As String, ByVal actno As Short, ByVal adm As admobj, ByVal source As String,
                                    ByVal ddlopt As ddl_options, ByVal gen_comments As Boolean, ByVal gen_auth As Boolean, ByVal v1 As String, ByVal v2 As String, ByVal v3 As String, ByVal v4 As String,
                                    ByVal stat As ToolStripStatusLabel, ByVal ca As Button, ByVal gen_main As Boolean, ByVal level As Integer, ByVal status As String, ByVal genddldb As AQTDatabase,
                                    Optional ByVal b1 As Boolean = True, Optional ByVal b2 As Boolean = False, Optional ByVal b3 As Boolean = True) As String
        adm_set_object_parms_obj(adm, v1, v2, IIf(v1 <> "", v1 & "." & v2, v2), v3, v4, "", "", "")
        adm_load_values(db, adm, stat, ca)
        Dim res As New System.Text.StringBuilder
        Dim opts As ddl_options = If(ddlopt, New ddl_options)
        Dim delim As String = opts.delim
        If gen_comments Then res.Append("-- " & cname & " " & adm.fullname & vbCrLf)
        Dim m1, m2 As Boolean
        If gen_main Then
            ' The object's drop statement comes first, commented out, as the simple DDL generator writes it.
            If opts.gendropddl And adm.DelSQL <> "" Then res.Append("--" & adm_gen_sql_obj(db, adm_get_sql_obj(dbg, adm.DelSQL, adm), adm, m1, m2) & ";" & vbCrLf)
            For Each s As admsql In adm.sql
                If s.GenIf <> "" AndAlso Not adm_showif(db, s.GenIf, adm) Then Continue For
                Dim skel As String = adm_get_sql_obj(dbg, IIf(s.sqlddl <> "", s.sqlddl, s.sql), adm)
                Dim stmt As String = adm_ddl_apply_options(db, opts, adm_gen_sql_obj(db, skel, adm, m1, m2))
                If Trim(stmt) <> "" Then res.Append(stmt).Append(delim).Append(vbCrLf)
            Next
        End If
        ' The related objects (a table's indexes, its parent ...): each one its list query names gets
        ' its own DDL, inline or kept for admddl_get_parent_ddl / admddl_get_child_ddl.
        If level < 3 Then
            For Each rel As admrelobj In adm.RelObjects
                If rel.relobj Is Nothing Or Not (rel.gen_ddl_for_this Or rel.must_gen Or rel.is_parent) Then Continue For
                For Each p() As String In adm_list_related(db, adm, rel, stat, ca)
                    Dim key As String = Join(p, ".")
                    If rel.remove_dups AndAlso collection_contains_value(rel.genned_object_list, key) Then Continue For
                    rel.genned_object_list.Add(key)
                    Dim ddl As String = adm_gen_ddl_obj(db, dbg, rel.obj_name, 0, rel.relobj, source, ddlopt, gen_comments, gen_auth, p(1), p(2), p(3), p(4), stat, ca, True, level + 1, status, genddldb)
                    rel.num_genned += 1
                    If rel.gen_inline And Not rel.gen_at_end Then res.Append(ddl) Else rel.genned_sql &= ddl & If(opts.include_commit And level = 0, "commit" & delim & vbCrLf, "")
                Next
            Next
        End If
        If opts.include_commit And level = 0 Then res.Append("commit").Append(delim).Append(vbCrLf)
        If stat IsNot Nothing Then stat.Text = status & adm.fullname
        Return res.ToString
    End Function

    ''' <summary>
    ''' A DDL statement as the options ask: a view definition formatted, the column types of the mapping
    ''' ("source->target,...", as the load's mapping) replaced where they stand whole, lines broken to less
    ''' than 72 bytes.
    ''' </summary>
    Private Function adm_ddl_apply_options(ByVal db As AQTDatabase, ByVal ddlopt As ddl_options, ByVal stmt As String) As String
        If ddlopt.format_view_defn AndAlso LCase(LTrim(stmt)) Like "create*view *" Then stmt = format_sql_view(db, stmt)
        Dim src As String = "", target As String = ""
        For Each pair As String In splitup_line_coll(ddlopt.typemapping, ",", True, False, True)
            split_two(pair, "->", src, target, True)
            If src <> "" Then stmt = System.Text.RegularExpressions.Regex.Replace(stmt, "(?<![\w(])" & System.Text.RegularExpressions.Regex.Escape(src) & "(?![\w(])", Replace(target, "$", "$$"), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Next
        If Not ddlopt.gen72 Then Return stmt
        Dim lines() As String = Split(stmt, vbCrLf)
        For i As Integer = 0 To UBound(lines)
            lines(i) = Replace(wrapline(db, lines(i), 71), vbLf, vbCrLf)
        Next
        Return Join(lines, vbCrLf)
    End Function

    ''' <summary>
    ''' The related objects of an object from the related object's list query: for each, the four
    ''' values passed to it (index 1 to 4), taken from the list's columns in the order it names.
    ''' </summary>
    Private Function adm_list_related(ByVal db As AQTDatabase, ByVal adm As admobj, ByVal rel As admrelobj, ByVal stat As ToolStripStatusLabel, ByVal ca As Button) As List(Of String())
        Dim res As New List(Of String())
        Dim sql As String = adm_get_sql2(db, CStr(rel.get_list_queryno))
        If rel.get_list_queryno = 0 Or sql = "" Then Return res
        Dim m1, m2 As Boolean
        For i As Short = 1 To 4
            If rel.get_list_parm(i) <> "" Then sql_parms_value(i) = adm_gen_sql_obj(db, rel.get_list_parm(i), adm, m1, m2)
        Next
        Dim numrows As Integer, numcols As Short, procok As Boolean, qcols As Collection = Nothing, emsg As String = ""
        Dim rows As Collection = disp_colinfo_collection(db, sql, stat, ca, numrows, numcols, procok, True, qcols, emsg)
        If Not procok Then Return res
        For Each r As Collection In rows
            Dim v(4) As String, p(4) As String
            For i As Short = 1 To 4
                Dim c As String = rel.disp_col(i)
                If c = "" Then Continue For
                For k As Integer = 1 To numcols
                    If StrComp(CType(qcols(k), aqtdbinterface.aqtcolinfo).colname, c, CompareMethod.Text) = 0 Or CStr(k) = c Then v(i) = If(r(k), "") : Exit For
                Next
            Next
            For i As Short = 1 To 4
                p(i) = If(rel(i) >= 1 And rel(i) <= 4, v(rel(i)), "")
            Next
            res.Add(p)
        Next
        Return res
    End Function

    ''' <summary>Reads the object's parameter values from the first row of its query (the passed schema and name kept).</summary>
    Friend Sub adm_load_values(ByVal db As AQTDatabase, ByVal adm As admobj, ByVal stat As ToolStripStatusLabel, ByVal ca As Button)
        If adm.queries.Count = 0 Then Exit Sub
        Dim q As admquery = adm.queries.Item(1)
        Dim sql As String = q.get_sql(db, db.db_group)
        If sql = "" Then Exit Sub
        Dim m1, m2 As Boolean
        For i As Integer = 1 To 4
            If q(i) <> "" Then sql_parms_value(i) = adm_gen_sql_obj(db, q(i), adm, m1, m2)
        Next
        Dim numrows As Integer, numcols As Short, procok As Boolean, qcols As Collection = Nothing, emsg As String = ""
        Dim rows As Collection = disp_colinfo_collection(db, sql, stat, ca, numrows, numcols, procok, True, qcols, emsg)
        If Not procok OrElse rows.Count = 0 Then
            If stat IsNot Nothing Then stat.Text = emsg
            Exit Sub
        End If
        Dim vals(numcols) As String, names(numcols) As String
        For c As Integer = 1 To numcols
            vals(c) = If(rows(1)(c), "")
            names(c) = CType(qcols(c), aqtdbinterface.aqtcolinfo).colname
        Next
        For Each p As admparm In adm.Parameters
            If p.source <> "" And p.Special_Type <> "s" And p.Special_Type <> "n" Then p.Value = adm_gen_sql_obj(db, p.source, adm, m1, m2, 0, Nothing, Nothing, False, False, 1, vals, names, numcols)
        Next
    End Sub

    Public Function admddl_get_parent_ddl(ByVal rel As admrelobj) As String
        Return rel.genned_sql
    End Function

    Public Function admddl_get_child_ddl(ByVal rel As admrelobj) As String
        Dim s As String = rel.genned_sql
        rel.genned_sql = ""
        Return s
    End Function

    ''' <summary>
    ''' Writes one object's DDL where the options send it: kept for the window, appended to the
    ''' single file, or to the object's own file. False when the write failed.
    ''' </summary>
    Public Function admddl_write_one(ByVal ddlopt As ddl_options, ByVal ddl As String, ByVal objname As String) As Boolean
        ddlopt.genned_ddl &= ddl & vbCrLf
        Select Case ddlopt.output_type
            Case ddl_output_type.singlefile
                ddlopt.GetActualFileName()
                Dim append As Boolean = ddlopt.donefilewrite Or ddlopt.appendmode
                ddlopt.donefilewrite = True
                Return save_file(ddlopt.actual_filename, ddl & vbCrLf, append) = ""
            Case ddl_output_type.multfiles
                Dim f As String = load_data_replace_tname(IIf(ddlopt.mask <> "", ddlopt.mask, "<tname>.sql"), objname, ddlopt.schema, ddlopt.dbname)
                If ddlopt.fdir <> "" And InStr(f, "\") = 0 Then f = ddlopt.fdir & "\" & f
                ddlopt.actual_filename = f
                Return save_file(f, ddl & vbCrLf, ddlopt.appendmode) = ""
        End Select
        Return True
    End Function

    ''' <summary>Tells where the DDL of the objects went, and shows it when it stayed in the window.</summary>
    Public Sub adm_gen_ddl_message(ByVal cname As String, ByVal stat As ToolStripStatusLabel, ByVal frm As Form, ByVal ctr As Integer, ByVal ddlopt As ddl_options, ByVal genddldb As AQTDatabase)
        Dim msg As String = "DDL generated for " & format_word(LCase(cname), ctr, True)
        Select Case ddlopt.output_type
            Case ddl_output_type.singlefile, ddl_output_type.multfiles
                msg &= " and written to " & IIf(ddlopt.output_type = ddl_output_type.singlefile, ddlopt.actual_filename, ddlopt.fdir)
            Case Else
                msg_box(ddlopt.genned_ddl, frm, "Generated DDL", False, True, False, False, Nothing, True, genddldb, True, 0, False)
        End Select
        If stat IsNot Nothing Then stat.Text = msg
    End Sub

    ''' <summary>
    ''' "--aqt genddl": the DDL of every object of the type in the schema that the filter lets through.
    ''' </summary>
    Public Function adm_gen_ddl_batch(ByVal ddlopt As ddl_options, ByVal ca As Button, ByVal stat As ToolStripStatusLabel, ByRef errmsg As String) As String
        Try
            Dim db As AQTDatabase = Databases.GetDBWithName(ddlopt.dbname)
            If db Is Nothing Then Return "You are not signed onto database " & ddlopt.dbname
            If Not db.db_group.actions.loaded_cfg Then
                load_admin_info(db.db_group, db.adm_inifile, db, False)
                load_admin_info(db.db_group, db.adm_inifile_usr, db, True)
            End If
            Dim actno As Short = 0
            For Each a As admactionobj In db.db_group.actions.admactions
                If (a.menu_group = "ddl" Or a.menu_group = "ddl_all") AndAlso (adm_action_has_type(a, ddlopt.objname) Or StrComp(a.title, ddlopt.objname, CompareMethod.Text) = 0) Then actno = a.actionno : Exit For
            Next
            If actno = 0 Then actno = adm_get_action_for_obj(db, db.db_group, ddlopt.objname)
            If actno = 0 Then Return "No DDL definition for object type " & ddlopt.objname
            Dim adm As New admobj
            If Not adm.get_parms(db.db_group, db, actno, True, False, True, True, 0, True) Then Return "AQT admin component cannot find the definition of object " & ddlopt.objname
            ' The window's script line names the action (objname=Table DDL) and the nodes of its tree ticked (checked=, the main
            ' object among them) and held for the end (atend=); they set the related objects as the tree sets them.
            Dim gen_main As Boolean = ddlopt.ddl_checked_items.Count = 0 OrElse collection_contains_value(ddlopt.ddl_checked_items, adm.objname)
            For Each rel As admrelobj In adm.RelObjects
                If rel.relobj Is Nothing Then Continue For
                If ddlopt.ddl_checked_items.Count > 0 Then rel.gen_ddl_for_this = collection_contains_value(ddlopt.ddl_checked_items, rel.relobj.objname)
                rel.gen_at_end = collection_contains_value(ddlopt.ddl_genatend_items, rel.relobj.objname)
            Next
            ddlopt.genned_ddl = ""
            ddlopt.donefilewrite = False
            Dim n As Integer = 0
            abortddl = False
            For Each st As schematab In If(GetTableCollection(db, ddlopt.schema, False), New Collection)
                Dim t As String = st.tabname
                If abortddl Then Exit For
                ' Only the objects of the type asked for: the list knows a table from a view by its image.
                If LCase(st.imagename) <> LCase(adm.objname) Then Continue For
                If Not matches_filter(ddlopt.filter, t) Then Continue For
                Dim ddl As String = remove_last_char(remove_last_char(adm_unreplace_ctl_chars(adm_gen_ddl_obj(db, db.db_group, LCase(adm.objname), actno, adm, "dbs", ddlopt, ddlopt.gen_comments, adm.Auth_Gen_DDL, ddlopt.schema, t, "", "", stat, ca, gen_main, 0, "", db)), vbCrLf), vbCrLf) ' less two line ends, as in the window
                If ddl <> "" Then
                    If Not admddl_write_one(ddlopt, ddl, t) Then Return "Error writing the DDL of " & t
                    n += 1
                End If
            Next
            ' What the related objects held for the end, written after the objects as the window writes it.
            For Each rel As admrelobj In adm.RelObjects
                Dim ddl As String = adm_unreplace_ctl_chars(admddl_get_child_ddl(rel))
                If (rel.gen_ddl_for_this Or rel.must_gen) And Not rel.is_parent And ddl <> "" AndAlso Not admddl_write_one(ddlopt, ddl, rel.obj_name) Then Return "Error writing the DDL of " & rel.obj_name
            Next
            ' A batch run has no window: the DDL goes to the options' file when one is named.
            If ddlopt.output_type = ddl_output_type.window And ddlopt.fname <> "" Then
                ddlopt.GetActualFileName()
                If save_file(ddlopt.actual_filename, ddlopt.genned_ddl, ddlopt.appendmode) <> "" Then Return "Error writing " & ddlopt.actual_filename
            End If
            errmsg = "DDL generated for " & format_word("object", n, True)
            Return ""
        Catch ex As Exception
            Return "Processing error: " & ex.Message
        End Try
    End Function

    ''' <summary>The explain output of a DB2 package (schema, name, version) from the package query.</summary>
    Public Function adm_explain_db2_package(ByVal db As AQTDatabase, ByVal schema As String, ByVal pkg As String, ByVal version As String) As String
        Dim sql As String = Get_System_Query_Text(db, db.db_group.explainpackage)
        If sql = "" Then Return "No explain package query is defined for this database"
        sql_parms_value(1) = schema : sql_parms_value(2) = pkg : sql_parms_value(3) = version
        Dim procok As Boolean
        Dim res As Collection = get_data_into_collection(db, sql, 0, Nothing, Nothing, procok, True)
        If Not procok Then Return errmsg
        Return collection_tostring(res, vbCrLf, False, False, False)
    End Function
#End Region

#Region "object compare"
    ''' <summary>The object, its sub-objects and its related objects that a compare can cover.</summary>
    Public Function adm_load_compare_options(ByVal adm() As admobj, ByVal db() As AQTDatabase, ByVal objname As String) As Collection
        Dim list As New Collection
        Dim c As New compare_obj_type
        c.title = docase(adm(0).title, 3, False)
        c.type = "obj"
        c.obj = adm(0)
        c.Do_Compare = True
        list.Add(c)
        For Each s As admsubobj In adm(0).SubObjects
            If s.compare_this = "n" Or s.subobj Is Nothing Then Continue For
            c = New compare_obj_type
            c.title = s.subobj.title : c.type = "sub" : c.obj = s.subobj : c.Do_Compare = True
            list.Add(c)
        Next
        For Each r As admrelobj In adm(0).RelObjects
            If Not r.compare_this Or r.relobj Is Nothing Then Continue For
            c = New compare_obj_type
            c.title = r.relobj.objname : c.type = "rel" : c.obj = r.relobj : c.Do_Compare = True
            list.Add(c)
        Next
        Return list
    End Function

    ''' <summary>
    ''' Reads saved compare options (title line, option line, then one line per compare entry of
    ''' "title=y/n" and "parameter=compare" fields) into the list. Returns "" or the error.
    ''' </summary>
    Public Function adm_load_compoptions(ByVal fstr As String, ByVal adm As admobj, ByVal list As Collection, ByVal entrydelim As String, ByVal parmdelim As String,
                                         ByVal domsg As Boolean, ByVal objname As String) As String
        Dim lines() As String = Split(fstr, entrydelim)
        If lines.Length < 2 Then Return "File is not a compare options file"
        If StrComp(Trim(lines(0)), adm.title, CompareMethod.Text) <> 0 Then Return "The options are for " & lines(0) & ", not " & adm.title
        For i As Integer = 2 To lines.Length - 1
            Dim fields() As String = Split(lines(i), parmdelim)
            Dim n As String = "", v As String = ""
            split_two(fields(0), "=", n, v, True)
            For Each c As compare_obj_type In list
                If StrComp(c.title, n, CompareMethod.Text) <> 0 Then Continue For
                c.Do_Compare = is_yes(v)
                For j As Integer = 1 To fields.Length - 1
                    split_two(fields(j), "=", n, v, True)
                    For Each p As admparm In c.obj.Parameters
                        If StrComp(p.parmname, n, CompareMethod.Text) = 0 Then p.Do_Compare = v
                    Next
                Next
            Next
        Next
        Return ""
    End Function

    Public Function adm_CompareResyncDesc(ByVal compare_one As Boolean, ByVal resync As Integer, ByVal obj1 As String, ByVal obj2 As String, ByVal schema1 As String,
                                          ByVal schema2 As String, ByVal db1 As String, ByVal db2 As String) As String
        Dim n1 As String = IIf(compare_one, concat(schema1, obj1, "."), schema1) & " in " & db1
        Dim n2 As String = IIf(compare_one, concat(schema2, obj2, "."), schema2) & " in " & db2
        ' 0 no script, 1 the first side is resynced, 2 the second.
        Select Case resync
            Case 1 : Return "Script will make " & n1 & " the same as " & n2
            Case 2 : Return "Script will make " & n2 & " the same as " & n1
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Compares one object in the two databases and adds its row to the results grid: the names in
    ''' cells 0 and 1, then a cell for each compared item (compare_obj(1), compare_obj(2) ... up to
    ''' Nothing): its status image, and in its Tag the detail that the compare window shows - for the
    ''' object itself its parameters (entries split by Chr(3), fields by Chr(4): name, value 1,
    ''' value 2, "", status), for a sub-object or related object one line per item (split by Chr(1),
    ''' fields by Chr(2): status, differences, name 1, name 2, parameter detail; a sub-object's list
    ''' starts with a heading line). Writes the report. Returns the number of items that differ.
    ''' </summary>
    Public Function adm_compare_xg(ByVal db() As AQTDatabase, ByVal action_number() As Short, ByVal adm() As admobj, ByVal stat As ToolStripStatusLabel, ByVal ca As Button,
                                   ByVal objname As String, ByVal xg As Xceed.Grid.GridControl, ByVal compare_obj() As admobj, ByVal unused1 As Boolean, ByVal unused2 As Boolean,
                                   ByVal objcomp As aqtobjcomp, ByVal write_report As Boolean, ByVal report_file As String) As Integer
        Dim ndiff As Integer = 0
        Dim report As New System.Text.StringBuilder
        Dim vals(1) As Dictionary(Of String, String)
        For m As Integer = 0 To 1
            vals(m) = adm_object_values(db(m), adm(m), stat, ca)
        Next
        report.AppendLine("Compare " & objname & " " & adm(0).fullname & " in " & db(0).Name & " to " & adm(1).fullname & " in " & db(1).Name)
        Dim dr As Xceed.Grid.DataRow = Nothing
        If xg IsNot Nothing Then
            dr = xg.DataRows.AddNew()
            dr.Cells(0).Value = adm(0).fullname
            dr.Cells(1).Value = adm(1).fullname
        End If
        Dim items() As admobj = IIf(compare_obj Is Nothing, New admobj() {Nothing, adm(0), Nothing}, compare_obj)
        Dim col As Integer = 2
        For k As Integer = 1 To UBound(items)
            Dim o As admobj = items(k)
            If o Is Nothing Then Exit For
            Dim detail As String = "", ok As Boolean = True
            If o Is adm(0) Then
                detail = adm_compare_parms(adm(0), vals(0), adm(1), vals(1), objcomp, ok)
                If Not ok Then report.AppendLine("  " & Replace(Replace(adm_detail_text(detail), Chr(3), vbCrLf & "  "), Chr(4), " "))
            Else
                detail = adm_compare_children(db, adm, o, objcomp, stat, ca, ok, report)
            End If
            If Not ok Then ndiff += 1
            If dr IsNot Nothing AndAlso col < dr.Cells.Count Then
                dr.Cells(col).Value = IIf(ok, BMnormal, BMnotok)
                dr.Cells(col).Tag = detail
            End If
            col += 1
        Next
        If dr IsNot Nothing Then dr.EndEdit()
        If ndiff > 0 Then adm_resync(db, adm, objcomp, "redef")
        Dim summary As String = objname & " " & adm(0).fullname & ": " & IIf(ndiff = 0, "the same", format_word("item", ndiff, True) & " different")
        report.AppendLine(summary)
        If write_report And report_file <> "" And (ndiff > 0 Or objcomp Is Nothing OrElse Not objcomp.report_only_diffs) Then
            save_file(report_file, report.ToString, True)
        End If
        If stat IsNot Nothing Then stat.Text = summary
        Return ndiff
    End Function

    ''' <summary>
    ''' Adds the statements that make the object on the side the compare resyncs (schema 1 with
    ''' resync_schema1, else schema 2) like the other side's to the resync script: "create" the
    ''' object the other side has, "drop" the one only this side has, "redef" (drop and create
    ''' again) one that differs. A name in the other schema is written with this side's schema, an
    ''' object compared with one of another name with this side's name.
    ''' </summary>
    Private Sub adm_resync(ByVal db() As AQTDatabase, ByVal adm() As admobj, ByVal objcomp As aqtobjcomp, ByVal kind As String)
        If objcomp Is Nothing OrElse Not objcomp.gen_resync OrElse objcomp.resync_file_actual = "" Then Exit Sub
        Dim t As Integer = IIf(objcomp.resync_schema1, 0, 1), s As Integer = 1 - t
        If kind = "create" And Not objcomp.resync_create Then Exit Sub
        If kind = "drop" And Not objcomp.resync_drop Then Exit Sub
        If kind = "redef" And Not objcomp.allow_redefine Then Exit Sub
        Dim delim As String = IIf(objcomp.resync_delim <> "", objcomp.resync_delim, ";")
        Dim sb As New System.Text.StringBuilder
        If Not objcomp.resync_header_written Then
            sb.AppendLine("-- " & adm_CompareResyncDesc(False, IIf(objcomp.resync_schema1, 1, 2), "", "", objcomp.schema(0), objcomp.schema(1), db(0).Name, db(1).Name))
            objcomp.resync_header_written = True
        End If
        Dim m1, m2 As Boolean
        Try
            If kind = "drop" Or kind = "redef" Then
                If adm(t).DelSQL = "" Then objcomp.genned_failed += 1 : Exit Sub
                sb.Append(adm_gen_sql_obj(db(t), adm_get_sql_obj(db(t).db_group, adm(t).DelSQL, adm(t)), adm(t), m1, m2)).Append(delim).Append(vbCrLf)
            End If
            If kind = "create" Or kind = "redef" Then
                Dim ddlopt As ddl_options = IIf(objcomp.resync_ddl_opt Is Nothing, New ddl_options, objcomp.resync_ddl_opt)
                ddlopt.delim = delim
                Dim ddl As String = adm_unreplace_ctl_chars(adm_gen_ddl_obj(db(s), db(s).db_group, adm(s).objname, 0, adm(s), "dbs", ddlopt, False, False, adm(s).Schema, adm(s).Tname, "", "", Nothing, Nothing, True, 0, "", db(t)))
                If adm(s).Tname <> adm(t).Tname Then ddl = Replace(ddl, adm(s).fullname, adm(t).fullname, 1, -1, CompareMethod.Text)
                If adm(s).Schema <> "" And adm(t).Schema <> "" And Not objcomp.ignore_schema_names Then ddl = Replace(ddl, adm(s).Schema & ".", adm(t).Schema & ".", 1, -1, CompareMethod.Text)
                If Trim(ddl) = "" Then objcomp.genned_failed += 1 : Exit Sub
                sb.Append(ddl)
            End If
            Select Case kind
                Case "create" : objcomp.genned_created += 1
                Case "drop" : objcomp.genned_drops += 1
                Case Else : objcomp.genned_redefs += 1
            End Select
            save_file(objcomp.resync_file_actual, sb.ToString, True)
        Catch ex As Exception
            objcomp.genned_failed += 1
        End Try
    End Sub

    ''' <summary>The parameter lines of a detail that differ, for the report.</summary>
    Private Function adm_detail_text(ByVal detail As String) As String
        Dim res As String = ""
        For Each e As String In Split(detail, Chr(3))
            If e.EndsWith(Chr(4) & "notok") Then res = concat(res, Left(e, Len(e) - 6), Chr(3))
        Next
        Return res
    End Function

    ''' <summary>
    ''' The parameter values of an object (by parameter name) from the first row of its query; with
    ''' allrows, one set for each row.
    ''' </summary>
    Private Function adm_object_values(ByVal db As AQTDatabase, ByVal adm As admobj, ByVal stat As ToolStripStatusLabel, ByVal ca As Button, Optional ByVal allrows As List(Of Dictionary(Of String, String)) = Nothing) As Dictionary(Of String, String)
        Dim first As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each p As admparm In adm.Parameters
            first(p.parmname) = p.Value
        Next
        If adm.queries.Count = 0 Then Return first
        Dim q As admquery = adm.queries.Item(1)
        Dim sql As String = q.get_sql(db, db.db_group)
        If sql = "" Then Return first
        Dim m1, m2 As Boolean
        For i As Short = 1 To 4
            If q(i) <> "" Then sql_parms_value(i) = adm_gen_sql_obj(db, q(i), adm, m1, m2)
        Next
        Dim numrows As Integer, numcols As Short, procok As Boolean, qcols As Collection = Nothing, emsg As String = ""
        Dim rows As Collection = disp_colinfo_collection(db, sql, stat, ca, numrows, numcols, procok, True, qcols, emsg)
        If Not procok Then Return first
        Dim names(numcols) As String
        For c As Integer = 1 To numcols
            names(c) = CType(qcols(c), aqtdbinterface.aqtcolinfo).colname
        Next
        Dim n As Integer = 0
        For Each r As Collection In rows
            n += 1
            Dim v(numcols) As String
            For c As Integer = 1 To numcols
                v(c) = If(r(c), "")
            Next
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each p As admparm In adm.Parameters
                If p.source = "" Then Continue For
                d(p.parmname) = adm_gen_sql_obj(db, p.source, adm, m1, m2, 0, Nothing, Nothing, False, False, 1, v, names, numcols)
                If n = 1 And allrows Is Nothing Then p.Value = d(p.parmname)
            Next
            If n = 1 Then
                For Each kv As KeyValuePair(Of String, String) In d
                    first(kv.Key) = kv.Value
                Next
            End If
            If allrows Is Nothing Then Exit For
            allrows.Add(d)
        Next
        Return first
    End Function

    ''' <summary>
    ''' The parameter compare of two objects in the compare window's detail form; ok is False when a
    ''' compared parameter differs. Parameters pair by compare_to_parmno, else by name.
    ''' </summary>
    Private Function adm_compare_parms(ByVal a0 As admobj, ByVal v0 As Dictionary(Of String, String), ByVal a1 As admobj, ByVal v1 As Dictionary(Of String, String),
                                       ByVal objcomp As aqtobjcomp, ByRef ok As Boolean) As String
        Dim res As String = ""
        Dim i As Integer = 0
        ok = True
        For Each p As admparm In a0.Parameters
            i += 1
            If p.Do_Compare = "h" Then Continue For
            Dim name1 As String = p.parmname
            If p.compare_to_parmno > 0 And p.compare_to_parmno <= a1.Parameters.Count Then name1 = CType(a1.Parameters.Item(p.compare_to_parmno), admparm).parmname
            Dim x0 As String = "", x1 As String = ""
            v0.TryGetValue(p.parmname, x0)
            Dim has1 As Boolean = v1.TryGetValue(name1, x1)
            Dim status As String
            If p.Do_Compare = "n" Or Not has1 Then
                status = "notcomp"
            ElseIf StrComp(If(x0, ""), If(x1, ""), IIf(objcomp Is Nothing OrElse objcomp.ignorecase, CompareMethod.Text, CompareMethod.Binary)) = 0 Then
                status = "ok"
            Else
                status = "notok"
                ok = False
            End If
            res = concat(res, IIf(p.Desc <> "", p.Desc, p.parmname) & Chr(4) & x0 & Chr(4) & x1 & Chr(4) & Chr(4) & status, Chr(3))
        Next
        Return res
    End Function

    ''' <summary>
    ''' Compares a sub-object (all the rows of its query, such as a table's columns) or a related
    ''' object (each item its list query names, such as a table's indexes) of the two objects: items
    ''' pair by name; each pair's parameters are compared.
    ''' </summary>
    Private Function adm_compare_children(ByVal db() As AQTDatabase, ByVal adm() As admobj, ByVal o As admobj, ByVal objcomp As aqtobjcomp, ByVal stat As ToolStripStatusLabel,
                                          ByVal ca As Button, ByRef ok As Boolean, ByVal report As System.Text.StringBuilder) As String
        ok = True
        Dim objs(1) As admobj
        Dim items(1) As Dictionary(Of String, Dictionary(Of String, String))
        Dim is_sub As Boolean = False
        For m As Integer = 0 To 1
            items(m) = New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
        Next
        For Each s As admsubobj In adm(0).SubObjects
            If s.subobj Is o And s.compare_to_subobjno > 0 And s.compare_to_subobjno <= adm(1).SubObjects.Count Then
                is_sub = True
                Dim subs() As admsubobj = {s, adm(1).SubObjects.Item(s.compare_to_subobjno)}
                For m As Integer = 0 To 1
                    objs(m) = subs(m).subobj
                    If objs(m) Is Nothing Then Return ""
                    Dim m1, m2 As Boolean
                    For i As Short = 1 To 4
                        objs(m)(i) = adm_gen_sql_obj(db(m), subs(m)(i), adm(m), m1, m2)
                    Next
                    adm_set_object_parms_obj(objs(m), objs(m)(1), objs(m)(2), concat(objs(m)(1), objs(m)(2), "."), "", "", "", "", "")
                    Dim rows As New List(Of Dictionary(Of String, String))
                    adm_object_values(db(m), objs(m), stat, ca, rows)
                    For Each r As Dictionary(Of String, String) In rows
                        Dim key As String = adm_item_name(objs(m), r)
                        If Not items(m).ContainsKey(key) Then items(m).Add(key, r)
                    Next
                Next
                Exit For
            End If
        Next
        If Not is_sub Then
            For Each r As admrelobj In adm(0).RelObjects
                If r.relobj Is o And r.compare_to_relno > 0 And r.compare_to_relno <= adm(1).RelObjects.Count Then
                    Dim rels() As admrelobj = {r, adm(1).RelObjects.Item(r.compare_to_relno)}
                    For m As Integer = 0 To 1
                        objs(m) = rels(m).relobj
                        If objs(m) Is Nothing Then Return ""
                        For Each p() As String In adm_list_related(db(m), adm(m), rels(m), stat, ca)
                            For i As Short = 1 To 4
                                objs(m)(i) = p(i)
                            Next
                            adm_set_object_parms_obj(objs(m), p(1), p(2), concat(p(1), p(2), "."), p(3), p(4), "", "", "")
                            Dim key As String = IIf(p(2) <> "", p(2), p(1))
                            If Not items(m).ContainsKey(key) Then items(m).Add(key, adm_object_values(db(m), objs(m), stat, ca))
                        Next
                    Next
                    Exit For
                End If
            Next
        End If
        If objs(0) Is Nothing Then Return ""
        Dim lines As New List(Of String)
        If is_sub Then lines.Add("Status" & Chr(2) & "Differences" & Chr(2) & "Name1" & Chr(2) & "Name2" & Chr(2) & "Detail")
        Dim keys As New List(Of String)(items(0).Keys)
        For Each k As String In items(1).Keys
            If Not items(0).ContainsKey(k) Then keys.Add(k)
        Next
        For Each k As String In keys
            Dim status As String, detail As String = "", ndiff As Integer = 0
            Dim in0 As Boolean = items(0).ContainsKey(k), in1 As Boolean = items(1).ContainsKey(k)
            If in0 And in1 Then
                Dim same As Boolean
                detail = adm_compare_parms(objs(0), items(0)(k), objs(1), items(1)(k), objcomp, same)
                For Each e As String In Split(detail, Chr(3))
                    If e.EndsWith(Chr(4) & "notok") Then ndiff += 1
                Next
                status = IIf(same, "ok", "notok")
            Else
                status = "notok"
                ndiff = 1
                report.AppendLine("  " & objs(0).objname & " " & k & " is only in " & IIf(in0, "database 1", "database 2"))
            End If
            If status <> "ok" Then ok = False
            If in0 And in1 And status <> "ok" Then report.AppendLine("  " & objs(0).objname & " " & k & ": " & Replace(Replace(adm_detail_text(detail), Chr(3), "; "), Chr(4), " "))
            lines.Add(status & Chr(2) & IIf(ndiff > 0, format_word("difference", ndiff, True), "") & Chr(2) & IIf(in0, k, "") & Chr(2) & IIf(in1, k, "") & Chr(2) & detail)
        Next
        Return Join(lines.ToArray, Chr(1))
    End Function

    ''' <summary>The name of one item of a sub-object: its name parameter (special type "n"), else its first.</summary>
    Private Function adm_item_name(ByVal o As admobj, ByVal vals As Dictionary(Of String, String)) As String
        Dim first As String = Nothing
        For Each p As admparm In o.Parameters
            Dim v As String = ""
            If Not vals.TryGetValue(p.parmname, v) Then Continue For
            If p.Special_Type = "n" Then Return v
            If first Is Nothing Then first = v
        Next
        Return If(first, "")
    End Function

    ''' <summary>
    ''' Compares every object of the type in the two schemas (that the filter lets through), a row
    ''' each: those on one side only get a row with the other name empty, those on both are compared
    ''' with adm_compare_xg. A pause or abort stops after the current object.
    ''' </summary>
    Public Sub adm_compare_mult_xg(ByVal db() As AQTDatabase, ByVal action_number() As Short, ByVal adm() As admobj, ByVal xg As Xceed.Grid.GridControl, ByVal ca As Button,
                                   ByVal stat As ToolStripStatusLabel, ByVal compare_obj() As admobj, ByVal objcomp As aqtobjcomp)
        Dim l1 As Collection = GetTableCollection2(db(0), objcomp.schema(0), False, False)
        Dim l2 As Collection = GetTableCollection2(db(1), objcomp.schema(1), False, False)
        Dim ndiff As Integer = 0, n As Integer = 0
        abort = False
        pause = False
        If objcomp.do_report And Not objcomp.fileappend Then DeleteFile(objcomp.report_filename)
        Dim names As New List(Of String)
        For Each t As String In l1
            If matches_filter(objcomp.filt, t) Then names.Add(t)
        Next
        For Each t As String In l2
            If matches_filter(objcomp.filt, t) AndAlso Not collection_contains_value(l1, t) Then names.Add(t)
        Next
        For Each t As String In names
            If abort Or pause Then Exit For
            n += 1
            Dim in1 As Boolean = collection_contains_value(l1, t), in2 As Boolean = collection_contains_value(l2, t)
            If Not (in1 And in2) Then
                ndiff += 1
                If xg IsNot Nothing Then
                    Dim dr As Xceed.Grid.DataRow = xg.DataRows.AddNew()
                    dr.Cells(0).Value = IIf(in1, concat(objcomp.schema(0), t, "."), "")
                    dr.Cells(1).Value = IIf(in2, concat(objcomp.schema(1), t, "."), "")
                    For c As Integer = 2 To dr.Cells.Count - 1
                        dr.Cells(c).Value = BMnotcomp
                        dr.Cells(c).Tag = ""
                    Next
                    dr.EndEdit()
                End If
                If objcomp.do_report Then save_file(objcomp.report_filename, t & " is only in " & db(IIf(in1, 0, 1)).Name & vbCrLf, True)
                ' Present on the side resynced only: dropped; on the other side only: created.
                Dim m As Integer = IIf(in1, 0, 1)
                adm_set_object_parms_obj(adm(m), objcomp.schema(m), t, get_tabname(db(m), objcomp.schema(m), t), "", "", "", "", "")
                adm_set_object_parms_obj(adm(1 - m), objcomp.schema(1 - m), t, get_tabname(db(1 - m), objcomp.schema(1 - m), t), "", "", "", "", "")
                adm_object_values(db(m), adm(m), stat, ca)
                adm_resync(db, adm, objcomp, IIf(m = IIf(objcomp.resync_schema1, 0, 1), "drop", "create"))
                Continue For
            End If
            For m As Integer = 0 To 1
                adm_set_object_parms_obj(adm(m), objcomp.schema(m), t, get_tabname(db(m), objcomp.schema(m), t), "", "", "", "", "")
                adm(m)(1) = objcomp.schema(m) : adm(m)(2) = t : adm(m)(3) = adm(m).fullname
            Next
            If adm_compare_xg(db, action_number, adm, stat, ca, t, xg, compare_obj, False, True, objcomp, objcomp.do_report, objcomp.report_filename) > 0 Then ndiff += 1
            Application.DoEvents()
        Next
        If stat IsNot Nothing Then stat.Text = format_word("object", n, True) & " compared, " & format_word("difference", ndiff, True) & IIf(pause, ". Paused", "")
    End Sub

    ''' <summary>"--aqt objcomp": compares the objects that the options name. Returns "" or the error.</summary>
    Public Function adm_compare_objects_batch(ByVal aqtoc As aqtobjcomp, ByVal stat As ToolStripStatusLabel, ByVal ca As Button, ByVal abortbutton As ToolStripButton) As String
        Try
            Dim msg As String = aqtoc.check_mandatory()
            If msg <> "" Then Return msg
            Dim db(1) As AQTDatabase, adm(1) As admobj, actno(1) As Short
            For m As Integer = 0 To 1
                db(m) = Databases.GetDBWithName(aqtoc.dbname(m))
                If db(m) Is Nothing Then Return "You are not signed onto database " & aqtoc.dbname(m)
                If Not db(m).db_group.actions.loaded_cfg Then
                    load_admin_info(db(m).db_group, db(m).adm_inifile, db(m), False)
                    load_admin_info(db(m).db_group, db(m).adm_inifile_usr, db(m), True)
                End If
                actno(m) = adm_get_action_for_obj(db(m), db(m).db_group, aqtoc.objname)
                If actno(m) = 0 Then Return "AQT admin component cannot find definition of object " & aqtoc.objname & " in database " & aqtoc.dbname(m)
                adm(m) = New admobj
                If Not adm(m).get_parms(db(m).db_group, db(m), actno(m), True, False, True, True, 0, True) Then Return "AQT admin component cannot find definition of object " & aqtoc.objname
                aqtoc.db(m) = db(m)
                aqtoc.adm(m) = adm(m)
            Next
            ' Sub-objects and related objects pair with those of the same name on the other side.
            For Each s As admsubobj In adm(0).SubObjects
                s.compare_to_subobjno = 0
                For i As Short = 1 To CShort(adm(1).SubObjects.Count)
                    If StrComp(s.obj_name, adm(1).SubObjects.Item(i).obj_name, CompareMethod.Text) = 0 Then s.compare_to_subobjno = i : Exit For
                Next
            Next
            For Each r As admrelobj In adm(0).RelObjects
                r.compare_to_relno = 0
                For i As Short = 1 To CShort(adm(1).RelObjects.Count)
                    If StrComp(r.obj_name, adm(1).RelObjects.Item(i).obj_name, CompareMethod.Text) = 0 Then r.compare_to_relno = i : Exit For
                Next
            Next
            Dim items As New List(Of admobj)
            items.Add(Nothing)
            For Each c As compare_obj_type In adm_load_compare_options(adm, db, aqtoc.objname)
                If c.Do_Compare Then items.Add(c.obj)
            Next
            items.Add(Nothing)
            If aqtoc.gen_resync Then
                aqtoc.resync_file_actual = aqtoc.resync_file
                DeleteFile(aqtoc.resync_file)
            End If
            adm_compare_mult_xg(db, actno, adm, Nothing, ca, stat, items.ToArray, aqtoc)
            Return ""
        Catch ex As Exception
            Return "Processing error: " & ex.Message
        End Try
    End Function
#End Region
End Module
