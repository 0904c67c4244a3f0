' Looks up a database group's system queries, lists ODBC tables, builds window captions, decides
' the registration type at startup, registers a demo ODBC data source, checks a user key's expiry
' and fills an Xceed grid from a query. Get_System_Query is the shared lookup that
' Get_System_Query_Text and get_window_caption rely on. check_reg reads stored settings and
' module-level registration variables and writes regtype, startup messages and row limits that the
' rest of the program observes. It calls create_sample_database for new users. check_user_type
' sets the expiry flags that check_reg reads, and disp_access_grid_xg merges query rows into one
' grid row per object.
Imports System.IO
Imports System.Math
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.ControlChars
Imports Xceed.Grid
Imports Xceed.Grid.Data
Imports Xceed.Grid.Editors
Imports Xceed.Utils.Data
Imports Xceed.Grid.Reporting
Imports System.Management
Imports Syncfusion.Windows.Forms.Edit
Imports Xceed.Chart.Core
Imports Xceed.Chart.Standard
Imports aqtdbinterface
Partial Module Module1


    'GENERATED:9.00
    'SECTION:Public Variables

    'CONVERT:6.7

    'ADDED:AQT9.5
    Public Function Get_System_Query(ByVal db As AQTDatabase, ByVal queryno As Short) As ExSysQuery
        'CONVERTED AQT9 5/18
        Dim r As ExSysQuery = Nothing

        Dim g As AQTDBGroup = db.db_group
        ' The first entry with a matching querynum wins if its showif is empty or passes
        ' adm_showif, so several entries can share a number under different conditions and their
        ' order in sysqueries decides which is used.
        For Each s As ExSysQuery In g.sysqueries
            If s.querynum = queryno Then
                If s.showif = "" Then
                    r = s
                    Exit For
                Else
                    If adm_showif(db, s.showif, Nothing) Then
                        r = s
                        Exit For
                    End If
                End If
            End If
        Next

        ' Returns Nothing when no entry matches or every matching entry's condition fails.
        Get_System_Query = r
    End Function
    Public Function Get_System_Query_Text(ByVal db As AQTDatabase, ByVal queryno As Short) As String
        Dim q As ExSysQuery
        q = Get_System_Query(db, queryno)
        ' A missing query gives an empty string, so callers cannot tell it apart from a query
        ' whose text is empty.
        If q Is Nothing Then
            Get_System_Query_Text = ""
        Else
            Get_System_Query_Text = q.text
        End If
    End Function
    'CONVERTED AQT9 "GetTables_coll" FUNCTION 5/5/09
    'ADDED:AQT9.5
    Function GetODBCTables_coll(ByRef db As AQTDatabase, ByRef tabletype As String, ByRef Schema As String, ByRef procok As Boolean) As Collection
        'PROCESSING:Open SQL Database
        'This function returns a collection containing a list of the tables 
        'in the passed database.
        '7.6
        On Error GoTo jOpenDB_Error

        Dim coll As Collection
        Dim t As aqtdb_Table
        Dim collout As New Collection
        Dim caller As String = "GetODBCTablesnew"
        ' procok starts True and is set False only by a non-empty errmsg or by the error handler.
        procok = True  'added 6.6
        If dbug Then mod_trace(caller, Schema, tabletype)
        ' errmsg is the shared module-level message, filled by GetTables; only the table names are
        ' kept from the returned objects.
        coll = db.dbobj.GetTables(Schema, tabletype, False, errmsg)
        For Each t In coll
            collout.Add(t.TableName)
        Next t
        ' Names collected before the error was reported are still returned alongside procok =
        ' False.
        If Not errmsg = "" Then
            procok = False
            GetODBCTables_coll = collout
            Exit Function
        End If

        GetODBCTables_coll = collout
        Exit Function
