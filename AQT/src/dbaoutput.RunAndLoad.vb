' Runs the export options dialog. On load it fills the option lists, restores the recently used
' file lists for each export type from saved settings, and derives a default sheet name, file name
' and file prefix from Tname. It then either shows the tables grid or removes that tab. The Run
' button validates the options, records the chosen file in the history list for the current export
' type and saves that list, then exports the selected tables when showtables is set or otherwise
' just closes. The fast-export menu builds one SELECT that joins every column of the table into a
' single delimited string per row. Form-level state such as export_options, flag1, showtables and
' Tname is shared between load, run and the menu handlers.
Option Strict Off
Option Explicit On

Imports Xceed.Grid
Imports Xceed.Chart
Imports Xceed.Editors
Imports System.IO
Imports System.Drawing.Drawing2D

Imports Syncfusion.Windows.Shared
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.XlsIO.Base.PropertyClasses
Imports Microsoft.Win32
Imports Syncfusion.Edit.EditControl
Imports Syncfusion.Edit.Document
Imports Syncfusion.Edit.Bookmarks

Partial Friend Class dbaoutput
    Inherits System.Windows.Forms.Form

    Private Sub comrun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comrun.Click
        ' With Resume Next, a failing step such as a settings save does not stop the run;
        ' execution continues with the following statement.
        On Error Resume Next
        Dim ret1 As String
        ret1 = check_info()
        If ret1 <> "" Then
            MsgBox(ret1)
            Exit Sub
        End If

        ' Unlike check_info, a non-empty result from check_file ends the run without showing a
        ' message here.
        ret1 = check_file(export_options, True)
        If ret1 <> "" Then Exit Sub

        flag1 = True

        ' For Excel output with native export checked, the cmbxl selection handler is re-applied
        ' before the Excel file name is taken. The file's extension is kept in LastExcelFileType
        ' and saved only when it changed, and load uses it to rebuild the Excel file name.
        If export_options.delim = "X" Then
            If chkxlnative.Checked Then cmbxl_SelectedIndexChanged(Nothing, Nothing)
            export_options.filename_excel = file_fname(export_options.filename)
            Dim filetype As String
            filetype = file_ext(export_options.filename_excel)
            If LastExcelFileType <> filetype Then
                LastExcelFileType = filetype
                Call Save_Setting("Settings", "ExcelFileType", LastExcelFileType, False, False, False)
            End If
        End If

        If export_options.delim = "I" Then
            Call set_list_value(txttname.Text, saveinsert_fname, 10)
        End If

        ' An interactive run is never fast mode or batch-only, and the output sequence restarts at
        ' zero.
        export_options.fastmode = False
        export_options.batchonly = False
        outseq = 0

        Select Case export_options.delim
            Case "I"
                Call set_list_value(export_options.filename, export_insert, 10)
                Call Save_Setting("Settings", "ExportInsertFiles", collection_tostring(export_insert, "+", False, False, False), False, False, False)
            Case "H"
                Call set_list_value(export_options.filename, export_html, 10)
                Call Save_Setting("Settings", "ExportHTMLFiles", collection_tostring(export_html, "+", False, False, False), False, False, False)
            Case "X"
                Call set_list_value(export_options.filename, export_excel, 10)
                Call Save_Setting("Settings", "ExportExcelFiles", collection_tostring(export_excel, "+", False, False, False), False, False, False)
            Case "M"
                Call set_list_value(export_options.filename, export_xml, 10)
                Call Save_Setting("Settings", "ExportXMLFiles", collection_tostring(export_xml, "+", False, False, False), False, False, False)
            Case "J"
                Call set_list_value(export_options.filename, export_json, 10)
                Call Save_Setting("Settings", "ExportJSONFiles", collection_tostring(export_json, "+", False, False, False), False, False, False)
            Case ""
                Call set_list_value(export_options.filename, export_fixed, 10)
                Call Save_Setting("Settings", "ExportFixedFiles", collection_tostring(export_fixed, "+", False, False, False), False, False, False)
            Case Else
                Call set_list_value(export_options.filename, export_csv, 10)
                Call Save_Setting("Settings", "ExportCSVFiles", collection_tostring(export_csv, "+", False, False, False), False, False, False)
        End Select

        ' In table mode the form stays open and the exports run from here; otherwise the form only
        ' closes.
        If showtables Then
            RunMultipleExports(export_options)
        Else
            Me.Close()
        End If

    End Sub
    Private Sub comsyntf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comsyntf.Click
        On Error GoTo comsyntf_Click_Error

        Dim fs As FontStyle
        'set initial font for select font dlg
        fs = FontStyle.Regular
        If output_html_style_options(html_style_item).fontbold Then fs = FontStyle.Bold
        ' FontStyle values are separate bit flags, so adding Italic to Bold gives the same result
        ' as combining them with Or.
        If output_html_style_options(html_style_item).fontitalic Then fs = fs + FontStyle.Italic
        dlgFont.Font = New System.Drawing.Font(output_html_style_options(html_style_item).fontname, output_html_style_options(html_style_item).fontsize, fs)
        'get user font choice
        If dlgFont.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            'set font properties to user choice
            txthfont.Text = dlgFont.Font.Name
            txthsize.Text = dlgFont.Font.Size

            output_html_style_options(html_style_item).fontname = dlgFont.Font.Name
            output_html_style_options(html_style_item).fontsize = dlgFont.Font.Size
            chkhbold.CheckState = IIf(dlgFont.Font.Bold, CheckState.Checked, CheckState.Unchecked)
            chkhital.CheckState = IIf(dlgFont.Font.Italic, CheckState.Checked, CheckState.Unchecked)

            output_html_style_options(html_style_item).fontbold = dlgFont.Font.Bold
            output_html_style_options(html_style_item).fontitalic = dlgFont.Font.Italic
            If html_style_item = 2 Then
                'same settings for odd ands even for now until options are implemented
                output_html_style_options(3).fontname = dlgFont.Font.Name
                output_html_style_options(3).fontsize = dlgFont.Font.Size
                output_html_style_options(3).fontbold = dlgFont.Font.Bold
                output_html_style_options(3).fontitalic = dlgFont.Font.Italic
            End If

            ' Redraws the HTML preview so it reflects the newly chosen font.
            show_html_example()

        End If

        Exit Sub
