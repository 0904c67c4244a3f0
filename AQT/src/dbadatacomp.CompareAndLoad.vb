' Runs a two-sided data compare between a table or query on each side, lets the user pick each
' side's table, and shows results in two side-by-side grids, xg0 and xg1. comcomp_Click drives a
' run: it records lobfileseq before calling compare_data, then works out which LOB file numbers
' belong to each side and enables the script buttons only if a non-empty script was generated.
' running_compare blocks closing the form during a run. The disable_scroll flag stops the two
' column-sync handlers from calling each other. Load must run setup_grids and load_options before
' the scroll handlers are attached.
Option Strict Off
Option Explicit On
Partial Friend Class dbadatacomp
    Inherits System.Windows.Forms.Form

    'old_lobfileseq = lob file sequence at start of compare

    'lobfileseq1 = lob file sequence in tab1 (column 1) at end of compare (0 for none)

    'lobfileseq2 = lob file sequence in tab2 (column 2) at end of compare (0 for none)

    Public WithEvents _txtquery_1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Right-hand results grid; its first visible row and column are kept in step with xg0 by
    ''' handlers attached at the end of Load, and mencopy and tsmenuPrintRight act on it.
    ''' </summary>
    Private WithEvents xg1 As Xceed.Grid.GridControl
    Private WithEvents drt4 As Xceed.Grid.DataRow
    ''' <summary>
    ''' Left-hand results grid; it is the grid printed by mengprint, searched by mennonmatch, and
    ''' its first visible row and column drive xg1.
    ''' </summary>
    Private WithEvents xg0 As Xceed.Grid.GridControl
    Private WithEvents drt3 As Xceed.Grid.DataRow

    ''' <summary>
    ''' Any error jumps to oops and is reported, so steps after the failing one are skipped and the
    ''' grids may be only partly set up.
    ''' </summary>
    Private Sub setup_grids()
        On Error GoTo oops

        grid_setup_xg(xgcols(0), True, True, "simple")
        grid_setup_xg(xgcols(1), True, True, "simple")

        Dim i As Short
        For i = 0 To 1
            With xgcols(i)
                .SingleClickEdit = True
            End With
        Next i

        grid_setup_xg(xg(0), True, True, "simple")
        grid_setup_xg(xg(1), True, True, "simple")


        drt3.MinHeight = 20
        drt4.MinHeight = 20

        set_font_xg(xg(0), opt.dbadata_fontname.value, opt.dbadata_fontsize.value, True, False, opt.dbadata_fontscript.value)
        set_font_xg(xg(1), opt.dbadata_fontname.value, opt.dbadata_fontsize.value, True, False, opt.dbadata_fontscript.value)

        xgcols(0).Columns.Clear()
        xgcols(1).Columns.Clear()
        xgcols(0).DataRows.Clear()
        xgcols(1).DataRows.Clear()

        ' Both column lists get the same four headers and widths; the only difference is the
        ' second entry of the fifth argument ("t" here, "f" for xgcols(1)).
        grid_setcols_xg(xgcols(0), "Key,Compare?,Column,Type", "60,100,180,120", False, "b,b,s,s", "t,t,t,t", "f,f,t,t", True, "", False, "")
        grid_setcols_xg(xgcols(1), "Key,Compare?,Column,Type", "60,100,180,120", False, "b,b,s,s", "t,f,t,t", "f,f,t,t", True, "", False, "")

        set_font_xg(xgcols(0), opt.dbadata_fontname.value, opt.dbadata_fontsize.value, True, False, opt.dbadata_fontscript.value)
        set_font_xg(xgcols(1), opt.dbadata_fontname.value, opt.dbadata_fontsize.value, True, False, opt.dbadata_fontscript.value)

        ' Each grid gets its own GridSelection; gridsel_xg0 and gridsel_xg1 are passed to
        ' do_copy_new_xg by mencopy.
        gridsel_xgcols0 = New GridSelection(False)
        gridsel_xgcols0.SetGrid(xgcols(0))
        gridsel_xgcols0.StartSel()

        gridsel_xgcols1 = New GridSelection(False)
        gridsel_xgcols1.SetGrid(xgcols(1))
        gridsel_xgcols1.StartSel()

        gridsel_xg0 = New GridSelection(False)
        gridsel_xg0.SetGrid(xg0)
        gridsel_xg0.StartSel()

        gridsel_xg1 = New GridSelection(False)
        gridsel_xg1.SetGrid(xg1)
        gridsel_xg1.StartSel()

        xgcols(0).RowSelectorPane.Visible = True
        xgcols(1).RowSelectorPane.Visible = True

        ' Each variable gets its own TextRow, but only tr0 and tr1 (the column-list headers) get
        ' the textrow style; all four are left-aligned and inserted above any existing fixed
        ' header rows.
        Dim tr0, tr1, tr2, tr3 As New Xceed.Grid.TextRow
        grid_set_textrow_style(tr0, False)
        grid_set_textrow_style(tr1, False)

        tr0.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Left
        tr1.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Left
        tr2.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Left
        tr3.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Left

        xgcols(0).FixedHeaderRows.Insert(0, tr0)
        xgcols(1).FixedHeaderRows.Insert(0, tr1)
        xg(0).FixedHeaderRows.Insert(0, tr2)
        xg(1).FixedHeaderRows.Insert(0, tr3)


        ' The icon bitmaps are built only the first time, and each Tag holds the text shown for
        ' that result state.
        If bmcan Is Nothing Then 'load images of icons
            bmcan = New System.Drawing.Bitmap(dbamdi.imglAQT.Images("cancel"))
            bmcan.Tag = "Difference"

            bmok = New System.Drawing.Bitmap(dbamdi.imglAQT.Images("Ok"))
            bmok.Tag = "OK"

            bmtab1 = New System.Drawing.Bitmap(dbamdi.imagetab.Images("tab1"))
            bmtab1.Tag = "Not in Tab2"

            bmtab2 = New System.Drawing.Bitmap(dbamdi.imagetab.Images("tab2"))
            bmtab2.Tag = "Not in Tab1"
        End If

        Exit Sub
