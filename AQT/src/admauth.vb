' Shows existing database authorities in an editable grid, lets the user switch access cells
' between Y, G and N, and turns the edits into grant and revoke statements that can be previewed
' or run. setvars must drive setup: it loads the admobj definition for the action number, prepares
' the grant and revoke templates, builds the columns, then fills the grid. It calls Show partway
' through, so Load runs once db is already set. Each access cell's Tag holds its baseline value
' and Value holds the edit, and change marking, yellow highlighting, reset and result handling all
' compare that pair. gen_sql fills the sysadmin.adm_sql array, which preview displays and run
' either executes directly or hands to dbalog together with a reference to this form.
Option Strict Off
Option Explicit On

Imports Xceed.Utils
Imports Xceed.Grid
Imports Xceed.Grid.Collections

Friend Class admauth
	Inherits System.Windows.Forms.Form
    
    ''' <summary>
    ''' Connection used for every query and every SQL generation call; dbg is taken from its
    ''' db_group in setvars.
    ''' </summary>
    Private db As AQTDatabase
    Private dbg As AQTDBGroup
    Private objtype As String
    ''' <summary>
    ''' Set to 3 in setvars and passed unchanged to adm_setup_grid_mult_xg.
    ''' </summary>
    Private modeindex As Short
    Private f As dbatab
    ''' <summary>
    ''' Raised while populate_grid writes txtfilter from code, so txtfilter_TextChanged does not run
    ''' the filter a second time.
    ''' </summary>
    Private do_not_do_filter As Boolean

    ''' <summary>
    ''' Holds 0, 1 or 2 from the _optgen radio buttons and is passed to adm_gen_auth_fromgrid_xg on
    ''' every generation.
    ''' </summary>
    Private gen_mode As Short
    ''' <summary>
    ''' True only when the first parameter with Special_Type "u" or "n" is an "n"; username and
    ''' usertype are filled only in that case.
    ''' </summary>
    Private user_mode As Boolean
    Private username As String
    Private usertype As String
    ''' <summary>
    ''' 1-based position in adm.Parameters of the "an" parameter, so edits to txtauthname can be
    ''' written back to it; it stays 0 when no such parameter exists.
    ''' </summary>
    Private authname_parmno As Short
    ''' <summary>
    ''' Grant and revoke templates taken from adm.sql items 1 and 2 after variable substitution;
    ''' menviewg_Click can edit them and gen_sql passes the current text each time.
    ''' </summary>
    Dim skelsql_grant As String
    Dim skelsql_revoke As String
    ''' <summary>
    ''' Indices 0 to 2 hold the action strings for the three show buttons, taken from the
    ''' even-numbered words of Auth_buttons.
    ''' </summary>
    Dim button_action(2) As String

    Private adm As admobj

    ''' <summary>
    ''' Tracks the rectangular cell selection whose row and column bounds ChangeAccess and the
    ''' select-all handlers use.
    ''' </summary>
    Private gridsel As GridSelection
    ''' <summary>
    ''' True for the whole of setvars, so the cell-change and current-cell handlers ignore the
    ''' values written while the grid is built.
    ''' </summary>
    Private gridLoading As Boolean
    ''' <summary>
    ''' Column index recorded on each current-cell change; CellValueChanged reads the edited cell
    ''' through it.
    ''' </summary>
    Private previousCol As Int32

    ''' <summary>
    ''' Index of the first column whose admparm has Special_Type "a", counted over admparm-tagged
    ''' columns only; set to 0 when none exists. The yellow highlight scan starts here.
    ''' </summary>
    Private first_authcol As Short
	
    ''' <summary>
    ''' Builds the statements from the grid's current contents by delegating to
    ''' adm_gen_auth_fromgrid_xg. It passes the templates, user mode and the trimmed authoriser
    ''' text; callers then read sysadmin.adm_sql_count and adm_sql. The abort button is enabled only
    ''' for the duration of the call.
    ''' </summary>
    Private Sub gen_sql(ByRef gen_mode As Short)
        Try
            Me.comabort.Enabled = True
            sysadmin.adm_gen_auth_fromgrid_xg(Me.db, Me.dbg, Me.xg, _
                    Me.adm, gen_mode, Me.user_mode, "", Me.username, Me.usertype, _
                    Trim(Me.txtauth.Text), Me.skelsql_grant, Me.skelsql_revoke, _
                    Me.ToolStripStatusLabel1)
            Me.comabort.Enabled = False
        Catch ex As Exception
            Module1.err_msg_simple("admauth > gen_sql: ", ex.Message)
        End Try
    End Sub
	
    ''' <summary>
    ''' Loads the grid through adm_populate_grid_auth_xg when the definition has a query, passing
    ''' the filter so only matching rows are fetched. Otherwise it calls xgload with False, because
    ''' error_line is still empty at that point. In both cases the filter text is then shown in
    ''' txtfilter.
    ''' </summary>
    Private Sub populate_grid(ByRef filter_Renamed As String)
        Dim error_line As String
        Dim sqlstring As String
        Try
            error_line = ""
            sqlstring = ""
            If Me.adm.queries.Count > 0 Then
                Me.ToolStripStatusLabel1.Text = "Populating data for the grid"
                Cursor.Current = Cursors.WaitCursor
                ' Refresh stays disabled until the load call returns.
                Me.comref.Enabled = False
                sysadmin.adm_populate_grid_auth_xg(Me.db, Me.xg, sqlstring, Me.adm, Me.ToolStripStatusLabel1, _
                    Me.comabort, False, filter_Renamed)
                Cursor.Current = Cursors.Default
                Me.comref.Enabled = True
                
            Else
                Call xgload(Len(error_line) > 0)
            End If

            ' Without the flag, setting the text here would raise txtfilter_TextChanged and filter
            ' the freshly loaded rows again.
            Me.do_not_do_filter = True
            Me.txtfilter.Text = filter_Renamed
            Me.do_not_do_filter = False

            ' Reopened after every load so new entries can be typed into the insertion row.
            Me.InsertionRow1.ReadOnly = False

            ' Column resizing is skipped for large grids: 999 rows are resized, 1000 are not.
            If Me.xg.DataRows.Count < 1000 Then
                Call resize_grid_xg(Me.xg, 1.4)
            End If
        Catch ex As Exception
            err_msg_simple("admauth > populate_grid: ", ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Runs the first query of the definition and writes derived values into rows that already
    ''' exist: the nth fetched row goes into DataRows(n - 1). Each writable parameter's source is
    ''' evaluated against the fetched row. Errors jump to err_handler, which reports them and then
    ''' goes through close_query so the open query is always closed.
    ''' </summary>
    Private Sub populate_grid_fromquery()
        On Error GoTo err_handler
        Dim i, j As Short
        Dim no_separators As Boolean
        Dim err_mess, sqlstring, valu As String
        Dim tab_alias, column_name As String
        Dim allcol As Boolean
        Dim qno As Short
        Dim row_count As Integer
        Dim datarow1 As DataRow
        Dim q As admquery
        Dim p As admparm
        Dim qrow, qcol As String()
        Dim qcolUB As Int32
        Dim table_col As Short
        Dim selstat As Boolean
        Dim errline As String
        Dim auth_query As aqtdbinterface.aqtquery = Nothing
        Dim dbs As AQTDatabase

        selstat = False
        errline = ""
        ' Nothing to do without a query, or when the query yields no SQL text.
        If Me.adm.queries.Count = 0 Then Exit Sub
        q = Me.adm.queries.Item(1)
        sqlstring = q.get_sql(Me.db, Me.dbg)

        If Len(sqlstring) = 0 Then Exit Sub

        ' Substitute real values for key values not using bind variables 
        For i = 1 To 4
            ' Only non-empty q(1) to q(4) overwrite sql_parms_value; an empty slot keeps whatever
            ' value it held before.
            If q(i) <> "" Then sql_parms_value(i) = sysadmin.adm_gen_sql_obj(Me.db, q(i), Me.adm, no_separators, allcol)
        Next i

        'Populate each row in the grid under the column containing associated table.db
        Me.xg.SelectedRows.Clear()
        row_count = 0
        ' Mode "P" returns the open query in auth_query and its column count in qno; selstat
        ' reports success.
        Module1.do_sql_new(Me.db, sqlstring, Module1.opt.maxrows(Me.db), Module1.opt.maxcol(Me.db), Nothing, "P", _
            selstat, errline, qno, False, Me.ToolStripStatusLabel1, Me.comabort, auth_query, True, False, False, False, True)

        If Not selstat Then GoTo err_handler
        If qno = 0 Then Exit Sub

        ' Both arrays are used 1-based, so element 0 is never read.
        ReDim qrow(qno), qcol(qno)
        For i = 1 To qno
            qcol(i) = auth_query.Columns(i).colname
        Next

        ' FetchOne returns 0 while a row was fetched; any other value ends the loop.
        Do While auth_query.FetchOne(qrow, Module1.opt.maxcol(Me.db)) = 0
            row_count = row_count + 1
            For j = 1 To qno
                ' Null columns become empty strings so the substitution below always receives
                ' text.
                If qrow(j) Is Nothing Then qrow(j) = ""
            Next
            ' Parameter i feeds grid cell i - 1, so parameter 3 fills Cells(2); starting at 2
            ' leaves cell 0 untouched.
            For i = 2 To Me.xg.Columns.Count
                If Me.adm.ParmOK(i) Then
                    p = Me.adm.Parameters.Item(i)
                    valu = sysadmin.adm_gen_sql_obj(Me.db, p.source, Me.adm, no_separators, allcol, 0, Nothing, Nothing, _
                        False, False, 1, qrow, qcol, qno)
                    Me.xg.DataRows(row_count - 1).Cells(i - 1).Value = valu
                End If
            Next i
        Loop

' Reached after a normal finish and also from err_handler, so the query is released on both paths.
close_query:
        If auth_query IsNot Nothing Then
            auth_query.CloseQuery("pop_grid", True)
            auth_query = Nothing
        End If
        Exit Sub

err_handler:
        err_msg_simple("popgrid", Err.Description)
        GoTo close_query
    End Sub

    ''' <summary>
    ''' Accepts the statements that succeeded. For each adm_sql entry with result "OK", source_num1
    ''' and source_num2 are a 1-based row and column, so 3 and 5 address DataRows(2).Cells(4).
    ''' Copying Value into Tag makes the new value the baseline and clears the highlight. Entries
    ''' pointing outside the grid are skipped. It is public: comrun_Click calls it after a single
    ''' statement, and dbalog is given this form for the multi-statement path.
    ''' </summary>
    Public Sub process_results()
        Dim results_count, sub_add, sub_parm, col As Short
        Dim i As Short

        On Error GoTo err

        results_count = adm_sql_count  ' count corresponds to number of statements processed
        For i = 1 To results_count
            If adm_sql(i).result = "OK" Then
                sub_add = adm_sql(i).source_num1 - 1
                sub_parm = adm_sql(i).source_num2 - 1
                If sub_add >= 0 And sub_add < Me.xg.DataRows.Count _
                        And sub_parm >= 0 And sub_parm < Me.xg.Columns.Count Then
                    Me.xg.DataRows(sub_add).Cells(sub_parm).Tag = Me.xg.DataRows(sub_add).Cells(sub_parm).Value
                    Me.xg.DataRows(sub_add).Cells(sub_parm).ResetBackColor()
                End If
            End If
        Next
        Exit Sub

