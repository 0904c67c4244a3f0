' Event handlers for the SQL editing form. List clicks paste text into the editor `ec`, and menu
' items build analysis queries (value counts, distinct counts, duplicates) for the current table,
' run the editor text in different modes, manage transactions and open related dialogs. The
' analysis handlers share a fixed order: `check_database` and `check_dbasql_tab` are called first,
' then `get_tlist` fills the shared `tlist` with the selected column list, and only then is the
' SQL built and passed to `do_sql`. Status messages go to the `statsql` label throughout, and the
' current table is read from `dbasql_tab`.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports Syncfusion.Windows.Forms.Edit
Imports Syncfusion.Edit
Imports System.IO
Imports Xceed.Grid

Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form

	' query variable

	' for grid

	Private Sub lstsql_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstsql.MouseMove
		Dim vbButton, vbShift As Short
		vbButton = eventArgs.Button \ &H100000
		vbShift = Control.ModifierKeys \ &H10000
		' The hint is shown only when `dbtrans` is False.
		If dbtrans = False Then
			Label2.Text = "Click to add to your SQL. You can edit the Keywords with File>Edit Keywords"
		End If
	End Sub

	Private Sub lstsynt_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
	End Sub

	Private Sub lstsynt_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
	End Sub

	Private Sub lsttab_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lsttab.SelectedIndexChanged
		Dim t2 As QTab
		' The list can hold items that are not `QTab`, and those are ignored; for a table, the
		' context switches along with its correlation name before its columns load.
		If lsttab.SelectedItem Is Nothing Then Exit Sub
		If TypeOf lsttab.SelectedItem Is QTab Then
			t2 = lsttab.SelectedItem
			change_table(t2, t2.Correl)
			' If the column load fails, the column list is cleared so it does not keep showing the
			' previous table's columns.
			If Not get_cols_for_table(t2) Then
				lstcol.Items.Clear()
			End If
		End If
	End Sub
	''' <summary>
	''' Returns True only when the table has at least one column after the optional refresh. It
	''' returns False for Nothing or for an empty column set. In every non-Nothing case the status
	''' label is updated, and on success `loadcollist` fills the column list.
	''' </summary>
	Private Function get_cols_for_table(ByRef tab As QTab, Optional ByRef always_get As Boolean = False) As Boolean
		get_cols_for_table = False
		If tab Is Nothing Then Exit Function
		' `always_get` forces `RedoCols` so the columns are fetched again, for example after the
		' sort order changes.
		If always_get Then tab.RedoCols()
		' The table toolbar buttons are enabled even when no columns are found.
		butt_setenabled(ts, "table", True)
		If tab.Cols.Count = 0 Then
			' When `colinfo_err` holds text, the status shows the table's own `ColinfoErr`;
			' otherwise a generic not-found message with the quoted name is shown.
			If Len(colinfo_err) > 0 Then
				statsql.Text = tab.ColinfoErr
			Else
				statsql.Text = "Could not find the columns for table " & tab.tabname_quoted
			End If
		Else
			statsql.Text = "Column list for " & tab.tabname_quoted & " loaded"

			loadcollist(tab)
			get_cols_for_table = True
		End If
	End Function

	Private Sub lstval_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstval.Click
        On Error Resume Next

        Dim tstr, tstr2 As String
        Dim vt As Short
        Dim col_ok As Boolean 'for col_type_rev call

        ' With `lstvaltype` "C" the raw text is pasted as is. Otherwise the selected column's type
        ' is mapped back to a type code and the value is quoted or formatted as a literal for that
        ' type.
        If lstvaltype = "C" Then
            tstr = lstval.Text
            vt = 1 ' char type regardless of "c"only target type of C or G or still get other - not implemented C=char, G=graphic (double byte), anything else not supported
        Else
            vt = col_type_rev(db.db_group, getvals_column_type, col_ok)
            tstr = format_literal(db, lstval.Text, vt)
        End If
        ' A Null value becomes "IS NULL". The date conversion below applies only to values that
        ' are not Null.
        If tstr = "Null" Then
            tstr = "IS NULL"
        Else
            ' When the date checkbox is visible and checked, the formatted literal is replaced by
            ' a to-date conversion of the raw text, which relies on `getvals_column_type` matching
            ' the selected column.
            If chktdate.Visible And chktdate.Checked Then
                tstr2 = format_date_todate(getvals_column_type, db, lstval.Text) ' getvals_column_type must be set when lstval is set; gets column type of selected column
                tstr = tstr2
            End If
        End If
        do_paste_Net(tstr)
        lastinsert = ""
	End Sub
	Private Sub lstval_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstval.MouseMove
		If dbtrans = False Then
			Label2.Text = "Click to add the value to your SQL"
		End If
	End Sub
	''' <summary>
	''' Builds a frequency query for the selected columns. For example, columns A, B on table T give
	''' "Select A, B, count(*) as &lt;quoted count&gt; from T Group by A, B order by A, B".
	''' `dbms_char_left` and `dbms_char_right` quote the alias. Any exception is swallowed without a
	''' message.
	''' </summary>
	Public Sub menanal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menanal.Click
		Dim tstr As String
		Dim pause As Boolean
		Try
			If Not check_database() Then Exit Sub
			If Not check_dbasql_tab() Then Exit Sub
			pause = False
			get_tlist(pause) ' comma-separated list of columns
			If tlist = "" Then
				MsgBox("Select a column first")
				Exit Sub
			End If
			tstr = "Select " & tlist & ", count(*) as " & db.dbms_char_left & "count" & db.dbms_char_right & " from " & dbasql_tab.tabname_quoted & " Group by " & tlist & " order by " & tlist
			' For DB2-type databases with the uncommitted-read option on, " with UR" is appended;
			' the same rule is used by `mendistinct` and `mendup`.
			If db.db2type And opt.uncommitted_read(db) Then tstr = tstr & " with UR"
			pause = True
			do_sql(tstr, "S", "", "", pause)
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Opens another SQL form. It is allowed only for `regtype` "R" or "X". The new form is seeded
	''' either with nothing (when the `sqlclear` option is set) or with this editor's text and, when
	''' a table is current, its quoted name, schema and name.
	''' </summary>
	Public Sub menanother_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menanother.Click
        Dim F As dbasql
        Try
            If regtype <> "R" And regtype <> "X" Then
                MsgBox(unreg)
                Exit Sub
            End If
            ' The toolbar and window positions are saved before the new form is created.
            save_toolbar_position()
            window_savepos_simple(Me, 2, 6, False)

            F = dbamdi.getsqlform(True)

            If opt.sqlclear(db) Then
                F.setvars("", db)
            Else
                If Not dbasql_tab Is Nothing Then
                    F.setvars(ec.Text, db, dbasql_tab.tabname_quoted, dbasql_tab.Schema, dbasql_tab.tname)
                Else
                    F.setvars(ec.Text, db)
                End If
            End If

            F.Show()
            F.Activate()
        Catch ex As Exception
            err_msg_simple("dbasql_new > menanother: ", ex.Message)
        End Try
	End Sub
	Public Sub save_toolbar_position()
	End Sub
	''' <summary>
	''' `db_trans` returns an empty string on success; otherwise the text in `errmsg` is shown and
	''' the menus are left as they are. On success Commit and Rollback are enabled and Begin is
	''' disabled until `setmode` and a later commit change the state.
	''' </summary>
	Private Sub menbegin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menbegin.Click
        On Error GoTo err_rtn
        If Not check_database() Then Exit Sub

        If Len(db_trans(db, True)) > 0 Then
            MsgBox(errmsg)
            Exit Sub
        End If
        mencom.Enabled = True ' menus disabled because all the data shown is already committed, after a trans begun don't show data sql results until a commit is done
        menroll.Enabled = True
        menbegin.Enabled = False
        MsgBox("System put into Transaction mode." & vbCr & "Changes will not be committed until Commit or Rollback is selected.")
        setmode()
        Exit Sub
err_rtn:
        err_msg_simple("BeginTran", Err.Description)
	End Sub
	Private Sub menbook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menbook.Click
        ec.BookmarkToggle()
	End Sub

	Private Sub mencellsum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

	End Sub

	''' <summary>
	''' Opens the options dialog on its "synt" tab, with `opt_flag` "N" and the current database.
	''' </summary>
	Private Sub mencf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		opt_flag = "N"
		dbaoptions.start_tab = "synt"
		dbaoptions.db = db
		dbaoptions.ShowDialog()
	End Sub

	Private Sub menclear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' `check_file_save` returning True cancels the clear; otherwise both the editor text and
		' the stored query are emptied.
		If check_file_save() Then
			Exit Sub
		End If
		Call set_item_text("")
		Call set_query("")
	End Sub
	''' <summary>
	''' Resolves the owner and table for a name and looks up its column info, leaving the found slot
	''' in the shared `slotno` (0 when not found). If no owner was given and nothing was found, it
	''' retries with "PUBLIC" for `aqt_type` "O" and "dbo" for "M" or "E".
	''' </summary>
	Private Sub unused_getcols(ByRef Tname As String, Optional ByRef c As String = "", Optional ByRef t As String = "", Optional ByRef always_get As Boolean = False)
		Dim Determined_Renamed As Boolean
		Dim cQuoted As Boolean
		Dim tstr As String
        Dim temp As Object

        On Error GoTo err_rtn

        slotno = 0 ' reset to zero if not found later
		tstr = ""

		If db Is Nothing Then Exit Sub
		' A name starting with "(" skips name splitting, owner defaults and the owner fallbacks.
		cQuoted = VB.Left(Tname, 1) = "("
		If Not (cQuoted) Then
			If c = "" And t = "" Then
				If Tname = "" Then Exit Sub
				' The name is split only when neither owner nor table was passed in, and the split
				' may leave either part blank.
				Call split_tabname(db, Tname, c, t, True, tstr) ' c and t can get changed to blank, then may get default from db later
			End If
			If Len(c) = 0 Then
				' When the database has an owner setting, the missing owner defaults to the login
				' user, with its case changed to match `casenames`.
				If Len(db.dbms_owner) > 0 Then
					Select Case db.casenames
						Case clsDBG.cDB_USERCASE.csUP
							c = UCase(db.dbms_user)
						Case clsDBG.cDB_USERCASE.csLOW
							c = LCase(db.dbms_user)
						Case Else
							c = db.dbms_user
					End Select
				End If
			End If
		End If

		' `cols_sorted <> 0` is passed as the sort flag, so both nonzero sort modes request sorted
		' columns here.
		slotno = get_colinfo(db, Tname, c, t, , tstr, , statsql, comabort, always_get, , cols_sorted <> 0)

		' `Determined_Renamed` is True when no slot was found or the slot has no columns, which is
		' what triggers the owner fallbacks.
		If slotno = 0 Then
			Determined_Renamed = True
		Else
			Determined_Renamed = tabinfo(slotno).cols.Count = 0
		End If
		If (Len(c) = 0) And (Determined_Renamed = True) And Not cQuoted Then
			If db.aqt_type = "O" Then
				c = "PUBLIC"
				slotno = get_colinfo(db, "", c, t, , , , statsql, comabort, always_get)
			End If
			' Try system table for SQLServer
			If db.aqt_type = "M" Or db.aqt_type = "E" Then
				c = "dbo"
				slotno = get_colinfo(db, "", c, t, , , , statsql, comabort, always_get)
			End If
		End If
		If slotno = 0 Then
			Determined_Renamed = True
		Else
			Determined_Renamed = tabinfo(slotno).cols.Count = 0
		End If

		If Determined_Renamed Then
		Else
			Exit Sub ' all done, either determined or successful
		End If

		Exit Sub

err_rtn:
		err_msg_simple("getcols", Err.Description)
	End Sub
	Private Sub mencolsort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencolsort.Click
        On Error Resume Next

        ' `cols_sorted` cycles 0, 1, 2, 0. The menu check shows any nonzero mode, and the option
        ' copy is updated before the columns are forcibly reloaded.
        cols_sorted += 1 ' add 1
        If cols_sorted > 2 Then cols_sorted = 0
		mencolsort.Checked = cols_sorted > 0
        optsql_cols_sorted = cols_sorted
        If Not get_cols_for_table(dbasql_tab, True) Then
			' error: bail
		End If

	End Sub

	Private Sub mencom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencom.Click
        On Error GoTo err_rtn
        If Not check_database() Then Exit Sub ' in case menu access before anything connected

        ' A non-empty return from `db_commit` is an error message, in which case the transaction
        ' is left as is. Under autocommit the transaction is then ended with `db_trans(db,
        ' False)`.
        If Len(db_commit(db)) > 0 Then
            MsgBox(errmsg)
            Exit Sub
        End If
        If opt.autocommit(db) Then
			If Len(db_trans(db, False)) > 0 Then ' undoes autocommit with dbo.BeginTran command
				MsgBox(errmsg)
                Exit Sub
            End If
		End If
		setmode()
		Exit Sub

err_rtn:
		err_msg_simple("Commit", Err.Description)
	End Sub

	Private Sub mencopysel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo err_rtn
        ' When a grid has focus, its selection is copied. With `DisableExport` on,
        ' `SetSelectionCurrent` is called on the selection first. Otherwise the editor selection
        ' is copied, and an empty selection only reports "Nothing copied".
        If TypeOf object_with_focus Is GridControl Then
            If opt.DisableExport(db) Then
                current_grdSel.SetSelectionCurrent()
            End If
            do_copy_new_xg(current_xg, statsql, dbamdi, False, current_grdSel)
        Else
            If ec.SelectedText = "" Then
                statsql.Text = "Nothing copied"
            Else
                Call ec.Copy()
                do_copy_msg(statsql)
            End If
        End If
        Exit Sub
err_rtn:
		err_msg_simple("copy text", Err.Description)
	End Sub

	Private Sub mencr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencr.Click
		Dim tstr As String
		Dim i As Object
        tstr = ec.Text
        ' fix CR chars
		tstr = Replace(tstr, vbCrLf, Chr(1))
		tstr = Replace(tstr, vbLf, vbCrLf)
        tstr = Replace(tstr, Chr(1), vbCrLf)
		Call set_item_text(tstr)
	End Sub

	Private Sub mencre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub

	''' <summary>
	''' Looks up an admin action by number and shows its object. The "mode" parameter defaults to
	''' "prop", and the editor text and, when a table is current, its schema are passed in the
	''' `parms` array of indexes 0 to 10. Exceptions are swallowed.
	''' </summary>
	Private Sub adm_do_action(ByRef action_number As Short)
		Dim actionobj As admactionobj
		Dim bstr As String
        Dim parms(10) As String
        Dim Obj As admobj
		Try
			actionobj = adm_get_action(actions_dbg, action_number)
			If actionobj Is Nothing Then Exit Sub
			If Not check_database() Then Exit Sub
			bstr = ""
			init_array(parms)
			bstr = adm_get_one_parm_obj(actionobj, "mode")
			If bstr = "" Then
				bstr = "prop"
			End If
			If Not dbasql_tab Is Nothing Then
				adm_set_passparms(parms, dbasql_tab.Schema, , ec.Text, , , ec.Text)
			Else
                adm_set_passparms(parms, , , ec.Text, , , ec.Text)
            End If
            Call admin_show_object(actions_dbg, db, parms, action_number, bstr)

            Obj = Nothing
            Exit Sub
        Catch ex As Exception

        End Try
	End Sub
	Private Sub mendata_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendata.Click
        Dim tstr As String
        Dim edit_Control As GridControl

        Dim oversion As String
        ' Toggles data display. `optsql_changed` is set only when the stored option actually
        ' differs, and the menu, refresh item, toolbar button and window layout are all kept in
        ' step with `showdata`.
        showdata = Not showdata
        If optsql_showdata <> showdata Then optsql_changed = True
        optsql_showdata = showdata
        mendata.Checked = showdata
        menrefg.Enabled = showdata
        setup_window()
        butt_setchecked(ts, "viewg", showdata)
    End Sub
	Private Sub mendb2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendb2.Click
        On Error Resume Next
        Dim tstr As String
        tstr = GetSQLText_Net(ec, get_sql_text_partial)

        ' Blank or whitespace-only text is rejected before anything runs.
        If Len(Trim(tstr)) = 0 Then
            statsql.Text = "Query is blank"
            Exit Sub
        End If
        undo_history()
        run_db2_command(db, tstr, statsql)
        ' A history entry is written unless it would repeat the last unsaved entry for the same
        ' text and database.
        If Not (SQLHistory.sqltext = Trim(tstr) And SQLHistory.dbs = db.Name And SQLHistory.savedas = "") Then ' db2 commands do not result in db changes
            SQLHistory.Init(db, tstr)
            SQLHistory.runfrom = "SQL"
            SQLHistory.result = "DB2 command run"
            history_write_one(history_filename_new, SQLHistory.To_String(opt.hist_sql_length.value))
        End If
    End Sub

	Private Sub mendbs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendbs.Click

        Try
            dbadbs.db = db
            dbadbs.ShowDialog()
        Catch ex As Exception
            err_msg_simple("dbasql_new > mendbs_Click: ", ex.Message)

        End Try
    End Sub
	Private Sub menddl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menddl.Click
		Dim tstr, query_text As String

		Dim tabname, Schema As String
		query_text = GetSQLText_Net(ec, get_sql_text_partial)

        ' "<table>" is passed as the schema, and the generated DDL is shown in a message box; an
        ' empty result shows nothing.
        Schema = "<table>"
        tabname = ""
        tstr = gen_table_create(query_text, Schema, tabname, db, db, statsql, comabort)

		If tstr = "" Then Exit Sub
		msg_box(tstr, Me, "Create table DDL")

	End Sub
	Private Sub mendistinct_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendistinct.Click
		Dim tstr, word As String
        Dim tnum As Short
        Dim pause As Boolean
        Try
            If Not check_database() Then Exit Sub
            If Not check_dbasql_tab() Then Exit Sub
            ' `tnum` counts the selected columns. One column uses count(distinct col) unless
            ' `aqt_type` is "A". Otherwise a derived table is used; for example, A, B on T gives
            ' "select count(*) as "Distinct values" from (select distinct A, B from T ) a".
            tnum = lstcol.SelectedItems.Count
            get_tlist(pause) ' comma-separated list of columns
            If tlist = "" Then
                MsgBox("Select a column first")
                Exit Sub
            End If
            ' For `aqt_type` "I" the alias is an underscore name; for the others it is a
            ' double-quoted name with a space.
            If db.aqt_type = "I" Then
                word = "Distinct_values"
            Else
                word = """Distinct values"""
            End If
            If tnum = 1 And db.aqt_type <> "A" Then
                tstr = "Select count(distinct " & tlist & ") as " & word & " from " & dbasql_tab.tabname_quoted
            Else

                tstr = "select count(*) as " & word & " from (select distinct " & tlist & " from " & dbasql_tab.tabname_quoted & " ) a"
            End If
            If db.db2type And opt.uncommitted_read(db) Then tstr = tstr & " with UR"
            pause = True
            do_sql(tstr, "S", "", "", pause)
        Catch ex As Exception

        End Try
    End Sub

	Private Sub mendup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendup.Click
		Dim tstr As String
        Dim tnum As Short
        Dim pause As Boolean

        Try
            If Not check_database() Then Exit Sub
            If Not check_dbasql_tab() Then Exit Sub

            tstr = lstcol.Text ' column name returned for record selected (0-based)
            tnum = lstcol.SelectedItems.Count
            get_tlist(pause) ' comma-separated list of columns

			' Lists the value combinations that occur more than once, most frequent first. The
			' count column comes after the `tnum` selected columns, so two columns give "order by
			' 3 desc".
			tstr = "Select " & tlist & ", count(*) as " & db.dbms_char_left & "count" & db.dbms_char_right & " from " & dbasql_tab.tabname_quoted & " Group by " & tlist & " Having count(*) > 1 order by " & tnum + 1 & " desc"
			If db.db2type And opt.uncommitted_read(db) Then tstr = tstr & " with UR"
			pause = True
            do_sql(tstr, "S", "", "", pause)
        Catch ex As Exception
            err_msg_simple("dbasql_new > mendup_Click: ", ex.Message)

        End Try
    End Sub

	Private Sub menedkey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menedkey.Click
        edit_file(sql_keywords_file)
	End Sub


	Private Sub menexpl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexpl.Click
        Dim pause As Boolean
        Dim inquery As String
        inquery = GetSQLText_Net(ec, get_sql_text_partial)

        pause = False
        ' Runs the editor text (all or part, per `get_sql_text_partial`) through `do_sql` in mode
        ' "X".
        do_sql(inquery, "X", "", "", pause)
    End Sub

	Private Sub menexpl2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexpl3.Click
		Dim setschema As String
		setschema = ""
        Try
            If Not check_database() Then Exit Sub

            ' For `aqt_type` "D" the current schema is cleared while the explain window opens and
            ' restored afterwards. Types "D", "O" and "3" open the visual explain window without
            ' blocking; all others use a modal dialog.
            If db.aqt_type = "D" Then
                setschema = get_schema(db)
                If setschema <> "" Then
                    Call set_schema(db, "")
                End If
            End If
            If db.aqt_type = "D" Or db.aqt_type = "O" Or db.aqt_type = "3" Then
                dbavisexplain.db = db
                dbavisexplain.Show()
            Else
                dbaexpl.db = db
                dbaexpl.ShowDialog()
            End If
            If db.aqt_type = "D" And setschema <> "" Then set_schema(db, setschema)
        Catch ex As Exception

        End Try
    End Sub
	Private Sub menfile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menfile.Click
		Dim tstr As String
        Dim pause As Boolean

        ' Export to file is skipped entirely when the `DisableExport` option is on. Otherwise the
        ' query runs in mode "FP" with the current query name and time, and the query history list
        ' is rebuilt afterwards.
        If opt.DisableExport(db) Then Exit Sub

        tstr = GetSQLText_Net(ec, get_sql_text_partial)

        pause = False
        do_sql(tstr, "FP", queryname, querytime, pause)
        build_query_hist()
	End Sub

	Private Sub unused_menformat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub


	Private Sub mengcopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Copies the current grid with the default options of `do_copy_new_xg`.
        do_copy_new_xg(current_xg, statsql, dbamdi)
    End Sub

End Class
