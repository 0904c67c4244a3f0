' A file open/save dialog that lists one directory's subdirectories and matching files in an Xceed
' grid, previews the chosen file, and reports the result back through shared variables such as
' dbasave_fname, dbasave_ok, dbasave_runfromfile and dbasave_multfiles. The caller sets smode ("S"
' save, "R" retrieve, "F" results) and flags such as allow_multiselect and show_chart_files before
' showing it, and Load reads dbasave_fname to find the starting name and directory. Every
' navigation path (double-click, directory box, up button, toolbar, pattern box) goes through
' getFiles, which rebuilds the rows and remembers the last directory and pattern in gotdir and
' gotext. ShowHideFiles then applies the text filter, the hide-directories option and the
' recent-files option by changing row visibility. Row selection and typing both put the full path
' into txtfname.Tag, which the OK, run, rename, delete, edit and favourites actions read.
Option Strict Off
Option Explicit On
Imports Xceed.Grid
Friend Class dbasave
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toolbar item list returned by get_toolbar_info and passed to setup_toolbar_ts, starting from
    ''' default_toollist.
    ''' </summary>
    Private toollist As String 'tool bar definitions
    ''' <summary>
    ''' Comma-separated toolbar item names built in Load; the "homeS" item is included only when a
    ''' shared query directory is configured.
    ''' </summary>
    Private default_toollist As String
    Private toolbar_id As String
    ''' <summary>
    ''' While True, xg_CurrentRowChanged returns at once without touching the file name or the
    ''' buttons.
    ''' </summary>
    Private doing_filter As Boolean
    ''' <summary>
    ''' Directory (always ending in a backslash) and pattern of the last listing; getFiles skips a
    ''' reload when both match and ref is False.
    ''' </summary>
    Private gotdir As String
    Private gotext As String
    Private gotshowdir As Boolean
    ''' <summary>
    ''' Last value passed to EnableFileMenuItems, which does nothing when asked for the same state
    ''' again; Load sets it True so the first call with False really disables the buttons.
    ''' </summary>
    Private oldmenuenab As Boolean
    ''' <summary>
    ''' The "..." row that points at the parent directory; Nothing when the listed directory is a
    ''' root, and it is skipped by the current-row handler.
    ''' </summary>
    Private dirup_row As DataRow
    ''' <summary>
    ''' Which selection colour scheme is applied; SetSelectionColours returns early when it is asked
    ''' for the current one.
    ''' </summary>
    Private highlighted As Boolean
    Private norefresh As Boolean
    ''' <summary>
    ''' "S" saves, "R" retrieves, "F" saves query results; it picks the title, which controls are
    ''' shown, whether OK saves or retrieves, and whether typed names are cleared on navigation.
    ''' </summary>
    Public smode As String
    Private fnamef As String
    ''' <summary>
    ''' True during Load so getFiles and the pattern box do not list files while controls are still
    ''' being filled; it also stops getFiles showing its abort message box.
    ''' </summary>
    Private loadingform As Boolean
    ''' <summary>
    ''' Guard that lets code set chkro without chkro_CheckStateChanged changing the file's read-only
    ''' attribute on disk.
    ''' </summary>
    Private setting_chkwrite As Boolean
    ''' <summary>
    ''' Turns on MultiExtended selection in setup_grid and makes OK and the run button gather every
    ''' selected file through set_mult_files.
    ''' </summary>
    Public allow_multiselect As Boolean

    'set if called from dbawin and density, centre, alias and remarks to be saved for a table
    Public db As AQTDatabase
    Public dbname As String

    ''' <summary>
    ''' When True, Load adds the *.xcf and *.grd patterns; FormClosed resets it so the next opening
    ''' starts without them.
    ''' </summary>
    Public show_chart_files As Boolean
    Public retrieved_text As String
    Public retrieve_status As Boolean

    ''' <summary>
    ''' Directory being shown; getFiles stores it with a trailing backslash, but toolbar and
    ''' up-button code may assign it without one, so joins below test for the backslash.
    ''' </summary>
    Private fdir As String
    ''' <summary>
    ''' Full path of the current row when it is a directory, otherwise ""; rename and delete act on
    ''' the directory whenever this is set.
    ''' </summary>
    Private selected_dirname As String
    ''' <summary>
    ''' Sort column index and direction, read from settings in Load, applied by setup_grid and
    ''' written back in FormClosed.
    ''' </summary>
    Private sortcol As Short
    Private sortorder As SortDirection

    ''' <summary>
    ''' Only retrieve mode clears the name on navigation; in save mode a typed name is kept so it
    ''' can be saved into the newly chosen directory.
    ''' </summary>
    Private Sub clearfile()
        If smode = "R" Then
            txtfname.Text = "" 'changing to a new directory
            txtfname.Tag = ""
        End If
    End Sub

    Private Sub do_sort_unused(ByRef sortcol As Short)

    End Sub

    ''' <summary>
    ''' Empty input clears the preview and caption; otherwise the preview is loaded and chkro is set
    ''' from the file's read-only attribute under the setting_chkwrite guard.
    ''' </summary>
    Private Sub filename_change(ByRef filename_full As String)
        Try
            If filename_full = "" Then
                Label1.Text = ""
                txtview.Text = ""
                Exit Sub
            End If
            preview_file(filename_full)
            ' Without this guard, setting CheckState below would fire chkro_CheckStateChanged and
            ' flip the attribute on disk.
            setting_chkwrite = True
            chkro.CheckState = IIf(FileReadOnly(filename_full), CheckState.Checked, CheckState.Unchecked)
            chkro.Enabled = True
            setting_chkwrite = False
        Catch ex As Exception
            err_msg_simple("dbasave > filename_change - ", ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Fills txtview with text returned by read_file and sets the caption; any error lands in
    ''' cannot_read, which puts the error description in the preview box instead.
    ''' </summary>
    Private Sub preview_file(ByVal filename_full As String)
        Dim file_text As String
        Dim filename_short As String

        On Error GoTo cannot_read
        ' With subdirectory search the full path is shown, since the same name can occur in
        ' several folders.
        If chksub.Checked Then
            filename_short = filename_full
        Else
            filename_short = file_fname(filename_full)
        End If
        Label1.Text = "Sample of file " & filename_short
        If Not fileexists(filename_full, True) Then
            txtview.Text = ""
            Label1.Text = Label1.Text & " (does not exist)"
            Exit Sub
        End If
        file_text = read_file(filename_full, 20000, False, True, False, True, False, "")
        txtview.Text = file_text
        Exit Sub
cannot_read:
        txtview.Text = "Unable to access file " & filename_full & vbNewLine & Err.Description
    End Sub

    ''' <summary>
    ''' Builds dbasave_multfiles as each selected file's full path followed by a null character,
    ''' skipping directory rows; for selected rows C:\q\a.sql, a directory and C:\q\b.sql the count
    ''' is 2 and the string holds the two paths each ending in Chr(0).
    ''' </summary>
    Private Sub set_mult_files()
        dbasave_multfiles = ""
        dbasave_numfiles = 0
        For Each dr As DataRow In xg.SelectedRows
            If dr.Tag <> "d" Then
                dbasave_numfiles = dbasave_numfiles + 1
                dbasave_multfiles = dbasave_multfiles & dr.Cells(0).Tag & vbNullChar
            End If

        Next


    End Sub

    ''' <summary>
    ''' "F" mode also names fdir, and any other smode leaves the caption unchanged.
    ''' </summary>
    Private Sub set_title(fdir As String)
        If smode = "S" Then
            Me.Text = "Save Query in " & fdir
        ElseIf smode = "R" Then
            Me.Text = "Retrieve Query from " & fdir
        ElseIf smode = "F" Then
            Me.Text = "Save SQL Query Results from " & fdir
        End If
    End Sub

    ''' <summary>
    ''' Toggles the read-only attribute of the path in txtfname.Tag, then re-reads the attribute so
    ''' the box shows what is really on disk.
    ''' </summary>
    Private Sub chkro_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkro.CheckStateChanged
        If setting_chkwrite Then Exit Sub
        SetFileReadOnly(CStr(txtfname.Tag), Not FileReadOnly(CStr(txtfname.Tag)))
        chkro.CheckState = IIf(FileReadOnly(CStr(txtfname.Tag)), CheckState.Checked, CheckState.Unchecked)
    End Sub

    ''' <summary>
    ''' savepatt keeps the pattern for the next opening of the form; while Load is running only the
    ''' stored value changes and no listing is made.
    ''' </summary>
    Private Sub cmbpatt_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbpatt.TextChanged
        savepatt = cmbpatt.Text
        clearfile()
        If Not loadingform Then
            ' ref is False, so typing that leaves the pattern unchanged does not reload;
            ' ClearFilter empties the text filter for the new listing.
            getFiles(fdir, False, True, , True)
        End If
    End Sub

    Private Sub cmbpatt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbpatt.SelectedIndexChanged
        savepatt = cmbpatt.Text
        getFiles(fdir, False, True, , True)
    End Sub

    Private Sub comcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Run-from-file button: the result is the full path from txtfname.Tag, not the shortened text
    ''' shown in the box.
    ''' </summary>
    Private Sub comdirect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdirect.Click
        Dim fnamef As String

        On Error GoTo ehand
        fnamef = txtfname.Text
        ' Only regtype values "R" and "X" may use this button; others see the unreg message and
        ' nothing is returned.
        If regtype <> "R" And regtype <> "X" Then
            MsgBox(unreg)
            Exit Sub
        End If
        If Len(fnamef) = 0 Then
            MsgBox("Enter a file name")
            Exit Sub
        End If
        dbasave_fname = CStr(txtfname.Tag)
        ' Must run before the form closes so dbasave_multfiles holds the selection while the rows
        ' still exist.
        If allow_multiselect Then set_mult_files()
        dbasave_ok = True
        Dim fdir As String = file_dir(dbasave_fname)
        set_save_history(fdir, dbasave_fname)
        dbasave_runfromfile = True
        Me.Close()
        retrieved_text = "<file>" & dbasave_fname & " <startline>1"
        retrieve_status = True

        Exit Sub
ehand:
        err_msg_simple("comdirect_Click", Err.Description, "")
    End Sub

    Private Sub comhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhelp.Click
        show_help(8)
    End Sub

    ''' <summary>
    ''' Checks a name was given and that the shown directory exists, sets dbasave_ok and the full
    ''' path, then hands over to the save or retrieve path; comsave_Click may set dbasave_ok back to
    ''' False.
    ''' </summary>
    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        Dim fnamef As String
        fnamef = txtfname.Text
        If Len(fnamef) = 0 Then
            MsgBox("Enter a file name")
            Exit Sub
        End If
        ' This checks fdir, the listed directory, while the chosen path in txtfname.Tag can lie in
        ' a subdirectory when subdirectory search is on.
        If Not My.Computer.FileSystem.DirectoryExists(fdir) Then
            MsgBox("Invalid Directory: " & fdir)
            dbasave_ok = False
            Exit Sub
        End If

        dbasave_ok = True
        dbasave_fname = CStr(txtfname.Tag)
        If smode = "S" Then
            comsave_Click(dbasave_fname)
        Else
            comret_Click()
        End If

    End Sub

    ''' <summary>
    ''' Retrieve path: collects a multiple selection when allowed, stores the full path, adds its
    ''' directory to the history and closes; an error only resets the cursor.
    ''' </summary>
    Private Sub comret_Click()

        On Error GoTo ehand2
        If allow_multiselect Then set_mult_files()
        dbasave_fname = CStr(txtfname.Tag)
        Dim fdir As String = file_dir(dbasave_fname)
        set_save_history(fdir, dbasave_fname)
        Me.Close()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub
ehand2:
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Save path: no file is written here; the form checks registration, adds the directory to the
    ''' history and closes, leaving dbasave_fname for the caller.
    ''' </summary>
    Private Sub comsave_Click(ByVal fname_full As String)
        Dim retn As String

        retn = ""
        ' An unregistered regtype clears dbasave_ok so the caller does not treat the close as a
        ' save.
        If regtype <> "R" And regtype <> "X" Then
            MsgBox(unreg2)
            dbasave_ok = False
            Exit Sub
        End If
        Dim fdir As String = file_dir(fname_full)
        set_save_history(fdir, fname_full)
        Me.Close()

    End Sub

    Private Sub drvfile_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Private Sub getFiles_old(ByRef f As String, Optional ByRef ref As Boolean = False, Optional ByRef settext As Boolean = True, Optional ByVal search_text As String = "")

    End Sub

    ''' <summary>
    ''' Rebuilds the grid for dirname: an optional parent row, one row per subdirectory, then one
    ''' row per file matching the pattern. ref forces a reload of the same directory, settext
    ''' controls whether txtdirname is updated outside save mode, search_text keeps only files
    ''' containing that text, and ClearFilter empties the text filter.
    ''' </summary>
    Private Sub getFiles(ByRef dirname As String, Optional ByRef ref As Boolean = False, Optional ByRef settext As Boolean = True, Optional ByVal search_text As String = "", Optional ByVal ClearFilter As Boolean = False)
        Dim countdir As Integer
        Dim patt As String
        Dim item_img As String
        Dim modtime As DateTime
        Dim errcount As Short
        Dim fileext As String
        Dim filename As String
        Dim timestart As Single
        Dim timeend As Single
        Dim newdir As System.IO.DirectoryInfo
        Dim newdirdir As System.IO.DirectoryInfo
        Dim iconForFile As System.Drawing.Icon
        Dim ext As String = "unknown"
        errcount = 0
        Dim hide_dir As Boolean
        Dim bmap As Bitmap = Nothing

        ' Empty names and calls made during Load do nothing; Load relies on this and makes its
        ' real listing after loadingform is cleared.
        If dirname = "" Then Exit Sub
        If loadingform Then Exit Sub
        Try
            ' hide_dir is True when chkdir is unchecked, and directory rows take it as their
            ' Visible value, so they show while the box is unchecked.
            hide_dir = Not chkdir.Checked
            Dim numrows As Integer = 0

            patt = cmbpatt.Text
            fdir = dirname
            ' Normalising the trailing backslash makes "C:\q" and "C:\q\" compare equal for the
            ' gotdir check.
            If Not fdir.EndsWith("\") Then fdir = fdir & "\"
            ' File buttons stay off until a file row is chosen again.
            EnableFileMenuItems(False)
            If gotdir = fdir And patt = gotext And Not ref Then
                Exit Sub
            End If
            ' Rows are cleared before the existence check, so a missing directory leaves an empty
            ' grid with the old title and status.
            xg.DataRows.Clear()
            newdir = New System.IO.DirectoryInfo(fdir)
            If Not newdir.Exists Then
                Exit Sub
            End If
            If search_text <> "" Then
                statmsg.Text = "Searching"
            Else
                statmsg.Text = "Fetching"
            End If
            statmsg.Text = statmsg.Text & " files - please wait"
            ' Lets the status text paint before a slow directory scan.
            DoEvents()
            gotdir = fdir
            gotext = patt
            gotshowdir = hide_dir
            set_title(fdir)
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            If ClearFilter Then txtfilter.Text = ""
            timestart = DateAndTime.Timer
            filename = ""
            ' The image list is rebuilt on each listing with fixed keys, plus the "unknown" key
            ' used for files without an extension.
            image1.Images.Clear()
            image1.Images.Add("closed", dbamdi.imagetab.Images("closed"))
            image1.Images.Add("sql", dbamdi.imagetab.Images("squery"))
            image1.Images.Add("xcf", dbamdi.imagetab.Images("xcf"))
            image1.Images.Add("ddl", dbamdi.imglAQT.Images("ddl"))
            image1.Images.Add("grd", dbamdi.imagetab.Images("grd"))
            image1.Images.Add(ext, dbamdi.imagetab.Images(ext))

            ' Parent is Nothing at a drive root, so no "..." row is added there.
            If newdir.Parent Is Nothing Then
                dirup_row = Nothing
            Else
                dirup_row = xg.DataRows.AddNew() 'directory of parent
                With dirup_row
                    grid_set_image(.Cells(0), "closed", bmap)
                    .Cells(0).Value = "     ..."
                    .Cells(0).Tag = newdir.Parent.FullName
                    .Cells(1).Value = Nothing
                    .Cells(2).Value = Nothing
                    ' Tag "d" marks directory rows; every handler below tells directories from
                    ' files by this tag.
                    .Tag = "d"
                    .Visible = hide_dir
                    .EndEdit()
                End With
            End If
            For Each newdirdir In newdir.GetDirectories()
                countdir = countdir + 1
                modtime = newdirdir.LastWriteTime
                With xg.DataRows.AddNew()
                    .Cells(0).Value = newdirdir.Name
                    CType(.Cells(0), DataCell).Tag = newdirdir.FullName
                    grid_set_image(.Cells(0), "closed", bmap)
                    .Cells(0).Value = "     " & newdirdir.Name
                    .Cells(1).Value = Nothing
                    ' The modified time is kept only in the Tag, leaving the cell blank;
                    ' FileCountsMessage counts directories and ShowHideFiles applies the recent
                    ' filter by this Tag, which the "..." row never gets.
                    CType(.Cells(1), DataCell).Tag = newdirdir.LastWriteTime
                    .Cells(2).Value = Nothing
                    .Cells(3).Value = Nothing
                    .Tag = "d"
                    .Visible = hide_dir
                    .EndEdit()
                End With
            Next
            ' The counter is reset so that it now numbers files for the icon keys below.
            countdir = 0

            ' Subdirectory search lists files from the whole tree and shows the Directory column
            ' so their folders can be told apart.
            Dim searchopt As System.IO.SearchOption = If(chksub.Checked, System.IO.SearchOption.AllDirectories, System.IO.SearchOption.TopDirectoryOnly)
            xg.Columns(3).Visible = chksub.Checked
            For Each newfile As System.IO.FileInfo In newdir.GetFiles(patt, searchopt)
                Try
                    fileext = newfile.Extension
                    If fileext.StartsWith(".") Then fileext = Mid(fileext, 2)
                    ' Files with extension "sys" are neither listed nor counted.
                    If fileext = "sys" Then GoTo skip_a_file
                    countdir = countdir + 1
                    If fileext = "exe" Then
                        ' Each exe gets its own key because each carries its own icon; if the
                        ' third file counted is tool.exe its key is "icon3", while other
                        ' extensions share one image per extension.
                        item_img = "icon" & CStr(countdir)
                    Else
                        item_img = fileext
                        If fileext = "" Then item_img = ext
                    End If
                    ' The associated icon is fetched from disk only the first time an extension is
                    ' seen, and always for exe files.
                    If image1.Images(item_img) Is Nothing Or fileext = "exe" Then
                        'Fetch the icon from the source file and save it in the image list object
                        iconForFile = System.Drawing.Icon.ExtractAssociatedIcon(newfile.FullName)
                        If Not iconForFile Is Nothing Then image1.Images.Add(item_img, iconForFile)
                    End If
                    modtime = newfile.LastWriteTime
                    ' FileContainsText returns True when a file cannot be read, so such files stay
                    ' listed during a content search.
                    If search_text <> "" AndAlso Not FileContainsText(newfile.FullName, search_text) Then
                        GoTo skip_a_file
                    End If

                    With xg.DataRows.AddNew()
                        ' The leading spaces keep the name clear of the icon drawn at the left of
                        ' the cell.
                        .Cells(0).Value = "    " & newfile.Name
                        CType(.Cells(0), DataCell).Tag = newfile.FullName
                        CType(.Cells(0), DataCell).BackgroundImage = image1.Images(item_img)
                        CType(.Cells(0), DataCell).BackgroundImageAlignment = ContentAlignment.MiddleLeft
                        .Cells(1).Value = modtime
                        CType(.Cells(1), DataCell).Tag = modtime
                        ' Stored as a Decimal so the Size column sorts numerically and takes the
                        ' number format from setup_grid.
                        .Cells(2).Value = CDec(newfile.Length)
                        .Cells(3).Value = newfile.DirectoryName
                        .EndEdit()
                    End With
                    numrows = numrows + 1

skip_a_file:
                Catch ex As Exception
                    ' Per-file errors are skipped up to ten; the eleventh aborts the rest of the
                    ' listing and keeps the rows added so far.
                    errcount = errcount + 1
                    If errcount > 10 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        If Not loadingform Then MsgBox("Error processing directory; display aborted. " & ex.Message)
                        Exit Sub
                    End If

                End Try
            Next

            timeend = DateAndTime.Timer - timestart
            ' Save mode always shows the listed directory in txtdirname; other modes update it
            ' only when settext is True.
            If smode <> "S" Then
                If settext Then txtdirname.Text = fdir
            Else
                txtdirname.Text = fdir
            End If
            If dbug Then
                mod_trace("getfiles", dirname, xg.DataRows.Count.ToString, CStr(timeend), "", "", "", "", "")
            End If
            doing_filter = True
            doing_filter = False
            ' In save mode no row is made current, so a typed name is not overwritten by
            ' xg_CurrentRowChanged; other modes make the first visible row current.
            xg.CurrentRow = Nothing
            FileCountsMessage()
            If smode <> "S" Then grid_set_first_visible_row_current(xg)

        Catch ex As Exception

            ' Errors outside the per-file loop, such as a directory that cannot be enumerated, are
            ' shown on the status line.
            statmsg.Text = "Error: " & ex.Message
            Exit Try

        End Try
        Exit Sub
    End Sub

    Private Sub dbasave_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        txtfname.Focus()

    End Sub

    ''' <summary>
    ''' Stores the splitter position as a percentage, the column widths and the sort settings; any
    ''' error is ignored so closing never fails.
    ''' </summary>
    Private Sub dbasave_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Dim pcwidth As Short
        Dim res As String

        Try

            show_chart_files = False
            If SplitContainer1.Width > 0 Then
                ' Example: splitter at 560 in an 800-wide container gives 70; a result below 20 or
                ' above 90 is replaced by 70.
                pcwidth = (SplitContainer1.SplitterDistance * 100) / SplitContainer1.Width
            Else
                pcwidth = 0
            End If
            If pcwidth < 20 Or pcwidth > 90 Then pcwidth = 70
            window_savepos_simple(Me, 3, 38, False, pcwidth, 0)

            res = ""
            For Each cl As Column In xg.Columns
                ' Widths are saved comma-separated in column order, which setup_grid reads back by
                ' position.
                res = ModString.concat(res, cl.Width.ToString, ",")
            Next cl
            Save_Setting("Screen Positions V9", "OpenSaveColWidths", res, False, False, False)

            If xg.SortedColumns.Count > 0 Then
                sortcol = xg.SortedColumns.Item(0).Index
                sortorder = xg.SortedColumns.Item(0).SortDirection
            Else
                sortcol = 0
                sortorder = SortDirection.Ascending
            End If
            Save_Setting("Settings", "OpenSortCol", sortcol.ToString, False, False, False)
            ' The direction is stored as "+" for ascending and "-" for descending, matching what
            ' Load reads.
            Save_Setting("Settings", "OpenSortOrder", IIf(sortorder = SortDirection.Ascending, "+", "-"), False, False, False)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Order matters: the starting name and directory come from dbasave_fname, loadingform blocks
    ''' listings while controls are filled, saved sort settings are read before setup_grid applies
    ''' them, and the real listing is made only after loadingform is cleared.
    ''' </summary>
    Private Sub dbasave_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim pcwidth As Integer
        On Error GoTo ehand
        Dim fname As String = ""
        fdir = ""
        Dim rt As String
        initialise_form(Me, False)
        split_filename(dbasave_fname, fname, fdir)
        loadingform = True

        tsSave.ImageList = dbamdi.imglAQT
        init_ts(tsSave)

        rt = "" : If Not opt.SharedQueryDirectory.IsBlank Then rt = "homeS,"
        default_toollist = "dirnew,home," & rt & "homeset,refresh,,editfile,rename,cancel,fav"
        toolbar_id = "save"
        show_toolbar()

        Dim prop1 As Integer
        window_setpos_simple(Me, 3, 38, "OpenSave", False, False, prop1, 0, 0, 0, False)
        ' prop1 is the saved splitter percentage; values outside 20 to 90 become 50, so in an
        ' 800-wide container 50 puts the splitter at 400.
        If prop1 <> 0 Then
            If prop1 < 20 Or prop1 > 90 Then
                prop1 = 50
            End If
            pcwidth = (SplitContainer1.Width * prop1) / 100
            SplitContainer1.SplitterDistance = pcwidth
        End If

        ' Without a directory in dbasave_fname the configured home query directory is used.
        If fdir = "" Then fdir = opt.querydir.value
        oldmenuenab = True
        If fname = "" Then EnableFileMenuItems(False)
        txtfname.Text = fname
        norefresh = False
        gotdir = "" : gotext = ""
        ' Result fields are reset so a cancelled dialog reports nothing from a previous use.
        dbasave_ok = False
        dbasave_runfromfile = False
        retrieve_status = False
        retrieved_text = ""
        chkdir.Checked = False
        txtfilter.Text = ""
        chkrecent.Checked = False
        tsSave.Items("fav").Text = "Add to Favorites"
        tsSave.Items("fav").ToolTipText = tsSave.Items("fav").Text
        tsSave.Items("editfile").Text = "Edit File"
        tsSave.Items("rename").Text = "Rename File"
        tsSave.Items("rename").ToolTipText = tsSave.Items("rename").Text
        tsSave.Items("cancel").Text = "Delete File"
        SetViewButtons(True)
        dbasave_numfiles = 0 : dbasave_multfiles = ""
        If allow_multiselect Then lblmsg.Text = "Note: you can select multiple files (use Ctrl or Shift)"
        txtdirname.Visible = True
        If dbasave_fname <> "" Then
            set_list_value(file_dir(dbasave_fname), savedirs, 10)
        End If
        sortcol = Get_Setting("Settings", "OpenSortCol", "0", False, False)
        sortorder = IIf(Get_Setting("Settings", "OpenSortOrder", "+", False, False) = "+", SortDirection.Ascending, SortDirection.Descending)
        ' Ensures the directory list has at least the home directory, since savedirs(1) is read
        ' below.
        If savedirs.Count = 0 Then savedirs.Add(opt.querydir.value)
        txtdirname.Items.Clear()
        For Each strvar As String In savedirs
            txtdirname.Items.Add(strvar)
        Next
        cmbpatt.Items.Clear()
        cmbpatt.Items.Add("*.sql")
        cmbpatt.Items.Add("*.txt")
        cmbpatt.Items.Add("*.ddl")
        ' The *.qry pattern is offered only when retrieving.
        If smode = "R" Then
            cmbpatt.Items.Add("*.qry")
        End If
        If show_chart_files Then cmbpatt.Items.Add("*.xcf") : cmbpatt.Items.Add("*.grd")
        cmbpatt.Items.Add("*.*")
        ' Setting cmbpatt.Text fires cmbpatt_TextChanged, which only stores the pattern while
        ' loadingform is True.
        If Len(savepatt) > 0 Then
            cmbpatt.Text = savepatt
        Else
            cmbpatt.Text = "*.sql"
        End If

        setup_grid()
        ' This call returns at once because loadingform is still True; the listing is made after
        ' loadingform is cleared below.
        getFiles(fdir, False, True, , True)
        Me.AcceptButton = comok
        ' A name whose extension matches the pattern is shown without it, so "a.sql" with "*.sql"
        ' shows "a" and txtfname_TextChanged adds the extension back.
        If file_ext(fname) = file_ext(cmbpatt.Text) Then
            txtfname.Text = file_name(fname)
        Else
            txtfname.Text = fname
        End If
        ' Overwrites the path built by txtfname_TextChanged so the incoming full name is kept as
        ' given.
        txtfname.Tag = dbasave_fname
        If savedirs.Count > 0 Then
            If smode = "S" Then
                lblsave.Text = savedirs(1)
            Else
                txtdirname.Text = savedirs(1)
            End If
        End If
        set_title(fdir)

        If smode = "S" Then
            lbltit.Text = "Save in:"
            comdirect.Visible = False
            lblsave.Text = savesql
            SplitContainer2.Panel1Collapsed = False
            txtfname.Enabled = True

        ElseIf smode = "R" Then
            lbltit.Text = "Look in:"
            txtfname.Enabled = False
            comdirect.Visible = True
            SplitContainer2.Panel1Collapsed = True
            txtview.Height = xg.Height - 5

        ElseIf smode = "F" Then
            lblsave.Text = savesql
        End If

        ' Cleared before the listing so getFiles runs; the directory listed is the first saved
        ' directory.
        loadingform = False
        If savedirs.Count > 0 Then
            getFiles(CStr(savedirs(1)), False, True, , True)
        End If
        If smode = "S" Then txtfname.Focus()

        Exit Sub
' Clears loadingform on error too, otherwise every later listing would be blocked.
ehand:
        err_msg_simple("dbasave_load", Err.Description, "")
        loadingform = False
    End Sub

    Private Sub show_toolbar()
        Try
            ' Toolbar errors are ignored so the dialog still opens without its toolbar.
            toollist = get_toolbar_info(toolbar_id, default_toollist, 1, 1)
            setup_toolbar_ts(tsSave, toolbar_id, toollist, 1)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub unused_lstfiles_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs)
    End Sub

    Private Sub unused_lstfiles_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Builds the full path from fdir; a directory clears and disables the read-only box, while a
    ''' file name is shown without its extension when it matches the pattern.
    ''' </summary>
    Private Sub unused_lstfiles_ItemClick(ByVal Item As System.Windows.Forms.ListViewItem)
        Dim filenm As String

        On Error GoTo ecouldnt

        If Strings.Right(fdir, 1) = "\" Then
            filenm = fdir & Item.Text
        Else
            filenm = fdir & "\" & Item.Text
        End If

        If (GetAttr(filenm) And FileAttribute.Directory) Then
            'directory
            chkro.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkro.Enabled = False
        Else
            filenm = Item.Text
            If file_ext(Item.Text) = file_ext(cmbpatt.Text) Then
                txtfname.Text = file_name(Item.Text)
            Else
                txtfname.Text = Item.Text
            End If

        End If
        Exit Sub
