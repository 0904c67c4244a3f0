' These handlers run an admin-configuration form. It edits a list of actions in xgact, the detail
' grids of the selected action, and the query and DDL grids. Selecting an action row goes through
' display_action_details. That method first saves pending edits, then loads the action's
' parameters, object grids and columns. Edits across the grids set the shared somethingchanged
' flag, which is checked before switching actions or saving. The add, delete and move buttons act
' on whichever grid currentgrid holds; each grid's GotFocus handler passes itself to
' set_current_grid. The query and DDL text boxes mirror the current row of their grid in both
' directions.
Imports Xceed.Grid
Imports Xceed.Editors
Imports System.Math
Imports Syncfusion.Windows.Forms.Edit

Partial Class admconfig
    Inherits System.Windows.Forms.Form

    Public WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' While this is Nothing, the add, delete, up and down buttons exit without doing anything. Its
    ''' Name selects the branch in comadd and comdel, so renaming a grid control changes which
    ''' branch runs for it.
    ''' </summary>
    Private currentgrid As Xceed.Grid.GridControl 'active grid

    Public WithEvents txtquery As System.Windows.Forms.TextBox
    Public WithEvents txtsquery As System.Windows.Forms.TextBox
    Public WithEvents txtddl As System.Windows.Forms.TextBox

    Public WithEvents mencopy As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Replaces the current action's parameter list with the parameters of another entry, then
    ''' reloads the parameter grid, object grids and columns and marks the form changed. An action
    ''' must already be selected, meaning actionid is nonzero.
    ''' </summary>
    Private Sub mencopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencopy.Click
        'copy an action
        On Error GoTo errhandler

        Dim fromid As Short
        Dim toact As admactionobj, fromact As admactionobj

        If actionid = 0 Then
            MsgBox("Create a new entry first")
            Exit Sub
        End If

        ' Val returns 0 for non-numeric or cancelled input, and that fails the range check below;
        ' "3abc" gives 3. A value above the Short range raises an overflow, which goes to
        ' errhandler.
        fromid = Val(InputBox("Enter entry-id to copy from"))
        ' Only ids from 1 to the number of loaded actions pass; with 12 actions, 13 is rejected.
        If fromid < 1 Or fromid > dbg.actions.admactions.Count Then
            MsgBox("Invalid entry id")
            Exit Sub
        End If

        'copy action parms
        toact = sysadmin.adm_get_action(dbg, actionid)
        fromact = sysadmin.adm_get_action(dbg, fromid)
        ' If either lookup returns Nothing, the copy ends silently with nothing changed.
        If toact Is Nothing Or fromact Is Nothing Then Exit Sub
        ' The target list is emptied first so the copy replaces it rather than appending; each
        ' element is converted to a String as it is added.
        toact.ActionParms.Clear()
        For Each o As Object In fromact.ActionParms
            Dim s As String = o
            toact.ActionParms.Add(s)
        Next

        Dim adm As New admobj
        Dim success As Boolean

        ' Object definitions are fetched for the target actionid, not the source, so only
        ' parameters are copied from the other entry.
        success = adm.get_parms(dbg, db, actionid, False, True, True, True, 0, True)
        If success = False Then
            MsgBox("AQT admin component cannot find the definition of object ")
            Exit Sub
        End If

        Call load_parms(toact)
        ' isobj is True only when objtype is exactly "obj"; an empty object name is passed here,
        ' unlike display_action_details, which passes the row's name.
        Dim isobj As Boolean = objtype = "obj"
        Call load_parm_grids(adm, isobj, "")
        Call load_cols(adm)

        Call something_changed()

        Exit Sub