err:
        Call admauth_err_msg("procres", Err.Number)
    End Sub
	
	
    ''' <summary>
    ''' Prefixes the location with "admauth: " before handing it to the shared error routine.
    ''' </summary>
    Private Sub admauth_err_msg(ByRef place As String, ByRef errcode As Integer, Optional ByRef v As String = "")
        Call Module1.err_msg_simple("admauth: " & place, errcode, v)
    End Sub
	
	
    Private Sub set_caption()
        Return
    End Sub
	
    ''' <summary>
    ''' Adds one column per parameter in order, after configuring the grid as visible with
    ''' single-click edit. Parameters of type "c" get "b" as the fifth setting, and each column
    ''' follows its parameter's ReadOnly_Renamed flag.
    ''' </summary>
    Private Sub unused_setup_grid()
        Dim p As admparm
        Dim col As Short

        Try
            Call grid_setup_xg(Me.xg, True, True, "simple")  ' Grid setup visible & Single click edit

            col = 0
            For Each p In Me.adm.Parameters
                col = col + 1
                Select Case p.ParmType
                    Case "c"
                        Call grid_setcols_xg(Me.xg, p.parmname, "", False, "b", "", p.ReadOnly_Renamed)

                    Case Else
                        Call grid_setcols_xg(Me.xg, p.parmname, "", False, "", "", p.ReadOnly_Renamed)
                End Select
            Next

        Catch ex As Exception
            err_msg_simple("admauth > setup_grid: ", ex.Message)
        End Try

        Exit Sub
    End Sub
	
	
	''' <summary>
	''' Sets up the form and must run before the user interacts with it. It loads the definition,
	''' applies passed parameters, decides object or user mode, lays out the caption and show
	''' buttons, prepares the templates, then shows the form and builds and fills the grid. Any
	''' error jumps to err_handler and skips the remaining steps, including clearing gridLoading.
	''' </summary>
	Public Sub setvars(ByRef indb As AQTDatabase, ByRef action_number As Short, _
            ByRef pass_parms() As String, ByRef in_f As dbatab, ByRef in_objtype As String, _
            ByVal right_grid As String)
        Dim column, i, sql_attempts As Short
        Dim short_obj_name, text_to_display As String
        Dim choices As String
        Dim p As admparm
		Dim ok_end As Boolean
        Dim auth_name, setgrid As Boolean
		Dim continue_here As Boolean
        Dim col As Xceed.Grid.Column


        On Error GoTo err_handler
        continue_here = False
        ok_end = False
        short_obj_name = ""

        ' Store variables which may be used later
        Me.db = indb
        Me.dbg = Me.db.db_group
        Me.f = in_f   ' reference to object calling the form
        Me.objtype = in_objtype
        Me.modeindex = 3
        Me.gen_mode = 0
        ' Kept True until the end so handlers ignore every value the setup writes.
        Me.gridLoading = True
        Me.adm = New admobj

        '------------------------------------------------------------------------------
        ' Get the configuration settings for the object types allowed for simple updates
        '------------------------------------------------------------------------------
        If Not Me.adm.get_parms(Me.dbg, Me.db, action_number) Then
            MsgBox("AQT admin component cannot find the definition of object ")
            Exit Sub
        End If

        ' Populate with any passed parameters
        Call sysadmin.adm_get_passparms(Me.adm, pass_parms, right_grid)

        ' Set flag that optauthname is user only

        For Each p In Me.adm.Parameters
            Select Case p.Special_Type
                Case "u"
                    Me.user_mode = False
                    short_obj_name = "on"

                Case "n"
                    Me.user_mode = True
                    Me.username = Me.adm(1)
                    Me.usertype = Me.adm(2)
                    short_obj_name = "to"

                Case Else
                    GoTo checknext
            End Select

            Exit For
