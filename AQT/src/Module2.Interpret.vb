' Splits script text into SQL statements and command lines, parses and runs those command lines,
' saves query text with its parameters, and shows column details in status bars.
' get_next_sql_stmt_Net is called repeatedly with the same ByRef cursor variables (inline,
' line_no, spos, nomore, start_line). Each call returns either the collected SQL up to the
' delimiter or a single comment line with is_aqtcomm set. interpret_aqtcomm checks a command's
' keywords against per-command lists and hands off to the interpret_aqtcomm_* handlers. It reports
' results through its return value, res, new_db and module globals such as new_smode and
' is_output_stmt. get_usercode keeps its result in the module-level syscode and usercode strings.
Option Strict Off
Option Explicit On

Imports System.runtime.InteropServices
Imports Syncfusion.Windows.Forms.Edit
Imports Xceed.Grid
Imports System.IO

Partial Module Module2

    ''' <summary>
    ''' Returns a four-character code and caches it in syscode or usercode, depending on sys, so the
    ''' stored setting is read only while the cache is empty. When nothing is stored yet, a new code
    ''' is made from the clock and saved, so later runs read the same value back.
    ''' </summary>
    Function get_usercode(ByRef sys As Boolean) As String
        Dim xcode, res, key, res1 As String
        Dim defret, isnumber As Boolean

        If sys Then
            If syscode = "" Then
                key = "Register"
                xcode = "RegDate"
                res1 = ""
                defret = True
                isnumber = False
                syscode = Get_Setting(key, xcode, res1, defret, isnumber)
                If syscode = "" Then
                    ' Right keeps the last four characters of the HHmmss text, which are the
                    ' minutes and seconds; for example, 14:07:32 gives "140732" and then "0732".
                    syscode = Right(Now.ToString("HHmmss"), 4)
                    Save_Registration_Key("RegDate", syscode)
                End If
            End If
            Return syscode
        Else
            If usercode = "" Then
                res = "Options"
                res1 = "MaxWidth"
                key = ""
                isnumber = False
                defret = False
                usercode = Get_Setting(res, res1, key, isnumber, defret)
                If usercode = "" Then
                    ' Uses the same clock-derived value as the sys branch, but saves it through
                    ' Save_Setting under Options instead of through Save_Registration_Key.
                    usercode = Right(Now.ToString("HHmmss"), 4)
                    key = "Options"
                    res1 = "MaxWidth"
                    Call Save_Setting(key, res1, usercode)
                End If
            End If

            Return usercode
        End If
    End Function

    Function process_batch_file_old(ByRef db As AQTDatabase, ByRef fname As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Builds the next statement line by line. It reads from the string infile at cursor spos when
    ''' ec is Nothing, and otherwise from eclines or ec.Lines, limited to the region from
    ''' startrow/startcol to endrow/endcol. Between calls, inline holds the unconsumed rest of the
    ''' current line and line_no the last line read, so the caller must pass the same variables back
    ''' until nomore is True.
    ''' </summary>
    Function get_next_sql_stmt_Net(ByRef db As AQTDatabase, ByRef infile As String, ByVal delim As String, ByRef spos As Integer, _
            ByRef remove_comments_from_sql As Boolean, ByRef nomore As Boolean, ByVal ec As EditControl, ByVal ecLineLength As Integer, _
            ByRef inline As String, ByRef line_no As Integer, ByRef start_line As Integer, _
            ByRef startrow As Integer, ByRef startcol As Integer, ByRef endrow As Integer, ByRef endcol As Integer, _
            ByRef is_aqtcomm As Boolean, ByVal eclines As Collection, Optional ByRef sb As ToolStripStatusLabel = Nothing) As String

        Dim res As String
        Dim res1 As String
        Dim aqtcomm_res As String
        Dim ntodo As String
        Dim retval As Integer
        Dim lastnb As Long
        Dim linecomm As Boolean
        Dim aqtcomm_flag As Short
        Dim inquote As Boolean
        Dim quote_start As Boolean
        Dim blank_line As Boolean
        Dim nchar As Integer
        Dim alldone As Boolean


        ' nchar starts at 1 and is advanced by addstring. A value above 1 means text has been
        ' collected into res, and after the loop res is cut to nchar - 1 characters.
        alldone = False
        Try
            res = ""
            nchar = 1
            is_aqtcomm = False
            aqtcomm_res = ""
            ntodo = ""
            Do While Not alldone And Not abort
                If Len(inline) = 0 And Len(res) = 0 Then
                    ' blank line with nothing collected so far
                Else
                    ' When remove_comments_from_sql is set, any line iscomment reports is skipped
                    ' without being collected or returned.
                    If iscomment(db, inline, linecomm) AndAlso remove_comments_from_sql Then
                        GoTo nextnl
                    End If

                    If remove_comments_from_sql And Not linecomm Then inline = remove_comments(inline)

                    ' ** remember line no that sql text started from **
                    If start_line = 0 Then start_line = line_no

                    If linecomm Then
                        ' A comment line met after SQL has started ends that statement instead.
                        ' retval is zeroed so that the tail step after the loop keeps inline from
                        ' its first character (when aqtcomm_flag is 0 or 1), leaving the comment
                        ' line for the next call.
                        If nchar > 1 Then
                            retval = 0
                            is_aqtcomm = False
                            Exit Do
                        Else
                            ' Nothing has been collected yet, so the comment line itself is
                            ' returned. inline is cleared so the same line is not read again.
                            aqtcomm_res = inline
                            inline = ""
                            start_line = line_no
                            is_aqtcomm = True
                            Return aqtcomm_res
                        End If
                    Else                    '  not aqtcomm
                        ' scan_for_delim gives the delimiter's position in the line, or 0 when the
                        ' line has none; a positive value ends the statement.
                        retval = scan_for_delim(db, inline, delim, 1, True, quote_start, inquote, blank_line, aqtcomm_flag)
                        If retval > 0 Then
                            ' Example with delim ";": inline "select 1; select 2" gives retval 9
                            ' and res1 "select 1". After the loop, inline becomes "select 2" (Mid
                            ' from 9 + 1, then trimmed, when aqtcomm_flag is left at 0).
                            res1 = Mid(inline, 1, retval - 1)

                            ' Blank text before the delimiter adds nothing. Text after the first
                            ' line is joined with CRLF so the statement keeps its line breaks.
                            If Len(Trim(res1)) > 0 Then
                                If nchar > 1 Then res1 = vbCrLf & res1

                                addstring(res, res1, nchar)
                            End If
                            Exit Do
                        Else
                            ' The first text of a statement records its starting line; later lines
                            ' get a CRLF prefix before being appended.
                            If nchar = 1 Then
                                start_line = line_no

                            Else
                                inline = vbCrLf & inline
                            End If
                            addstring(res, inline, nchar)
                        End If
                    End If
                End If
                ' ** get next line **
