' Turns the rows of one grid into a pivot table in another grid. Rows that share the same
' group-column values collapse into one output row, and each distinct pivot-column value, or each
' bucket of values, becomes its own column. do_pivot_xg sorts the source grid by the group columns
' so each group is one contiguous run, then walks the sorted rows once. It either sums the
' analysis column (or counts rows) with a running row total, or, in tabulation mode, just places
' the analysis value. show_totals and CalcColumnTotals then fill a footer row through ColumnSum,
' and the remaining routines are small helpers, including a name-to-character mapping for batch
' delimiters and its partial inverse.
Imports Xceed.Grid
Imports System.Collections.ObjectModel
Imports System.IO
Imports Xceed.Grid.Reporting
Imports System.Runtime.InteropServices
Imports Xceed.Editors
Imports System.Data.SqlClient

Partial Module Module2
    ''' <summary>
    ''' Fills to_xg from from_xg using the settings in pivot_options, and rebuilds querycols with
    ''' one column-info entry per output column: group columns, then value columns, then Total when
    ''' not tabulating. In preview mode only the first rows are used. Any runtime error goes to
    ''' err_label, which reports it and still makes to_xg visible again.
    ''' </summary>
    Public Sub do_pivot_xg(ByVal db As AQTDatabase, ByRef from_xg As GridControl, ByRef to_xg As GridControl, ByRef stat As ToolStripStatusLabel, ByRef preview As Boolean, ByRef querycols As Collection)
        'subroutine to implement pivot table - reformat data from the from_xg and place in the to_xg

        On Error GoTo err_label
        Dim s As DataRow
        Dim vrow() As Object
        Dim coloffset As Short
        Dim valstr As String
        Dim cellvalue As Object
        Dim dtot As Double
        Dim tocell As Cell
        Dim gtot As Double
        Dim group_cols() As Short
        Dim colno As Integer ' col no in to_xg
        Dim n As Short 'group col loop counter
        Dim i, j As Integer
        Dim analysis_colno As Short
        Dim bucketno As Short
        Dim pivot_colno As Short
        Dim rowcount As Integer
        Dim txt() As String = New String(1) {}
        Dim itemcount As Short
        Dim vals() As Short
        Dim sort_colnos() As Short
        Dim total_colno As Short
        Dim from_count As Integer
        Dim oldrow, newrow As DataRow
        Dim text As String
        Dim formatarr() As String
        Dim rootgroup As Integer
        Dim refresh As Boolean
        Dim widths_set As Boolean
        Dim decimal_point_commas As Boolean
        Dim tabulation As Boolean
        Dim numeric As Boolean
        Dim isdatetext As Boolean

        to_xg.DataRows.Clear()
        abort = False

        ' from_count is the last zero-based row index; the loop stops once it has visited
        ' from_count + 1 rows, so a preview of a large grid covers 1001 rows.
        from_count = from_xg.DataRows.Count - 1
        If preview And from_count > 1000 Then
            from_count = 1000
        End If

        numeric = pivot_options.pivot_col_type = "N"
        isdatetext = pivot_options.pivot_col_type = "D" Or pivot_options.pivot_col_type = "S" Or pivot_options.pivot_col_type = "T"
        ' Detects a locale whose decimal separator is a comma; Val only understands a dot, so
        ' bucket limits and pivot values are converted before comparing.
        decimal_point_commas = Format(1.2) = "1,2"

        tabulation = pivot_options.tabulation

        querycols = New Collection

        If dbug Then mod_trace("do_pivot", pivot_options.Export(), "", "", "", "", "", "", "")

        ' A missing column stops the pivot silently; this happens before to_xg is hidden, so
        ' nothing needs restoring.
        pivot_colno = grid_get_colno_from_name_xg(from_xg, pivot_options.pivot_col, True)
        If pivot_colno = -1 Then Return
        If pivot_options.analysis_col <> "" Then
            analysis_colno = grid_get_colno_from_name_xg(from_xg, pivot_options.analysis_col, True)
            If analysis_colno = -1 Then Return
        End If

        ' group_cols is used 1-based; element 0 is left unused.
        ReDim group_cols(pivot_options.group_cols_num)

        'find columns in from_xg form column names
        For i = 1 To pivot_options.group_cols_num
            group_cols(i) = grid_get_colno_from_name_xg(from_xg, pivot_options.group_cols(i), True)
            If group_cols(i) = -1 Then Return
        Next


        'sort the managed rows collection in the  group_cols column order
        from_xg.SortedColumns.Clear()

        ' Sorting by every group column makes rows with equal group values adjacent, which the
        ' main loop relies on: it only starts a new output row when a value differs from the
        ' previous contributing row.
        For i = 1 To pivot_options.group_cols_num

            from_xg.SortedColumns.Add(from_xg.Columns(group_cols(i)), True)

        Next


        'find max 1-5 arrangement in value columns' data
        If do_pivot_slots_xg(db, from_xg, from_count, pivot_colno, itemcount, txt, True) Then
            ' A True result from do_pivot_slots_xg abandons the pivot; otherwise itemcount and txt
            ' are used below as the count and titles of the value columns, indexed from 1.
            GoTo done
        End If

        ' vals starts as the identity 1..itemcount; when column sorting is on and buckets are off,
        ' do_sort reorders it along with the titles, so vals(j) is the slot shown in position j.
        ReDim vals(itemcount)
        ReDim sort_colnos(itemcount)

        'order in which columns nos need to be processed
        For j = 1 To itemcount
            vals(j) = j
        Next

        If pivot_options.sort_cols And Not pivot_options.use_buckets Then
            ModString.do_sort(itemcount, txt, vals, numeric, True)
        End If

        'set sort_names() with where each column is
        For j = 1 To itemcount
            ' sort_colnos is the inverse of vals and maps a slot number to its display position.
            ' If sorting leaves vals = 3,1,2, then sort_colnos(3) = 1, sort_colnos(1) = 2 and
            ' sort_colnos(2) = 3, so rows of slot 3 land in the first value column.
            sort_colnos(vals(j)) = j
        Next

        to_xg.Font = GetFont(opt.dbadata_fontname.value, CStr(opt.dbadata_fontsize.value), CStr(opt.dbadata_fontscript.value), False)
        to_xg.Columns.Clear()

        text = ""
        Dim analysis_colinfo As aqtdbinterface.aqtcolinfo = Nothing

        'following for establishing group col info
        For i = 0 To pivot_options.group_cols_num - 1
            ' Each group column is recreated in to_xg under the same name and type, and its type
            ' details are copied into a new colinfo so querycols describes the output grid.
            valstr = pivot_options.group_cols(i + 1)
            text = grid_get_coltype(from_xg.Columns(valstr))
            grid_setcols_xg(to_xg, valstr, "", False, text, "", "t", True, "", True, "")
            'set up qib column info
            Dim fromcolinfo As aqtdbinterface.aqtcolinfo = from_xg.Columns(valstr).Tag

            Dim colinfo As New aqtdbinterface.aqtcolinfo

            colinfo.colname = fromcolinfo.colname
            colinfo.coltype = fromcolinfo.coltype
            colinfo.collen = fromcolinfo.collen
            colinfo.colscale = fromcolinfo.colscale
            colinfo.colprec = fromcolinfo.colprec

            valstr = Trim(valstr)
            CType(to_xg.Columns(valstr), Column).Tag = colinfo
            querycols.Add(colinfo)
        Next

        'fill in column names for the value columns 
        For j = 1 To itemcount

            ' Titles are read through vals so the columns are created in display order; a missing
            ' title becomes "Col" plus the position.
            valstr = txt(vals(j))
            If valstr Is Nothing Then
                valstr = "Col" + CStr(j)
            End If

            ' Tabulation copies the analysis column's type because values are placed unchanged;
            ' summing uses decimal for a decimal source and integer otherwise.
            If tabulation Then
                text = grid_get_coltype(from_xg.Columns(analysis_colno))
                analysis_colinfo = CType(from_xg.Columns(analysis_colno), Column).Tag
            Else
                analysis_colinfo = New aqtdbinterface.aqtcolinfo
                If from_xg.Columns(analysis_colno).DataType.ToString() = "System.Decimal" Then
                    text = "n"
                    analysis_colinfo.coltype = 3
                    analysis_colinfo.colprec = 10
                Else
                    text = "i"
                    analysis_colinfo.coltype = 4
                    analysis_colinfo.colprec = 8
                End If
            End If


            If valstr.Contains(",") Then
                valstr = Replace(valstr, ",", ".") 'shouldnt be commas in column names  - but relic from old version
            End If
            valstr = Trim(valstr)
            ' An empty title, such as one for null pivot values, becomes "NULL" so the column can
            ' still be looked up by name.
            If valstr = "" Then valstr = "NULL"

            'set the title to the colname of the row item number
            grid_setcols_xg(to_xg, valstr, "", False, text, "", "t", True, "", True, "")

            If valstr <> "" Then
                'the col_no in the xg
                to_xg.Columns(valstr).Tag = analysis_colno

                Dim colinfo As New aqtdbinterface.aqtcolinfo

                colinfo.colname = valstr
                colinfo.coltype = analysis_colinfo.coltype
                colinfo.colprec = analysis_colinfo.colprec
                colinfo.colscale = analysis_colinfo.colscale

                ' The column-number Tag set above is replaced here by the column info, which is
                ' what the Tag finally holds.
                CType(to_xg.Columns(valstr), Column).Tag = colinfo
                querycols.Add(colinfo)
            End If


        Next

        ' total_colno is the 1-based position of the Total column, so its zero-based cell index is
        ' total_colno - 1. With 2 group columns and 3 value columns, total_colno = 6 and the total
        ' goes in cell 5.
        total_colno = pivot_options.group_cols_num + itemcount + 1 ' +1 is for the total column

        'following for establishing total col info
        If Not tabulation Then
            ' text still holds the type chosen for the last value column, so Total gets the same
            ' type; the same value decides after the loop whether the final total is stored as an
            ' integer.
            valstr = "Total"
            grid_setcols_xg(to_xg, valstr, "", False, text, "", "", True, "", True, "")
            CType(to_xg.Columns(valstr), Column).Tag = analysis_colno
            Dim colinfo As New aqtdbinterface.aqtcolinfo
            colinfo.colname = valstr
            colinfo.coltype = analysis_colinfo.coltype
            colinfo.colprec = analysis_colinfo.colprec
            colinfo.colscale = analysis_colinfo.colscale
            CType(to_xg.Columns(valstr), Column).Tag = colinfo
            querycols.Add(colinfo)
        End If

        If to_xg.FixedHeaderRows.Count > 1 Then
            to_xg.FixedHeaderRows(1).WordWrap = True
        End If

        'set formatting
        ReDim formatarr(to_xg.Columns.Count)
        ' formatarr is read 1-based below: formatarr(n) for group column n and formatarr(colno +
        ' 1) for zero-based cell colno.
        grid_coltype_info(to_xg, formatarr)

        ' vrow(k) accumulates the sum for value column k across all output rows.
        ReDim vrow(itemcount)

        'get column totals into vrow

        gtot = 0
        dtot = 0
        rootgroup = 0

        ' bucket_vals are rewritten in place, so pivot_options keeps the dot form after this call.
        If decimal_point_commas And numeric Then
            For bucketno = 1 To pivot_options.num_buckets
                pivot_options.bucket_vals(bucketno) = Replace(pivot_options.bucket_vals(bucketno), ",", ".")
            Next
        End If

        'cols wont necessarily be sequential - need to use the data_colno and bucket_vals collections

        rowcount = 0

        ' The grid stays hidden while rows are added; every path through done shows it again.
        to_xg.Visible = False

        oldrow = Nothing
        ' abort is checked once per row; Application.DoEvents further down lets the UI run while
        ' the loop is busy.
        For Each s In from_xg.GetSortedDataRows(False)
            rowcount = rowcount + 1
            If abort Then
                stat.Text = "Pivot display aborted after " + CStr(rowcount) + " rows"
                GoTo done
            End If

            If Not s.Visible Then GoTo lp
            coloffset = 0
            ' The cell text is compared with each bucket limit in turn, and the row goes to the
            ' first bucket whose limit is at least the value, so the limits must be ascending. For
            ' limits 10 and 20, a value of 15 fails 10, passes 20 and gets coloffset 2; a value of
            ' 25 passes neither and goes to column 3 only when buckets_inc_last is set.
            If (numeric Or isdatetext) And pivot_options.use_buckets Then 'bucketvals already sorted
                valstr = CType(s.Cells(pivot_colno).Value, String)
                If pivot_options.buckets_inc_null Then
                    If isnullstring(valstr) Then
                        ' Null values go to the last value column, numbered itemcount.
                        coloffset = itemcount  'null column
                        GoTo bucketed
                    End If
                End If

                For bucketno = 1 To pivot_options.num_buckets
                    If numeric Then
                        If decimal_point_commas Then valstr = Replace(valstr, ",", ".")
                        If Val(valstr) <= Val(pivot_options.bucket_vals(bucketno)) Then
                            coloffset = bucketno
                            GoTo bucketed
                        End If
                    Else
                        ' Date, string and time pivot types are all compared as dates through
                        ' CDate.
                        If CDate(valstr) <= CDate(pivot_options.bucket_vals(bucketno)) Then
                            coloffset = bucketno
                            GoTo bucketed
                        End If
                    End If
                Next
                If pivot_options.buckets_inc_last Then
                    coloffset = pivot_options.num_buckets + 1
                Else
                    coloffset = 0
                End If
            Else
                ' Without buckets, the row's Tag holds its 1-based slot number. A zero Tag stops
                ' the pivot with a message; otherwise the slot is mapped to its display position.
                coloffset = CType(s.Tag, Short)
                If coloffset = 0 Then
                    MsgBox("Entry not found for tag=" & s.Tag & " row=" & rowcount & " index=" & s.Index)
                    GoTo done
                End If
                coloffset = sort_colnos(coloffset)

            End If
