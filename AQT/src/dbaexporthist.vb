' Shows the export history held in a text file as rows of an Xceed grid and lets the user filter
' them, open an exported file, its folder or its SQL, and purge or delete entries. On load,
' GridSetup builds the columns, picks the history file and calls LoadGrid, which fills the grid
' and the job list. Each row's Tag holds an Export_History object; CurrentRowChanged copies it
' into selected_jh, and the button and menu handlers read it from there. Purge and delete rewrite
' the file from the grid through write_history and are refused unless history_loaded shows the
' last read finished.
Imports Xceed.Grid

Public Class dbaexporthist
    ''' <summary>
    ''' Path of the history file on display. GridSetup sets it, menopen changes it, and purge and
    ''' delete overwrite it.
    ''' </summary>
    Dim history_file As String
    ''' <summary>
    ''' True while LoadGrid runs, so the filter, combo and row-change handlers return at once
    ''' instead of working on a half-filled grid.
    ''' </summary>
    Dim gridloading As Boolean
    ''' <summary>
    ''' Set only after the file was read and the job list filled without an exception; otherwise
    ''' rewriting the file from a partial grid would drop entries.
    ''' </summary>
    Dim history_loaded As Boolean
    Dim selected_jh As Export_History
    ''' <summary>
    ''' First item of cmbjob, meaning that no job filter applies. Filter_Jobname and FilterRows both
    ''' test for it.
    ''' </summary>
    Dim AQTALL = "All"
    ''' <summary>
    ''' Created only after the first LoadGrid, so CurrentCellChanged events raised while loading
    ''' find Nothing and return.
    ''' </summary>
    Dim gridsel As GridSelection

    Private Sub comexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comexit.Click
        Me.Close()
    End Sub

    Private Sub dbaexporthist_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            Call initialise_form(Me, False)
            ' GridSetup must run before set_caption, because it assigns history_file, which the
            ' caption shows.
            GridSetup()
            Call init_menubar(MenuStrip1)
            Call set_caption()
        Catch ex As Exception
            Call err_msg_simple("dbaexporthist > Load: ", ex.Message, "")
        End Try
    End Sub

    Private Sub GridSetup()
        Try
            xgHist.DataRows.Clear()
            xgHist.Columns.Clear()
            grid_add_column_manager_row(xgHist)
            call grid_setup_xg(xgHist, True, True, "simple")
            ' The comma lists line up by position with the eight headers; for example, the seventh
            ' header "Append" pairs with "b" and "#Rows" with "i".
            call grid_setcols_xg(xgHist, "Date,Job,Database,Descr,File Name,Sheet,Append,#Rows", "150,100,200,100,100",false,"s,s,s,s,s,s,b,i,s,","y,y,y,y,y,y,y,y","",true,"",false,"")
            history_file = history_filename_export_new
            xgHist.RowSelectorPane.Visible = True
            ModGrid.Grid_Add_Numbers(xgHist)

            ' history_file has to be assigned before this read.
            LoadGrid()

            gridsel = New GridSelection(False)
            gridsel.SetGrid(xgHist)
        Catch ex As Exception
            Call err_msg_simple("dbaexphist > GridSetup: ", ex.Message, "")
        End Try
    End Sub

    Private Sub LoadGrid()
        Dim joblist As Collection
        Dim j As String

        gridloading = True
        history_loaded = False
        Try
            joblist = Nothing
            ' joblist starts as Nothing and is expected to come back filled; if it stays Nothing,
            ' the For Each below throws, the catch runs and history_loaded stays False.
            call history_read_export(history_file, xgHist, joblist,"","")

            ' Clearing the filter and resetting the combo happen while gridloading is True, so
            ' their change handlers do not filter; index 0 ("All") leaves every row visible.
            txtfilter.Text = ""
            cmbjob.Items.Clear()
            cmbjob.Items.Add(AQTALL)
            For Each j In joblist
                cmbjob.Items.Add(j)
            Next
            cmbjob.SelectedIndex = 0
            history_loaded = True
        Catch ex As Exception
            Call err_msg_simple("dbaexphist > LoadGrid: ", ex.Message, "")
        End Try

        ' A separate Try, so gridloading is cleared even when the read failed and the handlers
        ' work again.
        Try
            gridloading = False
            xgHist.Visible = true
            ' Clearing and then setting the current row after gridloading is False lets the
            ' row-change handler run and refresh selected_jh and the buttons.
            xgHist.CurrentRow = nothing
            grid_set_first_visible_row_current(xgHist)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub set_caption()
        Me.Text = "Export History (" & history_file & ")"
    End Sub

    Private Sub Set_ExportHist(ByRef dr As System.Data.DataRow)


    End Sub

    Private Sub xgHist_CurrentRowChanged(sender As Object, e As System.EventArgs) Handles xgHist.CurrentRowChanged
        Dim enable As Boolean
        Dim enable_show_file As Boolean
        Dim visible_openinsql As Boolean
        Dim enable_open As Boolean
        Dim is_grd As Boolean

        Try
            If gridloading Then Exit Sub

            ' With no current row, every action button that needs an entry is turned off.
            enable = Not (xgHist.CurrentRow Is Nothing)

            btngoto.Enabled = enable
            btnsamp.Enabled = enable
            If enable Then
                selected_jh = xgHist.CurrentRow.Tag
            Else
                selected_jh = Nothing
            End If

            ' Button rules by entry type: Excel exports can be opened but not shown as text;
            ' ".sql" exports hide Open and show the Open-in-SQL button; ".grd" exports relabel
            ' Open as "Display Grid" and cannot be shown as text. For example, a report.sql entry
            ' ends with btnsamp on, btnopen off and btnsql visible.
            If Not selected_jh Is Nothing Then
                enable_open = True
                enable_show_file = True
                If selected_jh.IsExcelFile Then
                    enable_show_file = False
                Else
                    Select Case selected_jh.FileExt
                        Case "sql"
                            visible_openinsql = True
                            enable_open = False
                        Case "grd"
                            enable_show_file = False
                            is_grd = True
                    End Select
                End If
            End If
            If is_grd Then
                btnopen.Text = "Display Grid"
            Else
                btnopen.Text = "Open File"
            End If
            ' Overrides the value set just above, so the sample button depends on the file type as
            ' well as on the selection.
            btnsamp.Enabled = enable_show_file
            btnopen.Enabled = enable_open
            btnsql.Visible = visible_openinsql

            ' Left on whatever the selection; mensql_Click checks selected_jh itself.
            mensql.Enabled = True

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btngoto_Click(sender As System.Object, e As System.EventArgs) Handles btngoto.Click
        Try
            Dim fname As String = GetFileName()
            If fname = "" Then Exit Sub
            ' Opens the folder holding the exported file, not the file.
            Call OpenDirectory(ModString.file_dir(fname))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnsamp_Click(sender As System.Object, e As System.EventArgs) Handles btnsamp.Click
        Try
            Dim fname As String = GetFileName()
            If fname = "" Then Exit Sub
            show_file(fname, Nothing, False)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' An empty string means "no entry selected"; every caller tests for it and stops.
    ''' </summary>
    Private Function GetFileName() As String
        Try
            If Not selected_jh Is Nothing Then
                Return selected_jh.filename
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Function GetSQL() As String
        Try
            If Not selected_jh Is Nothing Then
                Return selected_jh.sql
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Sub btnopen_Click(sender As System.Object, e As System.EventArgs) Handles btnopen.Click
        Dim fname As String
        Dim ext As String

        Try
            fname = GetFileName()
            If fname = "" Then Exit Sub

            ' Lowercased so that "XLSX" matches; StartsWith("xls") takes xls, xlsx and other xls*
            ' extensions.
            ext = file_ext(fname).ToLower

            ' Checked before dispatch, so a moved or deleted export gives a message instead of
            ' failing in Excel or the shell.
            If Not fileexists(fname, True) Then
                MsgBox("File " & fname & " cannot be found")
                Exit Sub
            End If

            If ext.StartsWith("xls") Then
                ActivateExcelFileSheet(fname, selected_jh.sheet)

            ElseIf ext = "grd" Then
                show_saved_results(fname, False, True)

            Else
                ' Other file types go to the shell's "open" verb, with the MDI parent window
                ' passed as the owner.
                Call ShellExecute(dbamdi.Handle.ToInt32, "open", fname, 1, Nothing, 1)

            End If

        Catch ex As Exception
            Call err_msg_debug("ExportHist>prev", ex.Message, "")
        End Try
    End Sub

    Private Sub btnsql_Click(sender As System.Object, e As System.EventArgs) Handles btnsql.Click
        ' first need to get sql from file
        Dim fname As String
        Dim sql As String

        Dim sqlform As dbasql
        Dim db As AQTDatabase

        Try
            fname = GetFileName()
            If fname = "" Then Exit Sub

            Dim write_err As String = ""
            ' The query is read from the exported file itself, not from selected_jh.sql; any error
            ' text returned ends the action.
            sql = get_query_text(fname, write_err, 0)
            If write_err <> "" Then Exit Sub

            sqlform = dbamdi.getsqlform(False, True)

            ' Stops here when check_file_save returns True, before the SQL window is given new
            ' contents.
            If sqlform.check_file_save() Then Exit Sub

            ' The database is looked up by the name stored with the export entry.
            db = get_db(selected_jh.dbname)
            ' The file name and its time stamp go with the text, so the window is tied to the
            ' exported file.
            Call sqlform.setvars(sql, db, "", "", "", fname, FileTime(fname), False, True, True, 0, False, True)
            sqlform.retrieved_text = ""

            sqlform.MdiParent = dbamdi
            sqlform.Show()
            sqlform.Activate()

        Catch ex As Exception
            Call err_msg_debug("ExportHist>sql", ex.Message, "")
        End Try
    End Sub

    Private Sub txtfilter_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtfilter.TextChanged
        If gridloading Then Exit Sub
        SetFilterColour(txtfilter)
        FilterRows()
    End Sub

    Private Sub Filter_Jobname(jobname As String)
        Try
            Dim job As Export_History
            For Each row As DataRow In xgHist.DataRows
                job = row.Tag
                ' A row stays visible when "All" is chosen or its job name equals the combo text
                ' exactly.
                row.Visible = (jobname = AQTALL) OrElse (job.jobname = jobname)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FilterRows()
        Try
            If txtfilter.Text = "" Then
                ' filter on jobname
                Filter_Jobname(cmbjob.Text)
            Else
                ' Text filtering goes through do_filter_xg with a "#" prefix. With a specific job
                ' chosen, the call differs only in passing 1 and the job name as its last two
                ' arguments.
                Dim criteria As String = "#" & txtfilter.Text

                If cmbjob.Text = AQTALL Then
                    do_filter_xg(criteria, xgHist, ToolStripStatusLabel1, 0, 0, "object", -1, -1, "")
                Else
                    do_filter_xg(criteria, xgHist, ToolStripStatusLabel1, 0,0,"object",-1,1,cmbjob.Text)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbjob_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbjob.SelectedIndexChanged
        If gridloading Then Exit Sub
        FilterRows()
    End Sub

    Private Sub menclose_Click(sender As System.Object, e As System.EventArgs) Handles menclose.Click
        Me.Close()
    End Sub

    Private Sub menref_Click(sender As System.Object, e As System.EventArgs)
        LoadGrid()
    End Sub

    Private Sub menopen_Click(sender As System.Object, e As System.EventArgs) Handles menopen.Click
        Dim fname As String

        Try

            fname = get_open_file_name(history_file, "Text Files (*.txt)|*.txt|All Files (*.*)|*.*", 1, "Open Export History File", Nothing, "")
            ' Choosing the file already shown does nothing; otherwise the caption is updated, then
            ' the new file is loaded.
            If fname <> "" And fname <> history_file Then
                history_file = fname
                set_caption()
                LoadGrid()
            End If

        Catch ex As Exception
            Call err_msg_debug("dbaexphist > menopen_Click: ", ex.Message, "")
        End Try

    End Sub

    Private Sub menpurge_Click(sender As System.Object, e As System.EventArgs) Handles menpurge.Click
        Try
            If Not history_loaded Then
                MsgBox("The Export History file was not read completely, so it cannot be changed")
                Exit Sub
            End If
            ' The number entered is how many of the last rows to keep. For example, with 50 rows,
            ' entering 10 rewrites the file with rows 41 to 50; "12.7" passes IsNumeric and CInt
            ' rounds it to 13.
            Dim ans As String = InputBox("Enter the number of entries you wish to retain in the Export History file ", "", "")
            Dim numentries As Integer
            If ans = "" Then Exit Sub
            If Not IsNumeric(ans) Then
                MsgBox("You must enter a numeric value")
                Exit Sub
            End If
            numentries = CInt(Val(ans))
            ' A negative count is treated as 0, which makes write_history write an empty file.
            If numentries < 0 Then
                numentries = 0
            End If
            write_history(history_file, numentries, False)
            ' The grid is reloaded from the rewritten file so it matches what was kept.
            LoadGrid()
        Catch ex As Exception
            Call err_msg_simple("dbaprochist > menpurge_Click: ", ex.Message, "")
        End Try
    End Sub

    Private Sub write_history(ByRef fname As String, ByRef numentries As Integer, ByVal domsg As Boolean)
        Dim j As Integer
        Dim n As Integer
        Dim line As String
        Dim filewrite As IO.StreamWriter = Nothing
        Dim linetowrite As String
        Dim js As Export_History
        Dim numwritten As Integer

        Try
            ' First 1-based row to write. For example, 50 rows keeping 10 gives 50 - 10 + 1 = 41;
            ' keeping more rows than exist gives a value below 1, which is raised to 1 so every
            ' row is written.
            j = xgHist.DataRows.Count - numentries + 1
            If j < 1 Then
                j = 1
            End If
            line = ""
            ' Append is False, so the file is replaced, and it is written as UTF-16
            ' (Encoding.Unicode).
            filewrite = My.Computer.FileSystem.OpenTextFileWriter(fname, False, System.Text.Encoding.Unicode)
            ' Rows hidden by a filter are written too; visibility is not checked here.
            For n = j To xgHist.DataRows.Count
                ' n counts from 1 and DataRows from 0, hence n - 1.
                js = xgHist.DataRows(n - 1).Tag

                linetowrite = js.To_String()
                filewrite.WriteLine(linetowrite)
                numwritten += 1
            Next
            filewrite.Close()

            If domsg Then
                MsgBox(numwritten & " entries written to " & fname, MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Closes the writer on failure so the file handle is released; an error from Close
            ' itself is ignored so the original error is the one reported.
            Try
                If Not filewrite Is Nothing Then
                    filewrite.Close()
                End If
            Catch ex2 As Exception

            End Try
            Call err_msg_simple("write_history", ex, "")
        End Try
    End Sub

    Private Sub mensaveas_Click(sender As System.Object, e As System.EventArgs) Handles mensaveas.Click
        Dim fname As String

        Try
            fname = get_save_file_name(history_file, "Text Files (*.txt)|*.txt|All Files (*.*)|*.*", 1, "", "", True)
            ' Writes every row to the new file, but history_file is not changed, so the form keeps
            ' showing and editing the original file.
            If fname <> "" And fname <> history_file Then
                SaveHistory(fname, True)
            End If
        Catch ex As Exception
            Call err_msg_simple("dbaexphist > mensav", ex, "")
        End Try
    End Sub

    Private Sub SaveHistory(ByVal f As String, ByVal domsg As Boolean)
        Try

            ' Passing the full row count makes write_history start at row 1.
            write_history(f, xgHist.DataRows.Count, domsg)
        Catch ex As Exception
            Call err_msg_simple("SaveHistory", ex, "")
        End Try
    End Sub


    Private Sub mensql_Click(sender As System.Object, e As System.EventArgs) Handles mensql.Click, btnshowsql.Click
        Dim sql As String
        Try
            If selected_jh Is Nothing Then
                Exit Sub
            End If
            sql = selected_jh.sql
            If sql = "" Then Exit Sub
            ' The stored SQL passes through unreplace_sql_chars before it is displayed.
            sql = unreplace_sql_chars(sql)
            msg_box(sql, Me, "Export SQL", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        Catch ex As Exception
            Call err_msg_debug("ExportHist>showsql", ex.Message, "")
        End Try
    End Sub

    Private Sub menref_Click_1(sender As System.Object, e As System.EventArgs) Handles menref.Click
        LoadGrid()
    End Sub

    Private Sub mendelsel_Click(sender As System.Object, e As System.EventArgs) Handles mendelsel.Click
        Try
            If Not history_loaded Then
                MsgBox("The Export History file was not read completely, so it cannot be changed")
                Exit Sub
            End If
            ' Only selected rows that are visible are removed, so rows hidden by the current
            ' filter survive even if selected. The whole grid is then written back to the current
            ' file.
            For Each dr As DataRow In gridsel.GetRows()
                If dr.Visible Then
                    xgHist.DataRows.Remove(dr)
                End If
            Next
            Call SaveHistory(history_file, False)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub xgHist_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles xgHist.CurrentCellChanged
        Try
            If gridsel Is Nothing Then
                Exit Sub
            End If
            ' With Shift held, the selection extends to the new cell; otherwise a new selection
            ' starts there.
            If My.Computer.Keyboard.ShiftKeyDown Then
                gridsel.EndSelection()
            Else
                gridsel.StartSel()
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub menselall_Click(sender As System.Object, e As System.EventArgs) Handles menselall.Click
        Try
            gridsel.SelectAll()
        Catch ex As Exception
        End Try
    End Sub
End Class