checknext:
        Next p

        column = 0
        ' column counts parameters 1-based. When several "an" parameters exist, the last one wins.
        For Each p In Me.adm.Parameters
            column = column + 1

            ' display username in grant caption if it has been set now or before
            If p.Special_Type = "an" Then
                ' get the grantname (which will have been passed in or fromoptauthname)
                Me.txtauthname.Text = sysadmin.adm_gen_sql_obj(Me.db, p.source, _
                   Me.adm, continue_here, ok_end)
                Me.authname_parmno = column
                ' The TextChanged event raised by the assignment above still saw the old
                ' authname_parmno, so the value is stored here directly.
                p.Value = Me.txtauthname.Text

            End If
        Next

        ' Without an authority name the box is hidden and "on"/"to" is dropped from the caption.
        If Me.txtauthname.Text = "" Then
            short_obj_name = ""
            Me.txtauthname.Visible = False
        End If

        ' Set up the querys to be generated
        If Me.adm.Caption = "" Then
            Me.Label1.Text = "Grant authorities " & short_obj_name
        Else
            Me.Label1.Text = Me.adm.Caption
        End If

        choices = Me.adm.Auth_buttons
        ' Auth_buttons is a comma list of label/action pairs, split into at most 8 words. For
        ' example "Show users,S12,All,0" gives _comshow_0 the text "users" and action "S12", and
        ' _comshow_1 the text "All" and action "0".
        Module1.words_count = Module1.splitup_line_simple(choices, ",", 8, Module1.words)

        ' With fewer than two words the buttons keep their designed text and visibility.
        If Module1.words_count < 2 Then
        Else
            column = 1
            Do
                ' Labels sit at odd positions 1, 3 and 5; a leading "show " in any letter case is
                ' removed.
                If Module1.words(column).ToLower().StartsWith("show ") Then
                    Module1.words(column) = Trim(Microsoft.VisualBasic.Mid(Module1.words(column), 6))
                End If
                column = column + 2
            Loop While column <= 6

            Me._comshow_0.Text = Module1.words(1)
            button_action(0) = Module1.words(2)
            Me._comshow_0.Visible = True

            ' More than 5 words enables the third button and more than 3 the second, so 4 words
            ' show buttons 0 and 1 and hide button 2.
            If Module1.words_count > 5 Then
                Me._comshow_2.Text = Module1.words(5)
                button_action(2) = Module1.words(6)
                Me._comshow_2.Visible = True
            Else
                Me._comshow_2.Visible = False
            End If

            If Module1.words_count > 3 Then
                Me._comshow_1.Text = Module1.words(3)
                button_action(1) = Module1.words(4)
                Me._comshow_1.Visible = True
            Else
                Me._comshow_1.Visible = False
            End If
        End If

        ' substitute variables in auth SQL
        Me.skelsql_grant = CType(Me.adm.sql.Item(1), admsql).sql
        Me.skelsql_grant = sysadmin.adm_get_sql_obj(Me.dbg, Me.skelsql_grant, Me.adm)
        Me.skelsql_revoke = CType(Me.adm.sql.Item(2), admsql).sql
        Me.skelsql_revoke = sysadmin.adm_get_sql_obj(Me.dbg, Me.skelsql_revoke, Me.adm)

        ' substitute database name - this could have been changed
        If Me.db.aqt_type = "Y" Then
            Me.skelsql_grant = Replace(Me.skelsql_grant, "<database>", Me.db.logon_database)
            Me.skelsql_revoke = Replace(Me.skelsql_revoke, "<database>", Me.db.logon_database)
        End If

        ' Enable/Disable the refresh button depending on if there is a query
        Me.Text = Me.db.Name & " - " & Me.adm.title
        ' Without a query there is nothing to refresh from, so the button is hidden.
        If Me.adm.queries.Count = 0 Then Me.comref.Visible = False

        ' Showing the form raises Load, which uses db and therefore relies on the assignments
        ' above.
        Me.Show()   ' Cant populate grid until form is loaded - dont yet know why

        ' Setup the grid 

        sysadmin.adm_setup_grid_mult_xg(Me.db, Me.xg, Me.adm, Me.modeindex, _
           Me.ToolStripStatusLabel1, Me.comabort, True, False)

        ' Only admparm-tagged columns are counted. Columns of type "a" cannot be sorted, and the
        ' first of them is recorded for the highlight scan.
        column = 0
        first_authcol = -1
        For Each col In Me.xg.Columns
            If TypeOf col.Tag Is admparm Then
                If DirectCast(col.Tag, admparm).Special_Type = "a" Then
                    If Me.first_authcol < 0 Then Me.first_authcol = column
                    col.CanBeSorted = False
                Else
                    col.CanBeSorted = True
                End If
                column = column + 1
            End If
        Next
        If Me.first_authcol < 0 Then Me.first_authcol = 0

        Me.ColumnManagerRow1.AllowSort = True

        ' only make authorisation details availabe for GRANTs 
        Me.frmauth.Visible = Me.db.aqt_type = "3" Or Me.db.aqt_type = "I"
        If Me.db.aqt_type = "I" Then
            Me.frmauth.Text = "Grantor"
        End If

        ' Restores the authoriser saved by admauth_FormClosed the last time the form closed.
        Me.txtauth.Text = optauthname
        call set_caption()

        Dim hasGrantableAccess As Boolean = False
        Dim j As Short
        i = 0
        ' The grant-option button and menu item appear only when some "l" parameter offers a "G"
        ' display value. Exit For leaves only the inner loop.
        For Each p In Me.adm.Parameters
            i = i + 1
            If p.ParmType = "l" Then
                For j = 1 To p.num_datavals
                    If p.get_dataval_array_dispval(j) = "G" Then
                        hasGrantableAccess = True
                        Exit For
                    End If
                Next
            End If
        Next
        Me._comgrant_1.Visible = hasGrantableAccess
        Me.conG.Visible = hasGrantableAccess

        ' put in the filter text if there is one
        Me.xg.SelectedRows.Clear()
        ' With DoFilter set, the grid opens filtered by the text in f.txtfilter.
        If Me.adm.DoFilter Then
            text_to_display = f.txtfilter.Text
        Else
            text_to_display = ""
        End If
        populate_grid(text_to_display)

        ' An empty grid produces a hint only when the first show button is in use; the hint names
        ' the authority when one is set.
        If Me.xg.DataRows.Count = 0 And Me._comshow_0.Visible = True Then
            text_to_display = Me._comshow_0.Text
            If Me._comshow_1.Visible = True Then
                text_to_display = text_to_display & " or " & Me._comshow_1.Text
            End If

            MsgBox("There are no existing authorities" & IIf(Me.txtauthname.Text <> "", " for " & _
               Me.txtauthname.Text, "") & _
               ". Use ""Add to grid"" to add some entries to the grid.")
        End If

        ' The first two insertion cells are opened so new rows can be keyed in.
        Me.InsertionRow1.Cells(0).ReadOnly = False
        Me.InsertionRow1.Cells(1).ReadOnly = False

        ' From here on, cell edits and cell moves are tracked.
        gridLoading = False

        Exit Sub
