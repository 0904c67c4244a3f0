' Lists the batch jobs found in a job directory read from the options and, for the selected job,
' shows its details, SQL or batch file text, or its run history. The user can also edit the job's
' files, start it, or add a set command to its batch file. Load reads the paths and calls
' ShowJobs, which fills xgJobs; picking a row goes through xgJobs_CurrentRowChanged to
' show_job_item, which uses hist_item_selected to choose a view. History rows fill xgHist, and a
' row with exports can open the export files grid. The shared gridloading flag keeps the
' row-changed handlers quiet while a grid is being filled, and displaymode tells DoRefresh which
' view to rebuild.
Imports Xceed.Grid
Imports Xceed.Editors
Imports Xceed.Utils

Public Class dbajobs
    ''' <summary>
    ''' Folder scanned for jobs, also used by EditFile to resolve file names that carry no
    ''' directory.
    ''' </summary>
    Dim job_directory As String
    Dim gridselJ As GridSelection
    Dim gridselH As GridSelection
    ''' <summary>
    ''' True while a grid is being filled; both CurrentRowChanged handlers and show_job_item return
    ''' at once while it is set, so rows made current during loading don't trigger detail display.
    ''' </summary>
    Dim gridloading As Boolean
    Dim current_bj As Batch_Job
    Dim current_jh As Job_History
    ''' <summary>
    ''' Letter that show_job_item switches on: "d", "l", "s", "b" or "h" picks the matching show
    ''' routine; the shown buttons set only "d" and "h".
    ''' </summary>
    Dim hist_item_selected As String = "d"
    Dim job_item_selected As String = "s"
    ''' <summary>
    ''' Full path built in Load from the job directory and the history file name option, then passed
    ''' to read_jobs and history_read_jobs.
    ''' </summary>
    Dim job_history_filename As String
    ''' <summary>
    ''' "j" after ShowJobs, "l" after menlog_Click; DoRefresh reruns whichever view it names.
    ''' </summary>
    Dim displaymode As String = "j"


    ''' <summary>
    ''' Both paths must be set before ShowJobs, because LoadJobs passes them to read_jobs; any
    ''' exception here is swallowed silently.
    ''' </summary>
    Private Sub dbajobs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            initialise_form(Me, False)
            init_menubar(Me.MenuStrip1)
            Me.job_directory = opt.job_directory.value
            ' For example, a job directory C:\jobs and a history name jobs.log give
            ' C:\jobs\jobs.log.
            Me.job_history_filename = Me.job_directory + "\" + opt.job_history_fname.value
            set_caption()
            ShowJobs()
            setup_ts(Me.tsJ, "tsJ")
            setup_ts(tsH, "tsH")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Clears the strip and adds a single item keyed "refresh"; the ItemClicked handlers match the
    ''' clicked item's name against that same string.
    ''' </summary>
    Private Sub setup_ts(ts As ToolStrip, toolbar_id As String)
        Try
            init_ts_simple(ts)
            ts.Items.Clear()
            setup_toolbar_ts(ts, toolbar_id, "refresh", 0)
            ' Index 0 assumes setup_toolbar_ts added at least one item; if not, the exception goes
            ' to err_msg_simple.
            ts.Items(0).Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Catch ex As Exception
            err_msg_simple("dbajobs > setup_ts: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' LoadJobs runs before gridselJ is replaced, so read_jobs gets the previous selection object,
    ''' which is Nothing on the first load.
    ''' </summary>
    Private Sub GridSetupJ(ByVal xg As Xceed.Grid.GridControl)
        Try
            LoadJobs()
            Me.gridselJ = New GridSelection(False)
            Me.gridselJ.SetGrid(xg)
            xg.Visible = True
        Catch ex As Exception
            err_msg_simple("dbajobs > GridSetup: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Columns and the selection object are built only the first time, when the grid has no
    ''' columns; later calls keep the layout and only reload rows. The bat and SQL names are handed
    ''' to history_read_jobs, and they are empty strings when no job is selected.
    ''' </summary>
    Private Sub ShowHistory(ByVal xg As Xceed.Grid.GridControl, ByVal gs As GridSelection, ByVal batfilename As String, ByVal sqlfilename As String)
        Try
            Me.gridloading = True
            If xg.Columns.Count = 0 Then
                xg.DataRows.Clear()
                xg.Columns.Clear()
                grid_add_column_manager_row(xg)
                grid_setup_xg(xg, True, True, "simple")
                Dim flds As String = "Date,Job,SQL File,Log File,Desc,Elapsed,OK?,#Stmts,#Errors,#Exports"
                Dim wids As String = ""
                ' The ten type codes match the ten field names: seven strings, then three integer
                ' counts.
                grid_setcols_xg(xg, flds, wids, False, "s,s,s,s,s,s,s,i,i,i", "", "", True, "", False, "")
                xg.BorderStyle = BorderStyle.FixedSingle
                gs = New GridSelection(False)
                gs.SetGrid(xg)
            End If

            xg.RowSelectorPane.Visible = True
            Grid_Add_Numbers(xg)

            history_read_jobs(Me.job_history_filename, xg, batfilename, sqlfilename)

            xg.Visible = True
        Catch ex As Exception
            err_msg_simple("dbajobs > GridSetup: ", ex.Message, "")
        End Try

        ' Runs even if loading failed, so gridloading is always cleared and the grid stays
        ' visible.
        Try
            Me.gridloading = False
            xg.Visible = True
            ' Clearing the current row first means the next call moves from no row to a row after
            ' gridloading is already false, so xgHist_CurrentRowChanged runs for it.
            xg.CurrentRow = Nothing
            grid_set_first_visible_row_current(xg)
        Catch ex As Exception
        End Try
        Me.gridloading = False
    End Sub
    ''' <summary>
    ''' read_jobs fills xgJobs from the directory; making the first row current after the flag is
    ''' cleared lets xgJobs_CurrentRowChanged show that job at once.
    ''' </summary>
    Private Sub LoadJobs()
        Me.gridloading = True
        Try
            read_jobs(Me.job_directory, Me.job_history_filename, Me.xgJobs, Me.gridselJ)

            Me.gridloading = False
            Me.xgJobs.Visible = True
            Me.xgJobs.CurrentRow = Nothing
            grid_set_first_visible_row_current(Me.xgJobs)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Caches the row's Job_History in current_jh and enables the files button only when
    ''' num_exports is above zero. With exports, the files pane is refreshed only if it is already
    ''' open; with num_exports 0 the button is disabled and the pane is collapsed.
    ''' </summary>
    Private Sub xgHist_CurrentRowChanged(sender As Object, e As EventArgs) Handles xgHist.CurrentRowChanged
        Try
            If Me.gridloading Then Exit Sub
            If Me.xgHist.CurrentRow IsNot Nothing Then
                Me.current_jh = CType(Me.xgHist.CurrentRow.Tag, Job_History)
                If Me.current_jh IsNot Nothing Then
                    Me.btnfiles.Enabled = Me.current_jh.num_exports > 0
                    If Me.current_jh.num_exports > 0 Then
                        If Not Me.sc2.Panel2Collapsed Then Me.ShowFiles(Me.current_jh)
                    Else
                        Me.sc2.Panel2Collapsed = True
                    End If
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' The row's Tag holds the Batch_Job that every file, run and edit action later reads through
    ''' current_bj.
    ''' </summary>
    Private Sub xgJobs_CurrentRowChanged(sender As Object, e As EventArgs) Handles xgJobs.CurrentRowChanged
        Try
            If Me.gridloading Then Exit Sub
            If Me.xgJobs.CurrentRow Is Nothing Then Exit Sub
            Me.current_bj = CType(Me.xgJobs.CurrentRow.Tag, Batch_Job)
            If Me.current_bj IsNot Nothing Then Me.show_job_item()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub showlog(ByVal bj As Batch_Job)
        Try
            ' read the SQL file and display it
            If bj IsNot Nothing Then
                Dim sqlfile As String = bj.sql_filename
                Dim txt As String = ""
                If fileexists(sqlfile, True) Then
                    Me.txtsql.Text = get_file_text(sqlfile, txt)
                Else
                    Me.txtsql.Text = "File " & sqlfile & " not found"
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub showsql(ByVal bj As Batch_Job)
        Try
            ' read the SQL file and display it
            If bj IsNot Nothing Then
                Me.ShowFile(bj.sql_filename)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The fix label and button appear only when has_set_cmd is false; btnfix_Click adds the
    ''' command and then calls this again through RedoJobInfo.
    ''' </summary>
    Private Sub showdetails(ByVal bj As Batch_Job)
        Try
            If bj IsNot Nothing Then
                Me.lblhist.Text = "Details of job " + bj.jobname
                Me.txtjob.Text = bj.jobname
                Me.txtbatfile.Text = bj.bat_filename
                Me.txtsqlfile.Text = bj.sql_filename
                Me.txtlogfile.Text = bj.log_filename
                Me.lblfix.Visible = Not bj.has_set_cmd
                Me.btnfix.Visible = Not bj.has_set_cmd
                Me.chkappend.Checked = bj.log_append
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A missing file puts a not-found message in txtsql instead of raising an error.
    ''' </summary>
    Private Sub ShowFile(ByVal filename As String)
        Dim txt As String = ""
        Try
            If fileexists(filename, True) Then
                Me.txtsql.Text = get_file_text(filename, txt)
            Else
                Me.txtsql.Text = "File " & filename & " not found"
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub showbatfile(ByVal bj As Batch_Job)
        If bj IsNot Nothing Then Me.ShowFile(bj.bat_filename)

    End Sub
    ''' <summary>
    ''' Always opens the lower pane and closes the files pane before dispatching. Only "h" shows
    ''' xgHist and pnlbot2, and only "d" shows pnldet; any other letter still hides these three.
    ''' </summary>
    Private Sub show_job_item()
        Dim histvis As Boolean = False
        If Me.gridloading Then Exit Sub
        If Me.xgJobs.CurrentRow Is Nothing Then Exit Sub
        Me.current_bj = CType(Me.xgJobs.CurrentRow.Tag, Batch_Job)
        Me.sc1.Panel2Collapsed = False
        Me.sc2.Panel2Collapsed = True

        Select Case Me.hist_item_selected
            Case "d"
                Me.showdetails(Me.current_bj)
            Case "l"
                Me.showlog(Me.current_bj)
            Case "s"
                Me.showsql(Me.current_bj)
            Case "b"
                Me.showbatfile(Me.current_bj)
            Case "h"
                Me.ShowHist(Me.current_bj)
                histvis = True
        End Select
        Me.xgHist.Visible = histvis
        Me.pnldet.Visible = (Me.hist_item_selected = "d")
        Me.pnlbot2.Visible = (Me.hist_item_selected = "h")
    End Sub

    Private Sub btnlog1_Click(sender As Object, e As EventArgs) Handles btnlog1.Click
        Me.hist_item_selected = "d"
        Me.show_job_item()
    End Sub
    Private Sub btnhist_Click(sender As Object, e As EventArgs) Handles btnhist.Click
        Me.hist_item_selected = "h"
        Me.show_job_item()
    End Sub
    ''' <summary>
    ''' The export files grid is emptied and hidden first, so export rows from an earlier history
    ''' selection never appear next to a new history list. A Nothing job loads the history for all
    ''' jobs under the title Job History.
    ''' </summary>
    Private Sub ShowHist(ByVal bj As Batch_Job)
        Try
            Me.xgfiles.DataRows.Clear()
            Me.xgfiles.Visible = False
            Me.sc2.Panel2Collapsed = True
            If bj IsNot Nothing Then
                Me.lblhist.Text = "History for job " + bj.jobname
                Me.ShowHistory(Me.xgHist, Me.gridselH, bj.bat_filename, bj.sql_filename)
            Else
                Me.lblhist.Text = "Job History"
                Me.ShowHistory(Me.xgHist, Me.gridselH, "", "")
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub set_caption()
        Me.Text = "Batch Jobs in " & Me.job_directory
    End Sub

    Private Sub menjobs_Click(sender As Object, e As EventArgs) Handles menjobs.Click
        Me.ShowJobs()
    End Sub
    ''' <summary>
    ''' The detail pane stays collapsed until a job row is picked and show_job_item opens it.
    ''' </summary>
    Private Sub ShowJobs()
        Try
            Me.sc1.Panel2Collapsed = True
            Me.Label2.Text = "Batch Jobs"
            Me.GridSetupJ(xgJobs)
            Me.displaymode = "j"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Collapses the job list pane and loads the history for all jobs in its place.
    ''' </summary>
    Private Sub menlog_Click(sender As Object, e As EventArgs) Handles menlog.Click
        Try
            Me.sc1.Panel1Collapsed = True
            Me.ShowHist(Nothing)
            Me.txtsql.Visible = False
            Me.xgHist.Visible = True
            Me.pnldet.Visible = False
            Me.displaymode = "l"
            Me.lblhist.Text = "Job History"
        Catch ex As Exception
        End Try

    End Sub

    Private Sub menref_Click(sender As Object, e As EventArgs) Handles menref.Click
        Me.DoRefresh()
    End Sub
    ''' <summary>
    ''' Any displaymode other than "j" or "l" does nothing.
    ''' </summary>
    Private Sub DoRefresh()
        Select Case displaymode
            Case "j"
                Me.menjobs_Click(Nothing, Nothing)
            Case "l"
                Me.menlog_Click(Nothing, Nothing)
        End Select
    End Sub

    Private Sub btnbat1_Click(sender As Object, e As EventArgs) Handles btnbat1.Click
        Me.EditFile("b")
    End Sub

    Private Sub btnviewsql_Click(sender As Object, e As EventArgs) Handles btnviewsql.Click
        Me.EditFile("s")
    End Sub
    Private Sub btnedlog_Click(sender As Object, e As EventArgs) Handles btnedlog.Click
        Me.EditFile("l")
    End Sub
    ''' <summary>
    ''' Maps "b", "s" or "l" to the job's batch, SQL or log file, and skips empty names or an
    ''' unselected job. A name with no directory is joined to job_directory, so run.sql becomes
    ''' C:\jobs\run.sql; a file that still doesn't exist gives a message box instead of the editor.
    ''' </summary>
    Private Sub EditFile(ByVal filetype As String)
        Try
            Dim fil As String = ""
            If Me.current_bj IsNot Nothing Then
                Select Case filetype
                    Case "b"
                        fil = Me.current_bj.bat_filename
                    Case "s"
                        fil = Me.current_bj.sql_filename
                    Case "l"
                        fil = Me.current_bj.log_filename
                End Select
                If fil = "" Then Exit Sub
                If file_dir(fil) = "" Then
                    fil = Me.job_directory + "\" + fil
                End If

                If fileexists(fil, True) = False Then
                    MsgBox("File " + fil + " cannot be found")

                Else
                    edit_file(fil)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnrunnow_Click(sender As Object, e As EventArgs) Handles btnrunnow.Click
        Try
            Dim batchfile As String = ""
            If Me.current_bj IsNot Nothing Then
                batchfile = Me.current_bj.bat_filename
                ' Shell starts the batch file minimized with focus and returns without waiting, so
                ' the status message only reports submission, not completion.
                Shell(batchfile, AppWinStyle.MinimizedFocus)
                Me.statmsg.Text = "Job " + file_basename(current_bj.bat_filename) + " submitted"
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        Me.Close()
    End Sub

    Private Sub tsref_Click(sender As Object, e As EventArgs) Handles tsref.Click

    End Sub
    ''' <summary>
    ''' Same reload as the Jobs menu item.
    ''' </summary>
    Private Sub tsJ_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsJ.ItemClicked
        Select Case e.ClickedItem.Name
            Case "refresh"
                Me.menjobs_Click(Nothing, Nothing)
        End Select
    End Sub
    Private Sub tsH_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsH.ItemClicked
        Select Case e.ClickedItem.Name
            Case "refresh"
                ' Reloads history for current_bj, or for all jobs when it is Nothing.
                Me.ShowHist(Me.current_bj)
        End Select
    End Sub

    ''' <summary>
    ''' Rewrites the batch file named in txtbatfile with SETAQTCMD as a new first line followed by
    ''' the original lines, so a three-line file becomes four.
    ''' </summary>
    Private Sub btnfix_Click(sender As Object, e As EventArgs) Handles btnfix.Click
        Try
            Dim batfilename As String = Me.txtbatfile.Text
            Dim fillines As Collection = read_file_lines(batfilename)
            Dim newfilelines As New Collection
            Dim filline As String
            newfilelines.Add(SETAQTCMD)
            For Each filline In fillines
                newfilelines.Add(filline)
            Next
            ' A count of one means only the added line is present, so an empty or unreadable file
            ' is left untouched; RedoJobInfo still runs.
            If newfilelines.Count > 1 Then
                save_file_coll(batfilename, newfilelines)
            End If
            Me.RedoJobInfo(batfilename)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Re-parses the batch file into the Batch_Job held by the current job row, updating its SQL
    ''' and log names. The row is then refreshed: cell 0 is highlighted when has_set_cmd is false,
    ''' and cell 2 shows the SQL file's base name. Finally the detail fields are redrawn.
    ''' </summary>
    Private Sub RedoJobInfo(ByVal batfilename As String)
        Try
            Dim bj As Batch_Job
            Dim dr As Xceed.Grid.DataRow = CType(Me.xgJobs.CurrentRow, Xceed.Grid.DataRow)
            If dr IsNot Nothing Then
                bj = CType(dr.Tag, Batch_Job)
                Dim bri As Batch_Run_Info = ParseBatFile(batfilename, bj.jobdesc, bj.has_set_cmd)
                bj.sql_filename = bri.sqlfile
                bj.log_filename = bri.logfile
                Grid_Set_Cell_Highlight(CType(dr, Xceed.Grid.CellRow).Cells(0), Not bj.has_set_cmd)
                CType(dr, Xceed.Grid.CellRow).Cells(2).Value = file_basename(bj.sql_filename)
                Me.showdetails(bj)
            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub btnlog_Click(sender As Object, e As EventArgs) Handles btnlog.Click
        Try
            If Me.xgHist.CurrentRow IsNot Nothing Then
                Me.sc2.Panel2Collapsed = True
                Dim jh As Job_History = CType(Me.xgHist.CurrentRow.Tag, Job_History)
                If fileexists(jh.logfile, True) Then
                    Dim txt As String = read_file(jh.logfile, 0, False, True, False, True, True, "")
                    ' NUL characters are replaced with spaces so they don't cut the displayed log
                    ' text short.
                    txt = Replace(txt, Chr(0), " ")
                    msg_box(txt, Me, "Log file " + jh.logfile, True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
                Else
                    MsgBox("File " + jh.logfile + " does not exist")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnfiles_Click(sender As Object, e As EventArgs) Handles btnfiles.Click
        Try
            Me.ShowFiles(Me.current_jh)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The argument is overwritten with the current history row's Tag, so the pane always follows
    ''' the selected row whatever the caller passes.
    ''' </summary>
    Private Sub ShowFiles(ByVal jh As Job_History)
        Try
            If Me.xgHist.CurrentRow Is Nothing Then Exit Sub
            Me.sc2.Panel2Collapsed = False
            jh = CType(Me.xgHist.CurrentRow.Tag, Job_History)
            LoadFilesGrid(Me.xgfiles, jh.batfile, jh.jobrunkey)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Unlike ShowHistory, this rebuilds the columns on every call. It then fills rows from the
    ''' export history file for the given batch file and job run key.
    ''' </summary>
    Private Sub LoadFilesGrid(ByVal xg As Xceed.Grid.GridControl, ByVal batfilename As String, ByVal jobrunkey As String)
        Me.gridloading = True
        Try
            Dim jfs As Collection = Nothing

            xg.DataRows.Clear()
            xg.Columns.Clear()
            grid_add_column_manager_row(xg)
            grid_setup_xg(xg, True, True, "simple")
            Dim flds As String = "Date,Job,Database,Descr,File Name,Sheet,Append,#Rows"
            Dim wids As String = "150,100,200,100,100"
            grid_setcols_xg(xg, flds, wids, False, "s,s,s,s,s,s,b,i,s," _
                            , "f,f,f,t,t,t,t,t", "", True, "", False, "")
            xg.RowSelectorPane.Visible = True
            Grid_Add_Numbers(xg)

            history_read_export(history_filename_export_new, xg, jfs, batfilename, jobrunkey)

        Catch ex As Exception
        End Try

        ' Same ending as ShowHistory: the flag is cleared and the first row is made current even
        ' when loading threw.
        Try
            Me.gridloading = False
            xg.Visible = True
            xg.CurrentRow = Nothing
            grid_set_first_visible_row_current(xg)
        Catch ex As Exception
        End Try

    End Sub
End Class