' Errors jump here, and the handler ends without a message.
comsyntf_Click_Error:

    End Sub
    Private Sub dbaoutput_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo dbaoutput_Load_Error

        Dim funcname As String, filename As String, ext As String, capt As String
        funcname = "dbaoutput_load"


        Dim tableinf As aqtdbinterface.aqtcolinfo

        initialise_form(Me, False)
        window_setpos_simple(Me, 3, 42, "DataExport", True, False, 0, 0, 0, 0, False)

        lsthstyle.Items.Clear()
        lsthstyle.Items.Add("Background")
        lsthstyle.Items.Add("Heading")
        lsthstyle.Items.Add("Odd rows")
        lsthstyle.Items.Add("Even rows")

        cmbxmlf.Items.Clear()
        cmbxmlf.Items.Add("FlatXMLDataset")
        cmbxmlf.Items.Add("XMLDataset")

        cmbhalign.Items.Clear()
        cmbhalign.Items.Add("Left")
        cmbhalign.Items.Add("Right")
        cmbhalign.Items.Add("Center")

        ' The encoding list is filled only when export_options already exists.
        If Not export_options Is Nothing Then
            LoadEncoding(cmbencoding, export_options.file_encoding)
        End If

        set_backcolor(Me, db)
        ss.BackColor = Me.BackColor

        ' Within a session the Excel type is read from the registry once, defaulting to "xls" when
        ' nothing has been saved.
        If LastExcelFileType = "" Then LastExcelFileType = GetSetting("Zalvitra", "Settings", "ExcelFileType", "xls")

        ' These rebuild the per-type history lists from the "+"-joined strings that comrun_Click
        ' saves.
        export_csv = splitup_line_coll(Get_Setting("Settings", "ExportCSVFiles", "", False, False), "+", True, False, False, "", False, False, False, False, False)
        export_excel = splitup_line_coll(Get_Setting("Settings", "ExportExcelFiles", "", False, False), "+", True, False, False, "", False, False, False, False, False)
        export_insert = splitup_line_coll(Get_Setting("Settings", "ExportInsertFiles", "", False, False), "+", True, False, False, "", False, False, False, False, False)
        export_html = splitup_line_coll(Get_Setting("Settings", "ExportHTMLFiles", "", False, False), "+", True, False, False, "", False, False, False, False, False)
        export_xml = splitup_line_coll(Get_Setting("Settings", "ExportXMLFiles", "", False, False), "+", True, False, False, "", False, False, False, False, False)
        export_fixed = splitup_line_coll(Get_Setting("Settings", "ExportFixedFiles", "", False, False), "+", True, False, False, "", False, False, False, False, False)
        export_json = splitup_line_coll(Get_Setting("Settings", "ExportJSONFiles", "", False, False), "+", True, False, False, "", False, False, False, False, False)

        Me.Text = "Export Options - " & queryname
        Call build_tv()
        If showtables Then
            ss.SelectedTab = tab_tables
        Else
            ss.SelectedTab = ss.TabPages(0)
        End If

        output_html_options.title = queryname

        Dim cols As String
        cols = ""

        ' cols becomes every column name followed by vbNullChar, so columns A and B give "A" &
        ' vbNullChar & "B" & vbNullChar. A missing entry or a missing name contributes the text
        ' "Nothing".
        If querycols Is Nothing Then
            If dbug Then
                Call mod_trace(funcname, "querycols is nothing", "", "", "", "", "", "", "")
            End If
        Else

            For Each tableinf In querycols
                Dim ss As String
                ss = "Nothing"
                If Not tableinf Is Nothing AndAlso Not tableinf.colname Is Nothing Then
                    ss = tableinf.colname
                End If
                cols = cols & ss & vbNullChar

            Next
        End If

        ' When the query or its column list differs from what export_options last held, the
        ' column-specific header and insert-column settings are cleared and the insert table name
        ' goes back to Tname, because they belonged to a different result.
        If sql <> export_options.query_sql Or cols <> export_options.querycols Then
            export_options.colheaders = ""
            export_options.insert_colname = ""
            export_options.insert_tabname = Tname
        End If
        export_options.query_sql = sql
        export_options.querycols = cols

        ' capt starts as the lower-cased text_after(Tname, "."), then is unformatted and trimmed.
        ' A subselect Tname, which starts with "(", becomes "subselect", and table mode uses
        ' "<table>".
        capt = LCase(text_after(Tname, "."))
        ext = file_ext(export_options.filename)

        capt = Trim(unformat_col_name(db, capt))

        If Tname.StartsWith("(") Then capt = "subselect"
        If showtables Then capt = "<table>"

        ' Outside batch mode, a non-Excel file keeps its directory and extension but takes capt as
        ' its name, with spaces turned into underscores. For example, capt "order lines" with ext
        ' "csv" gives file_dir(...) & "order_lines.csv". Excel files instead keep the saved Excel
        ' base name with LastExcelFileType as the extension.
        If Not export_options.batchonly Then
            export_options.sheetname = capt
            If ext <> "xls" And ext <> "xlsx" Then
                capt = Replace(capt, " ", "_")
                filename = file_dir(export_options.filename) & capt & "." & ext
                export_options.filename = filename
            Else
                export_options.filename = file_dir(export_options.filename) & file_name(export_options.filename_excel) _
                    & "." & LastExcelFileType
            End If
        End If
        ' The same capt also serves as the default file name and the LOB file prefix.
        default_filename = capt
        export_options.lob_prefix = capt
        cmbinsertdelim.Items.Clear()
        cmbinsertdelim.Items.Add(";")
        cmbinsertdelim.Items.Add("go")
        cmbinsertdelim.Items.Add("/")
        cmbinsertdelim.Text = export_options.insert_stmt_delim

        ' The worksheet password is reset on every load, so it is never carried over from an
        ' earlier export.
        export_options.worksheet_password = ""
        export_options.open_with_worksheet_password = False

        ' The Excel version list is filled only once, while it has fewer than 3 items.
        ' setExcelTypeOnLoad is True only around the default selection, so the
        ' SelectedIndexChanged handler can tell that the change came from load.
        If cmbxl.Items.Count < 3 Then
            cmbxl.Items.Clear()
            cmbxl.Items.Add("2013 (xlsx)")
            cmbxl.Items.Add("2010 (xlsx)")
            cmbxl.Items.Add("2007 (xlsx)")
            cmbxl.Items.Add("1997 to 2003 (xls)")
            If chkxlnative.Checked Then
                cmbxl.SelectedItem = "2007 (xlsx)"  ' this sets the type to xml
            Else
                If cmbxl.SelectedItem Is Nothing Then
                    setExcelTypeOnLoad = True
                    cmbxl.SelectedItem = "2007 (xlsx)"  ' this sets the type to xml
                    setExcelTypeOnLoad = False
                End If
            End If
        End If
        ' The native-export checkbox is restored after the list is built, and the version list is
        ' usable only while native export is checked.
        chkxlnative.Checked = export_options.xl_native_export
        If chkxlnative.Checked Then cmbxl.Enabled = True Else cmbxl.Enabled = False

        If showtables Then
            txtschema1.Text = schema
            txtfilter.Text = filt

            ' When the database has an owner concept but no schema was given, the user is prompted
            ' for a target database instead of loading the grid.
            If db.dbms_owner <> "" And schema = "" Then
                prompt_for_target_database()
            Else
                LoadTablesGrid(schema, filt)
                SetCaption()
            End If
        Else
            ss.TabPages.RemoveByKey("tab_tables")
        End If

        set_options()

        ' flag1 is cleared only once loading and set_options have finished; comrun_Click sets it
        ' again.
        flag1 = False

        btnabort.Enabled = False
        btnabort.Visible = showtables

        txtdesc.Visible = aqtv11user
        lbldesc.Visible = aqtv11user

        Exit Sub