err_handler:
        err_msg_simple("auth_setvars", Err.Description)
    End Sub
	
	''' <summary>
	''' Sets the global ABORT flag and asks the database layer to stop the query identified by the
	''' button's Tag.
	''' </summary>
	Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
		ABORT = True
		Database.AbortQuery(Me.db, comabort.Tag)
	End Sub
	
    ''' <summary>
    ''' Drops every row, including unsaved edits; nothing is regenerated until the user fills the
    ''' grid again.
    ''' </summary>
    Private Sub comclear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclear.Click
        '=================================================================
        Me.xg.DataRows.Clear()
        '=================================================================
    End Sub
	
	Private Sub comexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comexit.Click
		Me.Close()
	End Sub
	
    ''' <summary>
    ''' Regenerates the statements from the grid and shows them as text without running them. The
    ''' status message is saved and restored so the preview does not leave its progress text behind.
    ''' </summary>
    Private Sub comprev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comprev.Click
        Dim sql_display, last_sql As String
        Dim stop_at_error As Boolean

        Try
            gen_sql(gen_mode)
            If sysadmin.adm_sql_count = 0 Then Exit Sub

            last_sql = Me.ToolStripStatusLabel1.Text
            Me.ToolStripStatusLabel1.Text = last_sql & ". Displaying results...."

            ' Produce SQL to be displayed to the screen
            stop_at_error = False
            ' stop_at_error is passed as False.
            sql_display = sysadmin.adm_sql_from_array(Me.db, stop_at_error)

            msg_box(sql_display, Me, "Generated SQL", False, True, False, False, _
               Nothing, True, Me.db, True, 0, regtype <> "X")

            Me.ToolStripStatusLabel1.Text = last_sql   ' restore the message
        Catch ex As Exception
            err_msg_simple("admauth > comprev_Click: ", ex.Message)
        End Try
    End Sub
   
    ''' <summary>
    ''' Reloads the grid using whatever filter text is currently in txtfilter.
    ''' </summary>
    Private Sub comref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comref.Click
        Dim filter_Renamed As String
        filter_Renamed = txtfilter.Text  ' to provide a filter if necessary
        Call populate_grid(filter_Renamed)
    End Sub

    ''' <summary>
    ''' Undoes edits only on rows tagged "alt". In every "a" column, Value is set back to Tag and
    ''' the highlight is cleared. Grid column col maps to parameter col + 1. New rows, whose first
    ''' cell is empty, are never tagged "alt", so they are left as typed.
    ''' </summary>
    Private Sub comreset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comreset.Click
        ' Restores the original values and back colors of altered access cells
        Dim row, col As Short

        Try
            For row = 0 To Me.xg.DataRows.Count - 1
                If Me.xg.DataRows.Item(row).Tag = "alt" Then
                    Me.xg.DataRows.Item(row).Tag = ""
                    For col = 0 To Me.xg.Columns.Count - 1
                        If Me.adm.Parameters.Item(col + 1).Special_Type = "a" Then
                            If Me.xg.DataRows.Item(row).Cells(col).Tag <> _
                             Me.xg.DataRows.Item(row).Cells(col).Value Then
                                Me.xg.DataRows.Item(row).Cells(col).Value = Me.xg.DataRows.Item(row).Cells(col).Tag
                                Me.xg.DataRows.Item(row).Cells(col).ResetBackColor()

                            End If
                        End If
                    Next col
                End If
            Next row
        Catch ex As Exception
            err_msg_simple("admauth > comreset_Click: ", ex.Message)
        End Try


    End Sub
	
    ''' <summary>
    ''' Regenerates the statements and executes them. Anything beyond 1000 is dropped after a
    ''' warning. The statements are copied into the shared Module1.words buffer, overwriting the
    ''' button words setvars parsed earlier, which is harmless because the buttons were already set.
    ''' A single statement runs here and its result is applied at once. Several statements are
    ''' passed to dbalog.
    ''' </summary>
    Private Sub comrun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comrun.Click
        Dim i As Short
        Dim of_interest As Boolean
        Dim errline As String
        Dim index As Integer
        Try
            of_interest = False
            errline = ""
            gen_sql(Me.gen_mode)
            If sysadmin.adm_sql_count = 0 Then Exit Sub

            If sysadmin.adm_sql_count > 1000 Then
                MsgBox("There is a limit of 1000 grant/revoke statements")
                sysadmin.adm_sql_count = 1000
            End If

            Module1.words_count = sysadmin.adm_sql_count
            For i = 1 To sysadmin.adm_sql_count
                Module1.words(i) = sysadmin.adm_sql(i).sql
                ' Results are cleared so process_results only accepts outcomes from this run.
                sysadmin.adm_sql(i).result = ""
            Next
            If Module1.words_count = 1 Then
                Call Module1.do_sql_new(Me.db, Module1.words(1), Module1.opt.maxrows(Me.db), _
                  Module1.opt.maxcol(Me.db), Nothing, "N", _
                  of_interest, errline, index, False, Me.ToolStripStatusLabel1, Me.comabort)
                ' of_interest comes back as the success flag; on failure the error text is shown
                ' on one line and stored as the result, which process_results ignores.
                If of_interest Then
                    Me.ToolStripStatusLabel1.Text = "SQL Processed OK"
                    sysadmin.adm_sql(1).result = "OK"
                Else
                    Me.ToolStripStatusLabel1.Text = Replace(errline, vbCrLf, " ")
                    sysadmin.adm_sql(1).result = errline
                End If
                Call process_results()
            Else
                ' multiple statements - will not display results - will be shown grid - dbalog will run it
                Module1.dbalog_file = False
                Module1.dbalog_run = True
                dbalog.dbasql_called = Nothing
                dbalog.syntaxonly = False  ' True to test syntax of SQL
                dbalog.smode = "S"

                ' Tells dbalog which form started the run so it can work with this grid.
                dbalog.from_admauth = True
                dbalog.calling_admauth = Me
                dbalog.db = Me.db

                dbalog.loadgrid_xg(";")
                dbalog.Show()
            End If


        Catch ex As Exception
            err_msg_simple("admauth > comrun_Click: ", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the action bound to show button index. A purely numeric action of 0 does nothing. A
    ''' number, or "S" followed by digits such as "S5", is turned into SQL and loads users into the
    ''' grid. Anything else, including "S" alone, is passed as an object type to the schema picker,
    ''' and the chosen tables are then loaded. An empty action string makes Substring raise, which
    ''' ends in err_handler.
    ''' </summary>
    Private Sub comshow_Click(ByVal index As Integer)
        '-----------------------------------------------
        ' Shows existing grantable access for the object - 
        ' could be grantable access, all access or simply
        ' the existing access
        '===============================================================================================
        Dim is_number As Boolean
        Dim numeric_part, button_action_item, sqlstring, error_msg As String

        On Error GoTo err_handler

        button_action_item = Me.button_action(index)

        ' Type 1 of action is numeric
        If IsNumeric(button_action_item) Then
            is_number = True
            If CDbl(button_action_item) = 0 Then
                Exit Sub
            End If
        Else
            ' Type 2 of action is S (select) followed by a number
            If button_action_item.Substring(0, 1) = "S" Then
                numeric_part = Mid(button_action_item, 2)
                If numeric_part <> "" And IsNumeric(numeric_part) Then
                    is_number = True
                End If
            End If
        End If

        If is_number Then
            sqlstring = sysadmin.adm_get_sql2(Me.db, button_action_item)
            sysadmin.adm_populate_users_xg(Me.db, Me.xg, sqlstring, Me.adm, Me.ToolStripStatusLabel1, _
                            Me.comabort, False)
        Else
            ' The picker is configured through shared dbanewtab settings; a non-empty
            ' dbanewtab_tabname afterwards means a schema was chosen.
            dbanewtab_tabonly = False
            dbanewtab_schemaonly = True
            dbanewtab_comfrom = "A"
            dbanewtab_type = button_action_item
            dbanewtab.db = Me.db
            dbanewtab.showdblist = False
            dbanewtab.allow_diffdb = False
            dbanewtab.dbg = Me.dbg
            dbanewtab.title = "Select Schema"
            dbanewtab.ShowDialog(dbamdi)

            If Len(dbanewtab_tabname) > 0 Then
                Me.comabort.Enabled = True
                sysadmin.adm_populate_tables_xg(Me.db, Me.xg, dbanewtab_tabname, _
                  dbanewtab_tablelist, Me.adm, Me.ToolStripStatusLabel1, _
                  Me.comabort, False, "")
                Me.comabort.Enabled = False

            End If
        End If

        Me.comabort.Enabled = False

        ' Same 1000-row resize threshold as populate_grid.
        If Me.xg.DataRows.Count < 1000 Then
            Call resize_grid_xg(Me.xg, 1.4)
        End If

        Exit Sub