' On a runtime error the names gathered so far are returned and the error text is left in errmsg.
jOpenDB_Error:
        procok = False
        errmsg = Err.Description
        GetODBCTables_coll = collout
    End Function
    Public Function get_window_caption(ByRef db As AQTDatabase, ByRef stmtno As Short, ByRef p1 As String, ByRef p2 As String) As String


        Dim rs As String = ""
        Dim ss As String = ""

        Dim q As ExSysQuery
        q = Get_System_Query(db, stmtno)

        ' An unknown statement number gives an empty caption.
        If q Is Nothing Then
            get_window_caption = rs
            Exit Function
        End If
        ss = q.label

        Dim len_str As Short
        Dim tblname As String

        len_str = Len(p1)
        ' With no p1 the caption is the database name and the query label, e.g. database "Sales"
        ' and label "Tables within" give "Sales - Tables within Database".
        If len_str = 0 Then
            tblname = db.Name
            tblname = tblname & " - " & ss
            If Right(tblname, 6) = "within" Then
                tblname = tblname & " Database"
            End If
            ss = tblname
        Else
            ' With p1 the label gets the trimmed p1 and, if present, p2 joined by a dot, e.g.
            ' label "Columns of", p1 "dbo", p2 "Orders" give "Columns of dbo.Orders".
            tblname = " " & Trim(p1)
            If Len(p2) > 0 Then
                tblname = tblname & "." & p2
            End If
            ss = ss & tblname
        End If

        rs = ss
        get_window_caption = rs
    End Function

    Private Sub check_reg()

        'PROCESSING:Check Registration
        'This procedure checks the current Registration to determine
        'which registration type it is.  This procedure sets Global variables
        'for the rest of the program to observe

        On Error GoTo check_reg_Error

        Dim setkey As String
        Dim setname As String
        Dim kOK As Boolean
        Dim daysleft As Integer
        Dim msg As String
        Dim expired As Boolean


        ' Key and name are read from the REGISTER settings and both must be longer than three
        ' characters before the key is compared.
        setkey = Get_Setting(REGISTER, "Key", "", False, False)
        setname = Get_Setting(REGISTER, "Name", "", False, False)  'get current user name

        expired = False

        If Len(setkey) > 3 And Len(setname) > 3 Then
            Dim recalc_key As String
            recalc_key = encrypt_key(setkey)
            Dim tmpstr As String
            tmpstr = gen_key(setname, "")

            ' The stored key is accepted only when its encrypt_key form equals the key generated
            ' from the stored name.
            If recalc_key = tmpstr Then
                kOK = True
            Else
                kOK = False
            End If

            If kOK Then regtype = "R"  'this determined by the key having the right structure
        Else
            kOK = False
            regtype = "F"   'in demo mode
        End If

        '9.00 carry logic
        If Not check_user_hash(regname, reghash) Then
            regcarry = 559
        End If

        ' A failed check leaves regcarryU different from 7, so the branch that turns on the U key
        ' check is not taken.
        If Not check_user_hash(regnameU, reghashU) Then
            regcarryU = 349
        End If

        'AQTV8:
        If Not check_user_hash(regnameV, reghashV) Then
            ' A failed check leaves regcarryV different from 51, so the V key is not considered
            ' for this release.
            regcarryV = 9721
        End If

        ' After set_trial_days the flag is cleared, so the later regname_expired tests treat the
        ' name as not expired.
        If regname_expired Then
            set_trial_days(29, "")
            regname_expired = False
        End If

        ' A non-empty regkey means registered; otherwise an empty key or one shorter than 19
        ' characters means not registered with trial days counted, and a longer one means free.
        ' Both unregistered paths cap rows at 50 and columns at 200.
        If regkey <> "" And regname_expired = False Then
            regtype = "R"    'registered
        Else
            If regkey = "" Or Len(regkey) < 19 Then
                regtype = "N"  'Not Registered
                'check how many days left in trial period
                get_trial_days()
            Else
                regtype = "F"  'free
            End If

            opt.maxrows.value = 50  'reinforce 6.3 default on open...
            opt.maxcol.value = 200

        End If

        gen_key(regname, "")

        ' An "R" registration survives only when regcarry is 0 or 19.
        If regtype = "R" And regcarry <> 0 And regcarry <> 19 Then
            regtype = "F"
        End If

        If regtype = "F" Then
            get_trial_days()
            startupdisp = "S"
        End If

        ' Not-registered users always get the sample database and new-user setup; other types get
        ' them only on the first run.
        If regtype = "N" Then
            startupdisp = "S"
            create_sample_database(False)
            init_newuser()
        Else
            If FirstTimeAQTRun Then
                create_sample_database(False)
                init_newuser()
            End If
        End If

        ' regtdays, as left by get_trial_days, above 30 moves a not-registered user to "F".
        If regtype = "N" And regtdays > 30 Then
            regtype = "F"
        End If

        ' "I" ends the program at once through End.
        Select Case regtype
            Case "I" 'invalid registration key
                End

            Case "F" 'free version not yet expired
                If Not regname_expired Then
                    msg = "Day " & CStr(regtdays) & " of your 30-day trial period"
                    startupmsg = msg
                    ' Past the trial the startup mode changes, e.g. regtdays 45 gives 98 and
                    ' regtdays 100 gives 99.
                    If regtdays > 30 Then
                        startupmode = 98
                        If regtdays > 90 Then startupmode = 99
                    End If
                End If

            Case "X", "R"

                If Not regname_expired Then
                    ' "R" becomes "X" when regcarry is 19, or when regcarryU is 7 and the U name
                    ' has not expired; only the second case sets expired, which enables the U key
                    ' check below.
                    If regtype = "R" Then
                        If regcarry = 19 Then regtype = "X"

                        If regcarryU = 7 And Not regnameU_expired Then
                            regtype = "X"
                            expired = True
                        End If

                    End If
                End If 'Not regname_expired
        End Select

        ' The flag starts False. The V key, then the main key, then the U key are checked in that
        ' order, and a later key type that sets it False overrides an earlier True.
        licensed_for_this_release = False

        If regtype = "R" Or regtype = "X" Then
            Dim lfirstchar As String
            Dim lfourthchar As String

            Dim ufourthchar As String

            'AQTV8:
            If regnameV <> "" And regcarryV = 51 Then
                If Not regnameV_expired Then
                    lfirstchar = LCase(Mid(reghashV, 4, 1))

                    Select Case lfirstchar
                        Case "d" 'AQTV8 detail keys
                            licensed_for_this_release = False


                        Case "k" 'these are annual keys
                            If Is_Licensed_for_this_release(reghashV) Then
                                licensed_for_this_release = True
                            End If
                        Case "v" 'these are annual keys
                            If Is_Licensed_for_this_release(reghashV) Then
                                licensed_for_this_release = True
                            End If
                    End Select
                End If
            End If

            ' Mid returns an empty string for a hash shorter than four characters, which matches
            ' no case and leaves the flag unchanged.
            lfourthchar = LCase(Mid(reghash, 4, 1))

            If reghash <> "" Then
                Select Case lfourthchar
                    ' "s", "x", "h" and "i" set the flag only when Is_Licensed_for_this_release
                    ' accepts the hash; "a" and "b" always clear it.
                    Case "s", "x"   'single user licence  V9will now use x for single, s for multi
                        If Is_Licensed_for_this_release(reghash) Then
                            licensed_for_this_release = True
                        End If
                    Case "a", "b"   'is an annual licence... must check date
                        licensed_for_this_release = False

                    Case "h", "i"
                        If Is_Licensed_for_this_release(reghash) Then
                            licensed_for_this_release = True
                        End If

                End Select
            End If

            ' The U key is checked only when the earlier branch set expired, i.e. regcarryU was 7
            ' with a current U name.
            If expired And reghashU <> "" Then
                ufourthchar = LCase(Mid(reghashU, 4, 1))

                Select Case ufourthchar
                    Case "u"   'single user licence
                        If Is_Licensed_for_this_release(reghashU) Then
                            licensed_for_this_release = True
                        End If
                    Case "c" 'is an annual licence...
                        licensed_for_this_release = False
                    Case "j" 'current annual licence
                        If Is_Licensed_for_this_release(reghashU) Then
                            licensed_for_this_release = True
                        End If
                End Select
            End If

            ' Unlicensed users see the dialog with the days from get_upgrade_days; more than 30
            ' days drops them to "F" with the version trial marked expired and rows capped at 50.
            If Not licensed_for_this_release Then   'in version trial period
                daysleft = get_upgrade_days()
                dbavercheck.numdays = daysleft
                dbavercheck.ShowDialog()
                'reg has expired.

                If daysleft > 30 Then
                    regtype = "F"
                    version_trial_expired = True
                    opt.maxrows.value = 50
                End If


            End If

        End If

        ' regmsg replaces any trial message set above.
        startupmsg = regmsg()

        ' Every type other than "R" and "X" loses the option to fetch more rows and is capped at
        ' 50.
        If regtype <> "R" And regtype <> "X" Then
            opt.allow_more_rows.value = False
            opt.maxrows.value = 50
        End If

