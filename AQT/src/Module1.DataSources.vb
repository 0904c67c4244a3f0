' Database maintenance and display helpers built on the aqtdbinterface layer and the Xceed grid.
' They clear tables, read column metadata into the shared tabinfo slots and show it in a grid,
' list ODBC data sources and drivers, and turn fetched values into display text. GetDataSources
' also derives the registration start keys from the registration names, their hashes and the last
' data source listed. The column routines depend on tabinfo(slotno).cols and the query_results
' array having been filled first by other module code.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.ControlChars
Imports Xceed.Grid.Collections
Imports Xceed.Grid
Imports aqtdbinterface
Partial Module Module1

    Public Function delete_table_contents(ByRef db As AQTDatabase, ByRef tabname As String, ByRef sb As ToolStripStatusLabel, ByVal ca As Button, ByVal abortbutton As ToolStripButton) As String
        ' deletes contents of table
        Dim sqlstring As String
        ' Only the three listed engine types get TRUNCATE; every other type falls back to a plain
        ' DELETE with no WHERE clause, which clears all rows on any SQL engine.
        Select Case db.aqt_type
            Case "O", "E", "M"    ' Oracle, SQL Server, mysql
                sqlstring = "truncate table " & tabname
            Case Else
                sqlstring = "delete from " & tabname
        End Select
        If Not sb Is Nothing Then
            sb.Text = "Deleting contents of " & tabname
        End If
        Dim sqlnative As String = ""
        ' The native SQL state comes back through sqlnative, so the error text returned by
        ' SQLExecD can be overridden below.
        delete_table_contents = SQLExecD(db, sqlstring, True, sqlnative, True, True, ca, 0, abortbutton)
        ' These two states are treated as success, so the caller gets an empty string instead of
        ' an error message.
        If sqlnative = "02000" Or sqlnative = "01504" Then delete_table_contents = ""
    End Function
    Public Sub get_colinfo_mysql(ByRef db As AQTDatabase, ByRef tabname As String, ByRef slotno As Short, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByVal abortbutton As ToolStripButton)
        ' reads the column meta data and flags auto_increment columns
        Dim i As Integer
        ' In MySQL's SHOW COLUMNS result the sixth column is Extra, which holds "auto_increment"
        ' for identity columns.
        Dim sqlstring = "show columns from " & tabname
        disp_colinfo_array_new(db, sqlstring, stat, ca, True, "", "", "", Nothing, abortbutton, -1, "", False)
        ' Result rows are matched to tabinfo(slotno).cols by position, so row i flags column i.
        ' Rows beyond the known column count are skipped rather than indexing past the collection.
        For i = 1 To query_results_rows
            If Not i > tabinfo(slotno).cols.Count Then
                With CType(tabinfo(slotno).cols.Item(i), column_type)
                    If InStr(query_results(i, 6), "auto_") > 0 Then .autoval = True
                End With
            End If
        Next
    End Sub
    Public Sub get_tab_odbc_xg(ByRef db As AQTDatabase, ByRef creator As String, ByRef tabtype As String, _
                         ByRef xg As GridControl, ByRef basenode As TreeNode, _
                          ByRef objtype As String, ByRef filter_Renamed As String, ByRef showpref As Boolean)
        '********************************************
        'Retrieves list of selected tables in database
        '********************************************
        On Error GoTo errhandler
        If dbug Then mod_trace("get_tab_odbc", tabtype, get_dbname(db), creator, "", "", "", "", "")
        Cursor.Current = Cursors.WaitCursor
        ' The grid is filled by GetODBCTables_xg. Any error it raises jumps to errhandler, which
        ' reports it and puts the message back into Err.Description for the caller.
        GetODBCTables_xg(db, xg, creator, tabtype, objtype, filter_Renamed)
        Cursor.Current = Cursors.Default
        Exit Sub
