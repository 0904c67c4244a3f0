' Settings and history helpers: they rebuild tree nodes from delimited lines, parse the send-to
' list, keep most-recent-first lists of values, directories and databases, read query files as
' text or as file-reference lines, qualify column names for SQL and read and write registry
' values. Several routines read the module-level words and words_count, so these must be filled,
' by a split helper or the caller, just before use. History lists are Collections kept newest
' first and trimmed to a fixed size. Registry values go to a per-user key and optionally a
' machine-wide key; registration lookups check an in-memory licence collection first, then choose
' between the user and machine values.
Option Strict Off
Option Explicit On
Imports System.Collections.Generic
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Imports System.IO.Compression
Imports System.Text.RegularExpressions


Imports VB = Microsoft.VisualBasic

Partial Module Module2

    Public Sub tv_import_node(ByVal tv As TreeView, ByVal import_line As String)
        'Format:  text | fullpath | ImageKey | Creator (For tv_get_bsi) | Creator object id | filter (select accounts filter)
        Dim singleword(10) As String
        Dim delim As String = ";"
        Dim dcount As Short = 10
        Dim nodename As String
        Dim parname As String = ""
        Dim useqt As Boolean = True
        Dim stripq As Boolean = True
        Dim tstripq As Boolean = True
        Dim numeric As Boolean = False
        Dim defaultvalue As String = ""
        Dim listtype As Boolean = False
        Dim strict_list As Boolean = False
        ' Splits the line on semicolons into singleword(1..10); field 1 is the full path, which is
        ' split next into the node name and its parent path.
        Call splitup_line_simple(import_line, delim, dcount, singleword, useqt, stripq, tstripq, numeric, defaultvalue, listtype, strict_list, False)
        Dim nodep As TreeNode = Nothing
        Dim newnode As New TreeNode
        Dim slashp As Short
        Dim parpath As String
        ' The path is split at its last separator: "A\B\C" gives nodename "C" and parpath "A\B".
        ' With no separator, parpath is empty and the node normally ends up at the root.
        slashp = InStrRev(singleword(1), tv.PathSeparator)
        If slashp > 0 Then
            nodename = Mid(singleword(1), slashp + 1)
            parpath = Left(singleword(1), slashp - 1)
        Else
            nodename = singleword(1)
            parpath = ""
        End If
        ' Linear scan of every node by FullPath, first match wins. A parent line must be imported
        ' before its children, otherwise no parent matches and the child is added at the root
        ' instead.
        For Each node As TreeNode In get_all_nodes(tv)
            If node.FullPath = parpath Then
                nodep = node
                Exit For
            End If
        Next
        ' A tag object is attached only when a creator is given; otherwise Tag stays Nothing.
        If singleword(3) <> "" Then
            Dim ttag As New aqt_objtree
            ttag.creator = singleword(3)
            ttag.creatorid = singleword(4)
            ttag.nodefilter = singleword(5)
            newnode.Tag = ttag
        End If
        newnode.Text = nodename
        newnode.ImageKey = singleword(2)
        newnode.SelectedImageKey = singleword(2)
        If nodep Is Nothing Then
            tv.Nodes.Add(newnode)
        Else
            nodep.Nodes.Add(newnode)
        End If
    End Sub

    Public Sub sendto_build(ByRef t As String)
        On Error Resume Next
        Dim ptr As Short
        Dim ptr2 As Short
        Dim t3 As String
        Dim tsendtos As String = t


        Dim delim As String = ";"
        Dim dcount As Short
        Dim oneline As Boolean = True
        Dim process_equals As Boolean = True
        ' splitup_line fills the module-level words and words_count from the semicolon-separated
        ' list read below.
        Call splitup_line(tsendtos, delim, oneline, process_equals)
        ' All ten slots are cleared first so entries from an earlier build don't survive when the
        ' new list is shorter.
        For dcount = 1 To 10
            sendto(dcount).descr = ""
            sendto(dcount).fType = ""
            sendto(dcount).prog = ""
            sendto(dcount).default_Renamed = False
        Next dcount
        'LU - Client, Client,LU.RK,print Statement
        For dcount = 1 To words_count
            ' Each entry is "descr,type[+],prog": "LU,Client+,print" gives descr "LU", fType
            ' "Client", default True and prog "print". An entry without a comma, or starting with
            ' one, leaves its slot blank.
            ptr = InStr(words(dcount), ",")
            If ptr > 1 Then
                sendto(dcount).descr = Left(words(dcount), ptr - 1)
                ptr2 = InStr(ptr + 1, words(dcount), ",")
                ' If there is no second comma, or it directly follows the first, everything after
                ' the first comma is the type and prog stays empty.
                If ptr2 > ptr + 1 Then
                    t3 = Mid(words(dcount), ptr + 1, ptr2 - ptr - 1)
                    sendto(dcount).prog = Mid(words(dcount), ptr2 + 1)
                Else
                    t3 = Mid(words(dcount), ptr + 1)
                End If
                If Right(t3, 1) = "+" Then 'Default
                    t3 = Left(t3, Len(t3) - 1)
                    sendto(dcount).default_Renamed = True
                End If
                sendto(dcount).fType = t3
            End If
        Next dcount
    End Sub

