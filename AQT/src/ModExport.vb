''' <summary>
''' Export of query results and grids to files: the options that the Export Options window (dbaoutput)
''' sets, their text form ("--aqt export,key=value,..." as saved in the settings, a spec file or a
''' script), the writers (ModExport.Writers.vb) and the export history.
''' </summary>
Partial Module ModExport

    ' Recent file names of each export type, as the Export Options window lists them.
    Public export_csv As New Collection
    Public export_excel As New Collection
    Public export_insert As New Collection
    Public export_html As New Collection
    Public export_xml As New Collection
    Public export_fixed As New Collection
    Public export_json As New Collection

    Public export_filename As String = ""   ' the export spec file of the Export Options window's File menu
    Public export_result As String = ""     ' what the last export did, for the status bar
    Public dbainsertc_colnames As String = "" ' the column list that dbainsertc edits
    Public CompExportOptions As CompareExportOptions
    ''' <summary>
    ''' Shared by every HTML export. export_save_settings writes it into each option string, and
    ''' export_set_options changes it in place.
    ''' </summary>
    Public output_html_options As New output_html_options_type
    ' Background, heading, odd rows, even rows.
    Public output_html_style_options() As output_html_style_type = html_default_styles()

    ''' <summary>
    ''' Saved and read by field name through reflection, so a field's name is its keyword in the
    ''' text form, and its type (Boolean, Integer, Collection or String) decides how the value is
    ''' parsed.
    ''' </summary>
    Public Class export_options_type
        Public filename As String = ""
        Public filename_excel As String = "export.xlsx"
        Public delim As String = ","            ' "," / tab / other: delimited; " " fixed; H html; I insert; X Excel; M xml; J json
        ''' <summary>
        ''' Follows delim at the end of export_set_options whenever delim is a separator rather than
        ''' a type code.
        ''' </summary>
        Public csv_delim As String = ","
        Public csv_delim2 As String = ""
        Public inc_colheaders As Boolean = True
        ''' <summary>
        ''' A comma list of header names that replace the column names by position.
        ''' </summary>
        Public colheaders As String = ""
        Public stringdelim As Boolean = True
        Public stringdelimval As String = """"
        Public remdel As Boolean
        Public remlf As Boolean
        ''' <summary>
        ''' Written in place of NULL in delimited, fixed-width and HTML output.
        ''' </summary>
        Public outnull As String = ""
        Public export_nulls_as_space As Boolean
        Public include_blank As Boolean
        ''' <summary>
        ''' 0 means no limit, subject to the evaluation limit in get_data_file.
        ''' </summary>
        Public maxrows As Integer
        Public append As Boolean
        ''' <summary>
        ''' The filemode keyword sets append, newfile and overwrite together.
        ''' </summary>
        Public overwrite As Boolean = True
        Public newfile As Boolean
        Public prompt As Boolean
        Public write_as_unicode As Boolean
        Public file_encoding As String = ""
        Public replace_x00 As Boolean
        Public user_defined_dates As Boolean
        Public start_text As String = ""
        Public end_text As String = ""
        Public gen_ctl_file As Boolean
        Public ctlfile_name As String = ""
        Public insert_tabname As String = ""
        Public insert_colname As String = ""
        Public insert_inc_cols As Boolean
        ''' <summary>
        ''' A value of 0 turns off line wrapping of insert statements.
        ''' </summary>
        Public insert_maxlen As Integer = 250
        Public insert_stmt_delim As String = ";"
        Public insert_todate As Boolean
        Public sheetname As String = ""
        Public startfrom As Boolean
        Public startrow As Integer
        Public startcol As Integer
        Public xl_fastmode As Boolean
        Public xl_native_export As Boolean = True
        Public xl_native_filetype As String = "2007"
        Public xl_only_save_at_end As Boolean
        Public xl_format_numbers_as_numeric As Boolean = True
        Public worksheet_password As String = ""
        Public open_with_worksheet_password As Boolean
        Public run_macro As String = ""
        ''' <summary>
        ''' Only "XMLDataset" is tested for; any other value gives the flat form with one element
        ''' per row.
        ''' </summary>
        Public xml_format As String = "FlatXMLDataset"
        Public xml_gen_dtd As Boolean
        Public xml_dtd_filename As String = ""
        Public xml_node_name As String = ""
        Public show_blobs_as_files As Boolean
        Public lob_filetype As String = "jpg"
        Public lob_subdir As String = "files"
        Public lob_prefix As String = ""
        Public lob_use_qualified_filenames As Boolean
        Public write_to_mult_files As Boolean
        ''' <summary>
        ''' Used only together with write_to_mult_files and only when above 0.
        ''' </summary>
        Public max_rows_per_file As Integer
        Public DL_profile As String = ""
        Public DL_desc As String = ""
        Public DL_keywords As String = ""
        Public DL_properties As String = ""
        Public DL_mode As String = "default"
        Public desc As String = ""
        Public export_all_tables_in_schema As Boolean
        Public schema As String = ""
        Public filter As String = ""
        ''' <summary>
        ''' Saved joined with "+" and read back split at "+"; an empty value reads as Nothing.
        ''' </summary>
        Public include_tables As Collection
        Public exclude_tables As Collection
        Public stop_on_error As Boolean
        Public batchonly As Boolean
        ''' <summary>
        ''' Can be set from the text form but is never saved, being listed in export_not_saved.
        ''' </summary>
        Public fastmode As Boolean
        Public query_sql As String = ""
        Public querycols As String = ""

        Public Sub New(ByVal alltables As Boolean)
            export_all_tables_in_schema = alltables
            ' Without opt, the filename stays empty.
            If opt IsNot Nothing Then filename = remove_last_char(opt.defdir.value, "\") & "\export.csv"
        End Sub

        ''' <summary>Takes the options last used (the all-tables export keeps its own).</summary>
        Public Sub GetSavedOptions(ByVal alltables As Boolean)
            Dim s As String = Get_Setting("Settings", "Exportopts" & IIf(alltables, "M", ""), "", False, False)
            ' An empty setting leaves the defaults. Unknown keywords in the setting are skipped,
            ' and the returned error is not looked at.
            If s <> "" Then export_set_options(Me, s, alltables, False)
        End Sub
    End Class

    Public Class output_html_options_type
        Public title As String = ""
        Public cellborder As Integer = 1
        Public cellpadding As Integer = 2
        Public cellspacing As Integer = 0
        Public styletype As Integer         ' 0 styles in the file, 1 write the stylesheet stylefile, 2 use stylefile as it is
        Public stylefile As String = ""
    End Class

    Public Class output_html_style_type
        Public fontname As String = "Arial"
        Public fontsize As Single = 10
        Public fontbold As Boolean
        Public fontitalic As Boolean
        Public forecolor As Integer         ' OLE colours
        Public backcolor As Integer
        Public alignment As String = "Left"

        Public Sub New(ByVal fore As Integer, ByVal back As Integer, ByVal bold As Boolean)
            forecolor = fore
            backcolor = back
            fontbold = bold
        End Sub
    End Class

    ''' <summary>One table of an all-tables export and its row in the Export Options window's grid (if any).</summary>
    Public Class Export_Table_Type
        Public tname As String
        Public tabname As String
        Public dr As Xceed.Grid.DataRow

        Public Sub New(ByVal quoted_name As String, ByVal name As String, ByVal row As Xceed.Grid.DataRow)
            ' tabname takes the quoted name and tname the plain one, which is the reverse of the
            ' constructor's parameter order.
            tabname = quoted_name
            tname = name
            dr = row
        End Sub
    End Class

    ''' <summary>The data compare's Excel export (dbadatacompexp).</summary>
    Public Class CompareExportOptions
        Public fname As String = ""
        Public format As String = "2010"
        Public sheet As String = "<tname>"
        Public newfilemode As Boolean
        Public dialogok As Boolean
        Public db As AQTDatabase
        Public tabname As String = ""
    End Class

    ''' <summary>One export written, as the export history file keeps it (one line, fields separated by Chr(3)).</summary>
    Public Class Export_History
        ''' <summary>
        ''' export_write_history writes this as yyyy-MM-dd HH:mm:ss, so text order is time order.
        ''' </summary>
        Public dt As String = ""
        Public jobname As String = ""
        Public dbname As String = ""
        Public desc As String = ""
        Public filename As String = ""
        Public sheet As String = ""
        Public append As Boolean
        Public numrows As Integer
        Public sql As String = ""
        Public batfile As String = ""
        Public jobrunkey As String = ""

        Public Function IsExcelFile() As Boolean
            ' Any extension starting with xls counts, such as xls and xlsx.
            Return FileExt().StartsWith("xls")
        End Function

        Public Function FileExt() As String
            Return file_extL(filename)
        End Function

        Public Function To_String() As String
            ' This field order is the line format that FromHistory reads. The CR and LF in sql
            ' become Chr(1) and Chr(2) so each entry stays on one line, and no field may contain
            ' Chr(3).
            Return Join(New String() {dt, jobname, dbname, desc, filename, sheet, IIf(append, "y", "n"), CStr(numrows),
                Replace(Replace(sql, vbCr, Chr(1)), vbLf, Chr(2)), batfile, jobrunkey}, Chr(3))
        End Function

        Public Sub FromHistory(ByVal line As String)
            ' Ten separators are added so that a line with fewer fields still gives 11 entries,
            ' with the missing ones empty and numrows 0. The sql field keeps its Chr(1) and Chr(2)
            ' markers.
            Dim f() As String = Split(line & New String(Chr(3), 10), Chr(3))
            dt = f(0) : jobname = f(1) : dbname = f(2) : desc = f(3) : filename = f(4) : sheet = f(5)
            append = is_yes(f(6)) : numrows = Val(f(7)) : sql = f(8) : batfile = f(9) : jobrunkey = f(10)
        End Sub
    End Class

    Private Function html_default_styles() As output_html_style_type()
        ' The four styles are body, heading, odd rows and even rows. OLE colours hold red in the
        ' low byte, so &H800000 comes out as #000080 and the heading is white on that.
        Dim heading As New output_html_style_type(&HFFFFFF, &H800000, True)
        heading.alignment = "Center"
        Return New output_html_style_type() {New output_html_style_type(0, &HFFFFFF, False), heading,
            New output_html_style_type(0, &HFFFFFF, False), New output_html_style_type(0, &HF0F0F0, False)}
    End Function

    Public Sub export_set_defaults_html()
        ' Replaces the objects instead of changing them, so references taken before the reset keep
        ' the old values.
        output_html_options = New output_html_options_type
        output_html_style_options = html_default_styles()
    End Sub

    ''' <summary>An OLE colour (as the colour dialog gives it) as an HTML colour, e.g. #FF0000.</summary>
    Public Function format_html_color(ByVal olecolor As Integer) As String
        ' FromOle reads red from the low byte, so &HFF gives #FF0000 and &HF0F0F0 gives #F0F0F0.
        Dim c As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(olecolor)
        Return "#" & c.R.ToString("X2") & c.G.ToString("X2") & c.B.ToString("X2")
    End Function

    ''' <summary>A file or sheet name with its placeholders (&lt;schema&gt;, &lt;table&gt;, &lt;date&gt; ...) filled in.</summary>
    Public Function export_replace_parms(ByVal fname As String, ByVal schema As String, ByVal tname As String) As String
        ' Quotes and brackets are removed from the schema and table names before they are filled
        ' in.
        Return load_data_replace_tname(fname, unformat_name(tname), unformat_name(schema), "")
    End Function

    Private Function unformat_name(ByVal s As String) As String
        ' Removes every double quote and bracket, not only the ones around the name.
        Return Replace(Replace(Replace(s, """", ""), "[", ""), "]", "")
    End Function

    ' Keywords whose option is not a field of the same name.
    Private ReadOnly export_types() As String = {"csv", ",", "fixed", " ", "html", "H", "insert", "I", "excel", "X", "xml", "M", "json", "J"}
    ''' <summary>
    ''' The reflection loops skip these fields, which either have keywords of their own (file, type,
    ''' filemode, uniwrite, fastmode) or are never saved. Keys are compared in lower case, as all
    ''' these names are.
    ''' </summary>
    Private ReadOnly export_not_saved As String = "|filename|delim|append|overwrite|newfile|write_as_unicode|query_sql|querycols|fastmode|"

    ''' <summary>
    ''' Booleans become y or n, collections are joined with "+", and anything else becomes text with
    ''' CRLF or LF as &lt;cr&gt; and tab as &lt;tab&gt;. Text containing a comma, a quote or outer
    ''' spaces is quoted with inner quotes doubled, so a,b becomes "a,b".
    ''' </summary>
    Private Function export_encode(ByVal v As Object) As String
        If TypeOf v Is Boolean Then Return IIf(v, "y", "n")
        If TypeOf v Is Collection Then Return collection_tostring(v, "+", False, False, False)
        Dim s As String = Replace(Replace(Replace(CStr(v), vbCrLf, "<cr>"), vbLf, "<cr>"), vbTab, "<tab>")
        If InStr(s, ",") > 0 Or InStr(s, """") > 0 Or s <> Trim(s) Then s = """" & Replace(s, """", """""") & """"
        Return s
    End Function

    ''' <summary>
    ''' The options as "--aqt export,file=...,type=...,key=value,...": every option of the window, the
    ''' HTML ones included. for_settings is the form kept in the settings; a script (False) leaves out
    ''' the options that have their default value.
    ''' </summary>
    Public Function export_save_settings(ByVal export_options As export_options_type, ByVal db As AQTDatabase, ByVal for_settings As Boolean) As String
        If export_options Is Nothing Then Return ""
        ' A fresh default object to compare against, so that a script lists only the options that
        ' changed.
        Dim defaults As New export_options_type(False)
        Dim sb As New System.Text.StringBuilder("--aqt export")
        With export_options
            sb.Append(",file=").Append(export_encode(.filename))
            ' The first match is taken. A delim that is not a type code, such as a tab, is saved
            ' as type=csv with delim=<tab>.
            Dim t As Integer = Array.IndexOf(export_types, .delim)
            If t > 0 And t Mod 2 = 1 Then
                sb.Append(",type=").Append(export_types(t - 1))
            Else
                sb.Append(",type=csv,delim=").Append(export_encode(.delim))
            End If
            ' append wins over new, and anything else is saved as replace.
            sb.Append(",filemode=").Append(IIf(.append, "append", IIf(.newfile, "new", "replace")))
            sb.Append(",uniwrite=").Append(export_encode(.write_as_unicode))
        End With
        ' Key order does not matter to export_set_options, which applies delim only after its
        ' loop; a Collection field that is Nothing encodes as empty.
        For Each f As Reflection.FieldInfo In GetType(export_options_type).GetFields()
            If InStr(export_not_saved, "|" & f.Name & "|") > 0 Then Continue For
            Dim v As String = export_encode(f.GetValue(export_options))
            If for_settings Or v <> export_encode(f.GetValue(defaults)) Then sb.Append(",").Append(f.Name).Append("=").Append(v)
        Next
        ' The HTML settings are written for every export type, and for scripts as well, whether or
        ' not they are at their defaults.
        With output_html_options
            sb.Append(",htmlborder=").Append(.cellborder).Append(",htmlpadding=").Append(.cellpadding)
            sb.Append(",htmlspacing=").Append(.cellspacing).Append(",htmlstyletype=").Append(.styletype)
            sb.Append(",htmlstylefile=").Append(export_encode(.stylefile))
        End With
        For i As Integer = 0 To 3
            With output_html_style_options(i)
                ' Each style is packed into one value; the default heading, for example, becomes
                ' Arial;10;y;n;16777215;8388608;Center.
                sb.Append(",htmlstyle").Append(i).Append("=").Append(export_encode(Join(New String() {.fontname, CStr(.fontsize),
                    export_encode(.fontbold), export_encode(.fontitalic), CStr(.forecolor), CStr(.backcolor), .alignment}, ";")))
            End With
        Next
        Return sb.ToString
    End Function

    ''' <summary>Splits "a=1,b=""x,y""" at the commas outside double quotes.</summary>
    Private Function export_split(ByVal s As String) As Collection
        Dim parts As New Collection
        Dim cur As New System.Text.StringBuilder
        Dim inq As Boolean
        For Each ch As Char In s
            ' A quote toggles the in-quote state, so a doubled quote inside a quoted value leaves
            ' it unchanged. The quotes stay in the parts for export_set_options to remove.
            If ch = """"c Then inq = Not inq
            If ch = ","c And Not inq Then
                parts.Add(cur.ToString.Trim)
                cur.Clear()
            Else
                cur.Append(ch)
            End If
        Next
        ' The last part is always added, so an empty string gives one empty part, which the caller
        ' skips.
        parts.Add(cur.ToString.Trim)
        Return parts
    End Function

    ''' <summary>
    ''' Sets the options from their text form ("--aqt export,..." or "--aqt output,..."; the prefix may
    ''' be left out). Returns "" or the error; from_command reports keywords that are not options.
    ''' </summary>
    Public Function export_set_options(ByVal export_options As export_options_type, ByVal s As String, ByVal alltables As Boolean, ByVal from_command As Boolean) As String
        Dim kv As String, k As String = "", v As String = ""
        ' Line breaks are dropped so that a command written over several lines reads as one.
        s = Trim(Replace(Replace(s, vbCr, ""), vbLf, ""))
        ' Everything up to the first comma is dropped, so the word after --aqt is not checked.
        If s.StartsWith("--aqt ", StringComparison.OrdinalIgnoreCase) Then s = IIf(InStr(s, ",") > 0, text_after(s, ","), "")
        ' alltables can only set the flag; False leaves it as it was.
        If alltables Then export_options.export_all_tables_in_schema = True
        Dim csvdelim As String = ""
        For Each kv In export_split(s)
            If kv = "" Then Continue For
            split_two(kv, "=", k, v, True)
            ' Keys are case-insensitive; values keep their case.
            k = LCase(Trim(k))
            v = Trim(v)
            ' Undoes export_encode's quoting. The <cr> marker is left in place for export_text to
            ' handle when writing.
            If v.StartsWith("""") And v.EndsWith("""") And Len(v) > 1 Then v = Replace(Mid(v, 2, Len(v) - 2), """""", """")
            v = Replace(v, "<tab>", vbTab) & "" ' Replace gives Nothing for an empty value
            With export_options
                Select Case k
                    Case "file"
                        .filename = v
                    Case "type"
                        Dim t As Integer = Array.IndexOf(export_types, LCase(v))
                        ' Only keywords are accepted, in any case; a code such as H given as the
                        ' type is rejected.
                        If t < 0 Or t Mod 2 = 1 Then Return "Export type " & v & " is invalid. Specify one of: csv,fixed,html,insert,excel,xml,json"
                        .delim = export_types(t + 1)
                    Case "delim"
                        ' Held until after the loop, so delim takes effect whatever the key order,
                        ' and only when the type leaves delim at ",".
                        csvdelim = IIf(LCase(v) = "tab", vbTab, v)
                    Case "filemode"
                        ' An unknown mode leaves all three flags False.
                        .append = LCase(v) = "append"
                        .newfile = LCase(v) = "new"
                        .overwrite = LCase(v) = "replace"
                    Case "uniwrite"
                        .write_as_unicode = is_yes(v)
                    Case "fastmode"
                        .fastmode = is_yes(v)
                    Case "alltablesinschema"
                        ' The keyword on its own means yes.
                        .export_all_tables_in_schema = (v = "" Or is_yes(v))
                    Case "htmlborder" : output_html_options.cellborder = Val(v)
                    Case "htmlpadding" : output_html_options.cellpadding = Val(v)
                    Case "htmlspacing" : output_html_options.cellspacing = Val(v)
                    Case "htmlstyletype" : output_html_options.styletype = Val(v)
                    Case "htmlstylefile" : output_html_options.stylefile = v
                    Case "htmlstyle0", "htmlstyle1", "htmlstyle2", "htmlstyle3"
                        Dim p() As String = Split(v & ";;;;;;", ";")
                        ' The digit at the end of the key picks the style: 0 body, 1 heading, 2
                        ' odd rows, 3 even rows. Missing parts read as empty or 0.
                        With output_html_style_options(Val(Right(k, 1)))
                            .fontname = p(0) : .fontsize = Val(p(1)) : .fontbold = is_yes(p(2)) : .fontitalic = is_yes(p(3))
                            .forecolor = Val(p(4)) : .backcolor = Val(p(5)) : .alignment = p(6)
                        End With
                    Case Else
                        Dim f As Reflection.FieldInfo = GetType(export_options_type).GetField(k, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
                        ' Unknown keys, and fields handled only by their own keywords, fail a
                        ' command; in saved settings they are skipped.
                        If f Is Nothing OrElse InStr(export_not_saved, "|" & k & "|") > 0 Then
                            If from_command Then Return "Parameter " & UCase(k) & " of function EXPORT is invalid"
                        ElseIf f.FieldType Is GetType(Boolean) Then
                            f.SetValue(export_options, is_yes(v))
                        ElseIf f.FieldType Is GetType(Integer) Then
                            f.SetValue(export_options, CInt(Val(v)))
                        ElseIf f.FieldType Is GetType(Collection) Then
                            ' Split at "+", matching export_encode; an empty value clears the
                            ' list.
                            f.SetValue(export_options, IIf(v = "", Nothing, splitup_line_coll(v, "+", True, False, False, "", False, False, False, False, False)))
                        Else
                            f.SetValue(export_options, v)
                        End If
                End Select
            End With
        Next
        ' For example, type=csv,delim=tab gives a tab delimiter, while with type=html the delim
        ' key is ignored.
        If csvdelim <> "" And export_options.delim = "," Then export_options.delim = csvdelim
        ' csv_delim copies delim when delim is a separator such as "|", and keeps its own value
        ' when delim is a type code like H.
        If Array.IndexOf(export_types, export_options.delim) < 0 Or export_options.delim = "," Then export_options.csv_delim = export_options.delim
        ' Checked after the loop, so the file key may come anywhere in the text.
        If from_command And export_options.filename = "" Then Return "Parameter FILE of function EXPORT is mandatory, but not given"
        Return ""
    End Function

    ''' <summary>Adds an export to the export history (and to the batch job's count of exports).</summary>
    Private Sub export_write_history(ByVal export_options As export_options_type, ByVal db As AQTDatabase, ByVal fname As String, ByVal sheet As String, ByVal numrows As Integer, ByVal sql As String)
        Dim eh As New Export_History
        With eh
            .dt = Now.ToString("yyyy-MM-dd HH:mm:ss")
            If db IsNot Nothing Then .dbname = db.Name
            .desc = export_options.desc
            .filename = fname
            .sheet = sheet
            .append = export_options.append
            .numrows = numrows
            .sql = sql
            ' Inside a batch job, the export is tied to the job's run and counted, even when no
            ' history file is set.
            If JobHistory IsNot Nothing Then
                .batfile = JobHistory.batfile
                .jobrunkey = JobHistory.jobrunkey
                .jobname = file_basename(JobHistory.batfile)
                JobHistory.num_exports += 1
            End If
        End With
        If history_filename_export_new <> "" Then history_write_one(history_filename_export_new, eh.To_String())
    End Sub

    ''' <summary>
    ''' Fills a grid (Date, Job, Database, Descr, File Name, Sheet, Append, #Rows) from an export history
    ''' file, each row's Tag its Export_History; with a job run key, only that run's exports. joblist
    ''' gets the job names found.
    ''' </summary>
    Public Sub history_read_export(ByVal fname As String, ByVal xg As Xceed.Grid.GridControl, ByRef joblist As Collection, ByVal batfilename As String, ByVal jobrunkey As String)
        ' joblist and the grid are reset even when the file is missing.
        joblist = New Collection
        xg.DataRows.Clear()
        If Not fileexists(fname, False) Then Exit Sub
        For Each s As String In read_file_lines(fname)
            If Trim(s) = "" Then Continue For
            Dim eh As New Export_History
            eh.FromHistory(s)
            ' With a run key given, both the key and the bat file must match.
            If jobrunkey <> "" And (eh.jobrunkey <> jobrunkey Or eh.batfile <> batfilename) Then Continue For
            ' Job names are collected in order of first appearance, each only once.
            If eh.jobname <> "" And Not collection_contains_value(joblist, eh.jobname, False) Then joblist.Add(eh.jobname)
            With xg.DataRows.AddNew
                .Cells(0).Value = eh.dt
                .Cells(1).Value = eh.jobname
                .Cells(2).Value = eh.dbname
                .Cells(3).Value = eh.desc
                .Cells(4).Value = eh.filename
                .Cells(5).Value = eh.sheet
                .Cells(6).Value = eh.append
                .Cells(7).Value = eh.numrows
                ' The Tag gives callers the whole entry, including the SQL, which has no grid
                ' cell.
                .Tag = eh
                ' EndEdit commits the row that AddNew started.
                .EndEdit()
            End With
        Next
    End Sub

End Module