errhandler:
        Dim myfunc As String = "get_tab_odbc"
        Dim mymsg As String = Err.Description
        Dim addl_info As String = ""

        err_msg_simple(myfunc, mymsg, addl_info)
        Err.Description = mymsg
    End Sub
    Public Sub GetDataSources(ByRef lvw As ListView, ByRef cmbtype As ComboBox, Optional ByVal wincombo As Xceed.Editors.WinComboBox = Nothing)
        On Error GoTo errhandler
        Dim a As String = ""
        Dim e As String = ""
        Dim i As Int16 = 0
        Dim j As Int16 = 0
        Dim checkstr As String = ""
        Dim driverliststr As String = ""

        ' The type combo lists "(all)" first, then each distinct driver description once. The list
        ' view and the Xceed combo list data source names.
        If Not cmbtype Is Nothing Then
            cmbtype.Items.Clear()
            cmbtype.Items.Add("(all)")
        End If
        ' A non-empty DriverList setting acts as a filter of driver descriptions, each followed by
        ' ";". Sources whose driver is not in it still add to the type combo but are left out of
        ' the list view and the Xceed combo.
        driverliststr = Get_Setting(SETTINGS, "DriverList", "", True, True)
        If Not lvw Is Nothing Then lvw.Items.Clear()
        If Not wincombo Is Nothing Then wincombo.Items.Clear()
        Dim datasources As Collection = dbenv.GetDataSources()
        ' Sources are sorted before numbering, so the Tag stored on each list item is its 1-based
        ' position in the sorted order, counted before any DriverList filtering.
        datasources = collection_sort2(datasources, True)
        Dim datasource As aqtdbinterface.aqtdb_DataSource
        For Each datasource In datasources
            i = i + 1
            a = datasource.DataSourceName
            e = datasource.DataSourceDesc
            If UCase(Left(a, 7)) = "AQTDEMO" Then dbasign.mennewt.Visible = False
            If Not cmbtype Is Nothing Then
                For j = 0 To cmbtype.Items.Count() - 1
                    ' Skips the Add when this description is already present, keeping the combo
                    ' free of duplicates.
                    If VB6GetItemString(cmbtype, j) = e Then GoTo nextsource
                Next
                cmbtype.Items.Add(e)
            End If
nextsource:
            If driverliststr <> "" Then
                If InStr(1, driverliststr, e & ";", CompareMethod.Text) = 0 Then GoTo skip1
            End If
            If Not lvw Is Nothing Then
                With lvw.Items.Add(a)
                    .Tag = Str(i)
                    .ImageKey = get_image_for_driver(e)
                    .SubItems.Add(e)
                End With
            End If
            If Not wincombo Is Nothing Then wincombo.Items.Add(a)
skip1:
        Next
        If Not lvw Is Nothing Then
            If lvw.Items.Count > 0 Then lvw.Items(0).Selected = True
        End If
        ' After the loop, a holds the name of the last data source in sorted order. It replaces
        ' the registration name when that name is shorter than five characters once spaces are
        ' removed, or has expired.
        checkstr = Trim(UCase(Replace(regname, " ", "")))
        If Len(checkstr) < 5 Or regname_expired Then
            checkstr = a
        End If
        checkstr = checkstr & UCase(reghash)
        ' The string is brought to at least SQL_ACCESSIBLE_PROCEDURES characters: a longer string
        ' keeps only its rightmost characters, and a shorter one is repeated four times. If it is
        ' still too short, the sub exits with this key at 0, and the U and V keys keep their
        ' previous values.
        If Len(checkstr) > SQL_ACCESSIBLE_PROCEDURES Then
            checkstr = Microsoft.VisualBasic.Right(checkstr, SQL_ACCESSIBLE_PROCEDURES)
        Else
            checkstr = checkstr & checkstr & checkstr & checkstr
        End If
        regstartkey = 0
        If Len(checkstr) < SQL_ACCESSIBLE_PROCEDURES Then Exit Sub
        ' The key is a position-weighted sum of character codes. For a window of 2, "AB" gives
        ' 65*1 + 66*2 = 197.
        For i = 1 To SQL_ACCESSIBLE_PROCEDURES
            regstartkey = regstartkey + Asc(Microsoft.VisualBasic.Mid(checkstr, i, 1)) * i
        Next

        ' Same derivation as above, applied to the U registration name and hash.
        checkstr = Trim(UCase(Replace(regnameU, " ", "")))
        If Len(checkstr) < 5 Or regnameU_expired Then
            checkstr = a
        End If
        checkstr = checkstr & UCase(reghashU)
        If Len(checkstr) > SQL_ACCESSIBLE_PROCEDURES Then
            checkstr = Microsoft.VisualBasic.Right(checkstr, SQL_ACCESSIBLE_PROCEDURES)
        Else
            checkstr = checkstr & checkstr & checkstr & checkstr
        End If
        regstartkeyU = 0
        If Len(checkstr) < SQL_ACCESSIBLE_PROCEDURES Then Exit Sub
        For i = 1 To SQL_ACCESSIBLE_PROCEDURES
            regstartkeyU = regstartkeyU + Asc(Microsoft.VisualBasic.Mid(checkstr, i, 1)) * i
        Next

        ' Same derivation again, for the V registration name and hash.
        checkstr = Trim(UCase(Replace(regnameV, " ", "")))
        If Len(checkstr) < 5 Or regnameV_expired Then
            checkstr = a
        End If
        checkstr = checkstr & UCase(reghashV)
        If Len(checkstr) > SQL_ACCESSIBLE_PROCEDURES Then
            checkstr = Microsoft.VisualBasic.Right(checkstr, SQL_ACCESSIBLE_PROCEDURES)
        Else
            checkstr = checkstr & checkstr & checkstr & checkstr
        End If
        regstartkeyV = 0
        If Len(checkstr) < SQL_ACCESSIBLE_PROCEDURES Then Exit Sub
        For i = 1 To SQL_ACCESSIBLE_PROCEDURES
            regstartkeyV = regstartkeyV + Asc(Microsoft.VisualBasic.Mid(checkstr, i, 1)) * i
        Next

        Exit Sub