Public Sub set_list_value_unused(ByRef t As String, ByRef listarray As String(), ByRef arraysize As Short)
        'This procedure accepts a value and inserts it into the collection at the front of the list
        Dim i As Short
        Dim delpos As Short
        ' Already first: nothing moves.
        If t = listarray(1) Then Exit Sub
        ' When t isn't found, delpos stays at arraysize, so the last element is pushed off to make
        ' room.
        delpos = arraysize
        ' Searches from the end; entries 1..delpos-1 then shift down one, overwriting t's old
        ' slot. With A,B,C,D and t = "C", delpos is 3 and the result is C,A,B,D.
        For i = arraysize To 1 Step -1
            If listarray(i) = t Then
                delpos = i
                Exit For
            End If
        Next
        'moving the rest up
        For i = delpos To 2 Step -1
            listarray(i) = listarray(i - 1)
        Next
        listarray(1) = t
    End Sub

    Public Sub set_list_value(ByRef t As String, ByRef listcoll As Collection, ByRef collsize As Short)
        'This procedure accepts a value and inserts it into the collection at the front of the list
        Dim i, delpos As Short
        Try
            ' Empty values are never stored.
            If t = "" Then Exit Sub
            For i = 1 To listcoll.Count
                If listcoll.Item(i) = t Then
                    delpos = i
                    Exit For
                End If
            Next
            ' Already at the front, so the order stays as it is.
            If delpos = 1 Then
                Exit Sub
            End If
            ' An existing copy is removed and the value reinserted before item 1. With X,Y,Z, size
            ' 3 and t = "Z", the result is Z,X,Y. A new "W" gives W,X,Y,Z, then the last item is
            ' dropped, leaving W,X,Y.
            If delpos > 0 Then listcoll.Remove(delpos)
            listcoll.Add(t, , 1, )
            ' Only one item is removed per call, so a collection already past collsize shrinks by
            ' one each time.
            If listcoll.Count > collsize Then
                delpos = listcoll.Count
                listcoll.Remove(delpos)
            End If
        Catch ex As Exception
            ' Failures are swallowed; they are only traced when debugging is on.
            If dbug Then
                Call mod_trace("Set_list_value", ex.Message, "", "", "", "", "", "", "")
            End If
        End Try
    End Sub

    Public Sub set_save_history(ByVal fdir As String, ByRef fnamef As String)
        ' A trailing backslash makes "C:\data" and "C:\data\" compare equal in the history.
        If Right(fdir, 1) <> "\" Then fdir &= "\"
        ' Document-location files skip directory history but are still recorded in the query
        ' history below.
        If Not ModDocLoc.IsDLFile(fnamef) Then
            ' An empty directory, now just "\", is not recorded.
            If fdir = "\" Then Exit Sub
            Call set_list_value(fdir, savedirs, 10)
            If savedirs.Count > 0 Then
                ' Skips the direct insert when fdir is already first, which is the usual result of
                ' set_list_value above.
                If fdir = savedirs.Item(1) Then GoTo savequery
            End If
            savedirs.Add(fdir, , 1, )
            If savedirs.Count > 10 Then savedirs.Remove(savedirs.Count)
        End If