oops:
        err_msg_simple("setup_grids", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Shows both sides' values for the current cell in the dbadatacompval dialog. The column's Tag
    ''' holds the key that get_grid_vals uses, together with the data-row index, to fill f1 and f2.
    ''' It exits silently when no data row or column is current.
    ''' </summary>
    Private Sub viewdata(ByVal xg As Xceed.Grid.GridControl)
        Try

            Dim col1 As Xceed.Grid.Column
            Dim f1 As String
            Dim f2 As String
            Dim t1 As String

            'if we are on a data row then...
            If Not TypeOf xg.CurrentRow Is Xceed.Grid.DataRow Then Exit Sub

            f1 = ""
            f2 = ""

            If xg.CurrentColumn Is Nothing Then Exit Sub

            ' A column with no Tag was not part of the compare, so it has no paired values to
            ' show.
            If xg.CurrentColumn.Tag Is Nothing Then
                MsgBox("Column was not compared")
                Exit Sub
            End If

            t1 = xg.CurrentColumn.Tag
            col1 = xg.CurrentColumn

            Dim rownum As Integer

            rownum = xg.DataRows.IndexOf(xg.CurrentRow)

            get_grid_vals(t1, rownum, f1, f2)

            col1.Tag = t1

            dbadatacompval.setvars(f1, f2)

            ' The dialog uses the same case rule as the compare.
            dbadatacompval.compare_case = datacomp_options.matchcase

            ToolStripStatusLabel1.Text = ""

            dbadatacompval.ShowDialog()

        Catch ex As Exception
            Dim f As String
            f = "dabdatacomp > viewdata: "
            err_msg_simple(f, ex.Message, "")
        End Try
    End Sub


    Private Sub chkrep_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkrep.CheckStateChanged
        Dim tf As Boolean
        ' The report file name, its file picker and the show option are usable only while the
        ' report box is checked.
        tf = (chkrep.CheckState = System.Windows.Forms.CheckState.Checked)
        txtgenfile(1).Enabled = tf
        _comfsel_1.Enabled = tf
        chkrshow.Enabled = tf
    End Sub

    Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
        ' Only sets the shared flag; comabort is also passed to compare_data so the running
        ' compare can see it.
        abort = True
    End Sub

    Private Sub combview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles combview.Click
        edit_file(txtgenfile(1).Text)
    End Sub

    ''' <summary>
    ''' Runs one compare. The oops label is reached both after an error and by normal fall-through,
    ''' because there is no Exit Sub before it, so the clean-up below it always runs and Err.Number
    ''' tells the two paths apart.
    ''' </summary>
    Private Sub comcomp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcomp.Click
        On Error GoTo oops

        Dim error_flag As Short
        Dim s As String
        Dim gen_sql_ok As Boolean

        ' check_ok(True) validates the inputs; a failed check leaves every button as it was.
        If check_ok(True) = False Then Exit Sub

        set_options() 'options might have changed

        'reset the run-script and view-script buttons
        comview.Enabled = False
        comrunscript.Enabled = False
        comexit.Enabled = False

        ' Old LOB files are purged before the sequence is captured, so only files from this run
        ' lie above old_lobfileseq.
        purgelobs()

        old_lobfileseq = lobfileseq

        comcomp.Enabled = False
        running_compare = True
        lblmsg.Visible = True

        'remove all existing data from both results grids
        xg0.DataRows.Clear()
        xg1.DataRows.Clear()

        'hide results grids
        grid_visible(False)

        ' If tab is visualiser then set up for buttons 
        If ss.SelectedIndex = 4 Then
            show_vis_buttons(True)
        End If

        ' compare_data fills xg0 and xg1, sets error_flag and returns the status text shown later.
        s = compare_data(False, error_flag, ToolStripStatusLabel1, comabort, xg0, xg1)

        ' Example: old_lobfileseq=5. If lobfileseq ends at 7, then lobfileseq1=6 and
        ' lobfileseq2=7. If it ends at 6, then lobfileseq1=6 and lobfileseq2=0. If it is
        ' unchanged, both are 0.
        If old_lobfileseq + 1 <= lobfileseq Then
            lobfileseq1 = old_lobfileseq + 1
        Else
            lobfileseq1 = 0
        End If

        If old_lobfileseq + 2 <= lobfileseq Then
            lobfileseq2 = old_lobfileseq + 2
        Else
            lobfileseq2 = 0
        End If

        ' For any error_flag except 12 the results tab (index 4) is selected; with 12 the current
        ' tab stays.
        If error_flag <> 12 Then
            ss.SelectedIndex = 4
        End If
oops:
        If Err.Number <> 0 Then
            err_msg_simple("comcomp_Click" & Erl(), Err.Description, "")
        End If

        ' If an error happened before compare_data returned, s is still empty and the status line
        ' is cleared.
        ToolStripStatusLabel1.Text = s

        'reset the view-script and run-script buttons
        gen_sql_ok = False
        ' The view and run buttons are enabled only when SQL generation is on and the first
        ' generated file exists with a size above zero.
        If datacomp_options.gen_sql_flag <> 0 Then
            gen_sql_ok = (FileSize(datacomp_options.gen_filename(0)) > 0)
        End If

        comview.Enabled = gen_sql_ok
        comrunscript.Enabled = gen_sql_ok

        comexit.Enabled = True

        comcomp.Enabled = True
        running_compare = False
        lblmsg.Visible = False
        'make results grids visible
        grid_visible(True)
        'scroll results grids to the left
        xg0.Scroll(Xceed.Grid.ScrollDirection.Left) 'reset scroll to left
        ' Hides the visualiser buttons that were shown at the start when tab 4 was selected.
        show_vis_buttons(False)
    End Sub

    Private Sub comexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comexit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Loads the generated script into dbalog and opens it. gen_sql_flag is 1 or 2 and picks db(0)
    ''' or db(1) as the target, so gen_sql_flag=2 runs against db(1) with that database's statement
    ''' delimiter.
    ''' </summary>
    Private Sub comrunscript_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comrunscript.Click
        'run sql
        Try

            If gen_sql_flag = 0 Then Exit Sub
            If datacomp_options.gen_filename(0) = "" Then Exit Sub

            dbalog_fname = datacomp_options.gen_filename(0)

            Dim semi As String
            semi = opt.semidelim(db(gen_sql_flag - 1))

            ' These shared dbalog settings must be set before loadgrid_xg reads the file named by
            ' dbalog_fname.
            fd_start = 1
            dbalog_file = True
            dbalog_run = False

            dbalog.dbasql_called = Nothing
            dbalog.syntaxonly = False
            dbalog.smode = "S"
            dbalog.db = db(gen_sql_flag - 1)
            dbalog.loadgrid_xg(semi, False, False)
            dbalog.ShowDialog(dbamdi)

        Catch ex As Exception
            err_msg_simple("dbadatacomp > comrunscript_Click: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick the table for side index (0 or 1); 1 - index is the other side. For index
    ''' 0 the dialog title names txttable(1) and cmbdbs(1), and s is set from txttable(1).
    ''' </summary>
    Private Sub comsel_Click(ByVal index As Short)
        Try

            check_databases()

            dbanewtab_tabonly = True
            dbanewtab_schemaonly = False
            dbanewtab_comfrom = "C"

            dbanewtab.db = db(index)
            If Not db(index) Is Nothing Then
                dbanewtab.dbg = db(index).db_group
            End If
            dbanewtab.title = "Select table"

            If txttable(1 - index).Text <> "" Then
                dbanewtab.title = dbanewtab.title & " to compare to " & txttable(1 - index).Text & " in " & cmbdbs(1 - index).Text
            End If

            Dim s As String

            If index = 0 Then
                s = txttable(1).Text
            Else
                s = txttable(0).Text
            End If

            dbanewtab.set_table_list(s)


            dbanewtab.showdblist = True 'specify list of servers in fgcombo at top of screen
            ' The chosen table may come from a different database than the other side.
            dbanewtab.allow_diffdb = True 'YES, allow selections to be from diff instance
            dbanewtab.showcopy = False
            dbanewtab_type = "" 'EXCLUDE views

            dbanewtab.ShowDialog()

            ' An empty table name means the dialog was cancelled, so nothing on this side changes.
            If Len(dbanewtab_tabname) = 0 Then Exit Sub

            ' The side's database is replaced by the one chosen in the dialog, and changed_table
            ' then updates the side for the new table before check_ok re-checks the form.
            db(index) = dbanewtab_db

            cmbdbs(index).Text = db(index).Name
            txttable(index).Text = dbanewtab_tabname_quoted

            changed_table(index, True)

            check_ok(False)

        Catch ex As Exception
            err_msg_simple("dbadatacomp > comsel_Click: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the generated script with the database it will run against; with no gen_sql_flag of 1
    ''' or 2, or no file name, nothing is shown.
    ''' </summary>
    Private Sub comview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comview.Click
        Try

            Dim flag As AQTDatabase
            Dim t1 As String

            Select Case gen_sql_flag
                Case 1 : flag = db(0)
                Case 2 : flag = db(1)
                Case Else : Exit Sub
            End Select

            If datacomp_options.gen_filename(0) = "" Then Exit Sub

            t1 = read_file(datacomp_options.gen_filename(0), 0, False, True, False, True, True, "")

            msg_box(t1, Me, "Synchronization script (note: this will run against " & db(gen_sql_flag - 1).Name & ")", False, True, False, False, Nothing, True, flag, False, 0, False, False, "", False)

        Catch ex As Exception
            err_msg_simple("dbadatacomp > comview_Click: ", ex.Message, "")
        End Try
    End Sub

    Private Sub dbadatacomp_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' running_compare is true only between the start and the end of comcomp_Click.
        If running_compare Then
            MsgBox("Cannot exit while a compare is running", MsgBoxStyle.Information)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Sets up the form in order: grids first, then both sides on db1, then the preset table, then
    ''' saved options, then the scroll-sync handlers.
    ''' </summary>
    Private Sub dbadatacomp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            Dim f As System.Drawing.Color

            initialise_form(Me, False)

            window_setpos_simple(Me, 3, 25, "DataCompare", False, False, 0, 0, 0, 0, False)

            ' The row-count box is usable only when regtype is "X".
            If regtype <> "X" Then txtrows.Enabled = False

            f = opt.backcolor(db1) 'use backcolor of database
            MyBase.BackColor = f
            frame1.BackColor = f
            ss.BackColor = f

            running_compare = False

            setup_grids()


            LoadXLFileTypes()

            'setup buttons to searh differences

            ss_SelectedIndexChanged(ss, New System.EventArgs)

            db(0) = db1
            db(1) = db1

            compare_source_is_table(0) = True
            compare_source_is_table(1) = True


            Call load_cmbdbs(cmbdbs(0), db(0))
            Call load_cmbdbs(cmbdbs(1), db(1))

            build_sendto()

            ToolTip1.SetToolTip(_txtquery_1, ToolTip1.GetToolTip(txtquery(0)))

            ' A preset table name becomes the left-hand table. If it or its database differs from
            ' the saved options, the left key list, columns and sort mask and all right-side
            ' settings are cleared so they are worked out again.
            If tname1 <> "" Then
                txttable(0).Text = tname1
                If datacomp_options.table(0) <> tname1 Or datacomp_options.dbname(0) <> db(0).Name Then
                    'if source db or table has changed then changed defined primary key
                    datacomp_options.pklist(0) = "" 'must be derived again for new table
                    datacomp_options.cols(0) = ""
                    datacomp_options.table(1) = ""
                    datacomp_options.query(1) = ""
                    datacomp_options.dbname(1) = ""
                    datacomp_options.pklist(1) = ""
                    datacomp_options.comp_table(1) = True
                    datacomp_options.orderby_mask(0) = ""
                    datacomp_options.orderby_mask(1) = ""
                End If
                datacomp_options.table(0) = tname1
                datacomp_options.dbname(0) = db(0).Name
                datacomp_options.query(0) = ""
                datacomp_options.comp_table(0) = True

            End If

            ' Options are loaded after the preset adjustments, so the cleared values are what
            ' load_options sees.
            load_options(True)
            check_ok(False)

            Create_Dir_If_Doesnt_Exist(lobfiledir)

            ' The scroll handlers are attached with AddHandler here rather than with Handles, so
            ' they are active only after Load reaches this point.
            AddHandler xg0.FirstVisibleRowChanged, AddressOf xg0_FirstVisibleRowChanged
            AddHandler xg0.FirstVisibleColumnChanged, AddressOf xg0_FirstVisibleColumnChanged
            AddHandler xg1.FirstVisibleRowChanged, AddressOf xg1_FirstVisibleRowChanged
            AddHandler xg1.FirstVisibleColumnChanged, AddressOf xg1_FirstVisibleColumnChanged

        Catch ex As Exception
            err_msg_simple("dbadatacomp > dbadatacomp_Load: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Sets xg1's first visible row to the data row with the same index as xg0's. Any exception,
    ''' such as xg1 having fewer rows or the first visible row not being a DataRow, is ignored.
    ''' </summary>
    Private Sub xg0_FirstVisibleRowChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'force xg1 to scroll up/down at same time
        Try

            If xg0.DataRows.Count < 1 Then Exit Sub
            If xg1.DataRows.Count < 0 Then Exit Sub

            xg1.FirstVisibleRow = xg1.DataRows(CType(xg0.FirstVisibleRow, Xceed.Grid.DataRow).Index)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maps xg0's first visible column index minus one onto xg1; for example, xg0 column 3 scrolls
    ''' xg1 to column 2. Setting xg1's column raises xg1's handler, which returns at once because
    ''' disable_scroll is set.
    ''' </summary>
    Private Sub xg0_FirstVisibleColumnChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            If disable_scroll Then Exit Sub
            disable_scroll = True

            If Not xg0.FirstVisibleColumn Is Nothing And Not xg1.FirstVisibleColumn Is Nothing Then
                Dim c As Short
                c = xg0.FirstVisibleColumn.Index - 1
                If c >= 0 And c < xg1.Columns.Count Then
                    xg1.FirstVisibleColumn = xg1.Columns(c)
                End If
            End If
        Catch ex As Exception
            err_msg_simple("datacomp_xg0_fvcc", Err, "")
        End Try
        ' The flag is cleared outside the Try, so an error during the sync cannot leave scrolling
        ' blocked.
        disable_scroll = False
    End Sub

    ''' <summary>
    ''' Mirror of the xg0 row handler: xg0 is moved to the data row whose index matches xg1's first
    ''' visible row, and errors are ignored.
    ''' </summary>
    Private Sub xg1_FirstVisibleRowChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'force xg0 to scroll up/down at same time
        Try

            If xg0.DataRows.Count < 1 Then Exit Sub
            If xg1.DataRows.Count < 0 Then Exit Sub

            xg0.FirstVisibleRow = xg0.DataRows(CType(xg1.FirstVisibleRow, Xceed.Grid.DataRow).Index)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reverse of the xg0 mapping: xg1 column 2 scrolls xg0 to column 3. The same disable_scroll
    ''' guard stops the two handlers from calling each other.
    ''' </summary>
    Private Sub xg1_FirstVisibleColumnChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            If disable_scroll Then Exit Sub
            disable_scroll = True

            If Not xg1.FirstVisibleColumn Is Nothing And Not xg0.FirstVisibleColumn Is Nothing Then
                Dim c As Short
                c = xg1.FirstVisibleColumn.Index + 1
                If c >= 0 And c < xg0.Columns.Count Then
                    xg0.FirstVisibleColumn = xg0.Columns(c)
                End If
            End If
        Catch ex As Exception
            err_msg_simple("datacomp_xg1_fvcc", Err, "")
        End Try
        disable_scroll = False
    End Sub

    ''' <summary>
    ''' On close: LOB files are purged, options are saved, and every grid placed directly on a tab
    ''' page has its data rows cleared before the window position is saved.
    ''' </summary>
    Private Sub dbadatacomp_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            purgelobs()
            Dim page As TabPage

            set_options()

            For Each page In ss.TabPages

                For Each c As Control In page.Controls
                    If TypeOf c Is Xceed.Grid.GridControl Then
                        If Not c Is Nothing Then
                            CType(c, Xceed.Grid.GridControl).DataRows.Clear()
                        End If
                    End If
                Next

            Next 'page

            window_savepos_simple(Me, 3, 25, False, 0, 0)

        Catch ex As Exception
            err_msg_simple("dbadatacomp > dbadatacomp_FormClosed: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Copies from whichever results grid has focus, each with its own selection; if neither has
    ''' focus, nothing is copied.
    ''' </summary>
    Private Sub mencopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencopy.Click
        If xg0.Focused Then
            do_copy_new_xg(xg0, ToolStripStatusLabel1, Me, False, gridsel_xg0, False, False, True, False)
        Else
            If xg1.Focused Then
                do_copy_new_xg(xg1, ToolStripStatusLabel1, Me, False, gridsel_xg1, False, False, False, False)
            End If
        End If
    End Sub

    Private Sub mencust_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencust.Click

        dbasendto.Show(dbamdi)
        build_sendto()
    End Sub

    Private Sub mengprint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mengprint.Click
        Grid_Print(xg0)
    End Sub

    Private Sub tsmenuPrintRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuPrintRight.Click
        Grid_Print(xg1)
    End Sub

    ''' <summary>
    ''' Maps the selected tab to a help topic id; tabs not listed use a general one.
    ''' </summary>
    Private Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click
        Dim hlp As Short
        Select Case ss.SelectedIndex
            Case 1
                hlp = 1580
            Case 3
                hlp = 1582
            Case 4
                hlp = 1581
            Case Else
                hlp = 56
        End Select
        show_help(hlp)
    End Sub

    ''' <summary>
    ''' Finds the next row after the current one whose first cell Tag is not "ok". If no data row is
    ''' current, the search starts at row 0.
    ''' </summary>
    Private Sub mennonmatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mennonmatch.Click
        On Error GoTo oops
        Dim r As Integer 'row counter
        Dim nextrow As Integer 'row # after current row

        If xg0.DataRows.Count < 1 Then
            MsgBox("No data in the Results grids")
            Exit Sub
        End If

        'find out which row is current row
        If TypeOf xg0.CurrentRow Is Xceed.Grid.DataRow = False Then
            nextrow = -1
        Else
            nextrow = xg0.DataRows.IndexOf(xg0.CurrentRow)
        End If

        'go to row after current one
        nextrow = nextrow + 1

        ' If the current row is the last one, the search ends silently.
        If nextrow = xg0.DataRows.Count Then
            'already at end of grid
            Exit Sub
        End If

        For r = nextrow To xg0.DataRows.Count - 1
            'if row is not OK then make it the current row and exit
            If CType(xg0.DataRows(r).Cells(0), Xceed.Grid.GridElement).Tag <> "ok" Then
                ' nextrow rises with r on each pass, so it equals r here. Example: current row
                ' index 2; a mismatch at index 5 makes row 5 current and the status shows row 6,
                ' counting from 1.
                xg0.CurrentRow = xg0.DataRows(nextrow)
                xg0.CurrentRow.BringIntoView()
                nextrow = nextrow + 1
                ToolStripStatusLabel1.Text = "Non-matching row found at row=" & r + 1
                Exit Sub
            End If

            nextrow = nextrow + 1
        Next r

        ' When no mismatch is found, nextrow has reached DataRows.Count, and that count is the
        ' number shown.
        MsgBox("No non-matching rows were found after row " & nextrow)

        Exit Sub
oops:
        err_msg_simple("men_no_match", Err.Description, "")
    End Sub
End Class