errhandler:
        Dim myfunc As String = "GetDataSources"
        Dim mymsg As String = Err.Description
        Dim addl_info As String = ""

        err_msg_simple(myfunc, mymsg, addl_info)
        Err.Description = mymsg
    End Sub
    Public Sub GetDrivers(ByRef drivername As String)
        'lists all drivers available
        Dim drivers As Collection = dbenv.GetDrivers
        Dim driver_obj As aqtdb_Driver
        For Each driver_obj In drivers
            ' Only drivers whose name exactly equals drivername are shown. The driver description
            ' separates its entries with null characters, so these are turned into line breaks for
            ' the message box.
            If drivername = driver_obj.DriverName Then
                MsgBox(driver_obj.DriverName & CrLf & Replace(driver_obj.DriverDesc, vbNullChar, CrLf))
            End If
        Next
    End Sub
    Public Function Get_Driver_Name_for_File(ByRef file_ext As String) As String
        'lists all drivers available ... order sequence by insert order .. will pick up acc if acces is before accdb entry
        On Error GoTo errhandler
        Get_Driver_Name_for_File = ""
        Dim drivers As Collection = dbenv.GetDrivers
        Dim driver_obj As aqtdb_Driver
        ' Drivers are checked in collection order and the first name containing file_ext wins. The
        ' function returns an empty string when none match or when an error occurs.
        For Each driver_obj In drivers
            If InStr(driver_obj.DriverName, file_ext) > 0 Then
                Get_Driver_Name_for_File = driver_obj.DriverName
                Exit Function
            End If
        Next
        Exit Function
errhandler:
        Exit Function
    End Function
    Public Function disp_column_info_xg(ByRef db As AQTDatabase, ByRef xg As GridControl, ByRef slotno As Short, ByRef creator As String, ByRef Tname As String) As String
        'region for form1
        On Error GoTo errhandler
        If dbug Then mod_trace("disp_column_info", get_dbname(db), creator, Tname, slotno, "", "", "", "")

        grid_resize_rows_xg(xg, db)

        ' The return value is the caption text for the grid, and it is set even when there are no
        ' columns to show.
        disp_column_info_xg = "Column list for " & get_tabname(db, creator, Tname, False, "", False, False, "")

        ' With no cached columns the grid is only resized, and the existing rows are left in
        ' place.
        If tabinfo(slotno).cols.Count = 0 Then
            resize_grid_xg(xg, 1.4)
            Cursor.Current = Cursors.Default
            Exit Function
        End If

        Cursor.Current = Cursors.WaitCursor

        xg.DataRows.Clear()
        ' Together with the IIf below, this makes a zero scale show as a blank cell rather than 0.
        xg.Columns(3).NullText = ""


        Dim col_info As column_type
        For Each col_info In tabinfo(slotno).cols
            With xg.DataRows.AddNew()
                .Cells(0).Value = col_info.Name
                .Cells(1).Value = col_info.type
                .Cells(2).Value = CDec(col_info.len_Renamed)
                .Cells(3).Value = IIf(col_info.dscale = 0, Nothing, CDec(col_info.dscale))
                .Cells(4).Value = col_info.nulls

                ' Columns 5 to 7 are optional, so the same routine can fill narrower grids. Each
                ' is written only if the grid actually has that column.
                If xg.Columns.Count > 5 Then
                    .Cells(5).Value = col_info.Desc
                End If
                If xg.Columns.Count > 6 Then
                    .Cells(6).Value = col_info.default_Renamed
                End If
                If xg.Columns.Count > 7 Then
                    .Cells(7).Value = col_info.autoval
                End If
                .EndEdit()
            End With
        Next
        resize_grid_xg(xg, 1.2)
        Cursor.Current = Cursors.Default

        Exit Function