errhandler:
        Call err_msg_simple("mencopy", Err.Description, "")
    End Sub

    Private Sub menexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves in a fixed order: pending action edits first, then the query and DDL grids, then both
    ''' admin files from the in-memory actions. After that, filechanged is cleared and the caption
    ''' refreshed.
    ''' </summary>
    Private Sub mengen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mengen.Click
        'save everything to admin file
        On Error GoTo errhandler
        If somethingchanged = True Then Call save_changes(actionid)
        Call save_query_changes()
        Call save_ddl_changes()
        Call sysadmin.write_admin_info(dbg.actions, db.adm_inifile, False, True, True)
        ' Same data, written to the user-level file with the second flag True; this matches
        ' menreload, which loads that file with True as user level extensions.
        Call sysadmin.write_admin_info(dbg.actions, db.adm_inifile_usr, True, True, True)
        filechanged = False
        Call do_caption()

        Exit Sub
errhandler:
        Call err_msg_simple("mengen", Err.Description, "")
    End Sub

    Private Sub menreload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menreload.Click
        Try
            ' If a row was current, clearing it raises CurrentRowChanged, so
            ' display_action_details saves any pending edits before the in-memory data is
            ' replaced.
            xgact.CurrentRow = Nothing
            Call sysadmin.load_admin_info(db.db_group, db.adm_inifile, db, False)
            ' The user file is loaded after the main file, and init then rebuilds the form from
            ' both.
            Call sysadmin.load_admin_info(db.db_group, db.adm_inifile_usr, db, True) 'user level extensions
            Call init()
        Catch ex As Exception
            Call err_msg_simple("admconfig > menreload_Click: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Writes only the main admin data, with the user flag False, to a chosen file. filechanged is
    ''' not reset here, and any error ends the sub without a message.
    ''' </summary>
    Private Sub mensaveas_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensaveas.Click
        On Error GoTo errhandler
        Dim myfile As String
        If somethingchanged = True Then Call save_changes(actionid) 'clear pending changes
        myfile = db.adm_inifile
        With dlgSave
            .Filter = "All Files (*.*)|*.*|Config Files (*.cfg)|*.cfg"
            .FileName = myfile
            .FilterIndex = 2
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        End With
        myfile = dlgSave.FileName
        ' Asks before replacing an existing file; Cancel leaves everything unwritten.
        If fileexists(myfile, True) = True Then
            If MsgBox("Overwrite contents of " & myfile & "?", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
        End If

        Call save_query_changes()
        Call save_ddl_changes()
        Call sysadmin.write_admin_info(dbg.actions, myfile, False, True, True)

        Exit Sub
errhandler:
    End Sub


    ''' <summary>
    ''' Rebuilds xgparm with one row per parameter, in list order, putting the value in the first
    ''' column. A Nothing action leaves the grid as it was.
    ''' </summary>
    Private Sub load_parms(ByRef admact As admactionobj)
        'sub to load parms table 
        Dim s As String

        Try
            If admact Is Nothing Then Exit Sub
            xgparm.DataRows.Clear()
            For Each e As Object In admact.ActionParms
                s = e
                Dim xr As Xceed.Grid.DataRow = xgparm.DataRows.AddNew
                xr.Cells(0).Value = s
                xr = Nothing
            Next

        Catch ex As Exception
            Call err_msg_simple("admconfig > load_parms: ", ex.Message, "")
        End Try
    End Sub

    Private Sub sgcols_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'dont need to do anything here
    End Sub

    ''' <summary>
    ''' Hands the text to the shared txtdetail, shows dbatxtdetail modally, then reads txtdetail
    ''' back. Assigning Text raises TextChanged, which copies the result into the DDL grid. Errors
    ''' are ignored and the text is left unchanged.
    ''' </summary>
    Private Sub txtddl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtddl.DoubleClick
        Try
            txtdetail = txtddl.Text
            dbatxtdetail.ShowDialog()
            txtddl.Text = txtdetail
        Catch ex As Exception
            'do nothing on error
        End Try
    End Sub

    ''' <summary>
    ''' Stores the text in the DDL row's second column with every CRLF removed. This reverses
    ''' xgddl_CurrentRowChanged, which puts a CRLF before each "[": "a[b][c]" is shown as "a",
    ''' "[b]", "[c]" on three lines and stored back as "a[b][c]". Any line break the user types is
    ''' also stripped.
    ''' </summary>
    Private Sub txtddl_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtddl.TextChanged
        Try
            Dim dr As Xceed.Grid.DataRow = xgddl.CurrentRow
            If dr Is Nothing = False Then
                dr.Cells(1).Value = Replace(txtddl.Text, vbCrLf, "")
            End If
        Catch ex As Exception
            Call err_msg_simple("admconfig > txtddl_TextChanged: ", ex.Message, "")
        End Try
    End Sub

    Private Sub txtquery_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtquery.DoubleClick
        Try
            txtdetail = txtquery.Text
            dbatxtdetail.ShowDialog()
            txtquery.Text = txtdetail
        Catch ex As Exception
            'do nothing on error
        End Try
    End Sub

    ''' <summary>
    ''' Unlike DDL, query text is stored verbatim in the third column, line breaks included.
    ''' </summary>
    Private Sub txtquery_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtquery.TextChanged
        Try
            Dim dr As Xceed.Grid.DataRow = xgquery.CurrentRow
            If dr Is Nothing = False Then
                dr.Cells(2).Value = txtquery.Text
            End If
        Catch ex As Exception
            Call err_msg_simple("admconfig > txtquery_TextChanged: ", ex.Message, "")
        End Try
    End Sub

    Private Sub xgact_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgact.CurrentRowChanged
        Try
            Call display_action_details(xgact.CurrentRow)
        Catch ex As Exception
            Call err_msg_simple("admconfig > xgact_CurrentRowChanged: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Switches the form to the action attached to a row's Tag. While loading_act is True nothing
    ''' happens. A row without a Tag clears the detail grids.
    ''' </summary>
    Private Sub display_action_details(ByVal dr As Xceed.Grid.DataRow)
        'display details of an action
        On Error GoTo errhandler
        Dim adm As admobj
        Dim oname As String, admact As admactionobj, success As Boolean

        If loading_act = True Then Exit Sub

        ' Must run before actionid is reassigned below, so pending edits are saved to the action
        ' that was shown until now.
        If somethingchanged = True Then Call save_changes(actionid)
        If dr Is Nothing Then Exit Sub
        If dr.Tag Is Nothing Then
            Call clear_grids()
            Exit Sub
        End If

        admact = dr.Tag
        actionid = admact.actionno
        oname = dr.Cells(3).Value  'object nane


        statmsg.Items(0).Text = "Entry id: " & CStr(admact.actionno)

        'first load paramters
        Call load_parms(admact)

        'now load control tables, if object etc.
        adm = New admobj
        ' On failure only a message is shown; the grids are still loaded from whatever adm holds.
        success = adm.get_parms(dbg, db, admact.actionno, False, True, True, True, 0, True)
        If success = False Then
            MsgBox("AQT admin component cannot find the definition of object ")
        End If
        Dim isobj As Boolean = objtype = "obj"
        Call load_parm_grids(adm, isobj, oname)
        Call load_cols(adm)
        ' Reset last, so the newly shown action starts unchanged whatever the loading did to the
        ' flag.
        somethingchanged = False
        Call do_caption()
        Exit Sub
errhandler:
        Call err_msg_simple("display_action", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Copies the edited row back into its action object. Cell 0 goes through
    ''' set_admin_action_objtype; cells 1 to 4 hold menu group, title, action type and ShowIf; cell
    ''' 6 holds the image name, trimmed; cell 7 holds user_entry. Cell 5, the action number set by
    ''' comadd, is not copied back.
    ''' </summary>
    Private Sub xgact_drt_EditEnded(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgact_drt.EditEnded
        On Error GoTo errhandler
        Dim dr As Xceed.Grid.DataRow = sender, admact As admactionobj

        If dr Is Nothing Then Exit Sub
        If dr.Tag Is Nothing Then Exit Sub
        admact = dr.Tag
        If admact Is Nothing Then Exit Sub

        Call sysadmin.set_admin_action_objtype(db.db_group.actions, admact, dr.Cells(0).Value)
        admact.menu_group = dr.Cells(1).Value
        admact.title = dr.Cells(2).Value
        admact.actiontype = dr.Cells(3).Value
        admact.ShowIf = dr.Cells(4).Value
        admact.image = Trim(dr.Cells(6).Value)
        admact.user_entry = dr.Cells(7).Value

        ' Only a non-empty image name causes the image to be set on cell 6.
        If admact.image = "" = False Then
            Call grid_set_image_imglAQT(dr.Cells(6), admact.image, Nothing)
        End If

        Call something_changed()
        Exit Sub

errhandler:
        Call err_msg_simple("act_edit", Err.Description, "")
    End Sub
    Private Sub xgact_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgact.GotFocus
        Try
            Call set_current_grid(xgact, "Actions")
        Catch ex As Exception
            Call err_msg_simple("admconfig > xgact_GotFocus: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current row of the active grid. For xgact the matching action object is also
    ''' removed from dbg.actions.admactions. Only the five other grids listed below allow deletion;
    ''' for xginfo, xgsql, xgsect, xgsub, xgrel and xgsquery the button does nothing.
    ''' </summary>
    Private Sub comdel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comdel.Click
        If currentgrid Is Nothing = True Then Exit Sub
        Dim admact As admactionobj
        Dim dr As Xceed.Grid.DataRow

        Try
            dr = currentgrid.CurrentRow
            If dr Is Nothing = True Then Exit Sub
            Select Case currentgrid.Name
                Case "xgact"
                    If dr.Tag Is Nothing = True Then Exit Sub
                    admact = dr.Tag()
                    If admact Is Nothing Then Exit Sub
                    'delete from array
                    For i = 1 To dbg.actions.admactions.Count
                        Dim no As admactionobj
                        no = dbg.actions.admactions(i)
                        If admact.Equals(no) Then
                            dbg.actions.admactions.Remove(i)
                            Exit For
                        End If
                    Next
                    dr.Remove()
                    Call something_changed()
                Case "xgquery", "xgddl", "xgmon", "xgparm", "xgcols"
                    dr.Remove()
                    Call something_changed()
            End Select
        Catch ex As Exception
            Call err_msg_simple("admconfig > comdel_Click: ", ex.Message, "")
            Exit Sub
        End Try

    End Sub

    Private Sub xginfo_drt_EditEnded(ByVal sender As Object, ByVal e As System.EventArgs) Handles xginfo_drt.EditEnded
        something_changed()
    End Sub

    Private Sub xgquery_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgquery.CurrentRowChanged
        Dim dr As Xceed.Grid.DataRow
        Try
            dr = xgquery.CurrentRow
            If dr Is Nothing = False Then txtquery.Text = dr.Cells(2).Value
        Catch ex As Exception
            Call err_msg_simple("admconfig > xgquery_CurrentRowChanged: ", ex.Message, "")
        End Try
    End Sub

    Private Sub xgquery_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgquery.GotFocus
        Call set_current_grid(xgquery, "Queries")
    End Sub

    Private Sub comadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comadd.Click
        ' Every failing statement is skipped and the next one runs, so a partial row can still be
        ' added.
        On Error Resume Next

        Dim admact As admactionobj
        Dim dr As Xceed.Grid.DataRow = Nothing
        Dim prevdr As Xceed.Grid.DataRow
        Dim qno As Integer
        Dim rowno As Integer

        If currentgrid Is Nothing = True Then Exit Sub

        Select Case currentgrid.Name
            ' A new action gets the next action number, joins the collection and becomes the
            ' current actionid. Its row gets the number in cell 5, False for user entry, and the
            ' object in Tag. The detail grids are cleared because the new action has none.
            Case "xgact" 'create new admin action
                admact = New admactionobj
                admact.actionno = adm_get_new_action_no(dbg)
                dbg.actions.admactions.Add(admact)
                actionid = admact.actionno 'set current act.id to new id
                dr = xgact.DataRows.AddNew
                With dr
                    .Cells(5).Value = CInt(admact.actionno)
                    .Cells(7).Value = False
                    .Tag = admact
                    .EndEdit()
                End With
                'clear objects
                Call clear_grids()
            Case "xgquery"
                ' The new query number is the highest numeric value in column 0 plus one; Val
                ' turns non-numeric text into 0. Rows "1", "3", "2" give "4", and an empty grid
                ' gives "1".
                qno = 0
                For Each dr In xgquery.DataRows
                    rowno = CInt(Val(dr.Cells(0).Value))
                    If rowno > qno Then qno = rowno
                Next
                dr = xgquery.DataRows.AddNew
                With dr
                    .Cells(0).Value = (qno + 1).ToString
                    .Cells(1).Value = False
                    .Cells(2).Value = ""
                    .EndEdit()
                End With
            ' Same numbering as queries, with an empty DDL text.
            Case "xgddl"
                qno = 0
                For Each dr In xgddl.DataRows
                    rowno = CInt(Val(dr.Cells(0).Value))
                    If rowno > qno Then qno = rowno
                Next
                dr = xgddl.DataRows.AddNew
                With dr
                    .Cells(0).Value = (qno + 1).ToString
                    .Cells(1).Value = ""
                    .EndEdit()
                End With
            ' No row is added for xgsquery; dr is still Nothing, so the selection is left alone.
            Case "xgsquery"
            Case Else
                dr = currentgrid.DataRows.AddNew
                dr.EndEdit()
        End Select

        ' The new row becomes current and is scrolled into view. This raises the grid's
        ' CurrentRowChanged handler, which for xgact displays the new action.
        If dr Is Nothing = False Then
            currentgrid.CurrentRow = dr
            dr.BringIntoView()
        End If

        Exit Sub