bucketed:
            ' A row outside every bucket is skipped, but it still counts towards from_count.
            If coloffset = 0 Then GoTo lp

            'need to put new vrow in for each unique amml category
            'iterate over the column nos - ie the groupcols
            'and the analysis col - set to_xg to = from_xg
            refresh = False
            ' A new output row starts when any group value differs from the last row that went
            ' into a column, or when there is no output row yet.
            If oldrow IsNot Nothing Then
                For n = 1 To pivot_options.group_cols_num
                    If s.Cells(group_cols(n)).Value <> oldrow.Cells(group_cols(n)).Value Then
                        refresh = True
                    End If
                Next
            End If
            If newrow Is Nothing Then refresh = True
            If refresh Then
                ' Before moving on, the running total dtot of the finished row is written to its
                ' Total cell and reset.
                If Not tabulation Then  ' store total acc in last column
                    If newrow IsNot Nothing Then
                        tocell = newrow.Cells(total_colno - 1)
                        grid_set_cell_value(tocell, dtot.ToString(), text)
                        dtot = 0
                    End If
                End If
                newrow = to_xg.DataRows.AddNew
                newrow.EndEdit()

                For n = 1 To pivot_options.group_cols_num
                    ' A Nothing group value leaves the output cell empty rather than formatting
                    ' it.
                    If s.Cells(group_cols(n)).Value Is Nothing Then
                        newrow.Cells(n - 1).Value = Nothing
                        GoTo lp1
                    End If
                    cellvalue = s.Cells(group_cols(n)).Value.ToString()
                    tocell = newrow.Cells(n - 1)
                    grid_set_cell_value(tocell, CStr(cellvalue), formatarr(n))