check_reg_Exit:
        Exit Sub

' A runtime error is reported and the procedure ends, keeping whatever globals were already set.
check_reg_Error:
        err_msg("Error in check_reg: " & Err.Description)
    End Sub

    'PROCESSING:Create Sample Database
    'This procedure checks to see if the aqtdemo database is created.
    'If it is not created, it creates it.
    Public Sub create_sample_database(ByRef showmsg As Boolean)
        ' The error handler is empty, so a runtime error ends the procedure with no message.
        On Error GoTo create_sample_database_Error

        Dim acs As String
        Dim s As String
        Dim x As Short
        Dim d As String
        Dim dname As String

        'ACID version 5.03 now uses the ODBC database instead of the REG file hack used in 5.0 and 5.02

        s = "*.mdb"
        ' The driver is found by file pattern; an empty name means no driver handles .mdb files.
        dname = Get_Driver_Name_for_File(s)

        If dname = "" Then
            If showmsg Then MsgBox("MS Access Driver not installed")
            Exit Sub
        End If
        ' The demo database must sit in the application's own directory.
        s = My.Application.Info.DirectoryPath & "\aqtdemo.mdb"
        If Not fileexists(s, True) Then
            If showmsg Then MsgBox("Warning: cannot find demo database " & s)
            Exit Sub
        End If

        ' The attribute string is a list of null-separated pairs ending in a double null, as
        ' SQLConfigDataSource requires.
        d = "DSN=AQTDemo" & Chr(0) & "DBQ=" & s & Chr(0) & Chr(0)
        ' SQLConfigDataSource returns 0 on failure; a system DSN is tried first.
        x = ODBC.SQLConfigDataSource(0, ODBC.ODBC_ADD_SYS_DSN, dname, d)  'add system DSN
        If x = 0 Then
            ' A user DSN is added instead when the system DSN cannot be added. A result of 0
            ' means failure.
            x = ODBC.SQLConfigDataSource(0, ODBC.ODBC_ADD_DSN, dname, d)  'add user DSN
        End If
        If x = 0 Then
            If showmsg Then MsgBox("Warning: unable to create demo database")
        Else
            If showmsg Then MsgBox("Demo database created OK")
            dbasign.mennewt.Visible = False
        End If

