' Handles the menus and buttons of the data compare form. Options are loaded from a file, parsed
' into datacomp_options and pushed into the controls, or read back from the controls and written
' out as text. Index 0 is always the "from" side and 1 the "to" side. Per-side state lives in
' compare_source_is_table, db, txtquery/txtpk and the xgcols column grids, and most handlers act
' on one side at a time. Loading runs in this order: datacomp_set_options, then load_options, then
' check_ok. Saving and viewing run check_ok(True), then set_options, then datacomp_save_settings.
Partial Class dbadatacomp
    Inherits System.Windows.Forms.Form

    Private Sub menopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menopen.Click
        ' Any runtime failure while reading, parsing or loading the file jumps to Open_Error,
        ' which shows a generic invalid-format note instead of the underlying error text.
        On Error GoTo Open_Error
        'This function loads the Datacomp options from a file
        Dim ss, sf As String
        Dim dbname As String
        Dim s_temp_file As String

        dbname = ""

        ' The dialog starts from the last used datacomp_filename; an empty result means the user
        ' cancelled, so nothing on the form changes.
        sf = modFile.get_open_file_name(datacomp_filename, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt|csv Files (*.csv)|*.csv", 2, "Open Data Compare options", Nothing, "")
        If sf = "" Then Exit Sub

        If Not fileexists(sf, True) Then
            MsgBox("File " & sf & " does not exist")
            Exit Sub
        End If


        ' The whole options file is read into one string, which datacomp_set_options then parses.
        s_temp_file = read_file(sf, 0, False, True, False, True, True, "")

        ' datacomp_set_options returns an empty string on success and a message otherwise; on a
        ' message the routine stops before load_options, so the controls are not touched.
        ss = datacomp_set_options(s_temp_file)
        If ss <> "" Then
            MsgBox(ss)
            Exit Sub
        End If

        ' load_options moves the parsed options into the controls; check_ok is called with False
        ' here, whereas the save and view paths call it with True and stop when it fails.
        load_options(True)
        check_ok(False)

        ToolStripStatusLabel1.Text = "Compare spec retrieved OK"

        'check if we are signed onto the correct database
        If db(0) Is Nothing Then dbname = datacomp_options.dbname(0)
        ' The second name is added only when it differs from the first, so a database shared by
        ' both sides is named once. Example: both sides unconnected and both named PROD gives
        ' "PROD"; PROD and TEST gives "PROD, TEST" via concat with ", ".
        If db(1) Is Nothing Then
            If dbname <> datacomp_options.dbname(1) Then
                dbname = concat(dbname, datacomp_options.dbname(1), ", ")
            End If
        End If

        ' An empty dbname means every side that needs a connection has one, so no note appears;
        ' the options stay loaded either way.
        If dbname <> "" Then
            MsgBox("Note: " & "You are not signed onto database ".ToLower & dbname)
        End If


        Exit Sub
Open_Error:
        MsgBox("Note: file in invalid format. Will not be loaded.")
        Exit Sub

    End Sub

    Private Sub menoptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menoptions.Click
        Try

            'this shows the generic form options dialog
            opt_flag = "N" 'next call is from dbadatacomp
            ' The generic options dialog gets the "from" side's connection, db(0), and is shown
            ' modally, so this handler waits until it closes.
            dbaoptions.db = db(0)
            dbaoptions.ShowDialog()

        Catch ex As Exception
            err_msg_simple("dbadatacomp > menoptions_Click: ", ex.Message, "")

        End Try

    End Sub

    Private Sub menprint_Click()


    End Sub

    Private Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click


        ' Failures while choosing, building or writing the file jump to Save_Error, which leaves
        ' without a message.
        On Error GoTo Save_Error


        Dim sf, s_temp_file As String
        Dim rv As Short

        ' Validation runs before the dialog opens, so options that fail check_ok(True) are not
        ' written.
        If Not check_ok(True) Then Exit Sub

        sf = modFile.get_save_file_name(datacomp_filename, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt|csv Files (*.csv)|*.csv", 2, "Save Data Compare options", "", True)

        If sf <> "" Then

            ' datacomp_filename is updated first so the next open or save dialog starts from this
            ' path.
            datacomp_filename = sf

            ' set_options runs before datacomp_save_settings so the text that is written reflects
            ' what is currently on the form rather than the last loaded options.
            set_options()

            s_temp_file = datacomp_save_settings()

            rv = save_to_file(sf, s_temp_file, True, True, False)
        End If

        Exit Sub
Save_Error:
        Exit Sub

    End Sub

    Private Sub mensellall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensellall.Click

        Try
            ' Only the control that has focus gets Select All; each box is checked on its own
            ' because focus can be on at most one of them.
            If _txtquery_0.Focused Then
                _txtquery_0.SelectAll()
            End If

            If _txtquery_1.Focused Then
                _txtquery_1.SelectAll()
            End If

            If _txtpk_0.Focused Then
                _txtpk_0.SelectAll()
            End If

            If _txtpk_1.Focused Then
                _txtpk_1.SelectAll()
            End If

            If _txtfilter_0.Focused Then
                _txtfilter_0.SelectAll()
            End If

            If _txtfilter_1.Focused Then
                _txtfilter_1.SelectAll()
            End If

            ' For the result grids the selection is made through gridsel_xg0 and gridsel_xg1
            ' rather than through the grids themselves.
            If xg0.Focused Then
                gridsel_xg0.SelectAll()
            ElseIf xg1.Focused Then
                gridsel_xg1.SelectAll()
            End If

        Catch ex As Exception
            err_msg_simple("dbadatacomp > mensellall_Click: ", ex.Message, "")

        End Try

    End Sub

    Private Sub menview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menview.Click

        Dim rv As Boolean
        Try

            Dim s_temp_file As String

            rv = True
            ' Same validation and options refresh as saving, but the generated settings text is
            ' shown in a message window instead of being written to disk.
            If Not check_ok(True) Then Exit Sub

            set_options()

            s_temp_file = datacomp_save_settings()

            msg_box(s_temp_file, Me, "Compare Options", True, False, False, False, Nothing, True, db(0), False, 0, False, False, "", False)

        Catch ex As Exception
            err_msg_simple("dbadatacomp > menview_Click: ", ex.Message, "")

        End Try
    End Sub

    Private Sub menviewdata_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menviewdata.Click

        Try
            ' viewdata works on whichever result grid has focus; when neither has focus the menu
            ' does nothing.
            If xg0.Focused Then
                viewdata(xg0)
            ElseIf xg1.Focused Then
                viewdata(xg1)
            End If

        Catch ex As Exception
            err_msg_simple("dbadatacomp > menviewdata_Click: ", ex.Message, "")

        End Try
    End Sub

    Private Sub optcompfrom_CheckedChanged()

        Try
            'this sets the compare_source_is_table variable, hides irrelevant controls
            'and resets the columns grid

            Dim index As Short = 0 'compare screen from
            ' The first option button means the "from" side reads a table: the filter box and
            ' label apply only then, and the table box replaces the query box.
            If _optcompfrom_0.Checked Then
                compare_source_is_table(0) = True 'table
                Me.txtfilter(0).Enabled = True
                Me._lblfilter_0.Enabled = True
                Me._txttable_0.Visible = True
                Me._txtquery_0.Visible = False
            Else
                compare_source_is_table(0) = False
                Me.txtfilter(0).Enabled = False
                Me._lblfilter_0.Enabled = False
                Me._txttable_0.Visible = False
                Me._txtquery_0.Visible = True
            End If

            Form_Resized()


            ' The column grid is reloaded for the new source and the key box is cleared, so keys
            ' chosen for the previous source are not carried over.
            load_xgcols(index)

            txtpk(0).Text = ""

            check_ok(False)


        Catch ex As Exception
            err_msg_simple("dbadatacomp > optcompfrom_CheckedChanged: ", ex.Message, "")

        End Try

    End Sub

    Private Sub optcompto_CheckedChanged()

        Try
            'this sets the compare_source_is_table variable
            'and the visibility of the source/from/to and Resets the columns grid

            Dim index As Short = 1 'compare screen to
            ' Mirrors the "from" handler for the "to" side, index 1.
            If _optcompto_0.Checked Then
                compare_source_is_table(1) = True 'table
                Me.txtfilter(1).Enabled = True
                Me._lblfilter_1.Enabled = True
                Me._txttable_1.Visible = True
                Me._txtquery_1.Visible = False
            Else
                compare_source_is_table(1) = False
                Me.txtfilter(1).Enabled = False
                Me._lblfilter_1.Enabled = False
                Me._txttable_1.Visible = False
                Me._txtquery_1.Visible = True
            End If

            Form_Resized()

            load_xgcols(index)
            txtpk(1).Text = ""

        Catch ex As Exception
            err_msg_simple("dbadatacomp > optcompto_CheckedChanged: ", ex.Message, "")

        End Try

    End Sub

    Private Sub pic_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub s_Click(ByVal index As Integer)

        On Error GoTo S_err
        '**usage************
        'sends the contents of the text box to the chosen program
        'either uses the program indicated, or the default
        '********************

        Dim sendtoindex As Short
        Dim s_file, current_file As String
        Dim ret As Integer
        Dim j As Short
        Dim returned As Short

        ' The menu item's Tag holds an index into sendto; a Tag of 0 means no target is set, so
        ' nothing is sent.
        sendtoindex = s(index).Tag

        If sendtoindex = 0 Then Exit Sub

        ' A target with no file type defaults to "txt", and the default is stored back into sendto
        ' so later sends use it as well.
        If sendto(sendtoindex).fType = "" Then sendto(sendtoindex).fType = "txt"

        ' When the text comes from a file, that file is copied under the target's extension;
        ' otherwise the text is written to a temporary file.
        current_file = get_aqtfile(xgtext)

        If current_file <> "" Then
            ' Left keeps everything up to and including the last dot when it falls after the last
            ' backslash. Example: "C:\out\res.sql" with type "csv" becomes "C:\out\res.csv"; in
            ' C:\a.b\res the dot belongs to a folder, so "." and the type are appended instead.
            j = InStrRev(current_file, ".")
            If j > InStrRev(current_file, "\") Then
                s_file = Strings.Left(current_file, j) & sendto(sendtoindex).fType
            Else
                s_file = current_file & "." & sendto(sendtoindex).fType
            End If

            ' The target is replaced by a fresh copy, and the current file itself is left
            ' unchanged; a file that already has the type's extension is opened as it is.
            If StrComp(s_file, current_file, CompareMethod.Text) = 0 Then
                s_file = current_file
            Else
                DeleteFile(s_file)
                CopyFile(current_file, s_file, False)
            End If

        Else
            'Create file here
            s_file = wintempdir & "aqt." & sendto(sendtoindex).fType
            ' Every send without a source file reuses the same temp name for a given type,
            ' wintempdir & "aqt." & type; a save result of 2 is treated as failure.
            returned = save_to_file(s_file, xgtext, False, False, False)
            If returned = 2 Then
                MsgBox("Saved failed")
                Exit Sub
            End If
        End If


        ' A target with no program opens the file with its associated application via
        ' ShellExecute's "open" verb; otherwise the program path and file name are joined with one
        ' space and started with Shell.
        If sendto(sendtoindex).prog = "" Then
            ret = ShellExecute(Me.Handle.ToInt32, "open", s_file, CStr(1), Nothing, 1)
        Else
            ret = Shell(sendto(sendtoindex).prog & " " & s_file, AppWinStyle.NormalFocus)
        End If

        Exit Sub
S_err:
        err_msg_simple("s_Click", Err.Description, "")
        Exit Sub

    End Sub

    Private Sub ss_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ss.SelectedIndexChanged

        Try
            Static prev_index As Short = ss.SelectedIndex

            ' Tab 4 shows the result grids and enables the non-match and copy menus, tab 3 shows
            ' the column grids and their frames, and any other tab hides both sets.
            xg0.Visible = (ss.SelectedIndex = 4)
            xg1.Visible = (ss.SelectedIndex = 4)
            xgcols0.Visible = (ss.SelectedIndex = 3)
            xgcols1.Visible = (ss.SelectedIndex = 3)
            frmcol.Visible = (ss.SelectedIndex = 3)
            frmcol2.Visible = (ss.SelectedIndex = 3)
            mennonmatch.Enabled = (ss.SelectedIndex = 4)
            mencopy.Enabled = (ss.SelectedIndex = 4)
            prev_index = ss.SelectedIndex

            ' The two calls receive opposite values, so only on tab 4 during a running compare do
            ' the buttons appear and the grid is hidden; in every other case the grid is shown.
            show_vis_buttons(running_compare And (ss.SelectedIndex = 4))

            grid_visible(Not running_compare Or (ss.SelectedIndex <> 4))

            ' Selecting tab 1 refreshes its message through resync_msg each time.
            If ss.SelectedIndex = 1 Then
                resync_msg()

            End If

        Catch ex As Exception
            err_msg_simple("dbadatacomp > ss_SelectedIndexChanged: ", ex.Message, "")

        End Try

    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripStatusLabel1.Click
        Try
            ' A click opens the status text in a message window over dbamdi only when it is longer
            ' than 30 characters; shorter texts do nothing.
            If Len(ToolStripStatusLabel1.Text) > 30 Then
                msg_box((ToolStripStatusLabel1.Text), dbamdi, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
            End If

        Catch ex As Exception
            err_msg_simple("dbadatacomp > ToolStripStatusLabel1_Click: ", ex.Message, "")

        End Try

    End Sub

    Private Sub txtfilter_DoubleClick(ByVal index As Integer)

        Try
            ' txtdetail carries the text to and from the modal dbatxtdetail editor, and the box
            ' takes back whatever txtdetail holds when the editor closes.
            txtdetail = txtfilter(index).Text
            dbatxtdetail.ShowDialog()
            txtfilter(index).Text = txtdetail

        Catch ex As Exception
            err_msg_simple("dbadatacomp > txtfilter_DoubleClick: ", ex.Message, "")

        End Try

    End Sub

    Private Sub txtquery_DoubleClick(ByVal index As Integer)

        Try

            ' Same hand-off through txtdetail as the filter box, for the query text of the given
            ' side.
            txtdetail = txtquery(index).Text
            dbatxtdetail.ShowDialog()
            txtquery(index).Text = txtdetail

        Catch ex As Exception
            err_msg_simple("dbadatacomp > txtquery_DoubleClick: ", ex.Message, "")

        End Try

    End Sub

    Private Sub txtquery_Enter(ByVal index As Integer)

        Try
            ' Entering a non-empty query box selects all of its text, so typing replaces the whole
            ' query.
            If Len(txtquery(index).Text) > 0 Then
                txtquery(index).SelectionStart = 0
                txtquery(index).SelectionLength = Len(txtquery(index).Text)
            End If

            ToolStripStatusLabel1.Text = Me.ToolTip1.GetToolTip(txtquery(0))

        Catch ex As Exception
            err_msg_simple("dbadatacomp > txtquery_Enter: ", ex.Message, "")

        End Try

    End Sub

    Private Sub txtquery_Leave(ByVal index As Integer)

        'refresh the available columns and pks if the query has changed
        Try
            ' datacomp_options.query holds the query the columns were last loaded for. Leaving a
            ' box with unchanged text keeps the grid and keys; a change reloads the columns,
            ' clears the keys and records the new text. Example: changing "select * from a" to
            ' "select * from b" reloads, while tabbing through does not.
            If txtquery(index).Text <> datacomp_options.query(index) Then
                load_xgcols(index)
                txtpk(index).Text = ""
                datacomp_options.query(index) = txtquery(index).Text
            End If

        Catch ex As Exception
            err_msg_simple("dbadatacomp > txtquery_Leave: ", ex.Message, "")

        End Try

    End Sub

    Private Sub chksep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksep.CheckedChanged
        set_sep_enab()
    End Sub
    Private Sub set_sep_enab()

        Dim b As Boolean

        ' The separate-file controls are usable only when chksep is ticked and the first generate
        ' option, _optgen_0, is not chosen.
        b = (chksep.Checked And (Not _optgen_0.Checked))
        _comfsel_2.Enabled = b
        _comfsel_3.Enabled = b
        _comfsel_4.Enabled = b
        txtgensep_0.Enabled = b
        txtgensep_1.Enabled = b
        txtgensep_2.Enabled = b
        comsepview_0.Enabled = b
        comsepview_1.Enabled = b
        comsepview_2.Enabled = b
        chkseponly.Enabled = b
    End Sub

    Private Sub _comref_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comref_0.Click
        Try
            Dim index As Short = 0

            Dim txt As String
            ' The typed keys are captured before changed_table runs and then handed to
            ' set_pks_in_column_grid, so they are re-marked in the refreshed column grid.
            txt = txtpk(index).Text
            changed_table(index, False)
            set_pks_in_column_grid(index, txt)

        Catch ex As Exception
            err_msg_simple("dbadatacomp > _comref_0_Click: ", ex.Message, "")

        End Try

    End Sub

    Private Sub _comref_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comref_1.Click
        Try
            Dim index As Short = 1

            Dim txt As String
            ' Same capture and re-apply of keys as the "from" refresh, for the "to" side.
            txt = txtpk(index).Text
            changed_table(index, False)
            set_pks_in_column_grid(index, txt)

        Catch ex As Exception
            err_msg_simple("dbadatacomp > _comref_1_Click: ", ex.Message, "")

        End Try

    End Sub

    Private Sub _cominsert_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cominsert_0.Click

        On Error GoTo above_err

        Dim r_xg1 As Short
        Dim this_row As Xceed.Grid.DataRow
        Dim newRow As Xceed.Grid.DataRow
        Dim i As Integer 'from last to current selection

        ' r_xg1 is the position of the current row in the "to" column grid, or 0 when no row is
        ' current or the current row is not a data row; the blank row ends up there.
        If xgcols(1).CurrentRow Is Nothing Then
            r_xg1 = 0
        Else
            If TypeOf xgcols1.CurrentRow Is Xceed.Grid.DataRow Then
                r_xg1 = CShort(xgcols(1).DataRows(xgcols(1).DataRows.IndexOf(xgcols(1).CurrentRow)).Index)
            Else
                r_xg1 = 0
            End If
        End If

        ' Adds a new data row
        newRow = xgcols(1).DataRows.AddNew()

        ' AddNew appends the row at the end; it starts with two False flags and two empty strings.
        newRow.Cells(0).Value = False
        newRow.Cells(1).Value = False
        newRow.Cells(2).Value = ""
        newRow.Cells(3).Value = ""

        ' When using a template row, inserting a new row into the grid does NOT
        ' automatically end its editing, so do it.
        newRow.EndEdit()
        newRow = Nothing

        If xgcols(1).DataRows.Count > 0 Then

            ' Rows from the end down to r_xg1+1 each take the values of the row above, shifting
            ' them down one place, and row r_xg1 is then blanked. Example: rows A,B,C with row 1
            ' current become A,B,C,_ after AddNew, A,B,B,C after the loop, and A,_,B,C after the
            ' clear.
            For i = xgcols(1).DataRows.Count - 1 To r_xg1 + 1 Step -1

                xgcols(1).DataRows(i).Cells(0).Value = xgcols(1).DataRows(i - 1).Cells(0).Value
                xgcols(1).DataRows(i).Cells(1).Value = xgcols(1).DataRows(i - 1).Cells(1).Value
                xgcols(1).DataRows(i).Cells(2).Value = xgcols(1).DataRows(i - 1).Cells(2).Value
                xgcols(1).DataRows(i).Cells(3).Value = xgcols(1).DataRows(i - 1).Cells(3).Value

            Next i
        Else
            r_xg1 = 0
        End If

        this_row = xgcols(1).DataRows(r_xg1)

        this_row.Cells(0).Value = False
        this_row.Cells(1).Value = False
        this_row.Cells(2).Value = ""
        this_row.Cells(3).Value = ""

        this_row = Nothing

        ' Updates the current row for the newly inserted row
        xgcols(1).CurrentRow = xgcols(1).DataRows(r_xg1)

        ' Styling is reapplied after the values move between rows.
        set_xgcols_style()

        Exit Sub
above_err:
        err_msg_simple("comabove", Err.Description, "")
        Exit Sub

    End Sub

    Private Sub _cominsert_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cominsert_1.Click
        'all code to remove a row

        Try
            ' Only a current data row of the "to" column grid is removed; with no current row, or
            ' a non-data current row, nothing happens.
            If xgcols(1).CurrentRow Is Nothing Then Exit Sub


            If TypeOf xgcols(1).CurrentRow Is Xceed.Grid.DataRow Then
                xgcols(1).DataRows.Remove(DirectCast(xgcols(1).CurrentRow, Xceed.Grid.DataRow))
            End If

        Catch ex As Exception
            err_msg_simple("dbadatacomp > _cominsert_1_Click: ", ex.Message, "")

        End Try
    End Sub


    Private Sub xgcols0_CurrentRowChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgcols0.CurrentRowChanged

        Try

            'Tries to set the right table in case of rowcount mismatch in the groups.

            If xgcols(1).DataRows.Count >= 1 And xgcols(0).DataRows.Count >= 1 Then

                ' The current row's position is mirrored into the "to" grid and clamped to its
                ' last row when that grid is shorter. Example: row 7 current here with 5 rows
                ' there selects row 4.
                Dim x As Integer = xgcols(0).DataRows(xgcols(0).DataRows.IndexOf(xgcols(0).CurrentRow)).Index

                If x > xgcols(1).DataRows.Count - 1 Then x = xgcols(1).DataRows.Count - 1

                xgcols(1).SelectedRows.Clear()
                Me.xgcols(1).DataRows(x).IsSelected = True
                xgcols(1).CurrentRow = Me.xgcols(1).DataRows(x)

            End If

        Catch ex As Exception
            err_msg_simple("dbadatacomp > xgcols0_CurrentRowChanged: ", ex.Message, "")

        End Try
    End Sub

    Private Sub xgcols1_CurrentRowChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgcols1.CurrentRowChanged

        Try

            'Tries to set the right table in case of rowcount mismatch in the groups.


            If xgcols(0).DataRows.Count >= 1 And xgcols(1).DataRows.Count >= 1 Then

                ' Same mirroring in the other direction, clamped to the last row of the "from"
                ' grid.
                Dim x As Integer = xgcols(1).DataRows(xgcols(1).DataRows.IndexOf(xgcols(1).CurrentRow)).Index

                If x > xgcols(0).DataRows.Count - 1 Then x = xgcols(0).DataRows.Count - 1

                xgcols(0).SelectedRows.Clear()
                Me.xgcols(0).DataRows(x).IsSelected = True
                xgcols(0).CurrentRow = Me.xgcols(0).DataRows(x)

            End If

        Catch ex As Exception
            err_msg_simple("dbadatacomp > xgcols1_CurrentRowChanged: ", ex.Message, "")

        End Try

    End Sub


    Private Sub comsepview_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsepview_0.Click
        ' Each view button opens the file named in its matching separate-output box, trimmed,
        ' through edit_file.
        edit_file(txtgensep_0.Text.Trim)
    End Sub
    Private Sub comsepview_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsepview_1.Click
        edit_file(txtgensep_1.Text.Trim)
    End Sub
    Private Sub comsepview_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsepview_2.Click
        edit_file(txtgensep_2.Text.Trim)
    End Sub

    Private Sub _comfsel_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comfsel_2.Click
        ' The three separate-file buttons pass indices 2 to 4; comfset_Click maps each one to its
        ' text box and dialog title.
        comfset_Click(2)
    End Sub

    Private Sub _comfsel_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comfsel_3.Click
        comfset_Click(3)
    End Sub

    Private Sub _comfsel_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comfsel_4.Click
        comfset_Click(4)
    End Sub

    Private Sub comfset_Click(ByVal index As Integer)
        On Error GoTo Fsel_err
        Dim fgot, sfilter, sfield As String

        '  ** Decide which file to open (if any)

        fgot = ""
        sfield = ""

        ' Index map: 0 and 1 use txtgenfile(index), 2 to 4 the three separate-output boxes, 5 the
        ' diff file and 6 the Excel file; the box's current text seeds the dialog, and an index
        ' outside 0 to 6 leaves it empty.
        If index < 2 Then
            fgot = txtgenfile(index).Text

        Else
            Select Case index
                Case 2 : fgot = txtgensep_0.Text
                Case 3 : fgot = txtgensep_1.Text
                Case 4 : fgot = txtgensep_2.Text
                Case 5 : fgot = txtdifffile.Text
                Case 6 : fgot = txtxlfile.Text
            End Select

        End If

        Select Case index
            Case 0 : sfield = "Script"
            Case 1 : sfield = "Report"
            Case 2 : sfield = "Update"
            Case 3 : sfield = "Insert"
            Case 4 : sfield = "Delete"
            Case 5 : sfield = "Diff"
            Case 6 : sfield = "Excel "
        End Select

        ' Index 0 offers sql files, index 6 Excel files, and every other index text files.
        If index = 0 Then
            sfilter = "sql Files (*.sql)|*.sql|All Files (*.*)|*.*"
        Else
            If index = 6 Then
                sfilter = "xlsx Files (*.xlsx)|*.xlsx|xls Files (*.xls)|*.xls"
            Else
                sfilter = "txt Files (*.txt)|*.txt|All Files (*.*)|*.*"

            End If
        End If


        ' 1  ** get the file name
        fgot = modFile.get_save_file_name(fgot, sfilter, 1, "Select " & sfield & " file", "", False)

        ' An empty name means the dialog was cancelled and the box keeps its value; otherwise the
        ' chosen name goes back to the same box it was read from.
        If fgot <> "" Then


            If index < 2 Then
                txtgenfile(index).Text = fgot

            Else
                Select Case index
                    Case 2 : txtgensep_0.Text = fgot
                    Case 3 : txtgensep_1.Text = fgot
                    Case 4 : txtgensep_2.Text = fgot
                    Case 5 : txtdifffile.Text = fgot
                    Case 6 : txtxlfile.Text = fgot
                End Select

            End If

        End If
        Exit Sub

Fsel_err:

    End Sub

    Private Sub _comfsel_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comfsel_0.Click
        ' The script file button uses index 0, which selects the sql filter and the "Script"
        ' title.
        comfset_Click(0)
    End Sub
End Class
