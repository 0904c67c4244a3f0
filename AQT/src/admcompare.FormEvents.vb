' Event handlers for a form that compares database objects, either one object against another or
' all objects of a kind in one schema against another. setvars fills the shared state from an
' admin object: the per-side arrays db, adm, creator and Tname (index 0 is the left side, 1 the
' right), schemamode and the compare options. comsel_Click opens the dbanewtab picker and writes
' the chosen names back into those arrays. The setting_up flag mutes handlers while setvars runs.
' The grid Enter handlers record selected_grid and selected_gridsel, which copy and select-all
' then act on.
Imports Xceed.Grid
Partial Class admcompare
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public WithEvents _comsel_1 As System.Windows.Forms.Button
    Public WithEvents txtfilter As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents frmschema As System.Windows.Forms.Panel
    Public WithEvents txtdbs0 As System.Windows.Forms.TextBox
    Public WithEvents cmbdbs As System.Windows.Forms.ComboBox
    Public WithEvents frmtab As System.Windows.Forms.GroupBox
    Public WithEvents lstobjparm As System.Windows.Forms.CheckedListBox
    Public WithEvents lstcomp As System.Windows.Forms.CheckedListBox
    Public WithEvents lblparm As System.Windows.Forms.Label
    Public WithEvents txtfname As System.Windows.Forms.TextBox
    Public WithEvents ss As System.Windows.Forms.TabControl
    Public WithEvents mened As System.Windows.Forms.ToolStripMenuItem
