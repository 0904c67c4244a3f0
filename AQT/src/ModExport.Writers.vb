Imports System.IO

Partial Module ModExport

    ''' <summary>
    ''' Set only after a file export succeeds, and left empty when the export went to a repository
    ''' name.
    ''' </summary>
    Private last_export_file As String = ""
    Private last_export_sheet As String = ""
    ''' <summary>
    ''' Unlike the file and sheet, this is also set after a failed export, to the number of rows
    ''' written before the error.
    ''' </summary>
    Private last_export_rows As Integer

    ''' <summary>The rows to export: fetched from a query, or read from a grid's columns.</summary>
    Private Class export_source
        ''' <summary>
        ''' When q is set, rows come from the query and the grid fields are not read; otherwise
        ''' xg.DataRows is read in order.
        ''' </summary>
        Public q As aqtdbinterface.aqtquery
        Public xg As Xceed.Grid.GridControl
        ''' <summary>
        ''' Indexed 1..n like vals. A value of -1 marks a column that no grid column carries as its
        ''' Tag, and such a column yields NULL on every row.
        ''' </summary>
        Public gridcols() As Integer
        Public n As Integer
        ''' <summary>
        ''' Zero-based position in xg.DataRows. It only moves forward, so one export_source can be
        ''' read through only once.
        ''' </summary>
        Private rowno As Integer

        ''' <summary>The next row into vals(1..n), Nothing for NULL; False after the last.</summary>
        Public Function NextRow(ByRef vals() As String) As Boolean
            If q IsNot Nothing Then
                Dim maxlen As Integer = 100000000
                ' A FetchOne result of 0 counts as a row fetched; any other result ends the rows.
                Return q.FetchOne(vals, maxlen) = 0
            End If
            If rowno >= xg.DataRows.Count Then Return False
            Dim dr As Xceed.Grid.DataRow = xg.DataRows(rowno)
            rowno += 1
            ' A new array for each row, sized n+1 so that index 0 stays unused and the values line
            ' up with the 1-based arrays of export_ctx.
            ReDim vals(n)
            For i As Integer = 1 To n
                Dim v As Object = Nothing
                If gridcols(i) >= 0 Then v = dr.Cells(gridcols(i)).Value
                If v Is Nothing OrElse IsDBNull(v) Then vals(i) = Nothing Else vals(i) = CStr(v)
            Next
            Return True
        End Function
    End Class

    ''' <summary>One export under way: its options, columns and output.</summary>
    Private Class export_ctx
        ''' <summary>
        ''' The options, database and table name stay fixed for the whole export; w, fname and
        ''' filerows change each time a further file is started.
        ''' </summary>
        Public o As export_options_type
        Public db As AQTDatabase
        Public kind As String
        Public names() As String
        Public types() As String        ' col_type2: C, N, D, T, S, B, Y
        ''' <summary>
        ''' True for column types -1 and -10, ODBC's long character types, so this text can go to a
        ''' file the way a binary LOB does.
        ''' </summary>
        Public longtext() As Boolean
        ''' <summary>
        ''' Fixed-width column width, kept between 1 and 4000 and widened to the header name when
        ''' headers are written.
        ''' </summary>
        Public widths() As Integer
        Public n As Integer
        Public w As TextWriter
        ''' <summary>
        ''' The file being written, or "" for text output. LOB files, and a DTD named without a
        ''' directory, go beside this file.
        ''' </summary>
        Public fname As String
        Public tname As String
        ''' <summary>
        ''' Counts rows across all files of a split export, while filerows restarts at 0 in
        ''' export_open for each file.
        ''' </summary>
        Public rows As Integer
        Public filerows As Integer
    End Class

    ''' <summary>
    ''' Any delimiter that is not a type code, such as ";" or a tab, means a delimited export with
    ''' that separator; for example "|" gives "csv".
    ''' </summary>
    Private Function export_kind(ByVal delim As String) As String
        Select Case delim
            Case " " : Return "fixed"
            Case "H" : Return "html"
            Case "I" : Return "insert"
            Case "X" : Return "excel"
            Case "M" : Return "xml"
            Case "J" : Return "json"
            Case Else : Return "csv"
        End Select
    End Function

    ''' <summary>
    ''' Writes the rows of a query (q, its columns cols) or of a grid (xg, the grid columns whose Tag is
    ''' each of cols) as the export options say: to their file, or with showgrid "W" as text returned in
    ''' fname. Returns what was done ("n rows exported to file") or the error, procok telling which.
    ''' </summary>
    Public Function get_data_file(ByRef export_options As export_options_type, ByRef db As AQTDatabase, ByRef q As aqtdbinterface.aqtquery,
            ByRef cols As Collection, ByRef procok As Boolean, ByRef maxrows As Integer, ByRef stat As ToolStripStatusLabel, ByRef ca As Button,
            ByVal showgrid As String, ByRef fname As String, ByVal querycaption As String, ByVal tname As String,
            Optional ByRef xg As Xceed.Grid.GridControl = Nothing, Optional ByVal abortbutton As ToolStripButton = Nothing,
            Optional ByVal qi As query_info = Nothing) As String
        Dim c As New export_ctx
        Dim target As String = ""
        Dim dlname As String = ""
        ' Stays False until one of the two success paths reaches its end.
        procok = False
        Try
            ' With no options given, the last saved ones are loaded and, because the parameter is
            ' ByRef, handed back to the caller.
            If export_options Is Nothing Then
                export_options = New export_options_type(False)
                export_options.GetSavedOptions(False)
            End If
            c.o = export_options
            c.db = db
            c.kind = export_kind(export_options.delim)
            c.tname = tname
            ' Fast mode writes plain delimited text whatever the type: no headers and no string
            ' quoting, as export_write_begin and csv_quote check.
            If export_options.fastmode Then c.kind = "csv"
            Dim src As New export_source With {.q = q, .xg = xg, .n = cols.Count}
            c.n = cols.Count
            ' src.gridcols is allocated here, so NextRow cannot run before this line.
            ReDim c.names(c.n), c.types(c.n), c.longtext(c.n), c.widths(c.n), src.gridcols(c.n)
            Dim heads As Collection = Nothing
            ' The header list replaces column names by position. Columns beyond its end keep their
            ' own names, and extra entries are unused.
            If export_options.colheaders <> "" Then heads = splitup_line_coll(export_options.colheaders, ",", True, True, True, "", False, False, False, False, False)
            For i As Integer = 1 To c.n
                Dim ci As aqtdbinterface.aqtcolinfo = cols(i)
                c.names(i) = ci.colname
                If heads IsNot Nothing AndAlso i <= heads.Count Then c.names(i) = dequote(heads(i))
                ' ODBC 3 reports dates, times and timestamps as 91 to 93, which col_type2 knows as 9 to 11.
                c.types(i) = col_type2(IIf(ci.coltype >= 91 And ci.coltype <= 93, ci.coltype - 82, ci.coltype))
                c.longtext(i) = (ci.coltype = -1 Or ci.coltype = -10)
                ' A number's width leaves room for its sign and decimal point.
                c.widths(i) = Math.Max(Math.Min(ci.collen + IIf(c.types(i) = "N", 2, 0), 4000), 1)
                ' With headers on, the width grows to fit the name: "description" over a collen of
                ' 4 gives 11, so a fixed-width header is never cut.
                If export_options.inc_colheaders Then c.widths(i) = Math.Max(c.widths(i), Len(c.names(i)))
                src.gridcols(i) = -1
                If xg IsNot Nothing Then
                    For Each gc As Xceed.Grid.Column In xg.Columns
                        ' The Tag is compared by reference with the column info; when several grid
                        ' columns carry it, the last one found is used.
                        If gc.Tag Is ci Then src.gridcols(i) = gc.Index
                    Next
                End If
            Next

            ' The evaluation copy exports at most 50 rows, whatever the options say.
            Dim limit As Integer = export_options.maxrows
            ' For other registrations a maxrows of 0 means no limit. A limit under 50, such as 20,
            ' is kept as it is.
            If regtype <> "R" And regtype <> "X" And (limit = 0 Or limit > 50) Then limit = 50

            ' Text output for the window: no file is written, no history entry or last_export
            ' values are recorded, and the status label is left to the caller.
            If showgrid = "W" Then
                ' Excel output needs a file, so text output falls back to delimited.
                If c.kind = "excel" Then c.kind = "csv"
                c.w = New StringWriter
                ' Passing target "" keeps export_write_rows from splitting into several files and
                ' from closing the writer, which must stay open for ToString.
                export_write_rows(c, src, limit, stat, "")
                fname = c.w.ToString
                export_result = CStr(c.rows) & " rows written"
                procok = True
                Return export_result
            End If

            target = format_filename(export_options.filename)
            ' A repository name is first written to a local file, then saved to the repository
            ' below and reported under the repository name.
            If IsDLFile(target) Then
                dlname = target
                target = DLGetLocalFile(target)
            End If
            ' newfile takes the first free name with _2, _3 and so on added by file_addtoname; if
            ' the target and its _2 both exist, _3 is used.
            If export_options.newfile And File.Exists(target) Then
                Dim k As Integer = 2
                While File.Exists(file_addtoname(target, "_" & k))
                    k += 1
                End While
                target = file_addtoname(target, "_" & k)
            End If
            If file_dir(target) <> "" Then Directory.CreateDirectory(file_dir(target))
            Dim sheet As String = ""
            If c.kind = "excel" Then
                ' The sheet name's placeholders are filled in with the table name. Excel output is
                ' given the target and sheet instead of a TextWriter.
                sheet = export_replace_parms(export_options.sheetname, "", tname)
                export_write_excel(c, src, limit, stat, target, sheet)
            Else
                c.fname = target
                ' c.fname is set before the writer opens, so LOB files and a DTD can be placed
                ' beside the export file.
                c.w = export_open(c, target)
                export_write_rows(c, src, limit, stat, target)
            End If
            If dlname <> "" Then
                Dim m As String = ""
                ' The repository profile from the options is used, or the program's default
                ' profile when none is given.
                DLSaveFileToRepository(target, export_options.DL_mode, IIf(export_options.DL_profile <> "", export_options.DL_profile, opt.DLProfileName.value),
                    dlname, export_options.DL_desc, export_options.DL_keywords, export_options.DL_properties, m)
                ' A save message from the repository goes to the Catch, so the export reports
                ' failure even though the local file was written.
                If m <> "" Then Throw New Exception(m)
                target = dlname
            End If
            ' When abort stopped the loop early, the count still shows only the rows actually
            ' written.
            export_result = CStr(c.rows) & " rows exported to " & target & IIf(abort, " (aborted)", "")
            outseq += 1
            last_export_file = IIf(dlname <> "", "", target)
            last_export_sheet = sheet
            last_export_rows = c.rows
            Dim sql As String = export_options.query_sql
            If qi IsNot Nothing Then sql = qi.sql
            export_write_history(export_options, db, target, sheet, c.rows, sql)
            procok = True
        Catch ex As Exception
            ' Closing releases the file after a failure; the rows written so far stay in it.
            If c.w IsNot Nothing Then c.w.Close()
            last_export_rows = c.rows
            export_result = "Error exporting to " & target & ": " & ex.Message
        End Try
        ' File exports put both the success and the error message on the status label.
        If stat IsNot Nothing Then stat.Text = export_result
        Return export_result
    End Function

    ''' <summary>
    ''' The default is UTF-8 without a byte order mark, and write_as_unicode gives little-endian
    ''' UTF-16 with one. A named encoding that GetEncoding does not know throws, which fails the
    ''' export in get_data_file.
    ''' </summary>
    Private Function export_open(ByVal c As export_ctx, ByVal f As String) As TextWriter
        Dim enc As System.Text.Encoding = New System.Text.UTF8Encoding(False)
        If c.o.write_as_unicode Then
            enc = New System.Text.UnicodeEncoding(False, True)
        ElseIf c.o.file_encoding <> "" Then
            enc = System.Text.Encoding.GetEncoding(c.o.file_encoding)
        End If
        c.filerows = 0
        ' Appends only when asked and the file already exists; otherwise the file is created or
        ' overwritten.
        Return New StreamWriter(f, c.o.append And File.Exists(f), enc)
    End Function

    ''' <summary>Fetches the rows and writes them, starting a further file each max_rows_per_file rows when asked.</summary>
    Private Sub export_write_rows(ByVal c As export_ctx, ByVal src As export_source, ByVal limit As Integer, ByVal stat As ToolStripStatusLabel, ByVal target As String)
        Dim vals() As String = Nothing
        Dim fileno As Integer = 1
        export_write_begin(c)
        ' The limit is checked before fetching, so no row beyond it is fetched; abort is checked
        ' before each row as well.
        While (limit = 0 Or c.rows < limit) AndAlso Not abort AndAlso src.NextRow(vals)
            ' A further file opens only when one more row exists, so there is no empty trailing
            ' file. For example, 2500 rows at 1000 per file give target, target_2 and target_3
            ' with 1000, 1000 and 500 rows.
            If c.o.write_to_mult_files And c.o.max_rows_per_file > 0 And c.filerows >= c.o.max_rows_per_file And target <> "" Then
                export_write_end(c)
                c.w.Close()
                fileno += 1
                c.fname = file_addtoname(target, "_" & fileno)
                c.w = export_open(c, c.fname)
                export_write_begin(c)
            End If
            ' Counted before writing, because export_write_row reads c.rows for the odd/even HTML
            ' rows and the LOB file names, and filerows for the JSON comma.
            c.rows += 1
            c.filerows += 1
            export_write_row(c, vals)
            ' Every 500 rows the status label is updated and pending window events are processed.
            If c.rows Mod 500 = 0 Then
                If stat IsNot Nothing Then stat.Text = CStr(c.rows) & " rows exported"
                Application.DoEvents()
            End If
        End While
        export_write_end(c)
        ' Text output keeps its StringWriter open so the caller can still read it.
        If target <> "" Then c.w.Close()
    End Sub

    Private Function export_text(ByVal s As String) As String
        ' This is the same <cr> marker that export_encode writes for line breaks, matched in any
        ' case.
        Return Replace(s, "<cr>", vbCrLf, 1, -1, CompareMethod.Text)
    End Function

    ''' <summary>A value as it is written: Nothing for NULL; dates in the display format when asked; a LOB as the file it was written to.</summary>
    Private Function export_value(ByVal c As export_ctx, ByVal i As Integer, ByVal v As String) As String
        If v Is Nothing Then
            ' Only character columns get the space. Other NULLs return Nothing, which each writer
            ' turns into outnull, NULL, <null/>, an omitted attribute or null.
            If c.o.export_nulls_as_space And c.types(i) = "C" Then Return " "
            Return Nothing
        End If
        If c.o.replace_x00 Then v = Replace(v, Chr(0), " ")
        ' Only D and S values that IsDate accepts are reformatted; an S value gets the date
        ' format, a space and the time format.
        If c.o.user_defined_dates And (c.types(i) = "D" Or c.types(i) = "S") AndAlso IsDate(v) Then
            v = CDate(v).ToString(opt.date_format.value & IIf(c.types(i) = "S", " " & opt.time_format.value, ""))
        End If
        ' LOB files are written only for file output, not for JSON or fixed-width; in those cases
        ' the value is written as it is.
        If c.o.show_blobs_as_files And (c.types(i) = "B" Or c.longtext(i)) And c.kind <> "json" And c.kind <> "fixed" And c.fname <> "" Then
            Dim d As String = Path.Combine(file_dir(c.fname), c.o.lob_subdir)
            Directory.CreateDirectory(d)
            ' For example, prefix "img", row 7, column 3 and type "jpg" give img_7_3.jpg. Because
            ' c.rows counts across split files, the names stay distinct between those files.
            Dim f As String = c.o.lob_prefix & "_" & c.rows & "_" & i & "." & IIf(c.types(i) = "B", c.o.lob_filetype, "txt")
            Dim full As String = Path.Combine(d, f)
            If c.types(i) <> "B" Then
                File.WriteAllText(full, v)
            ElseIf File.Exists(v) Then
                File.Copy(v, full, True)
            Else
                ' Otherwise the value is read as hex. Surrounding quotes and spaces, a 0x or x'
                ' prefix and inner spaces are removed, so 0x4142 and x'4142' both give the two
                ' bytes 41 and 42 hex.
                Dim h As String = v.Trim("'"c, " "c)
                If h.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Or h.StartsWith("x'", StringComparison.OrdinalIgnoreCase) Then h = Mid(h, 3)
                h = Replace(h.TrimEnd("'"c), " ", "")
                ' An odd number of digits drops the last one, and a character that is not hex
                ' makes Convert.ToByte throw, which fails the export.
                Dim b(h.Length \ 2 - 1) As Byte
                For k As Integer = 0 To b.Length - 1
                    b(k) = Convert.ToByte(h.Substring(k * 2, 2), 16)
                Next
                File.WriteAllBytes(full, b)
            End If
            ' The value written in the cell becomes the file's full path, or its path relative to
            ' the export file's directory.
            Return IIf(c.o.lob_use_qualified_filenames, full, c.o.lob_subdir & "\" & f)
        End If
        Return v
    End Function

    Private Function csv_quote(ByVal c As export_ctx, ByVal v As String) As String
        ' Line breaks become spaces even when quoting is off.
        If c.o.remlf Then v = Replace(Replace(Replace(v, vbCrLf, " "), vbCr, " "), vbLf, " ")
        If Not c.o.stringdelim Or c.o.stringdelimval = "" Or c.o.fastmode Then Return v
        Dim q As String = c.o.stringdelimval
        ' An embedded quote is removed with remdel or doubled otherwise, so ab"c becomes "abc" or
        ' "ab""c". Headers pass through here too.
        Return q & IIf(c.o.remdel, Replace(v, q, ""), Replace(v, q, q & q)) & q
    End Function

    Private Function html_enc(ByVal s As String) As String
        Return System.Net.WebUtility.HtmlEncode(s)
    End Function

    Private Function xml_name(ByVal s As String) As String
        ' Characters not allowed in an XML name are escaped by EncodeLocalName, and an empty name
        ' becomes col.
        Return System.Xml.XmlConvert.EncodeLocalName(IIf(s = "", "col", s))
    End Function

    Private Function json_str(ByVal s As String) As String
        Dim sb As New System.Text.StringBuilder("""")
        For Each ch As Char In s
            Select Case ch
                Case """"c, "\"c : sb.Append("\").Append(ch)
                Case vbCr : sb.Append("\r")
                Case vbLf : sb.Append("\n")
                Case vbTab : sb.Append("\t")
                Case Else
                    If AscW(ch) < 32 Then sb.Append("\u").Append(AscW(ch).ToString("x4")) Else sb.Append(ch)
            End Select
        Next
        Return sb.Append("""").ToString
    End Function

    Private Function export_node_name(ByVal c As export_ctx) As String
        If c.o.xml_node_name <> "" Then Return xml_name(c.o.xml_node_name)
        ' Without a node name option, the table name is used without quotes or brackets and, if it
        ' is dotted, as the part text_after gives after the dot. An empty name, or a subquery
        ' starting with "(", becomes row.
        Dim t As String = unformat_name(c.tname)
        If InStr(t, ".") > 0 Then t = text_after(t, ".")
        If t = "" OrElse t.StartsWith("(") Then t = "row"
        Return xml_name(t)
    End Function

    Private Function html_style(ByVal s As output_html_style_type) As String
        Return "font-family:" & s.fontname & ";font-size:" & s.fontsize & "pt;color:" & format_html_color(s.forecolor) &
            ";background-color:" & format_html_color(s.backcolor) & IIf(s.fontbold, ";font-weight:bold", "") &
            IIf(s.fontitalic, ";font-style:italic", "") & ";text-align:" & LCase(s.alignment)
    End Function

    Private Sub export_write_begin(ByVal c As export_ctx)
        Dim o As export_options_type = c.o
        Dim w As TextWriter = c.w
        Dim i As Integer
        ' Start text comes first only for delimited and fixed files. HTML writes it inside the
        ' body further down, and insert, XML and JSON get none.
        If o.start_text <> "" And (c.kind = "csv" Or c.kind = "fixed") Then w.WriteLine(export_text(o.start_text))
        Select Case c.kind
            Case "csv"
                If o.inc_colheaders And Not o.fastmode Then
                    Dim h(c.n - 1) As String
                    For i = 1 To c.n : h(i - 1) = csv_quote(c, c.names(i)) : Next
                    w.WriteLine(Join(h, o.delim))
                End If
            Case "fixed"
                If o.inc_colheaders Then
                    Dim line As New System.Text.StringBuilder
                    For i = 1 To c.n
                        ' The widths already cover the names, as set in get_data_file, so a name
                        ' is only padded here. The blank goes between columns, never after the
                        ' last one.
                        line.Append(Left(c.names(i), c.widths(i)).PadRight(c.widths(i)))
                        If o.include_blank And i < c.n Then line.Append(" ")
                    Next
                    ' Only the header line has its trailing padding trimmed; data rows keep their
                    ' full width.
                    w.WriteLine(line.ToString.TrimEnd)
                End If
                ' Start positions are 1-based: widths 5 and 3 with blanks give starts 1 and 7, and
                ' without blanks 1 and 6. With split files, the control file is written again for
                ' each file.
                If o.gen_ctl_file And o.ctlfile_name <> "" Then
                    Dim ctl As New System.Text.StringBuilder("column,start,length,type" & vbCrLf)
                    Dim pos As Integer = 1
                    For i = 1 To c.n
                        ctl.Append(c.names(i)).Append(",").Append(pos).Append(",").Append(c.widths(i)).Append(",").Append(c.types(i)).Append(vbCrLf)
                        pos += c.widths(i) + IIf(o.include_blank, 1, 0)
                    Next
                    ' A failing save stops the export through the Catch in get_data_file.
                    Dim m As String = save_file(o.ctlfile_name, ctl.ToString, False, True, False, False, False, True)
                    If m <> "" Then Throw New Exception(m)
                End If
            Case "html"
                Dim ho As output_html_options_type = output_html_options
                w.WriteLine("<html><head><meta charset=""utf-8""><title>" & html_enc(ho.title) & "</title>")
                Dim css As String = "body {" & html_style(output_html_style_options(0)) & "}" & vbCrLf &
                    "tr.heading th {" & html_style(output_html_style_options(1)) & "}" & vbCrLf &
                    "tr.odd td {" & html_style(output_html_style_options(2)) & "}" & vbCrLf &
                    "tr.even td {" & html_style(output_html_style_options(3)) & "}" & vbCrLf
                ' Styles are written inline unless a style file is named. Type 1 writes the
                ' generated CSS to that file; other types link it as it stands.
                If ho.styletype = 0 Or ho.stylefile = "" Then
                    w.WriteLine("<style>" & vbCrLf & css & "</style>")
                Else
                    If ho.styletype = 1 Then
                        Dim m As String = save_file(ho.stylefile, css, False, True, False, False, False, True)
                        If m <> "" Then Throw New Exception(m)
                    End If
                    w.WriteLine("<link rel=""stylesheet"" type=""text/css"" href=""" & html_enc(ho.stylefile) & """>")
                End If
                w.WriteLine("</head><body>")
                If o.start_text <> "" Then w.WriteLine(export_text(o.start_text))
                w.WriteLine("<table border=""" & ho.cellborder & """ cellpadding=""" & ho.cellpadding & """ cellspacing=""" & ho.cellspacing & """>")
                If o.inc_colheaders Then
                    w.Write("<tr class=""heading"">")
                    For i = 1 To c.n : w.Write("<th>" & html_enc(c.names(i)) & "</th>") : Next
                    w.WriteLine("</tr>")
                End If
            Case "xml"
                w.WriteLine("<?xml version=""1.0"" encoding=""" & IIf(o.write_as_unicode, "UTF-16", "UTF-8") & """?>")
                ' The DTD goes to its own file, and the DOCTYPE names it exactly as given in the
                ' options.
                If o.xml_gen_dtd And o.xml_dtd_filename <> "" Then
                    w.WriteLine("<!DOCTYPE dataset SYSTEM """ & o.xml_dtd_filename & """>")
                    Dim dtd As New System.Text.StringBuilder
                    Dim node As String = export_node_name(c)
                    ' XMLDataset puts values in row elements; any other format gives one empty
                    ' element per row with a CDATA attribute for each column.
                    If o.xml_format = "XMLDataset" Then
                        dtd.Append("<!ELEMENT dataset (table+)>" & vbCrLf & "<!ELEMENT table (column*, row*)>" & vbCrLf & "<!ATTLIST table name CDATA #REQUIRED>" & vbCrLf &
                            "<!ELEMENT column (#PCDATA)>" & vbCrLf & "<!ELEMENT row (value | null)*>" & vbCrLf & "<!ELEMENT value (#PCDATA)>" & vbCrLf & "<!ELEMENT null EMPTY>" & vbCrLf)
                    Else
                        dtd.Append("<!ELEMENT dataset (" & node & "*)>" & vbCrLf & "<!ELEMENT " & node & " EMPTY>" & vbCrLf & "<!ATTLIST " & node & vbCrLf)
                        For i = 1 To c.n : dtd.Append("    " & xml_name(c.names(i)) & " CDATA #IMPLIED" & vbCrLf) : Next
                        dtd.Append(">" & vbCrLf)
                    End If
                    Dim df As String = o.xml_dtd_filename
                    ' A DTD name without a directory is placed in the export file's directory.
                    If file_dir(df) = "" And c.fname <> "" Then df = file_dir(c.fname) & df
                    Dim m As String = save_file(df, dtd.ToString, False, True, False, False, False, True)
                    If m <> "" Then Throw New Exception(m)
                End If
                w.WriteLine("<dataset>")
                If o.xml_format = "XMLDataset" Then
                    w.WriteLine("  <table name=""" & html_enc(export_node_name(c)) & """>")
                    For i = 1 To c.n : w.WriteLine("    <column>" & html_enc(c.names(i)) & "</column>") : Next
                End If
            Case "json"
                ' The array opens here; each row writes its own separator, and export_write_end
                ' closes the array.
                w.Write("[")
        End Select
    End Sub

    Private Sub export_write_row(ByVal c As export_ctx, ByVal vals() As String)
        Dim o As export_options_type = c.o
        Dim w As TextWriter = c.w
        Dim i As Integer
        Dim v As String
        Select Case c.kind
            Case "csv"
                ' NULL gives outnull unquoted, N and Y columns go unquoted, and everything else,
                ' LOB file names included, goes through csv_quote.
                Dim parts(c.n - 1) As String
                For i = 1 To c.n
                    v = export_value(c, i, vals(i))
                    If v Is Nothing Then
                        parts(i - 1) = o.outnull
                    ElseIf c.types(i) = "N" Or c.types(i) = "Y" Then
                        parts(i - 1) = v
                    Else
                        parts(i - 1) = csv_quote(c, v)
                    End If
                Next
                w.WriteLine(Join(parts, o.delim))
            Case "fixed"
                Dim line As New System.Text.StringBuilder
                For i = 1 To c.n
                    v = export_value(c, i, vals(i))
                    If v Is Nothing Then v = o.outnull
                    ' Line breaks become spaces so each row stays on one line, and longer values
                    ' are cut to the width.
                    v = Left(Replace(Replace(v, vbCr, " "), vbLf, " "), c.widths(i))
                    ' Numbers are right-aligned and the rest left-aligned; 42 in width 6 becomes
                    ' four spaces followed by 42.
                    line.Append(IIf(c.types(i) = "N", v.PadLeft(c.widths(i)), v.PadRight(c.widths(i))))
                    If o.include_blank And i < c.n Then line.Append(" ")
                Next
                w.WriteLine(line.ToString)
            Case "html"
                ' c.rows has already been counted, so the first row is odd.
                w.Write("<tr class=""" & IIf(c.rows Mod 2 = 1, "odd", "even") & """>")
                For i = 1 To c.n
                    v = export_value(c, i, vals(i))
                    If v Is Nothing Then v = o.outnull
                    ' An empty cell gets &nbsp; so that it still shows, and CRLF in a value
                    ' becomes <br> after encoding.
                    w.Write(IIf(v = "", "<td>&nbsp;</td>", "<td>" & Replace(html_enc(v), vbCrLf, "<br>") & "</td>"))
                Next
                w.WriteLine("</tr>")
            Case "insert"
                Dim tab As String = IIf(o.insert_tabname <> "", o.insert_tabname, c.tname)
                Dim stmt As New System.Text.StringBuilder("insert into " & tab)
                If o.insert_inc_cols Then
                    Dim cl As String = o.insert_colname
                    ' Without a given column list, the names are formatted for the database when
                    ' there is one.
                    If cl = "" Then
                        For i = 1 To c.n
                            cl &= IIf(i = 1, "", ",") & IIf(c.db Is Nothing, c.names(i), format_col_name(c.db, c.names(i), False, False))
                        Next
                    End If
                    stmt.Append(" (" & cl & ")")
                End If
                stmt.Append(" values (")
                Dim linestart As Integer = 0
                For i = 1 To c.n
                    v = export_value(c, i, vals(i))
                    ' An empty number is written as NULL, like a real NULL, since '' is not a
                    ' number.
                    If v Is Nothing OrElse (v = "" And c.types(i) = "N") Then
                        v = "NULL"
                    ElseIf c.types(i) <> "N" And c.types(i) <> "Y" Then
                        v = "'" & Replace(v, "'", "''") & "'"
                        ' With insert_todate, D and S values are wrapped as
                        ' to_date('...','yyyy-mm-dd'), or with the pattern that includes the time.
                        If o.insert_todate And (c.types(i) = "D" Or c.types(i) = "S") Then v = "to_date(" & v & ",'" & IIf(c.types(i) = "S", "yyyy-mm-dd hh24:mi:ss", "yyyy-mm-dd") & "')"
                    End If
                    ' A new line starts before any value that would push the current line past
                    ' insert_maxlen. No break comes before the first value, and a single long
                    ' value is never split.
                    If o.insert_maxlen > 0 And stmt.Length - linestart + Len(v) + 1 > o.insert_maxlen And i > 1 Then
                        stmt.Append(vbCrLf)
                        linestart = stmt.Length
                    End If
                    stmt.Append(v).Append(IIf(i < c.n, ",", ")"))
                Next
                ' A ";" delimiter ends the statement on its own line; any other delimiter is
                ' written on a separate line after it.
                If o.insert_stmt_delim = ";" Or o.insert_stmt_delim = "" Then
                    w.WriteLine(stmt.ToString & ";")
                Else
                    w.WriteLine(stmt.ToString)
                    w.WriteLine(o.insert_stmt_delim)
                End If
            Case "xml"
                If o.xml_format = "XMLDataset" Then
                    w.Write("    <row>")
                    For i = 1 To c.n
                        v = export_value(c, i, vals(i))
                        ' Writing NULL as <null/> keeps each value's position within the row; the
                        ' flat form below simply leaves the attribute out.
                        w.Write(IIf(v Is Nothing, "<null/>", "<value>" & html_enc(v) & "</value>"))
                    Next
                    w.WriteLine("</row>")
                Else
                    w.Write("  <" & export_node_name(c))
                    For i = 1 To c.n
                        v = export_value(c, i, vals(i))
                        If v IsNot Nothing Then w.Write(" " & xml_name(c.names(i)) & "=""" & html_enc(v) & """")
                    Next
                    w.WriteLine("/>")
                End If
            Case "json"
                ' filerows is 1 on the first row of each file, so every split file starts its
                ' array without a comma.
                w.Write(IIf(c.filerows > 1, "," & vbCrLf, vbCrLf) & "{")
                For i = 1 To c.n
                    v = export_value(c, i, vals(i))
                    w.Write(IIf(i > 1, ", ", "") & json_str(c.names(i)) & ": ")
                    If v Is Nothing Then
                        w.Write("null")
                    ElseIf c.types(i) = "N" AndAlso IsNumeric(v) Then
                        w.Write(v)
                    Else
                        w.Write(json_str(v))
                    End If
                Next
                w.Write("}")
        End Select
    End Sub

    Private Sub export_write_end(ByVal c As export_ctx)
        Dim o As export_options_type = c.o
        Select Case c.kind
            Case "html"
                c.w.WriteLine("</table>")
                If o.end_text <> "" Then c.w.WriteLine(export_text(o.end_text))
                c.w.WriteLine("</body></html>")
            Case "xml"
                If o.xml_format = "XMLDataset" Then c.w.WriteLine("  </table>")
                c.w.WriteLine("</dataset>")
            Case "json"
                c.w.WriteLine(vbCrLf & "]")
            ' Covers delimited, fixed and insert exports, which end with the end text only.
            Case Else
                If o.end_text <> "" Then c.w.WriteLine(export_text(o.end_text))
        End Select
    End Sub

End Module
