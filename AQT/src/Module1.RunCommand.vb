' Runs DB2 command-line scripts and other operating-system commands through Shell, optionally
' waiting for the started process, and holds helpers that decide whether a statement may run,
' classify column types as large objects and open file-based databases through ODBC.
' run_db2_command writes a connect or attach line plus the SQL into a temp script, runs it in the
' DB2 command window and leaves the tool's output in the shared errmsg field. resize_procparms
' long-divides up to three numeric key strings by their start values and keeps the quotients and
' remainders in the shared module fields. set_db_options fills a database's permissions from
' read-only mode, and check_db_options then applies them to each statement type.
Partial Module Module1

#Region "Fields"
    ''' <summary>
    ''' Holds the text read from the DB2 output file after each run_db2_command call, whether or not
    ''' that run waited for the tool.
    ''' </summary>
    Public errmsg$

#Region "Registration Information"
    ''' <summary>
    ''' Each family (plain, U, V) receives a quotient pair (part1, part2) and a remainder (regcarry)
    ''' from resize_procparms; the start keys must be nonzero for their family to be computed.
    ''' </summary>
    Public regstartkeyU#
    Public regstartkey#
    Public regstartkeyV#
    Public regcarryU#
    Public regcarry#
    Public regcarryV#
    Public part1V#
    Public part1U#
    Public part1#
    Public part2#
    Public part2U#
    Public part2V#
#End Region

#End Region