ecouldnt:

    End Sub

    ''' <summary>
    ''' Reacts only once the text ends with a backslash and names an existing directory, so partial
    ''' typing does not start a listing; GetAttr raising on a missing path is caught by ehand.
    ''' </summary>
    Private Sub txtdirname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtdirname.TextChanged
        On Error GoTo ehand
        If Strings.Right(txtdirname.Text, 1) = "\" Then
            If (GetAttr(txtdirname.Text) And FileAttribute.Directory) = FileAttribute.Directory Then
                getFiles(txtdirname.Text, False)
                ' Re-runs the name handler so txtfname.Tag points into the newly listed directory.
                txtfname_TextChanged(Nothing, Nothing)
            End If
        End If
        Exit Sub
ehand:

    End Sub

    ''' <summary>
    ''' Choosing a blank entry restores the current directory; otherwise the listing runs with
    ''' settext False so the chosen text is not rewritten.
    ''' </summary>
    Private Sub txtdirname_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtdirname.SelectedIndexChanged
        If txtdirname.Text = "" Then
            txtdirname.Text = fdir
        Else
            getFiles(txtdirname.Text, False, False)
        End If

    End Sub

    ''' <summary>
    ''' Lists whatever was typed when the box loses focus, then reapplies the filters to the new
    ''' rows.
    ''' </summary>
    Private Sub txtdirname_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtdirname.Leave
        getFiles(txtdirname.Text, False, True)
        ShowHideFiles()
    End Sub

    Private Sub txtfname_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtfname.KeyUp
    End Sub

    Private Sub unused_lstfiles_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Dispatches a toolbar item by name; each branch works on fdir or on the full path in
    ''' txtfname.Tag.
    ''' </summary>
    Private Sub item_clicked(ByVal s As String)
        Dim ind_slash As Short
        Dim newdirfull As String
        Dim newdir As String = ""
        Dim numObj As Integer = 0

        On Error GoTo ehand
        Select Case s
            Case "help"
                show_help(8)
            Case "dirup"
                ' Example: fdir "C:\q\sub\" drops its last character, the last backslash is found
                ' at position 5, and fdir becomes "C:\q", which getFiles then lists as "C:\q\".
                ind_slash = InStrRev(Strings.Left(fdir, Len(fdir) - 1), "\")
                If ind_slash > 0 Then
                    fdir = Strings.Left(fdir, ind_slash - 1)
                End If
                clearfile()
                getFiles(fdir, False, True)
            Case "refresh"
                getFiles(fdir, True, True)
                ShowHideFiles()
            Case "rename"
                rename_files()
            Case "dirnew"
                ' Switches the error handler so a failed creation reports the directory name.
                On Error GoTo hand_mkdir
                If Not CanChangeQuery(fdir, "createdir", True) Then Exit Sub
                newdir = InputBox("Enter directory name", "Create new directory within " & fdir)
                If Len(newdir) > 0 Then
                    If Strings.Right(fdir, 1) = "\" Then
                        newdirfull = fdir & newdir
                    Else
                        newdirfull = fdir & "\" & newdir
                    End If
                    My.Computer.FileSystem.CreateDirectory(newdirfull)
                    ' The new directory is listed at once so the user is placed inside it.
                    getFiles(newdirfull, False, True, , True)
                End If
            Case "home"
                fdir = opt.querydir.value
                norefresh = True
                clearfile()
                getFiles(fdir, False)
                norefresh = False
            Case "homeS"
                fdir = opt.SharedQueryDirectory.value
                norefresh = True
                clearfile()
                getFiles(fdir, False, True)
                norefresh = False
            Case "homeset"
                ' The trailing backslash is removed before comparing and saving; the home
                ' directory may not be set to the shared directory.
                newdirfull = remove_last_char(fdir, "\")
                If newdirfull = opt.SharedQueryDirectory.value And newdirfull <> "" Then
                    MsgBox("Cannot set Home directory to Shared directory")
                    Exit Sub
                End If
                opt.querydir.value = remove_last_char(fdir, "\")
                Save_Setting("Options", "QueryDir", opt.querydir.value, False, False, False)
                MsgBox("Home Directory now set to " & opt.querydir.value)
            Case "editfile"
                If regtype <> "R" And regtype <> "X" Then
                    MsgBox(unreg)
                    Exit Sub
                End If
                ' Registration, a file name and permission from CanChangeQuery are all needed
                ' before the configured editor is started with the full path as its argument.
                If Len(txtfname.Text) = 0 Then Exit Sub

                If Not CanChangeQuery(CStr(txtfname.Tag), "edit", True) Then Exit Sub
                If fileexists(opt.EditorProgram.value, True) Then
                    Dim psy As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo
                    Dim filename_to_edit As String = CStr(txtfname.Tag)
                    psy.FileName = opt.EditorProgram.value
                    psy.Arguments = filename_to_edit
                    psy.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
                    Dim prx As System.Diagnostics.Process = System.Diagnostics.Process.Start(psy)
                Else
                    MsgBox("Editor program " & opt.EditorProgram.value & " not found. Set this in Options")
                End If
            Case "cancel"
                delete_files()
            Case "fav"
                ' The favourites dialog gets the full path and the current database;
                ' EnableFileMenuItems keeps this button off when db is Nothing.
                If Len(txtfname.Text) = 0 Then
                    MsgBox("Select a file first")
                    Exit Sub
                End If
                dbafavadd.db = db
                dbafavadd.dbname = db.logon_database
                dbafavadd.objname = CStr(txtfname.Tag)
                dbafavadd.objtype = "query"
                dbafavadd.cannot_change_query = True
                dbafavadd.ShowDialog()
        End Select

        Exit Sub
' General errors show the message for the error number; creation errors go to hand_mkdir instead.
ehand:
        MsgBox("Error during processing " & vbNewLine & ErrorToString(Err.Number))
        Exit Sub
hand_mkdir:
        MsgBox("Error creating directory " & newdirfull & vbNewLine & ErrorToString(Err.Number))
    End Sub

    Private Sub tsSave_ItemClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsSave.ItemClicked
        item_clicked(e.ClickedItem.Name)
    End Sub

    Private Sub btnsearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnsearch.Click
        getFiles(fdir, True, True, txtsearch.Text, True)
    End Sub


    ''' <summary>
    ''' Reads the whole file and matches without regard to case; a read error returns True so the
    ''' file stays in the list rather than vanishing.
    ''' </summary>
    Private Function FileContainsText(ByVal fname As String, txt As String) As Boolean
        Dim str As String

        Try
            str = read_file(fname, 0, False, True, False, True, True, "")
            Return InStr(str, txt, CompareMethod.Text) > 0
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' The same state twice does nothing; file buttons need both a file name and permission from
    ''' CanChangeQuery for fdir, while creating a directory needs only permission.
    ''' </summary>
    Public Sub EnableFileMenuItems(ByVal enab As Boolean)
        If enab = oldmenuenab Then Exit Sub
        oldmenuenab = enab
        Dim CanEdit As Boolean = CanChangeQuery(fdir)
        butt_setenabled(tsSave, "fav", enab And Not db Is Nothing)
        butt_setenabled(tsSave, "editfile", enab And CanEdit)
        butt_setenabled(tsSave, "rename", enab And CanEdit)
        butt_setenabled(tsSave, "cancel", enab And CanEdit)
        butt_setenabled(tsSave, "dirnew", CanEdit)
    End Sub

    ''' <summary>
    ''' Used on row change: rename and delete stay enabled for directories and their captions
    ''' switch, for example to "Delete Directory", while edit and favourites need a file row.
    ''' </summary>
    Public Sub SetFileMenuItems(ByVal IsFile As Boolean)
        Dim CanEdit As Boolean
        Dim desc As String
        CanEdit = CanChangeQuery(fdir)
        butt_setenabled(tsSave, "fav", IsFile And Not db Is Nothing)
        butt_setenabled(tsSave, "editfile", IsFile And CanEdit)
        butt_setenabled(tsSave, "rename", CanEdit)
        butt_setenabled(tsSave, "cancel", CanEdit)
        butt_setenabled(tsSave, "dirnew", CanEdit)
        desc = If(IsFile, "File", "Directory")
        butt_settext(tsSave, "rename", "Rename " & desc)
        butt_settext(tsSave, "cancel", "Delete " & desc)
    End Sub

    ''' <summary>
    ''' Builds the full path from the typed name: when the pattern is not "*.*" and the name lacks a
    ''' three-letter extension, the pattern's extension is added, and names without a drive are
    ''' joined to fdir.
    ''' </summary>
    Private Sub txtfname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfname.TextChanged
        EnableFileMenuItems(txtfname.Text <> "")
        Dim txt As String = Trim(txtfname.Text)
        Dim ext As String
        Dim mask As String
        Dim fullpath As String = txt
        If Len(txt) > 0 Then
            mask = Mid(cmbpatt.Text, 3)
            ' Example: fdir "C:\q\", pattern "*.sql" and typed "report" give mask "sql" and path
            ' "C:\q\report.sql"; "report." also becomes "report.sql", "a.txt" stays as typed, and
            ' "D:\x.sql" is used unchanged.
            If Mid(txt, 2, 1) <> ":" Then
                If mask <> "*" Then
                    ext = file_ext(txt)
                    If ext.Length <> 3 Then
                        If txt.EndsWith(".") Then
                            txt = txt & mask
                        Else
                            txt = txt & "." & mask
                        End If
                    End If
                End If
                If fdir.EndsWith("\") Then
                    fullpath = fdir & txt
                Else
                    fullpath = fdir & "\" & txt
                End If
            End If
        End If

        filename_change(fullpath)
        ' The Tag holds the full path that OK, run, edit, delete and favourites use, while the
        ' text box may show a shortened name.
        txtfname.Tag = fullpath
        statmsg.Text = fullpath

    End Sub

    Private Sub SetViewButtons(ByVal listviewchecked As Boolean)

    End Sub

    Private Sub lbltit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbltit.Click

    End Sub

    ''' <summary>
    ''' Each filter option change reapplies visibility to the rows already loaded instead of reading
    ''' the directory again.
    ''' </summary>
    Private Sub txtfilter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfilter.TextChanged
        ShowHideFiles()
    End Sub

    Private Sub chkdir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdir.CheckedChanged
        ShowHideFiles()
    End Sub


    ''' <summary>
    ''' Fills the name from the current row; the "..." row and changes during filtering are ignored,
    ''' and directory rows disable the read-only box and set selected_dirname.
    ''' </summary>
    Private Sub xg_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentRowChanged
        Dim dr As DataRow
        Dim dbfile As String
        Dim newfilepart As String
        Dim ext As String

        On Error GoTo ehand
        If doing_filter Then Exit Sub
        dr = xg.CurrentRow
        If dr Is Nothing Then Exit Sub
        If Object.Equals(dr, dirup_row) Then Exit Sub
        SetFileMenuItems(dr.Tag <> "d")
        If dr.Tag = "d" Then
            chkro.Checked = False
            chkro.Enabled = False
            selected_dirname = CStr(CType(dr.Cells(0), DataCell).Tag)
        Else
            selected_dirname = ""
            dbfile = CStr(CType(dr.Cells(0), DataCell).Tag)
            newfilepart = file_fname(dbfile)
            If chksub.Checked Then
                ' With subdirectory search the full path is shown; its drive letter makes
                ' txtfname_TextChanged use it unchanged.
                txtfname.Text = dbfile
            Else
                ext = file_ext(newfilepart).ToLower
                ' Example: "C:\q\a.sql" with pattern "*.sql" shows "a", while the same file under
                ' "*.*" shows "a.sql".
                If ext = file_ext(cmbpatt.Text).ToLower And cmbpatt.Text <> "*.*" Then
                    txtfname.Text = file_name(newfilepart)
                Else
                    txtfname.Text = newfilepart
                End If
            End If
            ' Set after the text so the row's real path replaces the fdir-based path built by
            ' txtfname_TextChanged, which matters for files found in subdirectories.
            txtfname.Tag = dbfile
        End If
ehand:

    End Sub

    ''' <summary>
    ''' Double-clicking a directory row lists it; a file row acts like the OK button.
    ''' </summary>
    Private Sub xg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xg.MouseDoubleClick
        Try
            Dim dr As DataRow = xg.CurrentRow
            If dr Is Nothing Then Exit Sub
            dr = xg.CurrentRow
            If dr Is Nothing Then Exit Sub
            If dr.Tag = "d" Then
                fdir = CStr(CType(dr.Cells(0), DataCell).Tag)
                If smode = "R" Then clearfile()
                getFiles(fdir, False, True)
                ShowHideFiles()

            Else
                comok_Click(Nothing, Nothing)

            End If

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Counts selected file rows: several show a count and switch to the yellow selection colours,
    ''' one shows its full path.
    ''' </summary>
    Private Sub xg_SelectedRowsChanged(sender As Object, e As System.EventArgs) Handles xg.SelectedRowsChanged
        Dim num_files As Integer
        Dim dr As DataRow = Nothing
        Dim fmsg As String
        Dim s As String = ""

        num_files = 0
        fmsg = ""
        For Each dre As DataRow In xg.SelectedRows
            If dre.Tag <> "d" Then
                dr = dre
                num_files = num_files + 1

            End If
        Next
        If num_files > 1 Then
            s = "s"
            statmsg.Text = format_word("file", num_files, False) & " selected"
        ElseIf num_files = 1 And Not dr Is Nothing Then
            statmsg.Text = CType(dr.Cells(0), DataCell).Tag
        End If
        SetSelectionColours(num_files > 1)
    End Sub

    Private Sub chkrecent_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkrecent.CheckedChanged
        ShowHideFiles()
    End Sub

    ''' <summary>
    ''' Counts only visible rows; directories count only when they carry a modified time in the Tag,
    ''' which leaves out the "..." row.
    ''' </summary>
    Private Sub FileCountsMessage()
        Dim num_files, num_dirs As Integer
        For Each dr As DataRow In xg.DataRows
            If dr.Visible Then
                If dr.Tag = "d" Then
                    If CType(dr.Cells(1), DataCell).Tag IsNot Nothing Then num_dirs += 1
                Else
                    num_files += 1
                End If
            End If
        Next
        statmsg.Text = format_word("file", num_files, False) & IIf(num_dirs > 0, " and " & format_word("directory", num_dirs, False), "") & " displayed"
    End Sub

    ''' <summary>
    ''' A cancelled dialog or the same directory causes no reload.
    ''' </summary>
    Private Sub btndir_Click(sender As System.Object, e As System.EventArgs) Handles btndir.Click
        Dim sto As String

        sto = get_directory("Select Directory", fdir, True)
        If sto = "" Or sto = fdir Then Exit Sub

        clearfile()
        getFiles(sto)
    End Sub

    ''' <summary>
    ''' Sets up four columns (Name, Modified, Size, Directory), applies the saved sort, then
    ''' restores saved widths.
    ''' </summary>
    Public Sub setup_grid()
        Dim dtformat As New System.Globalization.DateTimeFormatInfo
        Dim s As String
        Dim w As Collection
        Dim widthnum As Integer
        Dim col As Integer
        Try
            grid_setup_xg(xg, True, True, "DB1")
            grid_setcols_xg(xg, "Name,Modified,Size,Directory", "150,130,80,150", False, "s,d,n,s", "t,t,t,f", "t,t,t,t", True, "", False, "")

            With xg
                .Trimming = StringTrimming.EllipsisCharacter
                .Columns(1).FormatSpecifier = "d"
                .Columns(1).FormatProvider = dtformat
                ' The format info is already assigned as the provider, so setting its pattern here
                ' still shows dates as year-month-day with hours and minutes in brackets.
                dtformat.ShortDatePattern = "yyyy-MM-dd (HH:mm)"
                ' Sizes show grouped thousands, so 1234567 appears as 1,234,567.
                .Columns(2).FormatSpecifier = "###,###,###,###,###,##0"
                .SortedColumns.Clear()
                ' A saved column index outside the grid's columns leaves the grid unsorted.
                If sortcol >= 0 And sortcol < .Columns.Count Then
                    .SortedColumns.Add(xg.Columns(CInt(sortcol)))
                    .SortedColumns(0).SortDirection = sortorder
                End If
                If allow_multiselect Then
                    .SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
                End If
                .OverrideUIStyle = True
            End With
            ' Set True first so the call with False below actually applies the normal colours.
            highlighted = True
            SetSelectionColours(False)
            GridSetHotStyle(xg)
            s = Get_Setting("Screen Positions V9", "OpenSaveColWidths", "", False, False)
            w = splitup_line_coll(s, ",", True, False, False, "", False, False, False, False, False)

            ' The saved list is indexed from 1 and columns from 0; only widths from 21 to 499 are
            ' applied, and extra entries are ignored.
            For col = 1 To w.Count
                If IsNumeric(w(col)) Then
                    widthnum = CInt(w(col))
                    If widthnum > 20 And widthnum < 500 And col <= xg.Columns.Count Then
                        xg.Columns(col - 1).Width = widthnum
                    End If
                End If
            Next col
        Catch ex As Exception
            err_msg_simple("OpenSave>setup_grid", ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Applies the text filter first, then hides directory rows when chkdir is checked and rows
    ''' older than seven days when chkrecent is checked; rows without a Tag time, such as the "..."
    ''' row, escape the recent test.
    ''' </summary>
    Private Sub ShowHideFiles()
        Dim file_msg As String
        Dim recdate As DateTime

        Try
            clearfile()
            xg.CurrentRow = Nothing

            ' The status is captured before filtering so an earlier "Error" message from getFiles
            ' is kept instead of being replaced by counts.
            file_msg = statmsg.Text
            do_filter_xg(txtfilter.Text, xg, statmsg, 0, 0, "file", -1, -1, "")
            If dirup_row IsNot Nothing Then dirup_row.Visible = Not chkdir.Checked
            For Each dr As DataRow In xg.DataRows
                If dr.Tag = "d" Then
                    If chkdir.Checked Then
                        dr.Visible = False
                    End If
                End If
                If chkrecent.Checked Then
                    If CType(dr.Cells(1), DataCell).Tag IsNot Nothing Then
                        recdate = CDate(CType(dr.Cells(1), DataCell).Tag)
                        ' Counts day boundaries crossed, so a row stays visible until more than
                        ' seven boundaries lie between its time and now.
                        If DateDiff(DateInterval.Day, recdate, Now) > 7 Then
                            dr.Visible = False
                        End If
                    End If
                End If
            Next
            If file_msg.StartsWith("Error", StringComparison.CurrentCultureIgnoreCase) Then
                statmsg.Text = file_msg
            Else
                FileCountsMessage()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Forces a reload so the listing switches between top-level and recursive search; filters are
    ''' reapplied only when one is active.
    ''' </summary>
    Private Sub chksub_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chksub.CheckedChanged
        getFiles(fdir, True, True)
        If chkrecent.Checked Or txtfilter.Text <> "" Then
            ShowHideFiles()
        End If
    End Sub

    ''' <summary>
    ''' Turns a short name into a full path: empty stays empty, a drive-letter path is returned
    ''' unchanged, and otherwise the pattern's extension is added unless already there, so "report"
    ''' becomes "C:\q\report.sql" and "REPORT.SQL" is left alone.
    ''' </summary>
    Public Function getfilename(fname As String) As String
        Dim suff As String
        If fname = "" Then
            Return ""
        ElseIf Mid(fname, 2, 1) = ":" Then
            Return fname
        Else
            If cmbpatt.Text <> "*.*" Then
                suff = "." & text_after(cmbpatt.Text, ".")
                If Not fname.ToLower.EndsWith(suff.ToLower) Then fname = fname & suff
            End If
            If Strings.Right(fdir, 1) = "\" Then
                Return fdir & fname
            Else
                Return fdir & "\" & fname
            End If
        End If
    End Function

    ''' <summary>
    ''' A selected directory takes precedence over files; otherwise one or several selected files
    ''' are deleted after confirmation, and grid rows are removed only for files that were deleted.
    ''' </summary>
    Private Sub delete_files()
        Dim rowlist As New Collection
        Dim fname As String
        Dim fname_short As String
        Dim count As Integer
        Dim msg_done As Boolean
        Try
            '-- selected file in text box or directory in directory name
            fname = txtfname.Text
            fname_short = CStr(txtfname.Tag)

            If Not CanChangeQuery(fdir, "delete", True) Then Exit Sub

            If selected_dirname <> "" Then
                Delete_Directory(selected_dirname)
                Exit Sub
            End If

            If Len(fname) = 0 Then Exit Sub
            If xg.SelectedRows.Count = 0 Then Exit Sub
            If xg.SelectedRows.Count = 1 Then
                If MsgBox("Delete file " & fname & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
                ' The single-file case deletes the full path from txtfname.Tag, not the shortened
                ' text.
                If DeleteFile(fname_short, False) = True Then rowlist.Add(xg.SelectedRows(0))
            Else
                If MsgBox("Delete these " & CStr(xg.SelectedRows.Count) & " files?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
                count = 0
                For Each dr As DataRow In xg.SelectedRows
                    count = count + 1
                    If dr.Tag <> "d" Then
                        fname_short = CStr(CType(dr.Cells(0), DataCell).Tag)
                        ' A failed delete offers to continue except on the last row; answering No
                        ' stops the loop.
                        If DeleteFile(fname_short, count < xg.SelectedRows.Count, msg_done) = True Then rowlist.Add(dr)
                        If Not msg_done Then Exit For
                    End If
                Next
            End If
            ' The preview is refreshed so a deleted file shows as not existing.
            preview_file(CStr(txtfname.Tag))
            clearfile()
            ' Rows are removed after the loop so SelectedRows is not changed while it is being
            ' walked.
            For Each dr As DataRow In rowlist
                xg.DataRows.Remove(dr)
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Asks once, then again with file and subdirectory counts if the directory is not empty,
    ''' before deleting it with everything in it and reloading.
    ''' </summary>
    Private Sub Delete_Directory(dirname As String)
        Dim files As Short
        Dim dirs As Short
        Dim fpart As String
        Try
            If MsgBox("Delete directory " & dirname & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
            files = CShort(ModFile.GetFilesInDir(dirname, "*.*").Count)
            dirs = CShort(ModFile.GetDirectoriesInDir(dirname).Count)
            fpart = ""
            If files > 0 Then fpart = format_word("file", files, False)
            If dirs > 0 Then fpart = concat(fpart, format_word("sub-directory", dirs, False), " and ")
            If fpart <> "" Then
                If MsgBox("Directory " & dirname & " has " & fpart & ". Still want to delete?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
            End If

            ModFile.DeleteDirectory(dirname, True)
            getFiles(fdir, True)
        Catch ex As System.Exception
        End Try

    End Sub

    ''' <summary>
    ''' A selected directory is renamed instead of files; one file is renamed through the dbarename
    ''' dialog keeping its extension, and several files are renamed from a name mask after a preview
    ''' and confirmation.
    ''' </summary>
    Private Sub rename_files()
        Dim new_file As New Collection
        Dim new_filename_full As String 'new name for selected file
        Dim filename_full As String
        Dim filename_short As String
        Dim fname As String
        Dim count As Integer
        Dim continuing As Boolean
        Dim success As Boolean
        Dim pname As String
        Dim s1 As String

        Try
            filename_short = txtfname.Text

            filename_full = CStr(txtfname.Tag)
            If Not CanChangeQuery(fdir, "rename", True) Then Exit Sub
            If selected_dirname <> "" Then
                rename_directory(selected_dirname)
                Exit Sub
            End If
            If Len(filename_short) = 0 Then Exit Sub
            If xg.SelectedRows.Count = 0 Then Exit Sub
            If xg.SelectedRows.Count = 1 Then
                If Len(filename_short) = 0 Then Exit Sub
                dbarename_file = file_fname(filename_short)
                dbarename.ShowDialog()
                If dbarename_file <> filename_short And dbarename_file <> "" Then
                    ' Example: "C:\q\a.sql" renamed to "b" becomes "C:\q\b.sql"; the original
                    ' extension is always kept.
                    new_filename_full = file_dir(filename_full) & dbarename_file & "." & file_ext(filename_full)
                    If RenameFile(filename_full, new_filename_full, False, continuing) Then
                        Dim dr As DataRow = xg.SelectedRows(0)
                        new_file.Add(New rowclass(dr, filename_full, new_filename_full))
                        txtfname.Text = dbarename_file
                        txtfname.Tag = new_filename_full
                        success = True
                    End If
                End If
            Else
                ' The placeholder is compared after the dialog; leaving it unchanged cancels the
                ' multiple rename.
                pname = "<name>"
                dbarename_file = pname
                dbarename.ShowDialog()
                If dbarename_file <> pname Then
                    new_file = New Collection
                    s1 = "Files will be renamed to:"
                    count = 0
                    For Each dr As DataRow In xg.SelectedRows
                        count = count + 1
                        If dr.Tag <> "d" Then
                            filename_full = CStr(CType(dr.Cells(0), DataCell).Tag)
                            fname = file_name(file_fname(filename_full))
                            ' The dialog text and each file's base name go to load_replace_mask,
                            ' and the result gets the file's own extension.
                            new_filename_full = file_dir(filename_full) & load_replace_mask(dbarename_file, "", fname) & "." & file_ext(filename_full)
                            ' The preview lists the first nine selected rows and adds "(others not
                            ' shown)" at the tenth.
                            If count < 10 Then
                                s1 = s1 & vbNewLine & new_filename_full
                            End If
                            If count = 10 Then s1 = s1 & vbNewLine & "(others not shown)"
                            new_file.Add(New rowclass(dr, filename_full, new_filename_full))
                        End If
                    Next
                    If MsgBox(s1 & vbNewLine & vbNewLine & "Proceeed with rename?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        count = 0
                        For Each rc As rowclass In new_file
                            count = count + 1
                            If RenameFile(rc.s1, rc.s2, count < new_file.Count, continuing) Then
                                success = True
                                clearfile()
                            Else
                                ' A failed rename blanks the new name so its grid row keeps the
                                ' old name below.
                                rc.s2 = ""
                            End If
                            If Not continuing Then
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
            ' Only successful renames update the grid, so the listing stays correct without
            ' rereading the directory.
            If success Then
                For Each rc As rowclass In new_file
                    If rc.s2 <> "" Then
                        rc.dr.Cells(0).Value = "    " & file_fname(rc.s2)
                        CType(rc.dr.Cells(0), DataCell).Tag = rc.s2
                    End If
                Next
                If xg.SelectedRows.Count > 1 Then xg.SelectedRows.Clear()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Renames a directory within its parent using the name from dbarename, then reloads; a blank
    ''' or unchanged name does nothing.
    ''' </summary>
    Private Sub rename_directory(dirname As String)
        Dim suffframe As String
        Dim dirnewfull As String
        Try
            dirnewfull = ""
            suffframe = file_fname(dirname)
            If Len(suffframe) = 0 Then Exit Sub
            dbarename_file = suffframe
            dbarename.ShowDialog()
            If dbarename_file <> suffframe And dbarename_file <> "" Then
                dirnewfull = file_dir(dirname) & dbarename_file
                RenameFile(dirname, dirnewfull, False)
                getFiles(fdir, True)
            End If
        Catch ex As System.Exception
        End Try

    End Sub

    ''' <summary>
    ''' While the search box has focus, Enter runs the search instead of OK.
    ''' </summary>
    Private Sub txtsearch_Enter(sender As Object, e As System.EventArgs) Handles txtsearch.Enter
        Me.AcceptButton = btnsearch
    End Sub

    Private Sub txtsearch_Leave(sender As Object, e As System.EventArgs) Handles txtsearch.Leave
        Me.AcceptButton = comok
    End Sub

    ''' <summary>
    ''' Deletes one file and reports success; continue_deleting stays True on failure unless the
    ''' user answers No to the continue prompt, which appears only when prompt_to_continue is set.
    ''' </summary>
    Private Function DeleteFile(filename As String, prompt_to_continue As Boolean, Optional ByRef continue_deleting As Boolean = False) As Boolean
        Dim mtext As String

        Try
            Kill(filename)
            continue_deleting = True
            DeleteFile = True
        Catch ex As Exception
            continue_deleting = True
            mtext = "Unable to delete " & filename & " for reason " & ex.Message
            If prompt_to_continue Then
                If MsgBox(mtext & vbNewLine & vbNewLine & "Continue deleting files?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then continue_deleting = False
            Else
                MsgBox(mtext)
            End If
            DeleteFile = False
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as DeleteFile for a rename, with the continue prompt only when
    ''' prompt_to_continue is set.
    ''' </summary>
    Private Function RenameFile(oldname As String, newname As String, prompt_to_continue As Boolean, Optional ByRef continue_renaming As Boolean = False) As Boolean
        Dim mtext As String
        Try
            Rename(oldname, newname)
            continue_renaming = True
            RenameFile = True
        Catch ex As Exception
            continue_renaming = True
            mtext = "Unable to rename " & oldname & " to " & newname & " for reason " & ex.Message
            If prompt_to_continue Then
                If MsgBox(mtext & vbNewLine & vbNewLine & "Continue renaming files?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then continue_renaming = False
            Else
                MsgBox(mtext)
            End If
            RenameFile = False
        End Try

    End Function

    ''' <summary>
    ''' Several selected files use yellow with black text; otherwise the selection is transparent
    ''' with blue text.
    ''' </summary>
    Private Sub SetSelectionColours(highlight As Boolean)
        If highlighted = highlight Then Exit Sub
        If highlight Then
            xg.InactiveSelectionBackColor = Color.Yellow
            xg.SelectionBackColor = Color.Yellow
            xg.InactiveSelectionForeColor = Color.Black
            xg.SelectionForeColor = Color.Black
        Else
            xg.InactiveSelectionBackColor = Color.Transparent
            xg.SelectionBackColor = Color.Transparent
            xg.InactiveSelectionForeColor = Color.Blue
            xg.SelectionForeColor = Color.Blue
        End If
        highlighted = highlight
    End Sub

    ''' <summary>
    ''' Goes to the parent of the directory shown in the text box, not of fdir, then relists and
    ''' reapplies the filters.
    ''' </summary>
    Private Sub btnup_Click(sender As System.Object, e As System.EventArgs) Handles btnup.Click
        fdir = txtdirname.Text
        fdir = parent_dir(fdir)
        If smode = "R" Then clearfile()
        getFiles(fdir)
        ShowHideFiles()
    End Sub

    Private Sub xg_SortedColumnsChanged(sender As Object, e As System.EventArgs) Handles xg.SortedColumnsChanged
    End Sub

    ''' <summary>
    ''' F1 opens the same help topic as the help button from anywhere in the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F1 Then
            show_help(8)
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub statmsg_TextChanged(sender As Object, e As System.EventArgs) Handles statmsg.TextChanged
        set_toolstrip_color(statmsg)
    End Sub
End Class