create_sample_database_Exit:
        Exit Sub

create_sample_database_Error:

    End Sub

    'This function checks the passed user name and key.  It returns true
    'if the key is valid and has not expired, and marks expired keys.
    'Adapted from AQT9 version
    Public Function check_user_type(ByRef uname As String, ByRef keytype As String, ByRef keyhash As String, Optional ByRef trial_expiry_date As Date = #1/1/2008#, Optional ByRef do_msg As Boolean = True, Optional ByVal loading_key As Boolean = False) As Boolean
        oem_mode = False
        check_user_type = False

        ' Names starting with "(oem)" in any case switch on read-only mode and return False
        ' without any key checks.
        If StrComp(Left(uname, 5), "(oem)", vbTextCompare) = 0 Then
            oem_mode = True
            opt.readonlymode.value = True
            tablesonly = True  'skips some screen setting up if oem user- thsi is no longer relevant...
            Exit Function
        End If

        On Error GoTo check_user_type_Error

        'Retrieve information on current user
        Dim day As String
        Dim yyd As String

        Dim mcd As String

        ' Old trial names start with "(" and have digits at positions 2 to 5, 7 to 8 and 10 to 11,
        ' e.g. "(1234-56-78".
        day = Mid(uname, 2, 4)  'note potential problem using globals in function - should check value is YYYMMDD format...
        yyd = Mid(uname, 7, 2)
        mcd = Mid(uname, 10, 2)

        'CHECK FOR OLD FORMAT KEYS FIRST
        Dim kname2 As String

        If Left(uname, 1) = "(" And IsNumeric(day) And IsNumeric(yyd) And IsNumeric(mcd) Then
            If do_msg Then
                MsgBox("AQT v7 trial keys are not valid in AQT v9", vbExclamation)

            End If
            GoTo cut_exit_with_false
        End If

        ' The expiry date is written back through the ByRef argument; a date after the OLE
        ' Automation zero date means the key expires.
        trial_expiry_date = check_user_date(keyhash, False)

        If trial_expiry_date > DateTime.FromOADate(0) Then
            If trial_expiry_date < Today Then
                ' While loading a key an expired key returns False at once and no expiry flag is
                ' set.
                If loading_key Then
                    MsgBox("Key has expired - will not be loaded", vbExclamation)
                    Exit Function
                Else
                    ' Otherwise the message names the key type when get_key_name knows it, and the
                    ' matching expiry flag is set below.
                    kname2 = get_key_name(keytype, keyhash)
                    If kname2 <> "" Then kname2 = kname2 & " "
                    If do_msg Then MsgBox("Your " & kname2 & "trial key has expired", vbExclamation)

                    GoTo cut_exit_with_false
                End If
            End If
        End If
        ' Keys with no expiry date or one not yet passed are accepted.
        check_user_type = True
        Exit Function

cut_exit_with_false:
        'these only apply when the key is not accepted
        Select Case keytype
            Case "k", "s", "x", "a", "b"    'V9will now use x for single, s or multi
                regname_expired = True

            Case "u", "c"
                regnameU_expired = True

            Case "v", "d"  'V detail or V key standard - these also expire..
                regnameV_expired = True
        End Select

        Exit Function

' check_user_type was set False at the start, so a runtime error returns False.
check_user_type_Error:

    End Function


    'PROCESSING:Display Library Object
    'This procedure handles the display of an object in a Grid control.
    '7.70
    Public Sub disp_access_grid_xg(ByRef db As AQTDatabase, ByRef xg As GridControl, ByRef sgrid As Boolean, ByRef sql As String, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByVal objtype As String)

        ' t records how far the procedure got and is added to the error message.
        On Error GoTo disp_access_grid_Error

        Dim i As Integer
        Dim c As Integer
        Dim r As Integer
        Dim colcount As Integer
        Dim errs As String
        Dim row As Integer
        Dim qok As Boolean
        Dim dtype As Short
        Dim prevname As String
        Dim prevschema As String
        Dim prevtre As String

        Dim curname As String
        Dim curschema As String
        curname = "" : curschema = "" : prevtre = ""

        Dim v() As String

        Dim qhand As aqtquery = Nothing
        Dim caller As String = "disp_access_grid"
        Dim t, numc As Integer

        Dim drow As Xceed.Grid.DataRow

        Dim treelabel, attlabel As String
        treelabel = "" : attlabel = ""

        Dim [ctype] As String = ""
        Dim cicon As String = ""

        Dim cimage As Bitmap = Nothing

        t = 0 : numc = 0

        If dbug Then mod_trace(caller, sql, xg.Name)
        t = 0

        ' Each result row is expected to carry the object name, schema, attribute label and a Y/N
        ' value in elements 1 to 4.
        do_sql_new(db, sql, opt.maxrows(db), 1000, Nothing, "P", qok, errs, row, False, stat, ca, qhand, True, False, False, True, False, Nothing, Nothing, True, False, 1, False, 1, False, False, False, False, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, Nothing, Nothing, Nothing, "", Nothing)

        t = 1
        ' A failed or empty query skips to the cleanup, which still closes the query and resizes
        ' the grid.
        If Not qok Or row = 0 Then
            errmsg = "Query failed with: " & errs
            GoTo disp_access_grid_End
        End If
        ReDim v(row)

        t = 2
        For c = 0 To xg.Columns.Count - 1
            xg.Columns(c).HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Left
        Next c

        t = 3
        i = 0 : r = 0 : prevschema = ""

        colcount = xg.Columns.Count - 1
        dtype = 0
        numc = qhand.Columns.Count
        ' A hidden last column is the type column and is filled from the last query column instead
        ' of a marker.
        If Not xg.Columns(xg.Columns.Count - 1).Visible Then
            dtype = 1   'last column is type
        End If
        prevtre = ""
        t = 4
        xg.DataRows.Clear()
        drow = Nothing

        ' Fetching stops at the first non-zero FetchOne result or after 1000 rows.
        Do While qhand.FetchOne(v, opt.maxcol(db), "", False, False, True, False, False, True, "", "", "", False, False) = 0 And i < 1000
            i = i + 1

            curname = v(1) : curschema = v(2)

            ' Consecutive rows with the same name and schema merge into one grid row, so the query
            ' must be ordered by name and schema or an object appears more than once.
            If curname <> prevname Or curschema <> prevschema Or drow Is Nothing Then
                prevname = curname : prevschema = curschema
                drow = xg.DataRows.AddNew()

                drow.Cells(0).Value = curname
                drow.Cells(1).Value = curschema
                'set icon
                [ctype] = get_objtype_fromgrid(db.db_group, objtype, 2, v)
                drow.Tag = [ctype]
                If [ctype] <> "" Then
                    ' The icon is looked up only when the type changes; cimage is reset so
                    ' grid_set_image loads the new image.
                    If [ctype] <> treelabel Or treelabel = "" Then    'new...
                        cicon = grid_get_cell_icon_xg(db.db_group, [ctype]).ToLower
                        treelabel = [ctype] : cimage = Nothing    'force reload. on doc, since it runs across two diff ctrlarr items...
                    End If
                    Call grid_set_image(drow.Cells(0), cicon, cimage)
                End If
                ' Every attribute column starts as "N" until a matching row marks it.
                For c = 2 To colcount - dtype
                    drow.Cells(c).Value = "N"
                Next c
                t = 5
                ' E.g. 7 grid columns (colcount 6), dtype 1 and 5 query columns copy v(5) into
                ' cell 6.
                For c = 1 To dtype
                    drow.Cells(colcount - dtype + c).Value = v(numc - dtype + c)
                Next c
                drow.EndEdit()
                t = 6
            End If
            attlabel = UCase(v(3))
            c = 0
            ' The attribute label is matched case-insensitively against column titles from index
            ' 2; no match leaves c at 0 and marks nothing.
            For r = 2 To colcount
                If attlabel = UCase(xg.Columns(r).Title) Then
                    c = r : Exit For
                End If
            Next r

            t = 7
            If c > 0 Then
                ' A value starting with "Y" marks the cell "G"; anything else marks it "Y".
                If UCase(Left(v(4), 1)) = "Y" Then
                    drow.Cells(c).Value = "G"
                Else
                    drow.Cells(c).Value = "Y"
                End If
            End If

            t = 8
        Loop

        If Len(errs) > 0 Then
            errmsg = "Query failed with: " & errs
        End If
        t = 9
        GoTo disp_access_grid_End

disp_access_grid_Error:
        Dim em As String = Err.Description & " Error Num: " & t.ToString
        err_msg_simple(caller, em, "")

' The error handler falls through to here, so the query is closed and the grid resized on success,
' failure and error alike.
disp_access_grid_End:
        If qhand IsNot Nothing Then
            qhand.CloseQuery(caller, True) : qhand = Nothing
            If dbug Then mod_trace_spacer()
        End If
        resize_grid_xg(xg, 1.4)
        grid_resize_rows_xg(xg, db)
    End Sub


End Module
