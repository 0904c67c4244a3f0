' Runs the program unattended from a command line or batch file, and lists and saves stored batch
' jobs. check_batch_run reads the command line: a -e option or a file with a recognised extension
' only sets a startup file. Any other command line turns on batch mode, builds Batch_Run from the
' arguments, resolves the script and log paths and starts a JobHistory record. do_batch_mode then
' runs the script through process_batch_file, which runs each statement as a program command or as
' SQL, logs through batch_message and recurses for included files. The module-level batchfile,
' batchlog, Batch_Run, JobHistory and ExitCode carry state between these calls, so check_batch_run
' must run first. GetBatchJobs, ParseBatFile and read_jobs list saved jobs from their .bat files,
' and SaveJob writes them.
Imports System.IO.Path
Imports Xceed.Grid
Imports System.Environment

Module Modbatch
    ''' <summary>
    ''' Created by check_batch_run; process_batch_file reads its rundesc when writing history, so
    ''' history writing depends on check_batch_run having run.
    ''' </summary>
    Public Batch_Run As Batch_Run_Info
    ''' <summary>
    ''' ParseBatFile flags a job whose bat file has a line starting with this text, in any case;
    ''' GetBatFileName reads the aqtcmd variable it sets, which holds the command line cmd.exe was
    ''' started with.
    ''' </summary>
    Friend SETAQTCMD As String = "set aqtcmd=%cmdcmdline%"

    Public Sub check_batch_run(ByRef c As String)
        Try
            Dim fw As String
            Dim v As String
            Dim firstword As String
            Dim words As Collection

            ' Only the first two words matter here, each dequoted; the full line c is passed on to
            ' interpret_command_line below.
            words = splitup_line_coll(c, " ", True, True, False, "", False, False, False, False, False)
            If words.Count > 0 Then
                fw = dequote(words(1).ToString)
            Else
                fw = ""
            End If
            If words.Count > 1 Then
                v = dequote(words(2).ToString)
            Else
                v = ""
            End If
            ' For "-e somefile" the second word becomes startupfile and batch mode is never
            ' entered.
            If StrComp(fw, "-e", vbTextCompare) = 0 Then
                startupfile = v
                Exit Sub
            End If
            ' Script and definition files become the startup file, and database or spreadsheet
            ' files the startup database; in both cases the method returns before batch mode is
            ' set.
            firstword = file_extL(fw)
            If firstword = "xcf" Or firstword = "ddl" Then
                startupfile = fw
                Exit Sub
            End If
            If firstword = "mdb" Or firstword = "xls" Or firstword = "dbf" _
            Or firstword = "csv" Or firstword = "accdb" Or firstword = "xlsx" Then
                startup_dbs = fw
                Exit Sub
            End If
            ' One timestamp serves both the 14-digit runkey that replaces <time> in the log name
            ' and the history date, so both record the same moment.
            Dim dt As DateTime
            dt = Now
            batchmode = True
            ' Starts False, so process_batch_file keeps going after failed statements unless
            ' something sets this flag during the run.
            batch_stoponerror = False

            Batch_Run = New Batch_Run_Info
            Batch_Run.runkey = dt.ToString("yyyyMMddHHmmss")
            ' runkey must be set before this call, because interpret_command_line replaces <time>
            ' only when runkey is not empty.
            Batch_Run.interpret_command_line(c, True)
            Dim batfilename As String
            Dim jobname As String
            ' Empty unless the aqtcmd variable names a .bat or .cmd file.
            batfilename = GetBatFileName()
            If batfilename <> "" Then
                jobname = file_basename(batfilename)
            Else
                jobname = ""
            End If
            batch_message("batfilename=" & batfilename & " Jobname=" & jobname)

            Batch_Run.logfile = Replace(Batch_Run.logfile, "<jobname>", file_name(jobname))
            ' In the name=value form interpret_command_line has already prefixed jobdir, so this
            ' mainly catches a bare script name in the positional form. It then goes beside the
            ' bat file, or into the folder a relative "test.txt" resolves to, which is the current
            ' directory.
            If file_dir(Batch_Run.sqlfile) = "" Then
                Dim b4 As String
                If batfilename = "" Then b4 = My.Computer.FileSystem.GetFileInfo("test.txt").DirectoryName Else b4 = file_dir(batfilename)
                Batch_Run.sqlfile = remove_last_char(b4, "\") & "\" & Batch_Run.sqlfile
                batch_message("Unqualified file name specified. The following file will be used: " & Batch_Run.sqlfile)
            End If
            ' An unqualified log goes beside the script: with C:\jobs\s.sql and out.log the result
            ' is C:\jobs\out.log, since file_dir's result is joined directly to the name.
            If file_dir(Batch_Run.logfile) = "" Then
                Batch_Run.logfile = file_dir(Batch_Run.sqlfile) & Batch_Run.logfile
            End If
            ' These module globals are what do_batch_mode and process_batch_file read.
            batchfile = Batch_Run.sqlfile
            batchlog = Batch_Run.logfile
            batch_fdir = file_dir(Batch_Run.sqlfile)
            batch_script_file = Batch_Run.sqlfile
            Create_Dir_If_Doesnt_Exist(file_dir(batchlog))
            Create_Dir_If_Doesnt_Exist(Batch_Run.jobdir)
            ' With noappend the previous log is removed so this run starts a new one.
            If Not Batch_Run.logappend Then DeleteFile(batchlog)

            ' The record is completed later by process_batch_file with elapsed time, return code
            ' and description.
            JobHistory = New Job_History
            JobHistory.dt = dt.ToString("yyyy-MM-dd HH:mm:ss")
            With JobHistory
                .batfile = batfilename
                .jobrunkey = Batch_Run.runkey
                .sqlfile = batchfile
                .logfile = batchlog
                .username = realuser
                .machinename = get_host_name()
                .job_history_file = opt.job_directory.value & "\" & opt.job_history_fname.value
            End With
        Catch ex As Exception
            ' Errors are reported, not rethrown, so startup carries on with whatever state was set
            ' before the failure.
            err_msg_simple("Utils > check_batch_run: ", ex.Message, "")
        End Try

    End Sub
    Public Sub check_batch_run_old(ByRef c As String)
    End Sub
    ''' <summary>
    ''' Runs the batch script set up by check_batch_run, then, in startup mode 1, disconnects every
    ''' database and ends the process with ExitCode.
    ''' </summary>
    Public Sub do_batch_mode()
        Dim r As String
        Dim fp As String

        fp = ""
        ' A repository log is swapped for a local copy that batch_message appends to; fp keeps the
        ' repository name so the copy can be saved back as a new version at the end.
        If IsDLFile(batchlog) Then
            fp = batchlog
            batchlog = DLGetLocalFile(batchlog)
        End If

        ' process_batch_file sets 8 on any failed statement and never sets it back, so the final
        ' code is 0 or 8.
        ExitCode = 0

        batch_message("-----" & AQT_Version() & " started")
        outseq = 0
        If startupmsg <> "" Then
            batch_message(startupmsg)
        End If
        ' Mode 99 logs the message and ends the program at once.
        If startupmode = 99 Then
            batch_message("AQT has expired and will cease working")
            End
        End If
        ' Mode 0 is treated as 1; only mode 1 disconnects and exits, other modes just clear
        ' batchfile and return.
        If (startupmode = 0) Then
            startupmode = 1
        End If
        Dim export_options As New export_options_type(False)
        export_options.GetSavedOptions(False)
        If JobHistory IsNot Nothing Then batch_message("Running batch file " & JobHistory.batfile)
        ' Top-level call: no database yet, ";" as delimiter, level 1, and history logging on, so
        ' history is written once for the whole run.
        process_batch_file(Nothing, batchfile, ";", 1, export_options, True)
        If Not JobHistory Is Nothing Then
            JobHistory.rc = ExitCode
        End If
        If startupmode = 1 Then
            For Each db As AQTDatabase In Databases.Databases
                Dim dba As aqtdbinterface.aqtdb
                dba = db.dbobj
                Dim rcc As Short
                rcc = dba.Disconnect()
                ' Disconnect results 0 and 1 are accepted; any other value is logged but does not
                ' change ExitCode.
                If rcc <> 0 And rcc <> 1 Then
                    r = dba.GetError
                    batch_message("Error disconnecting from database " & db.Name)
                    batch_message(r)
                End If
            Next

            batch_message("-----AQT finished")

            get_data_file_msg(export_options)
            batch_message("-----AQT terminating code " & ExitCode)

            ' fp is set only when the log came from the repository.
            If fp <> "" Then
                DLSaveFileToRepository(batchlog, "createversion", opt.DLProfileName.value, fp, "", "", "", errmsg, Nothing, Nothing)
            End If

            ' The calling script receives ExitCode as the process exit code.
            Environment.Exit(ExitCode)
            End
        End If
        batchfile = ""
    End Sub
    ''' <summary>
    ''' Reads the whole file, pulls statements one at a time with get_next_sql_stmt_Net, substitutes
    ''' parameters and runs each as a command or SQL. delim is ByVal, so a delimiter change lasts
    ''' for the rest of this file and its includes but not the caller's file. batch_level rises by
    ''' one for each nested include.
    ''' </summary>
    Public Function process_batch_file(ByRef db As AQTDatabase, ByRef fname As String, ByVal delim As String, ByVal batch_level As Short, ByRef export_options As export_options_type, ByVal log_history As Boolean) As Boolean
        On Error GoTo L1

        Dim s As String
        Dim f As String
        Dim i As Integer
        Dim m As String
        Dim sn As Integer
        Dim p As Integer
        Dim msg As String
        Dim proc_stmt As Boolean
        Dim start_time As DateTime
        Dim end_time As TimeSpan
        Dim in_history As Boolean = False
        Dim elapsed As Single

        ' Stays True unless batch_stoponerror or a run-time error stops the file. Failed
        ' statements are reported through ExitCode instead.
        process_batch_file = True
        f = ""
        Dim ok As Boolean = True
        Dim r As Integer
        Dim sl As Integer
        Dim sf As String
        Dim eof As Boolean
        start_time = Now
        batch_message("Processing file: " & fname)
        Dim efn As String
        efn = ""
        ' sf is the path actually read; fname is kept for messages.
        sf = fname

        ' A failed repository fetch jumps straight to the history step with ok False and no
        ' statements run.
        If IsDLFile(fname) Then
            sf = DLGetFileFromRepository(fname, efn, False)
            If sf = "" Then
                f = "Cannot get file from repository " & efn
                batch_message(f)
                ok = False
                GoTo doit
            End If

        End If

        ' A missing file is only logged; the history step below still runs.
        If Not fileexists(sf, True) Then
            f = "File does not exist"
            batch_message(f)
            ok = False

        Else
            sn = 0
            ' efn receives any read error text; non-empty means the read failed.
            s = read_file(sf, sn, False, True, False, True, True, efn)
            If efn <> "" Then
                f = "Error reading file " & efn
                batch_message(f)
                ok = False
            Else
                ' r, sl, i and msg are passed on every call to get_next_sql_stmt_Net as it walks
                ' through s, and start at these values for each file.
                r = 1
                sl = 1
                i = 0
                eof = False
                msg = ""
                abort = False
                ' The loop ends only when eof is True and msg is empty, so a pass that sets eof
                ' while msg still holds text runs once more.
                While Not (eof And Len(msg) = 0)
                    Dim errmsg As String
                    m = get_next_sql_stmt_Net(db, s, delim, r, True, eof, Nothing, 0, msg, sl, i, 0, 0, 0, 0, proc_stmt, Nothing, Nothing)

                    m = Trim(m)
                    ' Blank results are skipped; p counts every non-empty statement, failed ones
                    ' included.
                    If m <> "" Then
                        p += 1
                        ' Parameters are substituted before logging, so the log shows the text
                        ' that was run, shaped by clean_text3 and the batch_sql_length option.
                        m = parms_replace(m)
                        batch_message("Running : " & clean_text3(m, opt.batch_sql_length.value, False))
                        If proc_stmt Then
                            ' Both are cleared first so that only values set by this command are
                            ' acted on below.
                            include_fname = ""
                            batch_delim = Nothing

                            errmsg = interpret_aqtcomm(m, db, db, "", Nothing, Nothing, Nothing, export_options)
                            If Len(errmsg) = 0 Then
                                errmsg = "Command processed OK"
                                ok = True
                            Else
                                ok = False
                            End If
                            batch_message("Finished: " & errmsg)
                            If batch_delim IsNot Nothing Then
                                delim = batch_delim
                            End If
                            ' include_fname set by the command runs another file with the same
                            ' database and options.
                            If include_fname <> "" Then

                                Dim delim2 As String
                                ' VB compares a string with Nothing as if it were "", so an empty
                                ' include_delim also falls back to the current delimiter.
                                If include_delim <> Nothing Then
                                    delim2 = include_delim
                                Else
                                    delim2 = delim
                                End If
                                ' The nested result replaces ok, so an include stopped by
                                ' batch_stoponerror counts as a failure here; log_history False
                                ' keeps the history to one record per run.
                                ok = process_batch_file(db, include_fname, delim2, batch_level + 1, export_options, False)
                            End If
                        Else
                            ' Outside batch mode the statement runs through an SQL form, and no
                            ' history counts are kept.
                            If Not batchmode Then
                                Dim sq As dbasql
                                sq = dbamdi.getsqlform(False, True)
                                sq.setvars(m, db, "", "", "", "", "", False, True, True, 0, False, True)
                                sq.do_sql(m, "S", "", "", False, ok, errmsg, Nothing, Nothing, False)
                                batch_message("Finished: " & errmsg)
                            Else
                                If JobHistory IsNot Nothing Then JobHistory.num_stmts += 1
                                ' SQL needs a connection; db stays Nothing until a command
                                ' supplies one, as the message says.
                                If db Is Nothing Then
                                    m = "Cannot run an SQL command, as no current database connection. Use --aqt connect"
                                    batch_message(m)
                                    ok = False
                                Else
                                    Dim n As Integer
                                    Dim gx As GridControl
                                    Dim mr As Integer
                                    Dim mc As Integer

                                    ' Row and column limits come from the options for this
                                    ' database; no grid is passed.
                                    mr = opt.maxrows(db)
                                    mc = opt.maxcol(db)
                                    gx = Nothing
                                    do_sql_new(db, m, mr, mc, gx, "F", ok, errmsg, n, False, Nothing, Nothing, Nothing, True, False, False, False, True, Nothing, Nothing, False, False, 1, False, 1, False, False, False, False, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, Nothing, Nothing, Nothing, "", export_options)
                                    If Len(errmsg) = 0 Then
                                        errmsg = "SQL statement processed OK"
                                    End If
                                    batch_message("Finished: " & errmsg)
                                End If
                                ' num_failed counts failed SQL statements only, while num_stmts
                                ' counts every SQL statement tried.
                                If Not ok And JobHistory IsNot Nothing Then
                                    JobHistory.num_failed += 1
                                End If
                            End If
                        End If

                    End If
                    ' Any failure, whether command, SQL or include, sets the run's exit code to 8.
                    If Not ok Then
                        ExitCode = 8
                    End If
                    ' Stopping returns False but still goes on to write history below.
                    If batch_stoponerror = True And ok = False Then
                        batch_message("-----File processing terminated due to error")
                        process_batch_file = False
                        Exit While
                    End If
                End While
                batch_message("-----End of file " & fname & ". Number of statements processed=" & p)
            End If
        End If
' Reached after the normal end, a failed repository fetch, or the error handler's Resume.
doit:
        ' Set before writing so that an error raised while writing history is not resumed to doit
        ' again.
        in_history = True
        ' Only the call made with log_history, and only when aqtv11user is set; it uses the
        ' JobHistory and Batch_Run built by check_batch_run.
        If log_history And aqtv11user Then
            ' Elapsed seconds are held as a Single and given to format_elapsed for the record.
            end_time = Now.Subtract(start_time)
            elapsed = end_time.TotalSeconds
            With JobHistory
                .elapsed = format_elapsed(elapsed)
                .rc = ExitCode
                .rundesc = parms_replace(Batch_Run.rundesc)
            End With
            JobHistory.WriteHistory(JobHistory.job_history_file)

            If dbug Then
                mod_trace("LogHistory", JobHistory.job_history_file, "", "", "", "", "", "", "")
            End If
        End If

        Exit Function
L1:
        err_msg_simple("process_batch_file", Err.Description, "")
        ' An error while processing fails the file and the history is still written; one while
        ' writing the history changes no result.
        If Not in_history Then
            process_batch_file = False
            ExitCode = 8
            in_history = True
            Resume doit
        End If
    End Function
    ''' <summary>
    ''' Appends one timestamped line to the batch log, or to fn when given, after masking passwords
    ''' with replace_pwd_string. With no target it writes nothing.
    ''' </summary>
    Friend Sub batch_message(ByVal s As String, Optional ByRef fn As String = "")
        Dim m As String
        Dim f As String = ""
        Try
            s = replace_pwd_string(s, ",")
            If fn = "" Then
                f = batchlog
            Else
                f = fn
            End If
            If f = "" Then Exit Sub
            ' Now() is turned into text with the default date conversion of the current culture.
            m = Now() & " " & s & vbCrLf
            My.Computer.FileSystem.WriteAllText(f, m, True)
        Catch ex As Exception
            MsgBox("Error writing to batch log " & f & vbCrLf & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lists jobs from .bat files in d and in each folder directly under it, dropping duplicates
    ''' and optionally looking up each job's last run in the history file. Returns Nothing on any
    ''' error.
    ''' </summary>
    Friend Function GetBatchJobs(ByVal d As String, ByVal GetLastRun As Boolean, ByVal JobHistoryFilename As String) As Collection
        ' Returns a list of jobs in the specified directory in alphabetical order
        ' If getlast is true, also gets the last run date.
        Try
            Dim r As Collection
            Dim bj As Batch_Job
            Dim bi As Batch_Run_Info
            Dim f As String
            Dim lk As Collection
            Dim ix As Integer
            Dim orig_files As Collection

            ' Files directly in d come first, so they win over same-named jobs in subfolders in
            ' the duplicate check below.
            orig_files = GetFilesInDir(d, "*.bat")
            ' SaveJob keeps each job in a folder of its name
            For Each jobdir As String In GetDirectoriesInDir(d)
                For Each f In GetFilesInDir(jobdir, "*.bat") : orig_files.Add(f) : Next
            Next
            lk = Nothing
            ' Each history line is later parsed with Job_History.FromHistory.
            If GetLastRun Then lk = ModFile.read_file_lines(JobHistoryFilename)
            r = New Collection
            For Each f In orig_files
                bj = New Batch_Job
                bj.bat_filename = f
                ' ParseBatFile fills jobdesc and has_set_cmd through its ByRef parameters.
                bi = ParseBatFile(bj.bat_filename, bj.jobdesc, bj.has_set_cmd)
                ' SaveJob keeps a job's description beside its bat file
                If bj.jobdesc = "" Then bj.jobdesc = Trim(read_file(IO.Path.ChangeExtension(f, "txt")))
                ' jobname is always the bat file's base name, as ParseBatFile sets it and
                ' interpret_command_line never changes it.
                bj.jobname = bi.jobname
                bj.sql_filename = bi.sqlfile
                bj.log_filename = bi.logfile
                bj.log_append = bi.logappend
                Dim f2 As Boolean
                f2 = False
                ' A job duplicates an earlier one by name, or by script path when it has no name;
                ' C:\jobs\n.bat and C:\jobs\n\n.bat give one entry, the top-level one.
                For Each job As Batch_Job In r
                    If bj.jobname = "" Then
                        If job.sql_filename = bj.sql_filename Then f2 = True
                    Else
                        If job.jobname = bj.jobname Then f2 = True
                    End If
                Next
                If GetLastRun Then
                    ' Scanning from the last line back, the first match is the most recently
                    ' appended record for this bat file.
                    For ix = lk.Count To 1 Step -1
                        Dim s As String
                        Dim jh As Job_History
                        s = lk(ix)
                        jh = New Job_History
                        jh.FromHistory(s)
                        If jh.batfile = bj.bat_filename Then
                            bj.lastrun = jh.dt
                            Exit For
                        End If
                    Next
                    ' Fallback for runs recorded with no bat file, matched by script path.
                    If bj.lastrun = "" Then
                        For ix = lk.Count To 1 Step -1
                            Dim s As String
                            Dim jh As Job_History
                            s = lk(ix)
                            jh = New Job_History
                            jh.FromHistory(s)
                            If jh.sqlfile = bj.sql_filename And jh.batfile = "" Then
                                bj.lastrun = jh.dt
                                Exit For
                            End If
                        Next
                    End If
                End If
                ' lastrun is computed even for duplicates, but only new jobs are added.
                If Not f2 Then r.Add(bj)
            Next
            GetBatchJobs = r
            Exit Function
        Catch ex As Exception
            ' JobExists checks for Nothing; in read_jobs the For Each over Nothing throws and is
            ' reported by its handler.
            GetBatchJobs = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Case-insensitive name match over the listed jobs, without reading history; no match or any
    ''' error leaves the default False.
    ''' </summary>
    Friend Function JobExists(ByVal jobname As String) As Boolean
        Dim jobs As Collection

        Try
            jobs = GetBatchJobs(opt.job_directory.value, False, "")
            If jobs Is Nothing Then Return False
            For Each job As Batch_Job In jobs
                If StrComp(jobname, job.jobname, vbTextCompare) = 0 Then
                    JobExists = True
                    Exit Function
                End If
            Next
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Reads a bat file into a Batch_Run_Info whose jobname is the file's base name. A rem line
    ''' holding "desc=" sets jobdesc to the rest of the line, so "rem desc= Nightly load" gives
    ''' "Nightly load". On error the defaults from New are returned.
    ''' </summary>
    Friend Function ParseBatFile(ByVal batfilename As String, ByRef jobdesc As String, ByRef has_set_cmd As Boolean) As Batch_Run_Info
        ParseBatFile = New Batch_Run_Info
        Try
            Dim batfile As Collection
            Dim line As String
            Dim b As String
            b = ""
            batfile = read_file_lines(batfilename)
            has_set_cmd = False
            jobdesc = ""
            ParseBatFile.jobname = file_basename(batfilename)
            For Each line In batfile
                line = Trim(line)
                If line.ToLower.StartsWith("rem") Then
                    Dim p As Integer
                    p = InStr(line, "desc=", vbTextCompare)
                    If p > 0 Then
                        jobdesc = Mid(line, p + 5).Trim
                    End If
                ElseIf line <> "" Then
                    ' Scanning stops at the first program line, so the set line counts only when
                    ' it comes before that line.
                    If line.StartsWith(SETAQTCMD, StringComparison.CurrentCultureIgnoreCase) Then
                        has_set_cmd = True
                    End If
                    Dim w1 As String
                    Dim w2 As String
                    w1 = ""
                    w2 = ""
                    ' w1 receives the first word and w2 the rest of the line, which holds the
                    ' arguments.
                    split_two(line, " ", w1, w2, False)
                    ' Only the first line whose first word names an aqtv .exe (or this program, as
                    ' JobGenBatch writes it) is parsed. setparms is False, so listing jobs never adds
                    ' batch parameters.
                    If w1.Contains(".exe") And (w1.Contains("aqtv") Or w1.Contains(Application.ExecutablePath)) Then
                        ParseBatFile.interpret_command_line(w2, False)
                        Exit Try
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Writes a job as jobdir\name\name.bat, .sql and an optional .txt, with a log folder beside
    ''' them. save_file reports failure as text, which is turned into an exception for the caller.
    ''' </summary>
    Friend Sub SaveJob(ByVal jobname As String, ByVal jobdesc As String, ByVal jobtext As String)
        Try
            Dim jobdir As String
            Dim joblogdir As String
            Dim batchfilename As String
            Dim m As String

            jobdir = opt.job_directory.value
            Create_Dir_If_Doesnt_Exist(jobdir)
            jobdir = jobdir & "\" & jobname & "\"
            joblogdir = jobdir & "log\"
            Create_Dir_If_Doesnt_Exist(jobdir)
            Create_Dir_If_Doesnt_Exist(joblogdir)

            ' The With target is the base path: job_directory C:\jobs and name nightly give
            ' C:\jobs\nightly\nightly, which takes each extension below.
            With jobdir & jobname

                'First save the control information needed to later run a batch job
                batchfilename = JobGenBatch(.ToString & ".sql", joblogdir & "<time>.log")

                m = save_file(.ToString & ".bat", batchfilename, False, True, False, False, False, True)
                If m <> "" Then Throw New Exception(m)
                m = save_file(.ToString & ".sql", jobtext, False, True, False, False, False, True)
                If m <> "" Then Throw New Exception(m)

                'Next save a description
                If jobdesc = "" Then
                    ' With no description any old .txt is removed, so GetBatchJobs does not show a
                    ' stale one.
                    DeleteFile(.ToString & ".txt")
                Else
                    m = save_file(.ToString & ".txt", jobdesc, False, True, False, False, False, True)
                    If m <> "" Then Throw New Exception(m)
                End If
            End With
        Catch ex As Exception
            ' The caller, dbabatchadd, shows the error and keeps the script open.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Builds one line with the program, script and log each in quotes, as in "C:\app\x.exe"
    ''' "C:\jobs\n\n.sql" "C:\jobs\n\log\&lt;time&gt;.log"; the first word then contains the
    ''' executable path, which ParseBatFile looks for.
    ''' </summary>
    Private Function JobGenBatch(ByVal jobfilename As String, ByVal joblogname As String) As String
        ' Creates the text of a batch file to run this job
        Dim b As String

        b = """" & Application.ExecutablePath & """ """ & jobfilename & """" & " """ & joblogname & """"
        JobGenBatch = b
    End Function
    Friend Sub ScriptJobSchedule()
    End Sub
    ''' <summary>
    ''' Sets up the four job columns on first use, then refills the rows from GetBatchJobs with
    ''' last-run dates. Each row's Tag holds its Batch_Job, and the name is highlighted when the bat
    ''' file lacks the set aqtcmd line.
    ''' </summary>
    Friend Sub read_jobs(ByRef job_directory As String, ByRef job_history_filename As String, ByRef xg As Xceed.Grid.GridControl, gridsel As GridSelection)
        ' Initialize the grid displaying the batch jobs
        Try
            ' Columns are built only when the grid has none, so later calls just refresh rows.
            If xg.Columns.Count = 0 Then
                xg.DataRows.Clear()
                xg.Columns.Clear()
                grid_add_column_manager_row(xg)
                With xg
                    grid_setup_xg(xg, True, True, "simple")
                    grid_setcols_xg(xg, "Job,Desc,SQL File,Last Run", "", False, "", "", "", True, "", False, "")
                    .RowSelectorPane.Visible = True
                    Grid_Add_Numbers(xg)
                    gridsel = New GridSelection(False)
                    gridsel.SetGrid(xg)
                End With
            End If
            ' Rows are cleared on every call so a refresh does not duplicate them.
            xg.DataRows.Clear()
            Dim jobs As Collection
            jobs = GetBatchJobs(job_directory, True, job_history_filename)
            For Each j As Batch_Job In jobs

                Dim dr As Xceed.Grid.DataRow
                dr = xg.DataRows.AddNew
                With dr


                    .Cells(0).Value = j.jobname
                    Grid_Set_Cell_Highlight(.Cells(0), Not j.has_set_cmd)
                    .Cells(1).Value = j.jobdesc
                    .Cells(2).Value = file_basename(j.sql_filename)
                    .Cells(3).Value = j.lastrun
                    .Tag = j

                    .EndEdit()

                End With
            Next
            xg.CurrentRow = Nothing
        Catch ex As Exception
            err_msg_simple("read_jobs", ex, "")
        End Try
        ' Styling has its own Try so a failure here leaves the filled rows in place.
        Try
            GridApplyStyle(xg, "", "AQT1")
            GridSetColWidth(xg, 500, False, -1, False)
            SetRowSelectorWidth(xg)
            xg.Columns(0).SortDirection = Xceed.Grid.SortDirection.Descending
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Finds the bat file in the aqtcmd variable. A value such as cmd /c ""C:\jobs\n.bat" " becomes
    ''' cmd /c "C:\jobs\n.bat" after the two quote replacements, and its third word dequotes to
    ''' C:\jobs\n.bat. Returns "" when no word holds .bat or .cmd.
    ''' </summary>
    Friend Function GetBatFileName() As String
        Dim words As Collection
        Dim s As String

        Try
            GetBatFileName = ""
            s = GetEnvVariable("aqtcmd")
            s = Replace(s, """""", """")
            s = Replace(s, """ """, """")
            words = splitup_line_coll(s, " ", True, True, False, "", False, False, False, False, False)
            For Each s In words
                If s.ToLower.Contains(".bat") Or s.ToLower.Contains(".cmd") Then
                    s = dequote(s).Trim
                    s = dequote(s).Trim
                    batch_message("bat file is " & s)
                    GetBatFileName = s
                    Exit Try
                End If
            Next
        Catch ex As Exception
            GetBatFileName = ""
        End Try
    End Function
    ''' <summary>
    ''' One row of the job list; lastrun holds the history record's date text.
    ''' </summary>
    Friend Class Batch_Job
        Public jobname As String = ""
        Public jobdesc As String = ""
        Public lastrun As String = ""
        Public bat_filename As String
        Public sql_filename As String
        Public log_filename As String
        Public has_set_cmd As Boolean = False
        Public log_append As Boolean = False
    End Class
    ''' <summary>
    ''' Script, log and job settings taken from one command line.
    ''' </summary>
    Friend Class Batch_Run_Info
        Public runkey As String
        Public sqlfile As String
        Public logfile As String
        Public jobname As String
        Public jobdir As String
        Public logappend As Boolean
        Public rundesc As String

        Sub New()
            runkey = ""
            sqlfile = ""
            jobname = ""
            jobdir = ""
            logfile = ""
            ' Logs are appended unless the command line turns this off.
            logappend = True
            rundesc = ""
        End Sub
        ''' <summary>
        ''' Accepts either comma-separated name=value pairs or positional words: script, then log or
        ''' noappend, then noappend. Any "=" in c selects the pair form.
        ''' </summary>
        Overloads Sub interpret_command_line(ByVal c As String, ByVal setparms As Boolean)
            Try
                Dim f As String
                f = ""
                ' Reset on each call, so an earlier parse cannot leave it False.
                logappend = True
                If c.Contains("=") Then
                    ' Name - value structure
                    Dim p As Collection
                    p = split_into_value_pairs(c, ",", "=")
                    For Each v As twovals In p
                        Dim w As Object
                        w = dequote(v.s2)
                        Select Case v.s1.ToLower
                            Case "sqlfile"
                                sqlfile = w
                            Case "logfile"
                                logfile = w
                            Case "jobdir"
                                jobdir = w
                            Case "append"
                                logappend = is_yes(w)
                            Case "desc"
                                rundesc = w
                            ' Unrecognised names become batch parameters only when setparms is
                            ' True; ParseBatFile passes False.
                            Case Else
                                If setparms Then
                                    Dim p1 As New aqt_batch_parms
                                    p1.Name = v.s1
                                    p1.Value = dequote(v.s2)
                                    batch_parms.Add(p1)
                                End If
                        End Select
                    Next
                    ' With "sqlfile=a.sql" and job directory C:\jobs the result is C:\jobs\a.sql
                    ' and C:\jobs\logs\<jobname>_<time>.log.
                    If sqlfile = "" Then
                        sqlfile = "script.sql"
                    End If
                    If logfile = "" Then
                        logfile = "<jobname>_<time>.log"
                    End If
                    If jobdir = "" Then
                        jobdir = opt.job_directory.value
                    End If
                    If file_dir(sqlfile) = "" Then
                        sqlfile = jobdir & "\" & sqlfile
                    End If
                    If file_dir(logfile) = "" Then
                        logfile = jobdir & "\logs\" & logfile
                    End If
                Else
                    Dim words As Collection
                    Dim w1 As String
                    Dim w2 As String
                    Dim w3 As String

                    ' "a.sql out.log noappend" and "a.sql noappend" both turn off appending; the
                    ' second gets the default log name. This form sets no jobdir, so
                    ' check_batch_run qualifies a bare script name.
                    words = splitup_line_coll(c, " ", True, True, False, "", False, False, False, False, False)
                    If words.Count > 0 Then
                        w1 = dequote(words(1).ToString)
                    Else
                        w1 = ""
                    End If
                    If words.Count > 1 Then
                        w2 = dequote(words(2).ToString)
                    Else
                        w2 = ""
                    End If
                    If words.Count > 2 Then
                        w3 = dequote(words(3).ToString)
                    Else
                        w3 = ""
                    End If
                    sqlfile = w1
                    If w2 <> "" Then
                        If w2.ToLower = "noappend" Then
                            f = w2
                        Else
                            logfile = w2
                        End If
                    End If
                    If w3 <> "" Then f = w3
                    If f.ToLower = "noappend" Then
                        logappend = False
                    End If
                    If logfile = "" Then
                        logfile = "aqt_output.log"
                    End If
                End If
                ' A ParseBatFile instance has no runkey, so listed log names keep <time>.
                If runkey <> "" Then
                    logfile = Replace(logfile, "<time>", runkey)
                End If
                ' Collapses doubled separators from joins: jobdir "C:\jobs\" gives
                ' "C:\jobs\\logs\x.log", which becomes "C:\jobs\logs\x.log".
                logfile = Replace(logfile, "\\", "\")
            Catch ex As Exception
                err_msg_simple("Utils > check_batch_run: ", ex.Message, "")
            End Try

        End Sub
    End Class
End Module