lp1:
                Next
            End If
            ' coloffset is 1-based among the value columns, which follow the group columns; with 2
            ' group columns, coloffset 1 gives cell index 2, the first value column.
            colno = coloffset + pivot_options.group_cols_num - 1
            ' When no analysis column was named, each row counts as 1 in sum mode.
            If pivot_options.analysis_col = "" And Not tabulation Then
                cellvalue = 1 'if output to new table and analysis col not chosen, use constant 1
            Else
                cellvalue = s.Cells(analysis_colno).Value
            End If
            tocell = newrow.Cells(colno)
            ' Sum mode adds the value to the row total, to the column total and to whatever the
            ' cell already holds, so several source rows for the same group and slot accumulate.
            ' In tabulation mode the value is written as is, so a later such row replaces an
            ' earlier one.
            If Not tabulation Then
                cellvalue = Val(cellvalue) 'needed in case numbers have commas in
                dtot += cellvalue
                vrow(coloffset) += cellvalue
                If Not tocell.Value Is Nothing Then cellvalue = tocell.Value + cellvalue
            End If
            If cellvalue Is Nothing Then
                grid_set_cell_value(tocell, Nothing, formatarr(colno + 1))
            Else
                grid_set_cell_value(tocell, cellvalue.ToString, formatarr(colno + 1))
            End If

            ' Every 100 rows the status text and column widths are refreshed and pending UI events
            ' are processed.
            If rowcount Mod 100 = 0 Then
                stat.Text = "Calculating Pivot information. Rows processed so far: " + CStr(rowcount) + "."
                GridSetColWidth(to_xg, opt.maxwidth.value, False, -1, False)

                widths_set = True
                Application.DoEvents()
            End If