err_handler:
        error_msg = "comshow"
        Call err_msg_simple(error_msg, Err.Description)
    End Sub
	
	Private Sub admauth_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		setmode
	End Sub
	
    ''' <summary>
    ''' Enables transaction item 0 only outside a transaction and items 1 and 2 only inside one. It
    ''' returns early when db has not yet been set.
    ''' </summary>
    Sub setmode()
        If db Is Nothing Then Exit Sub

        If db.dbobj.InTransaction Then
            Me._mentrans_0.Enabled = False
            Me._mentrans_1.Enabled = True
            Me._mentrans_2.Enabled = True
        Else
            Me._mentrans_0.Enabled = True
            Me._mentrans_1.Enabled = False
            Me._mentrans_2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The run button and menu item are enabled only when regtype is "X". The selection helper is
    ''' attached here, and the window position is restored under the "ManageAuthorities" key.
    ''' </summary>
    Private Sub admauth_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            Module1.initialise_form(Me)
            Call set_backcolor(Me, Me.db)
            Me.comrun.Enabled = regtype = "X"
            Me.menrun.Enabled = regtype = "X"
            gridsel = New GridSelection(False)
            gridsel.SetGrid(Me.xg)

            Me.xg.SingleClickEdit = True
            DirectCast(Me.xg.DataRowTemplate, CellRow).FitHeightToEditors = True
            Me.InsertionRow1.FitHeightToEditors = True
            ' Adds a spacer row at the top of the fixed footer area.
            Me.xg.FixedFooterRows.Insert(0, New SpacerRow())

            ModMenuToolBar.menu_set_image(Me.conY, "OK")
            set_menu_image(Me.conG, "grant")
            set_menu_image(Me.conN, "cancel")
            Call window_setpos_simple(Me, 3, 22, "ManageAuthorities")

        Catch ex As Exception
            err_msg_simple("admauth > admauth_Load: ", ex.Message)
        End Try
    End Sub
	
    ''' <summary>
    ''' Saves the authoriser text to Module1.optauthname, where setvars reads it the next time the
    ''' form opens. It also stores the window position and returns focus to dbamdi.
    ''' </summary>
    Private Sub admauth_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            adm = Nothing
            Module1.optauthname = txtauth.Text
            Call window_savepos_simple(Me, 3, 22)
            dbamdi.Activate()  ' was dbapopmenu, now dbamdi
        Catch ex As Exception
            err_msg_simple("admauth > admauth_FormClosed: ", ex.Message)
        End Try
    End Sub
    Private Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
        Me.Close()
    End Sub
	
    Private Sub menh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menh.Click
        Call show_help(513)
    End Sub

    Private Sub menprev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menprev.Click
        comprev_Click(Me.comprev, New System.EventArgs())
    End Sub
    Private Sub menrun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrun.Click
        comrun_Click(Me.comrun, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Extends the currently selected column range to cover every row. menselc_Click calls it with
    ''' Nothing arguments.
    ''' </summary>
    Private Sub menselrow_Click(ByVal eventSender As Object, _
                       ByVal eventArgs As EventArgs) _
                       Handles comall.Click

        ' Select all rows of the selected columns in the grid
        Dim colstart, colend As Integer

        Try
            colstart = gridsel.GetStartCol
            colend = gridsel.GetEndCol

            gridsel.ResetSelection()

            ' With an empty grid the end row is -1.
            gridsel.SetSelection(0, Me.xg.DataRows.Count - 1, colstart, colend)

        Catch ex As Exception
            Call err_msg_simple("admauth > menselrow_Click: ", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs transaction action index on the connection, then refreshes which transaction items are
    ''' enabled.
    ''' </summary>
    Private Sub mentrans_Click(ByVal index As Short)
        Try
            Call do_trans(Me.db, index)
            setmode()
        Catch ex As Exception
            Call err_msg_simple("admauth > mentrans_Click: ", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Index 0 edits the grant template and any other index the revoke template, in a modal dialog
    ''' shared through Module1.txtdetail. The edited text is used by the next gen_sql call.
    ''' </summary>
    Public Sub menviewg_Click(ByVal index As Integer)
        If index = 0 Then
            Module1.txtdetail = skelsql_grant
            dbatxtdetail.Text = "Grant SQL"
            dbatxtdetail.ShowDialog()
            skelsql_grant = Module1.txtdetail
        Else
            Module1.txtdetail = skelsql_revoke
            dbatxtdetail.Text = "Revoke SQL"
            dbatxtdetail.ShowDialog()
            skelsql_revoke = Module1.txtdetail
        End If
    End Sub

    ''' <summary>
    ''' Marks rows that need statements. Non-access columns mark any existing row "alt" without
    ''' comparing. For an access column, the baseline Tag and the current Value of the cell at
    ''' previousCol are compared, with empty meaning N. A Tag of "" against a Value of "N" counts as
    ''' unchanged, while "Y" against "G" marks the row. New rows, whose first cell is empty, have
    ''' their mark cleared.
    ''' </summary>
    Private Sub dataRowTemplate1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dataRowTemplate1.CellValueChanged
        ' Only mark a row as edited if the value in the row has actually changed - this avoids
        ' marking a new row as edited because a Y has been selected as the A row

        On Error GoTo err_handler

        If Me.gridLoading Then Exit Sub

        If adm Is Nothing Then Exit Sub

        If Me.xg.CurrentColumn Is Nothing Then Exit Sub
        If Me.xg.CurrentRow Is Nothing Then Exit Sub

        ' If the column is not the access rights (A) column see if there wa any change.  If 
        ' there is then mark row as to be altered otherwise mark as unchanged

        If adm.ParmOK(xg.CurrentColumn.Index + 1) Then
            ' When ParmOK rejects the column, the access comparison below runs anyway.
            If adm.Parameters.Item(xg.CurrentColumn.Index + 1).Special_Type <> "a" Then
                If DirectCast(sender, DataRow).Cells(0).Value <> "" Then
                    DirectCast(sender, DataRow).Tag = "alt"
                End If
                Exit Sub
            End If
        End If

        Dim sender_tag, sender_value As String
        sender_tag = DirectCast(sender, DataRow).Cells(Me.previousCol).Tag
        sender_value = DirectCast(sender, DataRow).Cells(Me.previousCol).Value

        ' Null value treated as N value in grid
        If sender_tag = "" Then sender_tag = "N"
        If sender_value = "" Then sender_value = "N"

        ' If there is no change then return
        If sender_tag = sender_value Then
            Exit Sub
        End If

        ' Mark as altered unless it is a new row to be added (indicated by the col 1 value)
        If DirectCast(sender, DataRow).Cells(0).Value <> "" Then
            DirectCast(sender, DataRow).Tag = "alt"
        Else
            DirectCast(sender, DataRow).Tag = ""
        End If
        Exit Sub

err_handler:
        err_msg_simple("sg_ae", Err.Description)
    End Sub

    Private Sub InsertionRow1_EditBegun(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertionRow1.EditBegun

    End Sub

    ''' <summary>
    ''' Clicking a column header selects that whole column across all rows.
    ''' </summary>
    Private Sub ColumnManagerRow1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColumnManagerRow1.Click

        Try
            Me.xg.SelectedRows.Clear()
            gridsel.ResetSelection()
            gridsel.SetSelection(0, Me.xg.DataRows.Count - 1, Me.xg.CurrentColumn.Index, Me.xg.CurrentColumn.Index)
        Catch ex As Exception
            err_msg_simple("admauth > ColumnManagerRow1_Click: ", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Long status messages, over 30 characters, can be read in full by clicking the label.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripStatusLabel1.Click
        If Len(Me.ToolStripStatusLabel1.Text) > 30 Then
            msg_box(Me.ToolStripStatusLabel1.Text, dbamdi)
        End If
    End Sub


    ''' <summary>
    ''' Writes the typed name back to the authority-name parameter only when ParmOK accepts that
    ''' position, so position 0 before setup is ignored there.
    ''' </summary>
    Private Sub txtauthname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtauthname.TextChanged
        ' Only an authname parameter that is not protected can be changed
        Try
            If adm.ParmOK(authname_parmno) Then
                adm.Parameters.Item(authname_parmno).Value = txtauthname.Text
            End If
        Catch ex As Exception
            err_msg_simple("admauth > txtauthname_TextChanged: ", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the name in the shared text dialog; assigning the result raises TextChanged, which
    ''' stores it in the parameter.
    ''' </summary>
    Private Sub txtauthname_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtauthname.DoubleClick

        Try
            txtdetail = Me.txtauthname.Text
            dbatxtdetail.ShowDialog()
            txtauthname.Text = Module1.txtdetail
        Catch ex As Exception
            err_msg_simple("admauth > txtauthname_DoubleClick: ", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the loaded rows in place, unless populate_grid is writing the box itself.
    ''' </summary>
    Private Sub txtfilter_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.TextChanged
        Dim text_to_filter_on As String

        Try
            If do_not_do_filter Then Exit Sub
            text_to_filter_on = txtfilter.Text
            Call do_filter_xg(text_to_filter_on, Me.xg, Me.ToolStripStatusLabel1, 0, 0, "object")
        Catch ex As Exception
            Call err_msg_simple("admauth > txtfilter_TextChanged: ", ex.Message)
        End Try
    End Sub
   
    ''' <summary>
    ''' Shift-click ends the current selection, and any other move starts a new one. It records the
    ''' column for CellValueChanged, then rescans every row from first_authcol and colours yellow
    ''' any cell whose authvalue differs between Tag and Value. Cells only turn yellow here;
    ''' comreset_Click and process_results clear the colour.
    ''' </summary>
    Private Sub xg_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles xg.CurrentCellChanged
        If gridLoading Then Exit Sub

        If My.Computer.Keyboard.ShiftKeyDown Then
            gridsel.EndSelection()
        Else
            gridsel.StartSel()
        End If

        previousCol = Me.xg.Columns.IndexOf(Me.xg.CurrentColumn)

        Dim row As DataRow
        For Each row In Me.xg.DataRows
            For j As Short = first_authcol To DirectCast(row, CellRow).Cells.Count - 1
                If authvalue(row.Cells(j).Tag) <> authvalue(DirectCast(row, CellRow).Cells(j).Value) Then
                    DirectCast(row, CellRow).Cells(j).BackColor = System.Drawing.Color.Yellow
                End If
            Next
        Next

        Me.xg.SingleClickEdit = True
    End Sub

    Private Sub _comgrant_0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _comgrant_0.Click
        ChangeAccess("Y")
    End Sub

    Private Sub _comgrant_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _comgrant_1.Click
        ChangeAccess("G")
    End Sub
    Private Sub _comgrant_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _comgrant_2.Click
        ChangeAccess("N")
    End Sub
    ''' <summary>
    ''' Applies newtype to every writable cell inside the current selection. Rows come from
    ''' GetSortedDataRows(True), so selection indices match the order on screen. An existing row is
    ''' marked "alt" when the new value differs from its Tag, with empty or Nothing counting as N.
    ''' For example, "G" over a Tag of "Y" marks the row, while "N" over an empty Tag does not.
    ''' </summary>
    Private Sub ChangeAccess(ByVal newtype As String)
        ' New type can be Y, N or Null - if it is N then it is assume that there are no access rights.
        ' The actual N will not be written to the database, it will be blank.
        Dim oldtype As String
        Dim colno, rowno As Integer
        Dim drow As DataRow
        Dim drows As ReadOnlyDataRowList

        On Error GoTo err_handler

        ' -1 for either start bound means nothing is selected.
        If gridsel.GetStartRow = -1 Or gridsel.GetStartCol = -1 Then
            MsgBox("You must select some cells first")
            Exit Sub
        End If

        drows = Me.xg.GetSortedDataRows(True)   ' physical order of rows for this column
        For rowno = gridsel.GetStartRow To gridsel.GetEndRow
            For colno = gridsel.GetStartCol To gridsel.GetEndCol
                drow = drows(rowno)
                If Not DirectCast(drow, CellRow).Cells(colno).ReadOnly Then
                    drow.Cells(colno).Value = newtype
                    oldtype = DirectCast(drow, CellRow).Cells(colno).Tag
                    If oldtype = "" Or oldtype Is Nothing Then oldtype = "N"
                    ' newtype is normalised only after the cell was written, so the comparison and
                    ' later cells see "N".
                    If newtype = "" Then newtype = "N"
                    If oldtype = newtype Then
                        ' Don't do anything - remains unchanged
                    Else
                        If drow.Cells(0).Value <> "" Then drow.Tag = "alt"
                    End If
                End If
            Next
        Next
        Exit Sub

err_handler:
        err_msg_simple("meng", Err.Description)
    End Sub
    Private Sub _comshow_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comshow_0.Click
        comshow_Click(0)
    End Sub

    Private Sub _comshow_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comshow_1.Click
        comshow_Click(1)
    End Sub
    Private Sub _comshow_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comshow_2.Click
        comshow_Click(2)
    End Sub
    ''' <summary>
    ''' Each generation-mode button sets gen_mode to its own index when checked.
    ''' </summary>
    Private Sub _optgen_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optgen_0.Click
        If _optgen_0.Checked Then gen_mode = 0
    End Sub
    Private Sub _optgen_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optgen_1.Click
        If _optgen_1.Checked Then gen_mode = 1
    End Sub
    Private Sub _optgen_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optgen_2.Click
        If _optgen_2.Checked Then gen_mode = 2
    End Sub
    Private Sub _mentrans_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mentrans_0.Click
        mentrans_Click(0)
    End Sub
    Private Sub _mentrans_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mentrans_1.Click
        mentrans_Click(1)
    End Sub
    Private Sub _mentrans_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mentrans_2.Click
        mentrans_Click(2)
    End Sub
    Private Sub _menviewg_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menviewg_0.Click
        menviewg_Click(0)
    End Sub
    Private Sub _menviewg_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menviewg_1.Click
        menviewg_Click(1)
    End Sub

    Private Sub CellEditorManager_ActivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
    End Sub

    Private Sub CellEditorManager_DeactivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)

    End Sub

    Private Sub conG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conG.Click
        ChangeAccess("G")
    End Sub

    Private Sub conN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conN.Click
        ChangeAccess("N")
    End Sub

    Private Sub conY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conY.Click
        ChangeAccess("Y")
    End Sub

    Private Sub ToolStripStatusLabel1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.TextChanged
        ' Change colour of toolstrip background to match that of the status message lanel
        set_toolstrip_color(Me.ToolStripStatusLabel1)
    End Sub
    ''' <summary>
    ''' Maps Nothing and "N" to "" and returns every other value unchanged. This makes "N", an empty
    ''' cell and a missing Tag compare equal, so authvalue(Nothing) and authvalue("N") both give "".
    ''' </summary>
    Public Function authvalue(ByVal cellvalue As String) As String
        ' If the value is Null then treat as an N

        If cellvalue Is Nothing Or cellvalue = "N" Then
            Return ""
        Else
            Return cellvalue
        End If
    End Function

    ''' <summary>
    ''' Selection bounds are positions in sorted order, so any re-sort invalidates them.
    ''' </summary>
    Private Sub xg_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles xg.Sorted
        ' reset the selected cells if row sort is done
        If gridsel IsNot Nothing Then
            gridsel.ResetSelection()
        End If
    End Sub

    Private Sub xg_SortedColumnsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles xg.SortedColumnsChanged
        ' reset the selected cells if a column sort is done
        If gridsel IsNot Nothing Then
            gridsel.ResetSelection()
        End If
    End Sub

    ''' <summary>
    ''' Selects every cell through the selection helper.
    ''' </summary>
    Private Sub mensel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mensel.Click
        If gridsel IsNot Nothing Then
            gridsel.SelectAll()
        End If
    End Sub

    Private Sub menselc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menselc.Click
        menselrow_Click(Nothing, Nothing)
    End Sub

End Class