errhandler:
        Dim myfunc As String = "disp_column_info"
        Dim mymsg As String = Err.Description
        Dim addl_info As String = ""

        err_msg_simple(myfunc, mymsg, addl_info)
        Err.Description = mymsg
        ' Keeps the grid visible after a failure part way through filling it.
        xg.Visible = True
    End Function
    Public Function format_binary_unused(ByRef val_Renamed() As Byte, ByRef lngth As Integer, ByRef binflag As Short, ByRef chardelim As Boolean) As String
    End Function
    Public Function format_blob_unused(ByRef val_Renamed() As Byte, ByRef lngth As Integer, ByRef binflag As Short, ByRef chardelim As Boolean, Optional ByRef load_format As Boolean = False, Optional ByRef convert_to_ebcdic As Boolean = False, Optional ByRef rtrim_vals As Boolean = False) As String
        ' load formatting... will handle null terminated binary strings
        On Error Resume Next
        ' With load_format set, no byte checks are made and the bytes are converted straight to
        ' text.
        If load_format Then  ' dont check for non-printing chars... output literal
        Else
            Dim tempval As String
            Dim i As Integer
            Dim end_of_loop, j As Short
            If convert_to_ebcdic Then
                If is_ebcdic(val_Renamed, lngth) Then
                    tempval = CodeNet.UnicodeToString(val_Renamed, lngth)
                    format_blob_unused = Translate_EBCDIC_Ascii(tempval, True)
                    format_blob_unused = RTrim(format_blob_unused)
                    Exit Function
                End If
            End If
            ' binflag 0 forces text and 1 forces binary. Any other value inspects at most the
            ' first SQL_ACCESSIBLE_PROCEDURES bytes.
            If binflag = 0 Then GoTo check_null
            If binflag = 1 Then GoTo go_binary
            If lngth < SQL_ACCESSIBLE_PROCEDURES Then
                end_of_loop = lngth
            Else
                end_of_loop = SQL_ACCESSIBLE_PROCEDURES
            End If
            For i = 1 To end_of_loop
                j = val_Renamed(i - 1)
                ' Two consecutive zero bytes, or any nonzero byte below 8 or above 126, mark the
                ' value as binary. For example, bytes 72, 0, 0 are treated as binary, while 72, 0,
                ' 65 stay text.
                If j = 0 And i < end_of_loop Then
                    If val_Renamed(i) = 0 Then GoTo go_binary
                End If
                If (j < 8 Or j > 126) And j <> 0 Then GoTo go_binary
            Next
        End If
check_null:
        format_blob_unused = CodeNet.UnicodeToString(val_Renamed, lngth)
        Exit Function