lp:
            ' rootgroup counts every visited row, including hidden and unbucketed ones.
            rootgroup = rootgroup + 1
            If rootgroup > from_count Then Exit For
            ' Only rows that went into a column become oldrow, so skipped rows never trigger a new
            ' output row.
            If s.Visible AndAlso coloffset <> 0 Then oldrow = s


        Next
        ' The last output row's total is written here because no later group change occurs to
        ' write it inside the loop. It is stored as an integer for "i" columns, otherwise as a
        ' decimal rounded to 8 places.
        If Not tabulation Then
            If text = "i" Then
                newrow.Cells(total_colno - 1).Value = CInt(dtot)
            Else
                newrow.Cells(total_colno - 1).Value = Decimal.Parse(CStr(Math.Round(dtot, 8)))
            End If
        End If

        If Not tabulation Then ' done in show_totals...
            ' Sum mode gets a footer of column totals and a highlighted last column, which is
            ' Total.
            show_totals(to_xg)
            Dim tcolumn As Column
            tcolumn = to_xg.Columns(to_xg.Columns.Count - 1)
            tcolumn.BackColor = Color.LightCyan
            tcolumn.ForeColor = Color.DarkBlue
            tcolumn.Font = New Font(tcolumn.Font, FontStyle.Bold)
            tcolumn = Nothing
        Else
            ' Tabulated values are not summed, so an existing footer is hidden.
            If to_xg.FixedFooterRows.Count > 0 Then CType(to_xg.FixedFooterRows(0), Row).Visible = False
        End If

        If Not widths_set Then
            GridSetColWidth(to_xg, opt.maxwidth.value, False, -1, False)
        End If

        grid_set_rowheights_xg(to_xg, opt.showrowvar(db), opt.minheight(db), opt.maxheight(db))

        ' The output grid gets its own grid info carrying the source database name and an empty
        ' query_info.
        Dim from_tag As aqtsqlgridinfo = from_xg.Tag
        Dim to_tag As New aqtsqlgridinfo
        to_tag.grid_dbname = from_tag.grid_dbname
        to_tag.grid_queryinfo = New query_info
        to_xg.Tag = to_tag

        stat.Text = "Pivot display completed"