#End Region

    Private Sub comsel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _comsel_0.Click, _comsel_1.Click
        ' The button's Tag decides which side is being picked. Val("1") gives 1 (right side), and
        ' a missing or non-numeric tag gives 0 (left side).
        Dim Index As Short = CShort(Val(eventSender.tag))
        Dim pkg As String
        Dim schemaname As String
        Dim tabname As String
        Try
            pkg = ""
            schemaname = ""
            tabname = ""

            ' setvars sets this flag while it initialises, so any call made during that time,
            ' including its own direct call, returns here without opening the picker.
            If setting_up Then
                Exit Sub
            End If

            Dim t As String
            t = adm(0).CopyFrom

            If t = "" Then
                MsgBox("Error in system configuration: CopyFrom not set")
                Exit Sub
            End If

            ' Only one trailing "*" or "@" is removed, so a CopyFrom of "T*" becomes "T" before it
            ' is passed to the picker as dbanewtab_type.
            If t.EndsWith("*") Or t.EndsWith("@") Then
                t = Microsoft.VisualBasic.Left(t, Len(t) - 1)
            End If

            ' These two globals are always opposite: schema mode lets the picker return schemas
            ' only, and single mode tables only.
            dbanewtab_tabonly = Not schemamode
            dbanewtab_schemaonly = schemamode
            dbanewtab_comfrom = "S"
            dbanewtab.db = db(Index)
            dbanewtab.dbg = db(Index).db_group

            dbanewtab.title = "Select " & disp_objname
            dbanewtab.objname = objname

            If txtobj(0).Text <> "" Then
                dbanewtab.title = dbanewtab.title & " to compare to " & txtobj(0).Text & " in " & txtdbs0.Text
            End If
            dbanewtab.set_table_list(txtobj(0).Text)

            ' Only the right-hand picker may switch to a different database; the left side stays
            ' on the database given to setvars.
            If Index = 0 Then
                dbanewtab.allow_diffdb = False
            Else
                dbanewtab.allow_diffdb = True
            End If

            dbanewtab.showdblist = False
            dbanewtab.showcopy = False

            dbanewtab_type = t

            dbanewtab.ShowDialog()

            ' An empty name from the picker leaves every field and array on this side unchanged.
            If Len(dbanewtab_tabname) = 0 Then Exit Sub
            If schemamode Then
                txtschema(Index).Text = dbanewtab_tabname
                dbname = dbanewtab_dbname

                txtschema(Index).Text = get_schemaname(dbanewtab_db, dbanewtab_tabname, dbanewtab_dbname)
                ' In schema mode the picked name is a schema, so it goes into creator for this
                ' side.
                creator(Index) = dbanewtab_tabname
            Else
                creator(Index) = dbanewtab_schema
                Tname(Index) = dbanewtab_tname
                creator_id(Index) = dbanewtab_schema_id
                tname_id(Index) = dbanewtab_tabname_id
                txtobj(Index).Text = dbanewtab_tabname
                ' schemaname, pkg and tabname are passed to split_tabname, and get_schemaname then
                ' uses schemaname and tabname to fill the schema box.
                split_tabname(dbanewtab_db, dbanewtab_tabname, schemaname, pkg, True, tabname, "")
                txtschema(Index).Text = get_schemaname(dbanewtab_db, schemaname, tabname)
                dbname = dbanewtab_dbname
            End If
            ' Picking the right side also shows its database in cmbdbs and reloads the compare
            ' options for it.
            If Index = 1 Then
                cmbdbs.Text = dbanewtab_db.Name
                load_compare_options()

            End If
            SetResyncDesc()

        Catch ex As Exception
            err_msg_simple("admcompare > comsel_Click: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only if every step runs. A failed parameter load, a missing admin object or an
    ''' exception leaves the result False.
    ''' </summary>
    Function setvars(ByRef indb As AQTDatabase, ByRef actno As Short, ByRef pass_parms() As String, ByRef filter_Renamed As String, ByVal right_grid As String) As Boolean

        setvars = False
        Try

            Dim name_string As String

            setting_up = True

            ' setup grids
            setup_grid()

            old_dbg = Nothing

            db(0) = indb
            dbg(0) = db(0).db_group
            adm(0) = New admobj
            ' Loads the admin definition for action actno on the given database. If the load
            ' fails, setvars stops before any other state is set.
            If Not adm(0).get_parms(indb.db_group, indb, actno, True, False, True, True, 0, True) Then
                MsgBox("AQT admin component cannot find the definition of object ")
                GoTo err_exit
            End If

            passparm_db = indb
            passparm_dbg = adm(0).db_group

            passparm_adm = adm(0)

            adm_get_passparms(adm(0), pass_parms, right_grid)

            objname = LCase(adm(0).objname)
            disp_objname = LCase(adm(0).title)

            ' Replaces every "sql" with "SQL", ignoring case, so "sql procedure" becomes "SQL
            ' procedure".
            disp_objname = Replace(disp_objname, "sql", "SQL", 1, -1, CompareMethod.Text)

            ' If the admin object gives no name, "object" is used so that titles and labels still
            ' read sensibly.
            If objname = "" Then
                objname = LCase(adm(0).objname)
                If objname = "" Then
                    objname = "object"
                End If
            End If

            objname_plural = adm_get_object_title_plural(disp_objname)

            objname_plural = Replace(objname_plural, "sql", "SQL", 1, -1, CompareMethod.Text)

            Text = "Compare " & docase(objname_plural, 3, False)

            load_cmbdbs(cmbdbs, indb)

            action_number(0) = actno

            If Not indb Is Nothing Then
                txtdbs0.Text = indb.Name
            End If
            load_compare_options()

            ' adm(1) is only checked after load_compare_options has run. If either side has no
            ' admin object, the form closes and setvars returns False.
            If adm(0) Is Nothing Or adm(1) Is Nothing Then
                Me.Close()
                GoTo err_exit
            End If

            ' Items 1 to 3 of the admin object's default indexer give the schema, the short name
            ' and the full name of the left-hand object.
            adm(0).Schema = adm(0)(1)
            adm(0).Tname = adm(0)(2)
            adm(0).fullname = adm(0)(3)
            txtobj(0).Text = adm(0).fullname
            creator(0) = adm(0).Schema
            Tname(0) = adm(0).Tname
            txtschema(0).Text = adm(0).Schema

            name_string = filter_Renamed

            ' The placeholder text "Filter objects" counts as no filter.
            If name_string = "Filter objects" Then
                name_string = ""
            End If

            txtfilter.Text = name_string

            schemamode = False

            objcomp = New aqtobjcomp


            Dim s1 As String
            ' Stored options are loaded into objcomp first, and load_options then receives
            ' objcomp.
            s1 = Get_Setting("Options", "Objcomp", "", False, False)
            If s1 <> "" Then
                objcomp.LoadOptions(s1)
            End If
            load_options(objcomp)

            DefaultFilename = GetDefaultFilename()
            objcomp_filename = DefaultFilename

            ' With auto-save on, an existing default file is opened after the stored options, so
            ' its settings are applied last.
            chkauto.Checked = is_yes(Get_Setting("Settings", COMPAUTOSAVE, "N", False, False))
            If chkauto.Checked Then
                If fileexists(DefaultFilename, True) Then
                    OpenOptions(DefaultFilename, False)
                End If
            End If

            creator(1) = ""
            Tname(1) = ""

            ' The form always starts in single-object mode.
            optcomp_CheckedChanged(optcomp(0), New System.EventArgs)
            comsel_Click(_comsel_1, New System.EventArgs)
            ' A non-empty dbms_owner means objects are grouped by schema, and the labels then add
            ' " in schema".
            has_schema = db(0).dbms_owner <> ""


            ' For example, with "tables" and a schema, Label6 reads "to all tables in schema" and
            ' optcomp(1) reads "All tables in schema".
            Dim objtext As String
            objtext = " " & objname_plural
            If has_schema Then
                objtext = objtext & " in schema"
            End If

            Label5.Text = "Compare all " & objtext
            Label6.Text = "to all" & objtext
            optcomp(1).Text = "All" & objtext
            optcomp(0).Text = "Single " & disp_objname

            setting_up = False
            setvars = True

        Catch ex As Exception
            err_msg_simple("admcompare > setvars: ", ex.Message, "")
        End Try
        setting_up = False
        Exit Function
err_exit:
    End Function

    Private Sub comview_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles comview.Click
        edit_file(txtfname.Text)
    End Sub

    Private Sub admcompare_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        Try
            With Me
                window_setpos_simple(Me, 3, 24, "CompareObjects", False, False, 0, 0, 0, 0, False)
                initialise_form(Me, False)
            End With
            set_backcolor(Me, db(0))

            Me.ss.BackColor = Me.BackColor

            ' Whole-schema comparison can only be chosen when regtype is "X".
            optcomp(1).Enabled = regtype = "X"

            grid_setup_xg(xglegend, True, True, "simple")
            grid_setcols_xg(xglegend, "Parameter,Value1", "100,100", False, "", "", "", True, "", False, "")
            ' The later widths replace the first value of 80. Column 0 ends at 40 and column 1
            ' takes the rest: 200 - 40 = 160.
            With xglegend
                .Columns(0).Width = 80
                .Width = 200

                .Columns(0).Width = 40
                .Columns(1).Width = .Width - .Columns(0).Width


            End With

            ' Each result grid gets its own GridSelection. SelectAll looks the right one up by
            ' grid name, and copy uses the one stored by the Enter handlers.
            gridselResults = New GridSelection(False)
            gridselResults.SetGrid(xgresults)
            gridselDetail = New GridSelection(False)
            gridselDetail.SetGrid(xgdetail)
            gridselSub = New GridSelection(False)
            gridselSub.SetGrid(xgsub)

            ' One context menu is built from the mened menu and shared by all three grids.
            Call FillContextMenuFromMenu(ContextMenuStrip1, Me.mened, False)

            xgresults.ContextMenuStrip = ContextMenuStrip1
            xgdetail.ContextMenuStrip = ContextMenuStrip1
            xgsub.ContextMenuStrip = ContextMenuStrip1

        Catch ex As Exception
            err_msg_simple("admcompare > admcompare_Load: ", ex.Message, "")
        End Try

    End Sub

    Private Sub admcompare_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Try
            ' Closing is refused while a comparison is running; otherwise the options are
            ' auto-saved before the form closes.
            If doing_compare Then
                Cancel = True
            Else
                DoAutoSave()
            End If

            eventArgs.Cancel = Cancel

        Catch

        End Try
    End Sub

    Private Sub admcompare_Resize(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Resize

    End Sub


    Private Sub admcompare_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Saves the window position and drops both admin objects, then gives focus back to
            ' dbamdi; any error here is ignored.
            Call set_options(New aqtobjcomp)

            window_savepos_simple(Me, 3, 24, False, 0, 0)
            adm(0) = Nothing
            adm(1) = Nothing
            dbamdi.Activate()
        Catch

        End Try
    End Sub


    Private Sub lstcomp_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles lstcomp.SelectedIndexChanged

        Dim pi As Int32
        Try

            ' compare_objects_list is indexed from 1, so the list position is shifted by one. No
            ' selection (-1) gives 0 and the handler exits.
            pi = lstcomp.SelectedIndex + 1

            If pi < 1 Then Exit Sub
            Dim p As Int16
            Dim pname As String
            Dim adm As admobj
            Dim pr As admparm


            lstobjparm.Items.Clear()

            Dim o As compare_obj_type
            Dim title As String

            o = compare_objects_list.Item(pi)
            adm = o.obj
            title = o.title
            lblparm.Text = "Parameters for " & title

            If Not adm Is Nothing Then
                p = 0
                ' p counts every parameter, including skipped ones, so each list item keeps the
                ' parameter's real 1-based position for lstobjparm_SelectedIndexChanged. Hidden
                ' ("h") parameters and those with compare_to_parmno of 0 or less are not listed.
                For Each pr In adm.Parameters
                    p = p + 1
                    If pr.Do_Compare <> "h" And pr.compare_to_parmno > 0 Then
                        pname = pr.parmname
                        ' "c" parameters are marked with "*" and shown unchecked, because only "y"
                        ' sets the check.
                        If pr.Do_Compare = "c" Then
                            pname = pname & "*"
                        End If

                        Dim li As New ListItemObj(pname, p)
                        lstobjparm.Items.Add(li)
                        lstobjparm.SetItemChecked(lstobjparm.Items.Count - 1, pr.Do_Compare = "y")
                    End If
                Next pr


            End If

            Dim i As Int16
            ' Copies the check state of every object in lstcomp into its list entry and its admin
            ' object, not just the selected one.
            For i = 1 To lstcomp.Items.Count
                o = compare_objects_list.Item(i)
                o.Do_Compare = lstcomp.GetItemChecked(i - 1)

                adm = o.obj


                If adm IsNot Nothing Then
                    adm.compare_this = lstcomp.GetItemChecked(i - 1)

                End If

            Next

        Catch ex As Exception
            err_msg_simple("admcompare > lstcomp_SelectedIndexChanged: ", ex.Message, "")
        End Try


    End Sub

    Private Sub lstobjparm_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles lstobjparm.SelectedIndexChanged
        Try


            If lstcomp.SelectedIndex < 0 Then Exit Sub
            If lstobjparm.SelectedIndex < 0 Then Exit Sub

            ' The selected position plus one must be at most Count, the last valid key in the
            ' 1-based list.
            If lstcomp.SelectedIndex < 0 Or lstcomp.SelectedIndex >= compare_objects_list.Count Then
                Exit Sub
            End If


            Dim o As compare_obj_type
            Dim obj As admobj
            Dim p As Int16


            o = compare_objects_list.Item(lstcomp.SelectedIndex + 1)
            obj = o.obj

            Dim li As ListItemObj

            li = lstobjparm.SelectedItem
            ' Data holds the parameter position stored by lstcomp_SelectedIndexChanged, not the
            ' list position.
            p = li.Data

            If obj Is Nothing Then
                Exit Sub
            End If

            If obj.ParmOK(p) Then
                ' "c" parameters keep their setting; all other parameters become "y" or "n"
                ' according to the item's check box.
                If obj.Parameters(p).Do_Compare <> "c" Then
                    obj.Parameters(p).Do_Compare = IIf(lstobjparm.GetItemChecked(lstobjparm.SelectedIndex), "y", "n")
                End If
            End If
            Exit Sub

        Catch ex As Exception
            err_msg_simple("admcompare > lstobjparm_SelectedIndexChanged: ", ex.Message, "")
        End Try


    End Sub

    Private Sub menclose_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
        Close()
    End Sub

    Private Sub mencopy_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mencopy.Click
        DoCopy()
    End Sub

    Private Sub DoCopy()
        ' Does nothing until xgresults or xgdetail has gained focus and set selected_grid.
        If selected_grid Is Nothing Then Exit Sub
        do_copy_new_xg(selected_grid, ToolStripStatusLabel1, Me, True, selected_gridsel, False, False, True, False)
    End Sub

    Private Sub menhelp_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click
        show_help(57)
    End Sub

    Private Sub menprint_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles menprint.Click
        Grid_Print(selected_grid)
    End Sub

    Private Sub menselall_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles menselall.Click
        SelectAll()
    End Sub

    Private Sub SelectAll()


        If selected_grid Is Nothing Then Exit Sub
        Select Case selected_grid.Name
            Case "xgresults"
                gridselResults.SelectAll()
            Case "xgdetail"
                gridselDetail.SelectAll()
            Case "xgsub"
                gridselSub.SelectAll()
        End Select
    End Sub

    Private Sub optcomp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optcomp_0.CheckedChanged, _optcomp_1.CheckedChanged
        Try

            If eventSender.Checked Then
                Dim index As Short = CShort(Val(eventSender.tag))

                ' Tag 0 shows the single-object frame and tag 1 the schema frame. SetResyncDesc
                ' runs even for the radio button that was just unchecked.
                frmtab.Visible = index = 0
                frmschema.Visible = index = 1
                schemamode = index = 1 ' index of schema vs table option
                If schemamode Then
                    ' In schema mode the schema boxes and picker buttons are shown only when the
                    ' database uses schemas. Single mode always shows both buttons.
                    For i As Int16 = 0 To 1
                        txtschema(i).Visible = has_schema
                        comsel(i).Visible = has_schema
                    Next i

                Else
                    comsel(0).Visible = True
                    comsel(1).Visible = True
                End If
            End If
            SetResyncDesc()
        Catch ex As Exception
            err_msg_simple("admcompare > optcomp_CheckedChanged: ", ex.Message, "")
        End Try

    End Sub

    Private Sub sgdetail_DblClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs)

    End Sub

    Private Sub xgdetail_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles xgdetail.CurrentCellChanged
        ' Holding Shift while the current cell moves ends the selection at the new cell; otherwise
        ' a new selection starts there.
        If My.Computer.Keyboard.ShiftKeyDown Then
            gridselDetail.EndSelection()
        Else
            gridselDetail.StartSel()

        End If

    End Sub

    Private Sub xgdetail_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgdetail.MouseDoubleClick

        Try

            If xgdetail.CurrentRow Is Nothing Then Exit Sub

            Dim row As Xceed.Grid.DataRow
            row = xgdetail.CurrentRow

            ' Cells 1 and 2 of the double-clicked row are the two values compared. They open in
            ' dbadatacompval with the case setting from datacomp_options.
            dbadatacompval.unival(0).Text = row.Cells(1).Value
            dbadatacompval.unival(1).Text = row.Cells(2).Value

            dbadatacompval.compare_case = datacomp_options.matchcase
            ToolStripStatusLabel1.Text = ""
            dbadatacompval.ShowDialog()
        Catch ex As Exception
            err_msg_simple("admcompare > xgdetail_MouseDoubleClick: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Records which grid and selection helper the copy, print and select-all commands act on.
    ''' </summary>
    Private Sub xgdetail_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles xgdetail.Enter
        selected_grid = xgdetail
        selected_gridsel = gridselDetail
    End Sub

    Private Sub xgresults_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles xgresults.Enter
        selected_grid = xgresults
        selected_gridsel = gridselResults
    End Sub

    Private Sub xgresults_DataRowsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles xgresults.DataRowsChanged

    End Sub

End Class