go_binary:
        format_blob_unused = format_binary_unused(val_Renamed, lngth, binflag, chardelim)
    End Function
    Public Function format_value(ByVal db As AQTDatabase, ByRef inval As String, ByRef valtype As Short, ByRef vallen As Integer, ByVal showlenflag As Boolean, ByVal binflag As Short, ByVal chardelim As Boolean, ByRef maxcollen As Integer, ByRef right_trim As Boolean, ByVal stringdelimval As String) As String
        'formats value for display
        'returns the null display value for a null value
        'cuts off after maxcollen
        If vallen < 0 Then Return opt.null_display(db)
        Dim holdstr As String
        Select Case valtype
            Case 1 'character 
                ' For character data with chardelim set, the value is cut to maxcollen, optionally
                ' right-trimmed, and then wrapped in stringdelimval on both sides.
                holdstr = Microsoft.VisualBasic.Left(inval, maxcollen)  'needed to truncate string ... db.fetch doesn't limit to getdata settings
                If chardelim Then   ' could make an option.. controlled by right_trim
                    If right_trim Then holdstr = RTrim(holdstr)
                    Return stringdelimval & holdstr & stringdelimval
                Else
                    Return holdstr
                End If
            Case 12, -1   'sql_varchar, sql_longvarchar
                ' With length display on for both this database and this call, the value is
                ' prefixed by its length and not delimited. For example, vallen 5 and "hello" give
                ' "(5)hello".
                If opt.showlen(db) And showlenflag Then
                    Return "(" & vallen & ")" & Microsoft.VisualBasic.Left(inval, maxcollen)
                Else 'varchar or long varchar
                    holdstr = Microsoft.VisualBasic.Left(inval, maxcollen)
                    If chardelim Then
                        If right_trim Then holdstr = RTrim(holdstr)
                        Return stringdelimval & holdstr & stringdelimval
                    Else
                        Return holdstr
                    End If
                End If
            Case 2 To 8, -5, -6  ' numeric: numeric, decimal, integer, float, double, bigint, tinyint, i.e. numeric values
                ' Exact types go through Decimal while the value fits it, all else through Double, so
                ' "0012.50" shows as "12.5" and text that is not a number raises an error. No
                ' maxcollen cut is applied.
                Dim decval As Decimal
                If (valtype < 6 Or valtype > 8) AndAlso Decimal.TryParse(inval, decval) Then Return decval.ToString("G29")
                Return CDbl(inval).ToString
            ' Binary values arrive already formatted and are returned unchanged, without any
            ' maxcollen cut.
            Case -2, -3, -4  ' binary: binary, varbinary, long varbinary
                Return inval
            Case -7  'bit
                ' Only "0" and "1" are mapped to False and True; any other text is passed through
                ' as it is.
                Select Case inval
                    Case "0"
                        Return "False"
                    Case "1"
                        Return "True"
                    Case Else
                        Return inval
                End Select
            Case Else   ' other types
                Return Microsoft.VisualBasic.Left(inval, maxcollen)   'needed to truncate string ... db.fetch doesn't limit to getdata settings
        End Select
    End Function
    Public Function format_value(ByVal inval As Object, ByVal coltype As String) As String
        'overload for format_value that doesnt use db.fetch to get values
        If inval Is Nothing Then
            Return Nothing
        End If
        format_value = inval.ToString
        Select Case coltype
            Case "D"  ' date
                ' CDate raises an error if the value cannot be read as a date. Datetime values
                ' ("S") are shown as the date format and the time format joined by a space.
                format_value = CDate(inval).ToString(opt.date_format.value)
            Case "T"  ' time
                format_value = CDate(inval).ToString(opt.time_format.value)
            Case "S"  ' datetime
                format_value = CDate(inval).ToString(opt.date_format.value) & " " & CDate(inval).ToString(opt.time_format.value)
            Case Else
        End Select

    End Function

    Public Function build_tab_combobox(ByRef cmb As ComboBox, ByRef tabs As Collection, _
         Optional ByRef set_tab As QTab = Nothing, Optional ByRef exclude_tab As QTab = Nothing) As Short
        ' returns index of selected table.. to allow subsequent switch.
        On Error GoTo errhandler
        Dim li As ListItemObj
        Dim selected_index As Short = -1
        Dim t As QTab
        cmb.Items.Clear()
        For Each t In tabs
            ' Object.Equals lets a Nothing exclude_tab or set_tab simply match no table.
            If Not Object.Equals(t, exclude_tab) Then
                ' Each entry's label is the table name and its correlation name, with the QTab
                ' kept on the item for later lookup.
                li = New ListItemObj(t.TabName & " " & t.Correl, t)
                cmb.Items.Add(li)
                If Object.Equals(t, set_tab) Then selected_index = cmb.Items.Count - 1
            End If
        Next
        ' The value returned is 1-based. For tabs A, B, C with B excluded and C selected, the
        ' combo holds A and C, index 1 is selected and 2 is returned. When nothing is selected, or
        ' on error, the function returns its default of 0.
        If selected_index >= 0 And cmb.Items.Count > selected_index Then
            cmb.SelectedIndex = selected_index
            Return selected_index + 1
        End If
        Exit Function
errhandler:
        MsgBox("Error at build_tab_combo: " & Err.Description)
    End Function

    Public Function calc_len(ByRef valen As Integer, ByRef valtype As Short) As Integer
        Select Case valtype
            Case 1 ' character
                calc_len = valen
            Case -2  ' binary
                ' Binary length is twice the byte count plus 3, so 4 bytes give 11. Date-time
                ' types get fixed lengths, and every other type keeps valen.
                calc_len = (valen * 2) + 3
            Case 9, 10 ' datetime/timestamp
                calc_len = 8
            Case 11 ' datetime2
                calc_len = 16
            Case Else
                calc_len = valen
        End Select
    End Function
End Module