errhandler:
        Call err_msg_simple("comadd", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Empties the detail grids of an action; xgact, xgquery, xgddl and xgsquery are left
    ''' untouched. An exception on one Clear skips the grids after it.
    ''' </summary>
    Private Sub clear_grids()
        Try
            xginfo.DataRows.Clear()

            xgcols.DataRows.Clear()
            xgsql.DataRows.Clear()
            xgqueries.DataRows.Clear()
            xgsect.DataRows.Clear()
            xgsub.DataRows.Clear()
            xgrel.DataRows.Clear()
            xgparm.DataRows.Clear()
            xgmon.DataRows.Clear()
        Catch ex As Exception
            Call err_msg_simple("admconfig > clear_grids: ", ex.Message, "")
        End Try
    End Sub

    Private Sub xgsquery_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgsquery.CurrentRowChanged
        Dim dr As Xceed.Grid.DataRow
        Try
            dr = xgsquery.CurrentRow
            If dr Is Nothing = False Then txtsquery.Text = dr.Cells(1).Value
        Catch ex As Exception
            Call err_msg_simple("admconfig > xgsquery_CurrentRowChanged: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' A CRLF is inserted before each "[" so each bracketed part shows on its own line;
    ''' txtddl_TextChanged removes them again when storing.
    ''' </summary>
    Private Sub xgddl_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgddl.CurrentRowChanged
        Dim dr As Xceed.Grid.DataRow
        Try
            dr = xgddl.CurrentRow
            If dr Is Nothing = False Then txtddl.Text = Replace(dr.Cells(1).Value, "[", vbCrLf & "[")
        Catch ex As Exception
            Call err_msg_simple("admconfig > xgddl_CurrentRowChanged: ", ex.Message, "")
        End Try
    End Sub

    Private Sub xgddl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgddl.GotFocus
        Call set_current_grid(xgddl, "DDL")
    End Sub

    ''' <summary>
    ''' Same effect as something_changed, written inline.
    ''' </summary>
    Private Sub xgmon_drt_EditEnded(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgmon_drt.EditEnded
        Try
            If somethingchanged = False Then
                somethingchanged = True
                Call do_caption()
            End If
        Catch ex As Exception
            Call err_msg_simple("admconfig > xgmon_drt_EditEnded: ", ex.Message, "")
        End Try
    End Sub

    Private Sub xginfo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles xginfo.GotFocus
        Call set_current_grid(xginfo, "Info")
    End Sub

    Private Sub xgparm_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgparm.GotFocus
        Call set_current_grid(xgparm, "Parms")
    End Sub

    Private Sub xgsquery_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgsquery.GotFocus
        Call set_current_grid(xgsquery, "SysQueries")
    End Sub

    Private Sub xgmon_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgmon.GotFocus
        Call set_current_grid(xgmon, "Monitor")
    End Sub

    Private Sub xgcols_drt_EditEnded(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgcols_drt.EditEnded
        something_changed()
    End Sub

    Private Sub comup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comup.Click
        'move a row up in the current tab (same as alt+key shortcut)
        Try
            If currentgrid Is Nothing Then Exit Sub
            ' True moves the current row up; comdown passes False. The form is marked changed
            ' whether or not a row actually moved.
            Call xg_moveupdown(currentgrid, True)
            Call something_changed()
        Catch ex As Exception
            Call err_msg_simple("admconfig > comup_Click: ", ex.Message, "")
        End Try

    End Sub

    Private Sub xgqueries_drt_EndingEdit(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles xgqueries_drt.EndingEdit
        Call something_changed()
    End Sub

    Private Sub xgqueries_CurrentColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgqueries.CurrentColumnChanged
        Try
            If xgqueries.CurrentColumn Is Nothing Then Exit Sub
            ' Column 5 of xgqueries, like column 5 of xgsub, shows the ShowIf help message.
            If xgqueries.CurrentColumn.Index = 5 Then
                Call showif_message()
            End If
        Catch ex As Exception
            Call err_msg_simple("admconfig > xgqueries_CurrentColumnChanged: ", ex.Message, "")
        End Try

    End Sub

    Private Sub xgcols_CurrentColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgcols.CurrentColumnChanged
        If xgcols.CurrentColumn Is Nothing Then Exit Sub
        ' Column 13 of xgcols and column 2 of xgsub show the modes text; in xgcols any other
        ' column clears the status bar.
        If xgcols.CurrentColumn.Index = 13 Then
            Call showmodes()
        Else
            statmsg.Items(0).Text = ""
        End If
    End Sub

    Private Sub xgsub_CurrentColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgsub.CurrentColumnChanged
        If xgsub.CurrentColumn Is Nothing Then Exit Sub
        If xgsub.CurrentColumn.Index = 2 Then
            Call showmodes()
        End If
        If xgsub.CurrentColumn.Index = 5 Then
            Call showif_message()
        End If

    End Sub

    Private Sub xgcols_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgcols.GotFocus
        ' Reports the same "Parms" label as xgparm.
        Call set_current_grid(xgcols, "Parms")
    End Sub


    Private Sub xgrel_DataRowsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgrel.DataRowsChanged
        something_changed()
    End Sub

    Private Sub xgrel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgrel.GotFocus
        Call set_current_grid(xgrel, "Rels")
    End Sub

    Private Sub xgsect_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgsect.GotFocus
        Call set_current_grid(xgsect, "Sections")
    End Sub

    Private Sub xgsql_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgsql.GotFocus
        Call set_current_grid(xgsql, "SQL")
    End Sub

    Private Sub xgsub_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgsub.GotFocus
        Call set_current_grid(xgsub, "SubObjects")
    End Sub

    Private Sub comdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comdown.Click
        'move cell down in currently active grid (same as alt+Key shortcut)
        If currentgrid Is Nothing Then Exit Sub
        Call xg_moveupdown(currentgrid, False)
        Call something_changed()
    End Sub

    ''' <summary>
    ''' Sets the flag and refreshes the caption only on the first change, so later edits do not
    ''' redraw the caption again.
    ''' </summary>
    Private Sub something_changed()
        If somethingchanged = False Then
            somethingchanged = True
            Call do_caption()
        End If
    End Sub

    Private Sub xgsql_drt_EditEnded(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgsql_drt.EditEnded
        Call something_changed()
    End Sub


    ''' <summary>
    ''' These three EndingEdit handlers set the flag directly, without refreshing the caption.
    ''' </summary>
    Private Sub xgsub_drt_EndingEdit(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles xgsub_drt.EndingEdit
        somethingchanged = True
    End Sub
    Private Sub xgsect_drt_EndingEdit(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles xgsect_drt.EndingEdit
        somethingchanged = True
    End Sub
    Private Sub xgrel_drt_EndingEdit(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles xgrel_drt.EndingEdit
        somethingchanged = True
    End Sub

End Class