#Region "Methods"

    Sub resize_procparms(ByRef s As Short)
        Dim num#
        Dim low#
        ' Any failed check on the plain key stops all three families, so the U and V keys are only
        ' processed when the plain key passes.
        If Len(regkey) <> SQL_ACCESSIBLE_PROCEDURES Then Exit Sub
        If Not IsNumeric(regkey) Then Exit Sub
        If regstartkey = 0 Then Exit Sub
        If regname_expired Then Exit Sub
        ' The key is split into its first 10 digits and the remainder so that each piece stays
        ' small enough for exact Double arithmetic; the two pieces are then divided in turn, like
        ' schoolbook long division.
        num = Val(Left(regkey, 10))
        low = Val(Mid(regkey, 11))
        part1 = Int(num / regstartkey)
        regcarry = num - regstartkey * part1
        ' The remainder of the first piece is shifted up 10 digits and joined to the low piece.
        ' Example with start key 7, num 100 and low 5: part1 = 14, carry = 2, then num = 2*10^10 +
        ' 5, part2 = 2857142857, carry = 6.
        num = regcarry * 10 ^ 10 + low
        part2 = Int(num / regstartkey)
        regcarry = num - regstartkey * part2

        ' A failed U check only skips the U block, so the V block still runs.
        If Len(regkeyU) = SQL_ACCESSIBLE_PROCEDURES Then
            If IsNumeric(regkeyU) AndAlso regstartkeyU <> 0 AndAlso Not regnameU_expired Then
                num = Val(Left(regkeyU, 10))
                low = Val(Mid(regkeyU, 11))
                part1U = Int(num / regstartkeyU)
                regcarryU = num - regstartkeyU * part1U
                num = regcarryU * 10 ^ 10 + low
                part2U = Int(num / regstartkeyU)
                regcarryU = num - regstartkeyU * part2U
            End If
        End If

        If Len(regkeyV) = SQL_ACCESSIBLE_PROCEDURES Then
            ' These exits end the method, which has the same effect as skipping the V block
            ' because it is the last step.
            If Not IsNumeric(regkeyV) Then Exit Sub
            If regstartkeyV = 0 Then Exit Sub
            If regnameV_expired Then Exit Sub
            num = Val(Left(regkeyV, 10))
            low = Val(Mid(regkeyV, 11))
            part1V = Int(num / regstartkeyV)
            regcarryV = num - regstartkeyV * part1V
            num = regcarryV * 10 ^ 10 + low
            part2V = Int(num / regstartkeyV)
            regcarryV = num - regstartkeyV * part2V
        End If
    End Sub

    Sub run_db2_command(ByRef db As AQTDatabase, sqlline As String, ByRef stat As ToolStripStatusLabel, Optional ByRef syncmode As Boolean = True, Optional ByRef instancename As String = "", Optional batmode As Boolean = False)
        ' Resume Next only covers removing the previous run's files; from the GoTo below, errors
        ' jump to L1, and E records the stage reached for the error message.
        On Error Resume Next
        Dim rval As Integer, f As Short, E As Short = 0, sh$, infile$, outfile$, temp$, s$, prise%
        If db.uid <> "" Then
            If opt.disable_save_pwd.value Then
                MsgBox(SECMSG)
                Exit Sub
            End If
        End If

        infile$ = wintempdir & "aqtdb2.in"
        outfile$ = wintempdir & "aqtdb2.out"
        If fileexists(infile$, True) Then DeleteFile(infile$)
        If fileexists(outfile$, True) Then DeleteFile(outfile$)
        On Error GoTo L1
        E = 1
        ' The DB2 command line tool is run with -t, which ends statements at a semicolon, so one
        ' is added if the SQL lacks it.
        If Right(Trim(sqlline), 1) <> ";" Then sqlline = sqlline & ";"

        f = FreeFile()
        FileOpen(f, infile$, OpenMode.Output)
        ' With an instance name the script attaches to that instance; otherwise it connects to the
        ' database alias. The password is wrapped in double quotes so that special characters pass
        ' through.
        If instancename <> "" Then
            s = "attach to " & instancename
            If db.uid <> "" Then
                s = s & " user " & db.uid
                If db.pwd <> "" Then s = s & " using """ & db.pwd & """"
            End If
            s = s & ";"
            PrintLine(f, s)
        Else
            s = "connect to " & get_db2_alias(db)
            If db.uid <> "" Then
                s = s & " user " & db.uid
                If db.pwd <> "" Then s = s & " using """ & db.pwd & """"
            End If
            s = s & ";"
            PrintLine(f, s)
        End If
        PrintLine(f, sqlline)
        FileClose(f)
        E = 2
        If stat IsNot Nothing Then stat.Text = "Running DB2 command"
        sh$ = "db2cmd -w -i"
        ' batmode adds -c to db2cmd; the script is run with -tvf (semicolon terminator, echo, read
        ' from file) and -z writes the output to outfile.
        If batmode = True Then sh = sh & " -c"
        sh = sh &
            " db2 -tvf " & infile$ & " -z " & outfile$
        E = 3
        ' Shell returns the process id; OpenProcess turns it into a SYNCHRONIZE handle so that
        ' WaitForSingleObject with -1 (infinite) can block until the DB2 window ends.
        prise% = Shell(sh, AppWinStyle.NormalFocus)
        Dim hand As Integer = OpenProcess(SYNCHRONIZE, 0&, prise%)
        If syncmode Then rval = WaitForSingleObject(hand, -1&)
        CloseHandle(hand)
        If stat IsNot Nothing Then stat.Text = ""
        E = 4
        If syncmode Then
            If fileexists(outfile$, True) = False Then
                MsgBox("Error running DB2 Command - no output to display")
                Exit Sub
            End If
            ' After a waited run the output file is opened in the configured editor and,
            ' independently, read into errmsg.
            temp$ = Get_EditFile_Command(outfile$)
            If dbug Then mod_trace("run_db2_command", temp$, "", "", "", "", "", "", "")
            Shell(temp$, AppWinStyle.NormalFocus)
        End If
        errmsg = read_file(outfile$, 0, False, True, False, True, True, "")

L0:
        E = 5
        ' The input file held the connect line with the password, so it is overwritten with an
        ' empty line before it is deleted. Without syncmode the DB2 tool may still be reading it,
        ' so it is left and removed at the start of the next run.
        If syncmode Then
            FileOpen(f, infile$, OpenMode.Output)
            PrintLine(f, "")
            FileClose(f)
            DeleteFile(infile$)
        End If
        Exit Sub

' Stage number E (1 to 5) tells how far processing got before the error; control then goes back to
' L0 so that the script is still cleaned up.
L1:
        FileClose(f)
        MsgBox("Error during processing " & infile$ & "at " & E & vbCrLf & Err.Description)
        GoTo L0
    End Sub

    Function run_command(oscmd As String, syncmode As Boolean, ByRef stat As ToolStripStatusLabel) As String
        Dim rval As Integer, prise%
        Try
            rval = 0
            If stat IsNot Nothing Then stat.Text = "Running command"
            prise% = Shell(oscmd, AppWinStyle.NormalFocus)
            ' Waiting is done on a handle from the process id that Shell returns; without syncmode
            ' the handle is closed at once and the command keeps running.
            Dim hand As Integer = OpenProcess(SYNCHRONIZE, 0&, prise%)
            If syncmode Then rval = WaitForSingleObject(hand, -1&)
            CloseHandle(hand)
            If stat IsNot Nothing Then stat.Text = ""
            ' Returns "" when the command started (and, when waiting, ended), else the wait result
            ' or the exception text, which the caller reports as the error.
            If rval <> 0 Then run_command = rval Else run_command = ""
        Catch ex As Exception
            run_command = ex.Message
        End Try
    End Function

    Sub set_db_options(ByRef db As AQTDatabase)
        ' Only yes or no are set here, so a database reaches the prompt case of check_db_options
        ' only if allow_update or allow_other is set elsewhere.
        If opt.readonlymode(db) Then
            db.allow_update = updateoptions.no_
            db.allow_other = updateoptions.no_
        Else
            db.allow_update = updateoptions.yes_
            db.allow_other = updateoptions.yes_
        End If
    End Sub

    Function check_db_options(ByRef db As AQTDatabase, ByRef stype As String) As String
        check_db_options = ""
        Dim i%
        ' SEL statements are never checked and return "". UPD uses the update permission; every
        ' other type uses allow_other.
        Select Case stype
            Case "SEL"
                Exit Function
            Case "UPD"
                i% = db.allow_update
            Case Else
                i% = db.allow_other
        End Select
        ' Read-only mode overrides whatever the database's own permissions say.
        If opt.readonlymode(db) Then
            i% = updateoptions.no_
        End If
        ' An empty return means the statement may run; any other text is the reason it may not.
        ' Yes falls through with "".
        Select Case i%
            Case updateoptions.no_
                check_db_options = "You are not authorized to run this statement"
                ' In batch mode the refusal is only returned, so no dialog blocks unattended runs.
                If batchmode = False Then
                    MsgBox(check_db_options)
                End If
            Case updateoptions.prompt
                If MsgBox("Warning: you are about to run an UPDATE statement. Do you wish this to proceed?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) = MsgBoxResult.No Then
                    check_db_options = "Statement not run"
                End If
        End Select
    End Function

    Function isblobtype(ByRef ct As Short) As Boolean
        ' Only the column type codes -4 and -98 count as binary here; islobtype below also accepts
        ' -1.
        isblobtype = (ct = -4) Or (ct = -98)
    End Function

    Function islobtype(ByRef ct As Short) As Boolean
        islobtype = (ct = -4) Or (ct = -98) Or ct = -1
    End Function

#Region "IsLobType"
    ''' <summary>
    ''' Matches by case-insensitive substring of the type name, so names such as clob, blob or
    ''' longvarchar all match "lob" or "longvar".
    ''' </summary>
    Public Function islobtype(ByRef db As AQTDatabase, ByRef t As String, collen As Integer) As Boolean
        Try
            If InStr(1, t, "lob", CompareMethod.Text) > 0 Then Return True
            If InStr(1, t, "long var", CompareMethod.Text) > 0 Then Return True
            If InStr(1, t, "longvar", CompareMethod.Text) > 0 Then Return True
            If InStr(1, t, "image", CompareMethod.Text) > 0 Then Return True
            If InStr(1, t, "long varb", CompareMethod.Text) > 0 Then Return True
            ' A varb type counts as a large object only when its declared length is 1000 or more.
            If InStr(1, t, "varb", CompareMethod.Text) > 0 And collen >= 1000 Then Return True
            If InStr(1, t, "long raw", CompareMethod.Text) > 0 Then Return True
            If db IsNot Nothing Then
                ' Bare "long" and "text" must match the whole type name and count only for the
                ' given database kinds; with no db these two checks are skipped.
                If db.aqt_type = "O" And StrComp(t, "long", CompareMethod.Text) = 0 Then Return True
                If db.sqltype And StrComp(t, "text", CompareMethod.Text) = 0 Then Return True
            End If
            If InStr(1, t, AQT_XML, CompareMethod.Text) > 0 Then Return True
        Catch ex As Exception

        End Try
        Return False
    End Function
#End Region

    Sub do_connect_startup(ByRef D As String)
        Dim drv$ = "", fn$, drvname$, fext$, dir$
        fext = file_ext(D)
        dir = file_dir(D)
        ' The trailing backslash is dropped so that DefaultDir is a plain folder path.
        dir = remove_last_char(dir, "\")
        fn = file_fname(D)
        drv = ""
        ' mdb/accdb and xls* point Dbq at the file itself, while csv and dbf point DefaultDir at
        ' its folder, where each file acts as a table; any other extension leaves drv empty and
        ' the method does nothing.
        If fext = "mdb" Or fext = "accdb" Then
            drvname = Get_Driver_Name_for_File("*." & fext)
            If drvname = "" Then GoTo L0
            drv = "Driver={" & drvname & "};Dbq=" & D
            ' do_connect returns error text, or "" on success, which is why the nonempty check
            ' below reports drv as the error.
            drv = do_connect(drv, fn, "", "", "", 0, dbamdi, Nothing, False, False, "", False, "", "", "", Nothing, "", Nothing, False)
        ElseIf Left(fext, 3) = "xls" Then
            drvname = Get_Driver_Name_for_File("*." & fext)
            If drvname = "" Then GoTo L0
            drv = "Driver={" & drvname & "};Dbq=" & D & ";ReadOnly=0;"
            drv = do_connect(drv, fn, "", "", "", 0, dbamdi, Nothing, False, False, "", False, "", "", "", Nothing, "", Nothing, False)
        ElseIf fext = "csv" Then
            drvname = Get_Driver_Name_for_File("*.csv")
            If drvname = "" Then GoTo L0
            drv = "Driver={" & drvname & "};DefaultDir=" & dir & ";"
            drv = do_connect(drv, "CSV", "", "", "", 0, dbamdi, Nothing, False, False, "", False, "", "", "", Nothing, "", Nothing, False)
        ElseIf fext = "dbf" Then
            drvname = Get_Driver_Name_for_File("*.dbf")
            If drvname = "" Then GoTo L0
            drv = "Driver={" & drvname & "};DefaultDir=" & dir & ";"
            drv = do_connect(drv, "Dbase", "", "", "", 0, dbamdi, Nothing, False, False, "", False, "", "", "", Nothing, "", Nothing, False)
        End If
        ' Only a nonempty result from do_connect reaches this message; a missing driver jumps past
        ' it to L0.
        If drv <> "" Then
            MsgBox("Error connecting to database: " & drv)
        End If
        Exit Sub
L0:
        MsgBox("Cannot find an ODBC driver for file type """ & fext & """", MsgBoxStyle.Critical)
    End Sub

    Function direxists(ByVal dname As String) As Boolean
        On Error Resume Next
        ' IsDLFile paths are accepted as existing without checking the file system.
        If IsDLFile(dname) Then Return True
        dname = format_filename(dname)
        direxists = False
        ' Resume Next means any failure in format_filename or the lookup leaves the result at
        ' False.
        direxists = My.Computer.FileSystem.DirectoryExists(dname)
    End Function

#End Region

End Module