dbaoutput_Load_Error:
        Call err_msg_simple(funcname, Err.Description, "")
    End Sub



    ''' <summary>
    ''' Searches only the direct children of the first root node, matching by Name. If several nodes
    ''' match, the last one stays selected; if none matches, the selection is unchanged. Errors,
    ''' such as a tree with no root node, are ignored.
    ''' </summary>
    Public Sub set_tv_selected(ByRef tvkey As String)
        Dim ctr As Short
        Try
            For ctr = 0 To tvopt.Nodes(0).Nodes.Count - 1
                If tvopt.Nodes(0).Nodes(ctr).Name = tvkey Then
                    tvopt.SelectedNode = tvopt.Nodes(0).Nodes(ctr)
                End If
            Next
            tvopt.Select()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lsthstyle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lsthstyle.SelectedIndexChanged
        Try
            With lsthstyle
                Dim idx As Short
                idx = .SelectedIndex
                load_style_info(idx)
                ' Puts back the index captured before load_style_info, in case that call changed
                ' the selection.
                .SelectedIndex = idx
            End With


        Catch ex As Exception

        End Try

    End Sub

    Public Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
        Me.Close()
    End Sub

    Public Sub menfast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menfast.Click
        Try

            Dim delim As String, del As String, msg As String
            ' The column delimiter is a tab, the custom text, or a comma when neither option gives
            ' a value.
            delim = ""
            If optdelim1.Checked Then
                delim = vbTab
            ElseIf optdelim2.Checked Then
                delim = txtdelim.Text
            End If
            If delim = "" Then delim = ","

            If chkdelim.Checked Then
                del = txtstring.Text
            Else
                del = ""
            End If

            ' The header line tells the Run SQL window to write the query result as a fixed-type
            ' file in fast mode, with Unicode writing following chktunicode.
            msg = "--Copy this script to the Run SQL window, and run it" & vbCrLf & _
              "--aqt export,file=" & cmbfile.Text & ",type=fixed,filemode=replace,maxrows=0,fastmode=y,uniwrite=" & _
              IIf(chktunicode.Checked, "y", "n") & vbCrLf & _
              fast_export(Tname, delim, del)

            msg_box(msg, Me, "Fast Export script", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds one SELECT expression per table by walking tabinfo columns in order and concatenating
    ''' them with the dialect's string operator. Each column is converted to text where needed,
    ''' wrapped so NULL becomes '', and joined by literal text held in delimtext. delimtext collects
    ''' the closing string delimiter and the column delimiter from one column and the opening
    ''' delimiter of the next, then is emitted as a single quoted literal.
    ''' </summary>
    Function fast_export(ByRef Tname As String, ByRef coldel As String, ByRef stringdel As String) As String
        On Error GoTo fast_export_Error
        Dim c As String, colctr As Short
        Dim schema As String, sname As String, cseq As Short
        Dim firstcol As String, lastcol As String, t As String, tabinfo_idx As Short
        Dim [ctype] As String, fs As String, vtest As String, right_trim As Boolean
        Dim delimtext As String

        delimtext = ""
        sname = ""
        schema = ""
        fast_export = ""

        If coldel = "" Then coldel = ","
        ' Right trimming applies only to these database types, and only when the right-trim option
        ' is on for this connection.
        right_trim = ((db.aqt_type = "O" Or db.aqt_type = "A" Or db.db2type Or db.sqltype) And opt.right_trim(db))
        Dim stringconcat As String
        ' The concatenation operator defaults to ||, becomes & for type "A", and becomes + for
        ' sqltype; the sqltype check runs last, so it wins.
        stringconcat = " || "
        If db.aqt_type = "A" Then stringconcat = " & "
        If db.sqltype Then stringconcat = " + "

        split_tabname(db, Tname, schema, sname, False, "", "")
        tabinfo_idx = get_colinfo(db, "", schema, sname, "", "", "", Nothing, Nothing, False, False, False, "", Nothing, False, "T", True, "", False)

        If stringdel = "" Then
            firstcol = ""
            lastcol = coldel
        Else
            firstcol = "'" & stringdel & "'"
            lastcol = "'" & stringdel & coldel & "'"
        End If

        c = "select "
        colctr = 0

        For Each colobj As column_type In tabinfo(tabinfo_idx).cols
            colctr = colctr + 1
            cseq = col_type_rev(db.db_group, colobj.type, False)
            If colctr < tabinfo(tabinfo_idx).cols.Count Then
                t = lastcol
            Else
                t = firstcol
            End If

            If colctr > 1 Then
                c = c & stringconcat
            End If

            [ctype] = col_type2(cseq)
            vtest = format_col_name(db, colobj.Name, False, False)
            fs = vtest

            ' For SQL Server-style and DB2-style databases, non-character columns are cast to
            ' char, and right-trimmed when enabled, so they can be concatenated.
            If [ctype] <> "C" Then
                If db.sqltype Then
                    fs = "convert(char," & vtest & ")"
                    If right_trim Then fs = "rtrim(" & fs & ")"
                End If
                If db.db2type Then
                    fs = "char(" & vtest & ")"
                    If right_trim Then fs = "rtrim(" & fs & ")"
                End If
            End If

            ' Columns of type "S" get an explicit yyyy-mm-dd hh:mi:ss text form on Oracle-style
            ' ("O") and SQL Server-style databases; style 20 of convert gives that layout.
            Select Case [ctype]
                Case "C"
                    If right_trim Then fs = "rtrim(" & vtest & ")"
                Case "S"
                    If db.aqt_type = "O" Then
                        fs = "to_char(" & vtest & ",'yyyy-mm-dd hh24:mi:ss')"
                    End If
                    If db.sqltype Then
                        fs = "rtrim(convert(char," & vtest & ",20))"
                    End If
            End Select
            ' Nullable columns are wrapped so a NULL yields '' instead of making the whole
            ' concatenated row NULL; the wrapper used depends on aqt_type.
            Select Case colobj.nulls
                Case "Y"
                    Select Case db.aqt_type
                        Case "3", "4"
                            fs = "case when " & vtest & " is null then '' else " & fs & " end"
                        Case "I"
                            fs = "nvl(" & fs & ",'')"
                        Case "E", "M", "D"
                            fs = "coalesce(" & fs & ",'')"
                    End Select
            End Select
            ' Numeric columns get no string delimiters. For type "A", date columns are enclosed in
            ' #, and other columns are enclosed in stringdel. Quotes inside a literal are doubled.
            ' For example, with a character NAME then a numeric QTY, coldel "," and stringdel a
            ' double quote, the result is select '"' || NAME || '",' || QTY.
            If [ctype] = "N" Then
                If delimtext <> "" Then delimtext = "'" & Replace(delimtext, "'", "''") & "'" & stringconcat
                c = c & delimtext & fs
                delimtext = ""
            Else
                If [ctype] = "S" And db.aqt_type = "A" Then
                    delimtext = delimtext & "#"
                    If delimtext <> "" Then delimtext = "'" & Replace(delimtext, "'", "''") & "'" & stringconcat
                    c = c & delimtext & fs
                    delimtext = "#"
                Else
                    delimtext = delimtext & stringdel
                    If delimtext <> "" Then delimtext = "'" & Replace(delimtext, "'", "''") & "'" & stringconcat
                    c = c & delimtext & fs
                    delimtext = stringdel
                End If
            End If
            If colctr < tabinfo(tabinfo_idx).cols.Count Then
                delimtext = delimtext & coldel
            End If

        Next

        ' Any pending closing text, such as the last column's string delimiter, is appended as a
        ' final literal.
        If delimtext <> "" Then
            c = c & stringconcat & "'" & Replace(delimtext, "'", "''") & "'"
        End If

        fast_export = c & " from " & tabinfo(tabinfo_idx).tname_quoted

        Exit Function
fast_export_Error:
        Call err_msg_simple("fast_export", Err.Description, "")

    End Function

    Public Sub meng_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles meng.Click
        Dim msg As String
        Try
            If export_options Is Nothing Then Exit Sub

            ' An empty insert table name defaults to Tname before the settings text is generated.
            If export_options.insert_tabname = "" Then export_options.insert_tabname = Tname

            ' The per-table options are saved first, so the generated settings text includes them.
            Call SaveOptions_AllTables()
            msg = export_save_settings(export_options, db, False)

            Call msg_box(msg, Me, "Export Options", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click
        Try
            Dim top As Integer
            ' Opens help topic 51 for this dialog.
            top = 51
            Call show_help(top)
        Catch ex As Exception

        End Try

    End Sub


End Class