done:
        to_xg.Visible = True
        Exit Sub

err_label:

        ' errmsg is shown in the status bar after err_msg_simple; control then passes to done so
        ' the grid is shown again.
        err_msg_simple("pivot", Err.Description, "")
        stat.Text = errmsg
        GoTo done
        Resume Next

    End Sub

    ''' <summary>
    ''' Makes sure the grid has a bold, light-cyan footer row, creating it with blank null text on
    ''' first use and restyling the first footer row otherwise. It then makes that row visible and
    ''' fills it through CalcColumnTotals, reporting errors through err_msg_simple.
    ''' </summary>
    Private Sub show_totals(ByRef xg As GridControl)
        'add or update the columns totals to output grid, 

        On Error GoTo cst_err
        Dim frow As ValueRow
        If xg.FixedFooterRows.Count = 0 Then
            frow = New ValueRow
            xg.FixedFooterRows.Add(frow)
            frow.BackColor = Color.LightCyan
            frow.ForeColor = Color.DarkBlue
            frow.Font = New Font(frow.Font.Name, frow.Font.Size, FontStyle.Bold)
            For Each newcell As Cell In frow.Cells
                newcell.NullText = ""
            Next
        Else
            frow = CType(xg.FixedFooterRows(0), ValueRow)
            frow.BackColor = Color.LightCyan
            frow.ForeColor = Color.DarkBlue
            frow.Font = New Font(frow.Font.Name, frow.Font.Size, FontStyle.Bold)
        End If

        frow.Visible = True
        CalcColumnTotals(xg)

        Exit Sub
cst_err:
        err_msg_simple("show_totals", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Uses the last ValueRow among the footer rows; nothing is calculated when there is none or it
    ''' is hidden.
    ''' </summary>
    Public Sub CalcColumnTotals(ByRef xg As GridControl)
        Dim footrow As Row

        Dim frow As ValueRow = Nothing
        For Each footrow In xg.FixedFooterRows
            If TypeOf footrow Is ValueRow Then
                frow = CType(footrow, ValueRow)
            End If
        Next
        If frow Is Nothing Then Exit Sub

        If Not frow.Visible Then Exit Sub


        CalcColumnTotals(xg, frow)

    End Sub

    ''' <summary>
    ''' Writes a ColumnSum into the footer cell of each column whose data type matches one of the
    ''' listed numeric type names. It labels the first column "Totals" when that is a string column
    ''' with an empty footer cell, and any error while labeling is caught and ignored.
    ''' </summary>
    Public Sub CalcColumnTotals(ByRef xg As GridControl, ByRef vr As ValueRow)

        If vr Is Nothing Then Exit Sub

        If Not vr.Visible Then Exit Sub

        'add totals for any numeric columns to the vr fixed row

        Dim col As Column
        Dim s As Short
        Dim newcell As ValueCell

        For Each col In xg.Columns
            If col.DataType.ToString() = "System.Integer" _
        Or col.DataType.ToString() = "System.Int32" _
        Or col.DataType.ToString() = "System.Decimal" _
        Or col.DataType.ToString() = "System.Double" Then

                s = col.Index
                newcell = vr.Cells(s)
                newcell.Value = ColumnSum(s, xg)

            End If
        Next
        Try
            'put Totals in first column if col is of type string
            col = xg.Columns(0)
            If grid_get_coltype(col) = "s" Then
                If vr.Cells(0).Value Is Nothing Then
                    vr.Cells(0).Value = "Totals"
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds up one column over the visible data rows, skipping empty and non-numeric cells, and
    ''' returns 0 when none qualify. Val reads each number, so only a dot is taken as the decimal
    ''' separator.
    ''' </summary>
    Private Function ColumnSum(ByVal colno As Short, ByRef xg As GridControl) As Double
        'sum columns, making sure numeric and def value or 0
        Dim returns As Double
        Dim cellval As Object
        Dim drow As DataRow
        For Each drow In xg.DataRows
            If drow.Visible Then
                cellval = drow.Cells(colno).Value
                If cellval Is Nothing Then Continue For
                If Not IsNumeric(cellval) Then Continue For
                returns += Val(cellval)
            End If
        Next

        Return returns
    End Function

    ''' <summary>
    ''' Maps a stored delimiter name, in any letter case, to its characters; "none" gives an empty
    ''' string and an unknown name is returned unchanged.
    ''' </summary>
    Public Function batch_delim_decode(ByRef v As String) As String 'for when reading from registry
        Select Case LCase(v)
            Case "squote"
                Return "'"
            Case "dquote"
                Return """"

            Case "comma"
                Return ","

            Case "semi"
                Return ";"

            Case "none"
                Return ""

            Case "lbrak"
                Return "("

            Case "rbrak"
                Return ")"

            Case "colon"
                Return ":"

            Case "dot"
                Return "."

            Case "lf"
                Return Chr(10)

            Case "crlf"
                Return Chr(13) & Chr(10)

            Case "tab"
                Return vbTab
            Case "go"
                Return "go"
            Case Else
                Return v
        End Select

    End Function

    ''' <summary>
    ''' Partial inverse of batch_delim_decode: only the two quotes, comma, semicolon and "go" become
    ''' names. Other delimiters, such as a tab, are returned as the characters themselves, which
    ''' batch_delim_decode also passes through unchanged.
    ''' </summary>
    Public Function batch_delim_encode(ByRef v As String) As String 'for when writing to registry
        Select Case LCase(v)
            Case "'"
                Return "squote"
            Case """"
                Return "dquote"

            Case ","
                Return "comma"

            Case ";"
                Return "semi"

            Case "go"
                Return "go"

            Case Else
                Return v
        End Select

    End Function

    Public Sub unused_check_ocx(ByRef dlg As Object, Optional ByRef domsg As Boolean = False)

    End Sub

    ''' <summary>
    ''' Informs the user that the open query has changed since it was opened.
    ''' </summary>
    Public Sub query_save_warning()

        MsgBox("Warning: your query has changed since you opened it." _
               & vbNewLine & "You may wish to save it under a different name, or use File>ReOpen Query to get the most recent version of the query", MsgBoxStyle.Information)


    End Sub

    ''' <summary>
    ''' Selects all text in the box, so typing replaces it.
    ''' </summary>
    Public Sub select_textbox(ByRef t As TextBox)

        t.SelectAll()

    End Sub

    Public Sub unused_toolbar_buttons_size(ByRef tb As ToolStrip, ByRef bigbuttons As Boolean)

    End Sub


End Module