nextnl:
                ' At end of input, whatever has been collected is returned even without a
                ' delimiter, cut at the position findnb reports when searching from the end.
                If nomore Then
                    Dim nb As Integer
                    nb = Len(res)
                    lastnb = findnb(res, nb, -1, True)
                    res = Left(res, lastnb)
                    aqtcomm_res = res
                    inline = ""
                    Return aqtcomm_res
                End If
                line_no = line_no + 1
                If ec Is Nothing Then
                    ' Get_Line reads up to the next LF from spos. A trailing CR is then dropped,
                    ' so CRLF and LF text give the same lines.
                    inline = Get_Line(infile, vbLf, spos, nomore, False, True)
                    inline = remove_last_char(inline, vbCr)
                Else
                    ' Lines past endrow or past ecLineLength, and lines that fail to read, come
                    ' back empty instead of raising an error.
                    If line_no <= endrow Then
                        If line_no <= ecLineLength Then
                            Try
                                If eclines IsNot Nothing Then
                                    If line_no <= eclines.Count Then
                                        ' eclines is a 1-based Collection, so it is indexed by
                                        ' line_no directly, while ec.Lines is 0-based and needs
                                        ' line_no - 1.
                                        inline = eclines(line_no)
                                    Else
                                        inline = ""
                                    End If
                                Else
                                    inline = ec.Lines(line_no - 1)
                                End If
                            Catch ex As Exception
                                inline = ""
                            End Try
                        Else
                            inline = ""
                        End If
                    Else
                        inline = ""
                    End If
                    ' Reaching endrow sets nomore, so the next pass returns what has been
                    ' gathered.
                    If line_no >= endrow Then nomore = True
                    ' strip off leading and trailing bit of line, if the start or end of sql is to only be part of a line
                    If line_no = endrow And endcol <> 0 Then inline = Left(inline, endcol - 1)
                    ' This runs after the endcol cut, so both columns count from the start of the
                    ' original line. For "abcdefgh" on one row with startcol 3 and endcol 6, Left
                    ' gives "abcde" and Mid then gives "cde".
                    If line_no = startrow And startcol > 1 Then inline = Mid(inline, startcol)

                End If
                ' Every 100th line the status label shows progress and DoEvents runs; the loop
                ' condition tests abort on each pass.
                If (line_no Mod 100 = 0) Then
                    If sb IsNot Nothing Then sb.Text = "Reading SQL statements. " & line_no & " lines read so far. Click on Abort to stop."

                    DoEvents()
                End If
            Loop
            ' On a normal exit, res is cut to the nchar - 1 characters collected, then cut again
            ' at findnb's position and trimmed.
            If nchar > 1 Then
                res = Left(res, nchar - 1)
            Else
                res = ""
            End If
            Dim nb2 As Integer
            nb2 = Len(res)
            lastnb = findnb(res, nb2, -1, True)
            res = Left(res, lastnb)
            ntodo = Trim(res)
            ' An aqtcomm_flag of 0 is treated as 1, so the tail skips at least the character at
            ' retval. inline keeps the rest of the line for the next call.
            If aqtcomm_flag = 0 Then aqtcomm_flag = 1
            inline = Trim(Mid(inline, retval + aqtcomm_flag))

        Catch ex As Exception
            ' Any exception ends reading: nomore is set and an empty statement is returned.
            Call err_msg_simple("get_next_sql_stmt_Net", ex, "")
            nomore = True
            ntodo = ""
        End Try

        Return ntodo
    End Function

    ''' <summary>
    ''' Returns True only after the text has been written and, for a repository name, also uploaded.
    ''' Each failure path shows a message box and returns False. qtime and
    ''' HasBeenUpLoadedToRepository are cleared on entry and set only on success.
    ''' </summary>
    Function query_save(ByRef fname As String, ByRef qtime As String, ByRef sql As String, Optional ByRef writeparms As Boolean = True, Optional ByRef prompt_overwrite As Boolean = True, Optional ByRef save_msg As Boolean = True, Optional ByRef HasBeenUpLoadedToRepository As Boolean = False) As Boolean
        ' ** save window to disk **
        '   parameters:
        '       if writeparms=True then write out parm comments
        '       if prompt_overwrite then prompt if file already exists before overwriting
        '       if save_msg then display msgbox if file successfully saved
        '       if HasBeenUpLoadedToRepository=True will return with this status

        On Error GoTo err_save
        Dim savefile_success As Boolean = False
        qtime = ""

        Dim parm_num As Short
        Dim temp_filename As String = ""
        Dim fnofield, saveres As String
        Dim s As String = ""
        HasBeenUpLoadedToRepository = False

        ' Only regtype values R and X may save; any other value shows the unreg message.
        If regtype <> "R" And regtype <> "X" Then
            MsgBox(unreg)
            Return savefile_success
        End If

        If Trim(fname) = "" Then
            MsgBox("Enter a file name ")
            Return savefile_success
        End If

        Dim isdl As Boolean
        isdl = IsDLFile(fname)

        ' The overwrite prompt and the read-only check apply only to normal file names, not to
        ' repository names.
        If Not isdl Then
            split_filename(fname, temp_filename, s)
            If prompt_overwrite Then
                ' call the fileexists that prevents input of file pattern.
                If fileexists(fname, True) Then
                    If MsgBox("Overwrite contents of " & fname & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Return savefile_success
                End If
            End If

            If FileReadOnly(fname) Then
                MsgBox("Cannot save a Read Only file", MsgBoxStyle.Exclamation)
                saveres = "Cannot save a Read Only file"
                Return False
            End If
        End If

        fnofield = ""

        ' Each parameter with a description or a value becomes two lines ahead of the SQL. For
        ' example, description "Start" and value "10" give "--#Start" and "--@10", each ending in
        ' CRLF; the description goes through clean_text(…, 200) first.
        If writeparms Then
            For parm_num = 1 To numparms
                If Len(parms_desc(parm_num)) > 0 Or Len(parms_value(parm_num)) > 0 Then
                    fnofield = fnofield & "--#" & clean_text(parms_desc(parm_num), 200) & vbCrLf
                    fnofield = fnofield & "--@" & parms_value(parm_num) & vbCrLf
                End If
            Next parm_num
        End If

        fnofield = fnofield & sql

        If isdl Then
            ' we are saving to a database. so do it to the database.
            Dim localfile As String = DLGetLocalFile(fname)
            saveres = save_file(localfile, fnofield)
            If saveres = "" Then
                Call DLSaveFileToRepository(localfile, "default", opt.DLProfileName.value, fname, "", "", "", saveres)
                If saveres = "" Then HasBeenUpLoadedToRepository = True
            End If

        Else
            ' normal file system.
            saveres = save_file(fname, fnofield)
        End If
        ' A non-empty saveres from either path is treated as the error text.
        If saveres = "" Then
            ' OK
        Else
            GoTo err_save
        End If

        If save_msg Then MsgBox("Query saved to file " & fname)

        savefile_success = True
        ' qtime takes the saved file's timestamp, and the history entry uses s as returned by
        ' split_filename.
        qtime = FileDateTimeS(fname)
        set_save_history(s, fname)
        Return savefile_success
err_save:
        ' Runtime errors arrive here with saveres still empty, so Err.Description supplies the
        ' text. Messages containing "denied" also get advice about changing the save directory.
        If saveres = "" Then saveres = Err.Description
        If InStr(saveres, "denied") > 0 Then
            saveres = saveres & "You must save your query into a different directory. You can change the directory queries are saved in with Options > File Locations"
        End If
        MsgBox(saveres, MsgBoxStyle.Exclamation)
        Return False
    End Function

    ''' <summary>
    ''' Works in two modes. With tcol Nothing, column cnum of tabinfo slot slotno fills items 1 to
    ''' 3, which needs four items; otherwise tcol fills items 0 to 2, which needs three. A slotno or
    ''' cnum of 0, or a strip with too few items, leaves the strip unchanged.
    ''' </summary>
    Sub show_col_info(ByRef sb As StatusStrip, ByRef slotno As Short, ByRef cnum As Short, ByVal tcol As QTabCol)
        Dim ct As column_type

        If sb.Items.Count < 3 Then Exit Sub
        If tcol Is Nothing Then
            If slotno = 0 Or cnum = 0 Then Exit Sub
            If sb.Items.Count < 4 Then Exit Sub

            ct = tabinfo(slotno).cols(cnum)

            sb.Items(1).Text = ct.Name
            sb.Items(2).Text = ct.typefull
            sb.Items(3).Text = clean_text(ct.Desc, 200)
        Else
            sb.Items(0).Text = tcol.Colname
            sb.Items(1).Text = tcol.coltypefull
            sb.Items(2).Text = clean_text(tcol.coldesc, 200)
        End If
    End Sub
    ''' <summary>
    ''' Single-label form: the name, full type and description are joined with spaces, and the
    ''' description is not passed through clean_text here.
    ''' </summary>
    Sub show_col_info2(ByRef sb As ToolStripStatusLabel, ByRef slotno As Short, ByRef cnum As Short)
        Dim ltext As String
        If slotno = 0 Or cnum = 0 Then Exit Sub
        With tabinfo(slotno).cols(cnum)
            ltext = .Name
            ltext = ltext & " " & .typefull
            ltext = ltext & " " & .Desc
            sb.Text = ltext
        End With
    End Sub
    ''' <summary>
    ''' Parses one command line and runs it. The return is "" on success or when nothing is done,
    ''' and an error message otherwise. res carries the success or informational text, and new_db
    ''' receives any database produced by CONNECT or USE.
    ''' </summary>
    Function interpret_aqtcomm(ByRef inline As String, ByRef db As AQTDatabase, ByRef new_db As AQTDatabase, _
                               Optional ByRef res As String = "", Optional ByRef stat As ToolStripStatusLabel = Nothing, Optional ByRef ca As Button = Nothing, Optional abortbutton As ToolStripButton = Nothing, Optional ByRef export_options As export_options_type = Nothing) As String
        ' returns error message or "", if no error
        Dim cnum As Short
        Dim commname As String = ""
        Dim onum As Short
        Dim nparms As Short
        Dim parmval() As String = New String(33) {}
        Dim rhs() As String = New String(33) {}
        Dim value() As String = New String(33) {}
        Dim parmno() As Short = New Short(33) {}
        Dim mp As String = ""
        On Error GoTo err

        Dim commtext, vlist, oftp As String
        Dim allparmlist As String = ""
        Dim res1 As String = ""
        Dim mandparms As String = ""
        Dim temp_db As AQTDatabase
        Dim streamMode As Short = 0
        Dim mok As Boolean
        Dim ExplicitConnectIsBatchOnly As Boolean
        temp_db = Nothing
        interpret_aqtcomm = ""

        ' The first five characters are skipped. The rest is split at its first comma into the
        ' command name and its parameter list.
        commtext = Trim(Mid(inline, 6))
        res = ""

        vlist = "OUTPUT,CONNECT,QUERYINFO,PARMS,USE,COMPSCHEMA,STARTUP,OPTIONS,INCLUDE," & _
            "QUERYPARM,SETPARM,LOAD,DATACOMP,EXPORT,TRAN,DISCONNECT,CLOSEXL,LAYOUT,RENAMEBUTT," & _
            "CLOSEXLFILE,CHART,SHOWREG,OBJCOMP,LOADMULT,DELPARM,SLEEP,DATACOMPMULT,ACTIVATE," & _
            "DEACTIVATE,GENDDL,WRITEMSG,SETENV,CMD"
        If DBUG Then Call mod_trace("aqtcomm", inline)

        Call split_two(commtext, ",", commname, allparmlist, True)

        ' find_parm gives the 1-based position of the name in vlist, so each Case number follows
        ' that order (CONNECT is 2, CMD is 33); 0 means the name is unknown.
        onum = find_parm(vlist, commname)

        Dim do_all_tables_in_schema As Boolean

        Select Case onum
            ' parameters:
            '   1.  comma separated list of valid parm keywords. if the zero-th parameter is "", then
            '       the function does not accept keywords.
            '   2.  the Y or N setting indicates mandatory parameters. if 1=N, then the second parm is
            '       mandatory and the n. of parms = 2
            Case 0
                interpret_aqtcomm = "Function " & UCase(commname) & " not found. Specify one of: " & vlist

            ' OUTPUT and EXPORT parse the whole line through export_set_options, which fills
            ' export_options. A non-empty result is returned as the error; otherwise keyword
            ' checking is skipped.
            Case 1, 14          ' 1=OUTPUT, 14=EXPORT
                do_all_tables_in_schema = False
                If InStr(inline.ToLower, "alltablesinschema") > 0 Then
                    do_all_tables_in_schema = True
                End If
                export_options = New export_options_type(False)
                oftp = export_set_options(export_options, inline, do_all_tables_in_schema, True)
                If Len(oftp) > 0 Then
                    Return oftp
                Else
                    GoTo genmess
                End If
            Case 2              ' CONNECT
                mp = "CONN,DBS,USER,PWD,EPWD,DATABASE,PROMPT,CONNECTAS,BATCHONLY"
                mandparms = "NNNNNNNN"

            Case 3              ' QUERYINFO
                interpret_aqtcomm = ""  ' does nothing at the moment....
            Case 4              ' PARMS
                mp = "PARMNO,VALUE,DTYPE,PTYPE,PARMNAME,OUTFILE"
                mandparms = "YNNNN"
            Case 5              ' USE
                ' note. this gets the query processing to switch a database pointer
                ' to point at the database connected to with the USE command
                mp = "DBS"
                mandparms = "Y"
            Case 16             ' DISCONNECT
                mp = "DBS,BATCHONLY"
                mandparms = "Y"

            Case 6              ' COMPSCHEMA
                mp = "DBS1,SCHEMA1,OBJECT1,DBS2,SCHEMA2,OBJECT2,DBNAME2,FILTER,METHOD,COLMETHOD,FILE,FILEMODE,REPORT"
                mandparms = "YNNYNNNNNNYN"

            Case 7              ' STARTUP
                mp = "MODE,RETURNAPP,INFILE,OUTFILE"
                mandparms = "YNNNN"

            Case 8              ' OPTIONS
                mp = "SDELIM,STOPONERROR,DEBUG,LOBDIR,UR,DATEFORMAT,TIMEFORMAT,SETEXITCODE,MAXROWS"
                mandparms = "NNNNN"

            Case 9              ' INCLUDE
                mp = "FILE,NOTFOUNDERROR,DELIM"
                mandparms = "YNN"

            Case 10              '"QUERYPARM"
                mp = "PARM,DESC,PWD,SELECT,VALUE,FILEDIR,FILETYPE,IDPARM"
                mandparms = "YNNNNN"
            Case 11             ' SETPARM
                mp = "PARM,VALUE"     ' parmno is allowed in parms_api
                mandparms = "YYN"
            ' LOAD, DATACOMP, CHART, SHOWREG, OBJCOMP, LOADMULT, DATACOMPMULT and GENDDL skip
            ' keyword checking and jump straight to dispatch. Most of their handlers receive
            ' inline and read it themselves.
            Case 12             ' LOAD
                mp = ""             ' don't check this var
                oftp = load_options.FromString(inline, True)
                If Len(oftp) > 0 Then Return oftp ' error.
                GoTo genmess

            Case 13             ' DATACOMP
                mp = ""             ' don't check this var
                oftp = datacomp_set_options(inline)
                If Len(oftp) > 0 Then Return oftp ' error.
                GoTo genmess

            Case 15             ' TRAN
                mp = "MODE"
                mandparms = "Y"

            Case 18             ' LAYOUT
                mp = "FILE"
                mandparms = "Y"
            Case 20             ' CLOSEXLFILE
                mp = "FILE"
                mandparms = "Y"
            Case 19   ' Rename a button
                mp = "NAME"
                mandparms = "Y"
            Case 21   ' CHART
                mp = ""             ' don't check this var
                GoTo genmess
            Case 22   ' SHOWREG
                mp = ""             ' don't check this var
                GoTo genmess
            Case 23   ' OBJCOMP
                mp = ""             ' don't check this var
                GoTo genmess

            Case 24   ' LOADMULT
                mp = ""             ' don't check this var
                GoTo genmess

            Case 25  ' DELPARM.
                mp = "PARM"
                mandparms = "Y"

            Case 26
                ' SLEEP
                mp = "FOR,UNTIL"
                mandparms = "NN"

            Case 27  ' DATACOMPMULT
                mp = ""
                GoTo genmess
            Case 28, 29      ' activate. deactivate.
                mp = "USERNAME,COMMENTS,KEYTYPE"
                mandparms = "YNN"
            Case 30      ' aqtgenddl
                mp = ""
                GoTo genmess
            Case 31      ' writemsg
                mp = "MSG"
                mandparms = "Y"
            Case 32     ' setenv
                mp = "PARM,VALUE,SCOPE"
                mandparms = "YYN"
            Case 33     ' CMD
                mp = "COMMAND,SYNC"
                mandparms = "YN"

        End Select

        ' An empty mp means there is nothing to validate: QUERYINFO returns "" here, and an
        ' unknown name returns its error message. CLOSEXL (17) has no keywords but still goes on
        ' to dispatch.
        If Len(mp) = 0 And onum <> 17 Then                          ' 17=CLOSEXL.
            Return interpret_aqtcomm
        End If

        ' Padding with 26 N flags keeps every Mid position valid for up to 26 parameters, the
        ' count passed to splitup_line_simple.
        mandparms = mandparms & New String("N"c, 26)                     'increase by adding to end of string

        ' Each KEY=VALUE item is split, with parmno holding the keyword's 1-based position in mp
        ' and parmval its value. OPTIONS (8) skips the check, so any keyword passes there. For
        ' other commands an unknown keyword is an error, and a known one clears its flag in
        ' mandparms.
        nparms = splitup_line_simple(allparmlist, ",", 26, rhs, True, False, True, True, "", False, False, False)
        For cnum = 1 To nparms
            Call split_two(rhs(cnum), "=", value(cnum), parmval(cnum), True)
            parmno(cnum) = find_parm(mp, value(cnum).Trim())
            If onum <> 8 Then ' AQTOPTIONS
                If parmno(cnum) = 0 Then
                    Return "Parameter " & UCase(value(cnum)) & " of function " & UCase(commname) & " is invalid. Specify one of: " & mp
                Else
                    Mid(mandparms, parmno(cnum), 1) = "N"
                End If
            End If
        Next cnum

        ' A Y still left means a mandatory keyword was missing, and mp is split again to name it.
        ' For example, "use" with no parameters yields "Parameter DBS of function USE is
        ' mandatory, but not given".
        For cnum = 1 To Len(mandparms)
            If Mid(mandparms, cnum, 1) = "Y" Then
                nparms = splitup_line_simple(mp, ",", 26, rhs, True, False, False, False, "", False, False, False)
                Return "Parameter " & rhs(cnum) & " of function " & UCase(commname) & " is mandatory, but not given"
            End If
        Next cnum
genmess:
        Select Case onum
            Case 1, 14                                              ' OUTPUT.
                ' OUTPUT or EXPORT marked batchonly is skipped outside batch mode by clearing
                ' new_smode and is_output_stmt.
                If export_options.batchonly And Not batchmode Then
                    new_smode = ""
                    is_output_stmt = False

                Else
                    ' When exporting all tables in a schema, the export runs here. On success its
                    ' text becomes res and res1 is cleared, so the command counts as OK.
                    If export_options.export_all_tables_in_schema Then
                        Dim tabs As Collection
                        tabs = ExportGetTablesToProcess(db, export_options)

                        res1 = Export_multiple_Tables(db, export_options, tabs, stat, mok)
                        If mok Then
                            res = res1
                            res1 = ""
                        End If
                    Else
                        res1 = interpret_aqtcomm_output(nparms, parmno, parmval, export_options)
                    End If
                End If
            Case 2                                                  ' CONNECT.
                res1 = interpret_aqtcomm_connect(nparms, parmno, parmval, temp_db, ExplicitConnectIsBatchOnly)
                ' new_db is replaced only when the handler produced a database, so a CONNECT or
                ' USE that makes none leaves it as it was passed.
                If Not temp_db Is Nothing Then new_db = temp_db
            Case 4                                                  ' PARMS.
                res1 = interpret_aqtcomm_parms(db, nparms, parmno, parmval)
            Case 5                                                  ' USE.
                res1 = interpret_aqtcomm_use(nparms, parmno, parmval, temp_db)
                If Not temp_db Is Nothing Then new_db = temp_db
                If DBUG Then Call mod_trace("aqtcomm.newdbs=", get_dbname(temp_db))
            Case 6                                                  ' COMPSCHEMA.
                res1 = interpret_aqtcomm_compschema(nparms, parmno, parmval)
            Case 7                                                  ' STARTUP.
                res1 = interpret_aqtcomm_startup(nparms, parmno, parmval)
            Case 8                                                  ' OPTIONS.
                res1 = interpret_aqtcomm_options(nparms, parmno, parmval, db, value)
            Case 9                                                  ' INCLUDE.
                res1 = interpret_aqtcomm_include(nparms, parmno, parmval)
            Case 10                                                  ' QUERYPARM
                res1 = interpret_aqtcomm_queryparm(db, nparms, parmno, parmval)
            Case 11                                                 ' SETPARM
                res1 = interpret_aqtcomm_setparm(db, nparms, parmno, parmval)
            Case 12                                                 ' LOAD
                res1 = interpret_aqtcomm_load(inline, stat, ca, abortbutton, res, streamMode)
            Case 13                                                 ' DATACOMP
                res1 = interpret_aqtcomm_datacomp(inline, stat, ca, res, mok)
            Case 15                                                 ' TRAN
                res1 = interpret_aqtcomm_tran(nparms, parmno, parmval, db)
            Case 16                                                 ' DISCONNECT
                res1 = interpret_aqtcomm_disconnect(nparms, parmno, parmval, ExplicitConnectIsBatchOnly)
            Case 17                                                 ' CLOSEXL
                res1 = interpret_aqtcomm_closexl()
            Case 18                                                 ' LAYOUT
                res1 = interpret_aqtcomm_layout(nparms, parmno, parmval)
            Case 19         ' RENAMEBUTT
                res1 = interpret_aqtcomm_renamebutt(parmval)
            Case 20         ' CLOSEXLFILE
                res1 = interpret_aqtcomm_closexl_file(parmval)
            Case 21         ' CHART
                res1 = interpret_aqtcomm_chart(inline, db, stat, ca, res)
            Case 22         ' SHOWREG
                res1 = interpret_aqtcomm_showreg()
            Case 23         ' OBJCOMP
                res1 = interpret_aqtcomm_objcomp(db, inline, stat, ca, res, abortbutton)
            Case 24         ' LOADMULT
                res1 = interpret_aqtcomm_loadmult(inline, stat, ca, res)
            Case 25         ' DELPARM.
                res1 = interpret_aqtcomm_delparm(nparms, parmno, parmval)
            Case 26         ' SLEEP.
                res1 = interpret_aqtcomm_sleep(nparms, parmno, parmval)
            Case 27         ' DATACOMPMULT
                res1 = interpret_aqtcomm_compmult(inline, stat, ca, res)
            Case 28
                res1 = interpret_aqtcomm_activate(True, nparms, parmno, parmval)
            Case 29
                res1 = interpret_aqtcomm_activate(False, nparms, parmno, parmval)
            Case 30         ' GENDDL
                res1 = interpret_aqtcomm_ddlgen(inline, stat, ca, res, abortbutton)
            Case 31         ' WRITEMSG
                res1 = interpret_aqtcomm_writemsg(nparms, parmno, parmval)
            Case 32         ' SETENV
                res1 = interpret_aqtcomm_setenv(nparms, parmno, parmval)
            Case 33         ' CMD
                res1 = interpret_aqtcomm_oscmd(nparms, parmno, parmval, stat)


        End Select

        ' When the CONNECT or DISCONNECT handler reports BATCHONLY outside batch mode, any error
        ' in res1 is ignored; "" is returned with only a note in res.
        If ExplicitConnectIsBatchOnly = True And Not batchmode Then
            'if batchonly flag is set on commands explicitly
            res = "Note: statement not run as BATCHONLY specified"
            Return interpret_aqtcomm
        End If
        ' For DATACOMP, mok comes from its handler; for every other command, success means res1 is
        ' empty.
        If onum = 13 Then
            ' datacomp stuff - an additional parameter to end quickly. used in utomat.
        Else
            mok = Len(res1) = 0
        End If
        ' Errors are returned with the prefix "***ERROR: ". On success an empty res gets a default
        ' message and "" is returned.
        If Not mok Then
            Return "***ERROR: " & res1
        Else
            If Len(res) = 0 Then
                res = "Command Processed OK"
            End If
            Return interpret_aqtcomm
        End If

err:
        ' On Error sends any runtime error here, including one raised inside a handler, and
        ' reports it with Err.Description.
        Return "Error interpretting command: " & Err.Description

    End Function
    ''' <summary>
    ''' Checks the output target through check_file and returns its message if there is one.
    ''' Otherwise it switches to file output: new_smode becomes "F", outseq is reset, and the
    ''' statement is marked as an output statement.
    ''' </summary>
    Function interpret_aqtcomm_output(ByRef numentries As Short, ByRef parmnum() As Short, _
            ByRef parmvalue() As String, ByRef export_options As export_options_type) As String
        Dim temp As String

        interpret_aqtcomm_output = ""
        temp = check_file(export_options, False)
        If Len(temp) > 0 Then
            interpret_aqtcomm_output = temp
        Else

            ' set globals then return.
            new_smode = "F"
            outseq = 0

            ' ** Excel and Access. flag this statement as an output
            ' ** statement.
            is_output_stmt = True

        End If
    End Function

    ''' <summary>
    ''' True only for these six form names, each compared as a whole string.
    ''' </summary>
    Function is_mdi_child(ByRef formname As String) As Boolean
        is_mdi_child = formname = "dbadata" Or _
            formname = "dbagui" Or _
            formname = "dbatab" Or _
            formname = "dbasql" Or _
            formname = "dbaoraout" Or _
            formname = "admmon"
    End Function

End Module