savequery:
        Call query_history(fnamef)
    End Sub

    Public Sub query_read(ByRef fname As String, ByRef trunc32 As Boolean, ByRef retrieved_text As String, ByRef retrieve_status As Boolean, Optional ByRef checklargefile As Boolean = False, Optional ByVal DLinfo As DLdata = Nothing)
        On Error GoTo rqerror
        Dim fsize As Integer
        ' The size check runs only when the caller asks for it, and only for local files.
        If checklargefile And Not ModDocLoc.IsDLFile(fname) Then
            fsize = ModFile.FileSize(fname)
            If fsize > 100000 Then
                If MsgBox("This is a very large file (" & CStr(fsize) & " bytes). " _
                          & "Do you wish to use Run from File instead?", MsgBoxStyle.YesNo) _
                          = MsgBoxResult.Yes Then
                    retrieved_text = "<file>" & fname & " <startline>1"
                    GoTo getx
                End If
            End If
            ' A size of zero may mean the file is missing, so existence is checked before the text
            ' is read.
            If fsize = 0 Then
                If Not fileexists(fname, True) Then
                    retrieve_status = False
                    MsgBox("File " & fname & " does not exist", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If
        End If
        retrieved_text = ModFile.read_file(fname, 0, False, True, False, True, True, "")
        ' Query files are converted from their stored form into plain text before parameters are
        ' extracted.
        If IsQryFile(fname) Then
            retrieved_text = read_qry_file(retrieved_text)
        End If
        ' get_query_parms fills the module-level numparms, parms_desc and parms_value from the
        ' text and returns the resulting text.
        retrieved_text = get_query_parms(retrieved_text, numparms, parms_desc, parms_value)
getx:
        retrieve_status = True
        ' Both the normal read and the run-from-file choice are recorded in the query history.
        Call query_history(fname)
        Exit Sub
rqerror:
        MsgBox("Error reading file " & fname & vbCrLf & Err.Description)
        Cursor.Current = Cursors.Default
    End Sub

    Public Sub query_read_mult(ByRef numfiles As Short, ByRef dorunfromfile As Boolean, ByRef db As AQTDatabase, ByRef retrieved_text As String, ByRef retrieve_status As Boolean)
        On Error GoTo getmerror
        retrieved_text = ""
        ' words(1..numfiles) must already hold the file paths; the caller fills them.
        If dorunfromfile Then GoTo getmergeallinfile

        Dim ii As Short
        Dim t As String
        Dim semidelim As String = ModString.put_semidelim(db)
        Dim strr As String
        Dim fsize As Integer
        For ii = 1 To numfiles
            fsize = ModFile.FileSize(words(ii))
            ' Answering Yes for any one large file discards the text built so far and turns every
            ' file into a file reference.
            If fsize > 100000 Then
                If MsgBox("File " & file_fname(words(ii)) & " is very large (" & CStr(fsize) & " bytes). " _
                          & "Do you wish to use Run from File instead?", MsgBoxStyle.YesNo) _
                          = MsgBoxResult.Yes Then
                    GoTo getmergeallinfile
                End If
            End If
            strr = ModFile.read_file(words(ii), 0, False, True, False, True, True, "")
            strr = get_query_parms(strr, numparms, parms_desc, parms_value)
            ' Each file's text is made to end with the statement delimiter so the merged files
            ' stay separate statements. With ";" and text ending "x;" after trailing cleanup,
            ' nothing is added.
            If Len(semidelim) > 0 Then
                t = Right(clean_text_end(strr), Len(semidelim))
                If t <> semidelim Then
                    strr = strr & semidelim
                End If
            End If
            retrieved_text = concat(retrieved_text, strr, vbCrLf)
        Next
        retrieve_status = True
        Exit Sub
getmergeallinfile:
        retrieved_text = ""
        For ii = 1 To numfiles
            retrieved_text = concat(retrieved_text, "<file>" & words(ii) & " <startline>1", vbCrLf)
        Next ii
        retrieve_status = True
        Exit Sub
getmerror:
        Call err_msg_simple("query_read_mult", Err.Description, "")
    End Sub

    Public Function replace_colon(ByVal cfunc As String, ByRef cname As String) As String
        Dim pos As Short
        Dim ii As Short
        If Len(cfunc) > 0 Then
            ' Each pass replaces the first remaining colon, up to five: cfunc "SUM(:)" with cname
            ' "T.AMT" gives "SUM(T.AMT)".
            For ii = 1 To 5
                pos = findstring(cfunc, 1, outlen, ":", False, "", False, "", False, False, False)
                If pos > 0 Then
                    cfunc = Left(cfunc, pos - 1) & cname & Mid(cfunc, pos + 1)
                End If
            Next
            replace_colon = cfunc
        Else
            ' An empty function template yields the column name unchanged.
            replace_colon = cname
        End If
    End Function

    Public Function Save_Setting_reg(ByRef sys2 As String, ByRef key As String, _
                                     ByRef v As String) As Short
        ' path2 is used only in the trace message.
        Dim path2 As String = "Software\Zalvitra\AQT\" & sys2
        Try
            Dim path As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Zalvitra\AQT\" & sys2
            ' Registry.SetValue creates the key if needed. Writing under HKEY_LOCAL_MACHINE often
            ' needs elevated rights, so failure is expected and returns -1 instead of raising;
            ' success returns 0.
            My.Computer.Registry.SetValue(path, key, v)
            Save_Setting_reg = 0
        Catch
            ' save_settingerrmsg limits the trace to the first failure once it is set.
            If Not save_settingerrmsg Then
                If dbug Then
                    Call mod_trace("Unable to save reg keys to HKEY_LOCAL_MACHINE\" & path2 & ". key=" & key _
                        , "", "", "", "", "", "", "", "")
                End If
                save_settingerrmsg = True
            End If
            Save_Setting_reg = -1
        End Try
    End Function

    Public Sub Save_Registration_Key(ByVal KeyName As String _
                                , ByVal KeyValue As String)
        ' A non-empty machine value is blanked so that Get_Registration_Key falls back to the user
        ' value written next.
        Dim t As String = Get_Setting_reg("Register", KeyName)
        If t <> "" And t IsNot Nothing Then
            Call Delete_Setting_reg("Register", KeyName)
        End If
        ' The key is written to the per-user location only, because machine_key is False.
        Call Save_Setting("Register", KeyName, KeyValue, False, False, False)
    End Sub

    Public Function Get_Registration_Key(ByVal KeyName As String _
                                        , Optional ByVal local_only As Boolean = False) As String
        On Error GoTo GetError
        Get_Registration_Key = ""
        Dim userkey As String
        Dim Keyval2 As String
        ' Entries in the licence collection take priority, matched by name without regard to case.
        If aqtlic_coll IsNot Nothing Then
            For Each alp As Module1.aqtlic_parm In aqtlic_coll
                If StrComp(alp.parmname, KeyName, CompareMethod.Text) = 0 Then Return alp.parmval
            Next
        End If
        userkey = Get_Setting("Register", KeyName, "", False, False)
        If local_only Then
            Keyval2 = ""
        Else
            Keyval2 = Get_Setting_reg("Register", KeyName)
            If Keyval2 Is Nothing Then Keyval2 = ""
        End If
        ' A disagreement between the user and machine values is only traced; the rules below
        ' decide which value wins.
        If userkey <> "" And Keyval2 <> "" And userkey <> Keyval2 Then
            If dbug Then
                Call mod_trace("Get_Reg_key" _
                    , KeyName _
                    , "user=" & userkey _
                    , "mach=" & Keyval2 _
                    , "", "", "", "", "")
            End If
        End If
        ' A machine value of "Evaluation" or one starting with "TEMP-" yields to a non-empty user
        ' value; any other machine value wins. User "ABC" with machine "TEMP-1" returns "ABC";
        ' with machine "XYZ" it returns "XYZ".
        If (Keyval2 = "Evaluation" Or Keyval2.StartsWith("TEMP-")) And userkey <> "" Then
            Return userkey
        ElseIf Keyval2 <> "" Then
            Return Keyval2
        Else
            Return userkey
        End If
GetError:
        Call err_msg_simple("Get_Reg_Key", Err.Description, "")
    End Function

    Public Function Save_Setting(ByRef sys As String _
                        , ByRef key As String _
                        , ByRef v As String _
                        , Optional ByRef machine_key As Boolean = False _
                        , Optional ByRef machine_key_only As Boolean = False _
                        , Optional ByRef deleted_syskey As Boolean = False) As Short
        On Error GoTo savesettingerror
        Dim ret As Short
        ' With machine_key set, the machine-wide write happens first, and deleted_syskey reports
        ' whether it succeeded.
        If machine_key Then
            ret = Save_Setting_reg(sys, key, v)
            deleted_syskey = (ret = 0)
            If machine_key_only Then
                Save_Setting = ret
                Exit Function
            End If
        End If
        ' Nothing is replaced with an empty string so the per-user write stores a blank value
        ' rather than failing.
        If v Is Nothing Then v = ""
        ' This is the per-user layout Visual Basic's SaveSetting uses, with a fixed application
        ' name and sys as the section, so GetSetting-style reads see these values.
        Dim path As String = "HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Zalvitra\" & sys
        My.Computer.Registry.SetValue(path, key, v)
        Save_Setting = 0
        Exit Function
savesettingerror:
        If dbug Then Call mod_trace("Save_Setting" _
            , sys _
            , key _
            , v _
            , Err.Description _
            , "", "", "", "")
        ' Returns 1 on any error and 0 on success.
        Save_Setting = 1
    End Function

    Public Sub Delete_Setting(ByRef sys As String _
                            , ByRef sys2 As String _
                            , ByRef key As String _
                            , Optional ByRef machine_key As Boolean = False)
        On Error GoTo deletesettingerror
        ' The value is blanked before deletion so it reads as empty even if the delete fails;
        ' errors are ignored.
        SaveSetting(sys, sys2, key, "")
        DeleteSetting(sys, sys2, key)
        Exit Sub
deletesettingerror:
    End Sub

    Public Sub Delete_Setting_reg(ByRef sys As String, ByRef key As String)
        Try
            Dim path As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Zalvitra\AQT\" & sys
            ' The machine value is blanked rather than removed; Get_Registration_Key treats an
            ' empty machine value as absent. Failures are ignored.
            My.Computer.Registry.SetValue(path, key, "")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub load_ops_list(ByRef cmbop As ComboBox, Optional ByRef flag1 As Boolean = True)
        ' Clearing first lets the list be reloaded without duplicates.
        cmbop.Items.Clear()
        cmbop.Items.Add("=")
        ' With flag1 False, only single-value comparison operators are offered.
        If flag1 Then
            cmbop.Items.Add("LIKE")
            cmbop.Items.Add("BETWEEN")
            cmbop.Items.Add("IN")
        End If
        cmbop.Items.Add(">")
        cmbop.Items.Add("<")
        cmbop.Items.Add(">=")
        cmbop.Items.Add("<=")
        cmbop.Items.Add("<>")
        cmbop.Items.Add("!=")
    End Sub

    Public Function sql_format_colname_simple(ByRef db As AQTDatabase, ByRef cname As String, ByRef corr As String, ByRef cfunc As String, ByRef Tname As String, ByRef tabs_count As Short, Optional ByRef optsql_colnames As Short = 0) As String
        ' The bare column is quoted by format_col_name and its case adjusted by docase according
        ' to optsql_colnames.
        sql_format_colname_simple = docase(format_col_name(db, cname, False, False), optsql_colnames, False)
        Dim tcname As String
        Dim poffset As Short
        ' Without a correlation name, the table name qualifies the column only when more than one
        ' table is involved; a single table gets no qualifier.
        If Len(corr) = 0 And tabs_count > 1 Then
            tcname = Tname 'This is the case if you did not use correlation names
            ' For this database type, an "@" suffix on the table name moves after the column:
            ' Tname "EMP@REMOTE" and column "ENAME" give "EMP.ENAME@REMOTE".
            If db.aqt_type = "O" Then
                poffset = InStr(Tname, "@")
                If poffset > 0 Then
                    sql_format_colname_simple = sql_format_colname_simple & Mid(Tname, poffset)
                    tcname = Left(Tname, poffset - 1)
                End If
            End If
        Else
            tcname = format_col_name(db, corr, True, False)
        End If
        If Len(tcname) > 0 Then sql_format_colname_simple = tcname & "." & sql_format_colname_simple
        ' The qualified name is substituted into the function template at its colons.
        If Len(cfunc) > 0 Then
            sql_format_colname_simple = replace_colon(cfunc, sql_format_colname_simple)
        End If
    End Function

    Public Sub table_history_unused(ByRef t As String)
        If t = "" Then Exit Sub
        ' Newest first with no duplicate check, capped at ten entries.
        savetabs.Add(t, , 1, )
        If savetabs.Count > 10 Then savetabs.Remove(savetabs.Count)
    End Sub

    Public Sub database_history(ByRef connect_info As DB_list_type)
        On Error GoTo dberror
        ' Entries without a dbs value are not recorded.
        If Len(connect_info.dbs) = 0 Then Exit Sub
        Dim ii As Short
        Dim delpos As Short = opt_num_recent_databases
        Dim save_desc As String = ""
        Dim save_connon As Boolean = False
        'Remove entry from recentdbase if match on required fields
        For ii = 1 To recentdbs.Count
            With CType(recentdbs.Item(ii), Module1.DB_list_type)
                If .dbs <> "" Then
                    If (.dbs = connect_info.dbs And .uid = connect_info.uid And .database = connect_info.database And .oracle_priv = connect_info.oracle_priv And connect_info.connect_string = "") _
                        Or (.connect_string = connect_info.connect_string And connect_info.connect_string <> "") Then
                        ' The description and connect-on-start flag of the old entry carry over to
                        ' the new one.
                        delpos = ii
                        save_desc = .Desc
                        save_connon = .connect_on_start
                        ' The loop exits right after removal because the remaining items' indexes
                        ' shift.
                        recentdbs.Remove(.key)
                        Exit For
                    End If
                End If
            End With
        Next
        connect_info.Desc = save_desc
        connect_info.connect_on_start = save_connon
        ' A fresh key each time keeps the keyed Add from colliding with an existing entry.
        connect_info.key = GetUniqueId()
        recentdbs.Add(connect_info, connect_info.key, 1, )
            'This removes any entries past the limit

            For ii = recentdbs.Count To opt_num_recent_databases + 1 Step -1
            ' Trims from the end down to the limit, so lower indexes stay valid: with a limit of 5
            ' and 7 entries, items 7 and 6 are removed.
            recentdbs.Remove(ii)
        Next
        Exit Sub
dberror:
        Call err_msg_simple("database_history", Err.Description, "")
    End Sub

    Public Function unformat_col_name(ByRef db As AQTDatabase, ByRef t As String) As String
        ' Fewer than two characters can't hold a pair of delimiters.
        If Len(t) < 2 Then
            unformat_col_name = t
        Else
            Dim dbms_char_left As String, dbms_char_right As String
            ' Without a database, double quotes are the delimiters.
            If db Is Nothing Then
                dbms_char_left = """"
                dbms_char_right = """"
            Else
                dbms_char_left = db.dbms_char_left
                dbms_char_right = db.dbms_char_right
            End If
            ' Each end may be either the database's delimiter or a double quote, and the two ends
            ' needn't match: with "[" and "]", "[ORDER]" gives ORDER, and a double-quoted "X"
            ' gives X.
            If (Left(t, 1) = dbms_char_left Or Left(t, 1) = """") And (Right(t, 1) = dbms_char_right Or _
                  Right(t, 1) = """") Then
                unformat_col_name = Mid(t, 2, Len(t) - 2)
            Else
                unformat_col_name = t
            End If
        End If
        Exit Function
    End Function

    Public Function format_file_date(ByRef D As DateTime) As String
        ' Same-day test by comparing yyMMdd strings. Today's files show the time with "(Today)";
        ' others show the time with day, month name and year in parentheses.
        If D.ToString("yyMMdd") = Now.ToString("yyMMdd") Then
            format_file_date = D.ToString("HH:mm") & " (Today)"
        Else
            format_file_date = D.ToString("HH:mm (dd MMM yy)")
        End If
    End Function

End Module
