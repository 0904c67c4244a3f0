' Pivot-table options dialog. It fills list boxes from the visible columns of the grid returned by
' f.GetXG(), lets the user pick group, pivot and analysis columns and optional slot bounds, and
' checks those choices into the shared pivot_options structure through set_options. OK, Preview,
' Save and Generate SQL each call set_options first and go on only when it returns True. The
' form's own grid xg serves two roles: it edits slot bounds and it shows the preview result, and
' showing_slots records which role it has. load_options copies pivot_options back into the
' controls on load and after a spec file is read, and it clears do_pivot so that only a validated
' OK asks the caller to run the pivot.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Xceed.Grid

Friend Class dbapiv
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Source form: its grid gives the column titles, types and data used by the lists, the preview
    ''' and the generated SQL.
    ''' </summary>
    Public f As dbadata
    ''' <summary>
    ''' Table name put in the FROM clause of the generated SQL.
    ''' </summary>
    Public Tname As String
    ''' <summary>
    ''' True while xg is the slot-bound editor (set by comslots_Click, cleared by comprev_Click).
    ''' set_options reads bounds from xg only when this is True, and the cell-change handler adds
    ''' rows only then.
    ''' </summary>
    Private showing_slots As Boolean
    ''' <summary>
    ''' Database passed to Module2.do_pivot_xg for the preview; SQL generation uses f.db instead.
    ''' </summary>
    Public db As AQTDatabase

    ''' <summary>
    ''' Shows the slot controls when the column's type, as mapped by Module1.col_type2, is N, D, S
    ''' or T, and hides them otherwise. It exits without changing anything when the name is empty,
    ''' is not in the grid, or names a column whose Tag is not an aqtcolinfo.
    ''' </summary>
    Private Sub check_pivot_type(ByRef colname As String)
        If colname = "" Then Exit Sub
        Dim colno As Integer = -1
        Dim pcoltype As String
        Dim pci As aqtdbinterface.aqtcolinfo
        'check out what type of column the name is
        colno = ModGrid.grid_get_colno_from_name_xg(f.GetXG(), colname, True)
        If colno = -1 Then Exit Sub
        If TypeOf f.GetXG().Columns(colno).Tag Is aqtdbinterface.aqtcolinfo Then
            pci = f.GetXG().Columns(colno).Tag
            pcoltype = Module1.col_type2(pci.coltype)
        Else
            Exit Sub
        End If
        Select Case pcoltype
            Case "N", "D", "S", "T"
                'slots option
                chkslots.Visible = True
                comslots.Visible = True
            Case Else
                'no slots option
                chkslots.Visible = False
                comslots.Visible = False
                ' Hiding the slot panel also widens xg back to fp1 and empties it, the same steps
                ' chkslots_CheckStateChanged takes when slots are unchecked.
                fpslot.Visible = False
                xg.Width = fp1.Width
                xg.DataRows.Clear()
                xg.Columns.Clear()
        End Select
    End Sub

    ''' <summary>
    ''' Builds the pivot as SELECT ... FROM (inner select) A GROUP BY. The inner select turns each
    ''' pivot value or slot into its own column that holds buckcol when the row matches and 0
    ''' otherwise, and the outer select aggregates those columns per group. The text is shown in a
    ''' message box, and the return value stays "".
    ''' </summary>
    Private Function gen_pivot_sql_xg(ByRef from_xg As GridControl, ByRef Tname As String, ByRef db As AQTDatabase, ByRef isnumeric_Renamed As Boolean) As String
        On Error GoTo bad_end
        'generate SQL to create pivot table
        Dim pbuck, lastbuck, csql, cset, cc2, clbuck, ty As String
        Dim pmax As String
        Dim j As Integer
        Dim pivotcolno As Short
        Dim colval(1) As String
        Dim qcolval, buckcol As String
        Dim vals(1) As String
        Dim numvals As Short
        gen_pivot_sql_xg = ""
        numvals = 0
        pmax = "total"
        clbuck = ""
        lastbuck = ""
        Dim istab As Boolean
        ty = Module2.get_aqt_type(db)

        ' Tabulation aggregates with max, so a cell keeps a value; otherwise sum adds the matches.
        If pivot_options.tabulation Then
            pmax = "max"
        Else
            pmax = "sum"
        End If

        'tabulation means that we select the literal value of the pivot column
        'and use max to aggregate
        Dim notpres As String
        If pivot_options.tabulation Then
            notpres = "null"
        Else
            notpres = "0"
        End If

        ' If the pivot column is not in from_xg, the function returns "" and shows nothing.
        pivotcolno = ModGrid.grid_get_colno_from_name_xg(from_xg, pivot_options.pivot_col, True)
        If pivotcolno = -1 Then
            Exit Function
        End If

        ' The loops below read vals(1..numvals) as filled by this call. A True result ends
        ' generation with no SQL shown.
        If Module2.do_pivot_slots_xg(db, from_xg, from_xg.DataRows.Count - 1, pivotcolno, numvals, vals, False) Then
            Exit Function
        End If

        'if N or D then use buckets
        istab = ((pivot_options.pivot_col_type = "N") Or (pivot_options.pivot_col_type = "D")) And pivot_options.use_buckets

        'sort col vals
        If pivot_options.sort_cols And Not istab Then
            Call ModString.do_sort_array(numvals, vals, False)
        End If

        csql = ""
        ' csql is the comma-separated group column list, reused in both selects and in GROUP BY
        ' and ORDER BY. For example, groups A and B give "A, B".
        pbuck = Module1.format_col_name(db, pivot_options.pivot_col, False, False)
        For j = 1 To pivot_options.group_cols_num
            csql = csql & Module1.format_col_name(db, pivot_options.group_cols(j), False, False)
            If j < pivot_options.group_cols_num Then
                csql = csql & ", "
            End If
        Next j
        ' With no analysis column each matching row contributes 1, so sum gives a count per cell.
        If pivot_options.analysis_col <> "" Then
            buckcol = Module1.format_col_name(db, pivot_options.analysis_col, False, False)
        Else
            'if it is count then use value 1 instead
            buckcol = "1"
        End If
        cc2 = "--Note: this SQL may not work against all databases" & vbCrLf
        cc2 = cc2 & "select " & csql & ", " & vbCrLf
        If numvals > 0 Then
            ReDim colval(numvals)
        End If
        ' Makes each output alias. An empty value becomes ColN, the value is cut to 30 characters,
        ' dots become spaces for Access, and the result is double-quoted, with a null value named
        ' "NULL". For example, on Access "north.east" at j=2 becomes "north east" in quotes.
        For j = 1 To numvals
            colval(j) = vals(j)
            If colval(j) = "" Then
                colval(j) = "Col" & j
            End If
            If Len(colval(j)) > 30 Then
                colval(j) = VB.Left(colval(j), 30)
            End If
            If ty = "A" Then
                'Access does not allow . in names
                colval(j) = Replace(colval(j), ".", " ")
            End If
            If (ModString.isnullstring(colval(j))) Then
                colval(j) = """NULL"""
            Else
                colval(j) = """" & colval(j) & """"
            End If
            ' On Access the inner columns are aliased colN, so the outer aggregate reads colN.
            ' Other databases read the quoted alias directly.
            If ty = "A" Then
                cc2 = cc2 & pmax & "(col" & j & ") as " & colval(j)
            Else
                cc2 = cc2 & pmax & "(" & colval(j) & ") as " & colval(j)
            End If
            ' A comma follows every column except the last slot column, because outside slot mode
            ' an "other" column still follows.
            If j < numvals Or (Not istab) Then
                cc2 = cc2 & ", "
            End If
            cc2 = cc2 & vbCrLf
        Next j
        If Not istab Then
            'Add in max(other) col
            If ty = "A" Then
                cc2 = cc2 & pmax & "(col" & (numvals + 1) & ") as other" & vbCrLf
            Else
                cc2 = cc2 & pmax & "(other) as other" & vbCrLf
            End If
        End If
        'Now generate original sql
        cc2 = cc2 & "from (" & vbCrLf
        cc2 = cc2 & "select " & csql & ", " & vbCrLf
        For j = 1 To numvals
            ' Default condition per value: a null value gives "is null", a numeric value is
            ' compared unquoted, and a text value is quoted with single quotes doubled.
            If ModString.isnullstring(vals(j)) Then
                qcolval = """NULL"""
                cset = pbuck & " is null "
            Else
                qcolval = """" & vals(j) & """"
                If isnumeric_Renamed Then
                    cset = pbuck & "=" & vals(j)
                Else
                    cset = pbuck & "='" & Replace(vals(j), "'", "''") & "'"
                End If
                ' Slot mode replaces the equality with ranges. With bounds 10 and 20: j=1 gives
                ' p<=10, j=2 gives p>10 and p<=20, and j=3 gives p>20 only when buckets_inc_last
                ' is set. Any other j keeps the equality from above. A null value never enters
                ' this block and keeps "is null".
                If istab Then
                    If pivot_options.pivot_col_type = "N" Then
                        If j <= pivot_options.num_buckets Then
                            clbuck = pivot_options.bucket_vals(j)
                        End If
                        If j > 1 Then
                            lastbuck = pivot_options.bucket_vals(j - 1)
                        End If
                    Else
                        ' Date bounds go through Module1.format_literal so they are written as
                        ' literals for db; numeric bounds are inserted as entered.
                        Dim ft As Short = 9
                        If j <= pivot_options.num_buckets Then
                            clbuck = Module1.format_literal(db, pivot_options.bucket_vals(j), ft, 0, True, False, False, "", False)
                        End If
                        If j > 1 Then
                            lastbuck = Module1.format_literal(db, pivot_options.bucket_vals(j - 1), ft, 0, True, False, False, "", False)
                        End If
                    End If
                    If j = 1 Then
                        cset = pbuck & "<=" & clbuck
                    ElseIf j = pivot_options.num_buckets + 1 And pivot_options.buckets_inc_last Then
                        cset = pbuck & ">" & lastbuck
                    ElseIf j <= pivot_options.num_buckets Then
                        cset = pbuck & ">" & lastbuck & " and " & pbuck & "<=" & clbuck
                    End If
                End If
            End If

            qcolval = """" & vals(j) & """"
            ' Access does not accept CASE WHEN, so it gets iif and a colN alias.
            If ty = "A" Then
                'Access does not like case when, so use iff instead.
                cc2 = cc2 & "iif(" & cset & "," & buckcol & ",0) as col" & j
            Else
                cc2 = cc2 & "case when " & cset & " then " & buckcol & " else 0 end as " & colval(j)
            End If
            If j < numvals Or (Not istab) Then
                cc2 = cc2 & ", "
            End If
            cc2 = cc2 & vbCrLf
        Next j

        'Do other col
        If Not istab Then
            Dim condset As String
            condset = ""
            For j = 1 To numvals
                If Not ModString.isnullstring(vals(j)) Then
                    If isnumeric_Renamed Then
                        condset = condset & vals(j) & ","
                    Else
                        condset = condset & "'" & Replace(vals(j), "'", "''") & "',"
                    End If
                End If
            Next j
            If Len(condset) > 0 Then
                condset = VB.Left(condset, Len(condset) - 1)
            End If
            'Access does not like case when, so use iff instead.
            If ty = "A" Then
                cc2 = cc2 & "iif(" & pbuck & " not in (" & condset & ")," & buckcol & ",0) as col" & (numvals + 1) & vbCrLf
            Else
                cc2 = cc2 & "case when " & pbuck & " not in (" & condset & ") then " & buckcol & " else 0 end as other" & vbCrLf
            End If
        End If
        ' The inner select is aliased A, and the outer query groups and orders by the same group
        ' columns.
        cc2 = cc2 & "from " & Tname & ") A " & vbCrLf & "group by " & csql & vbCrLf & "order by " & csql
        Call Module1.msg_box(cc2, Me, "Pivot SQL", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        Exit Function
bad_end:
        Call Module1.err_msg_simple("comsql", Err.Description, "")
    End Function

    ''' <summary>
    ''' Refills all three lists before setting checkboxes. lstgroup lists every column, lstpiv lists
    ''' every column with pivot_col preselected, and lstanal lists numeric columns only with
    ''' analysis_col preselected. Setting chktab can raise chktab_CheckedChanged, which reloads
    ''' lstanal to match tabulation.
    ''' </summary>
    Private Sub load_options()
        Call setlist(lstgroup, True, "")
        Call setlist(lstpiv, True, pivot_options.pivot_col)
        Call setlist(lstanal, False, pivot_options.analysis_col)
        Call check_pivot_type(lstpiv.Text)
        ' From here on, errors are ignored so that one bad stored value does not stop the rest of
        ' the controls loading.
        On Error Resume Next
        If pivot_options.no_anal_col Then
            chkanal.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkanal.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        chksort.Checked = pivot_options.sort_cols
        chkslots.Checked = pivot_options.use_buckets
        chktab.CheckState = ModString.set_check(pivot_options.tabulation)
        Dim i, j As Short
        'this could be disabled if no_anal_col is True

        For i = 1 To pivot_options.group_cols_num
            For j = 0 To lstgroup.Items.Count - 1
                If pivot_options.group_cols(i) = lstgroup.Items.Item(j) Then
                    lstgroup.SetSelected(j, True)
                End If
            Next j
        Next i
        chknull.CheckState = ModString.set_check(pivot_options.buckets_inc_null)
        chklast.CheckState = ModString.set_check(pivot_options.buckets_inc_last)
        ' Cleared on every load so that closing without OK does not run the pivot; comok sets it
        ' again after validating.
        pivot_options.do_pivot = False
    End Sub

    ''' <summary>
    ''' Checks the controls in a fixed order and writes pivot_options as it goes. Any failure shows
    ''' a message and returns False, but fields written before that point stay changed. It returns
    ''' True only at the end, and a runtime error also returns False.
    ''' </summary>
    Private Function set_options() As Boolean
        On Error GoTo bad_end
        set_options = False

        set_options = False
        Dim i, cnum, pivotcolno As Short
        Dim pci As aqtdbinterface.aqtcolinfo
        'check multiple groups
        Dim num As Short
        num = 0
        ' At most 10 group columns; they are stored in group_cols from index 1 in list order.
        If lstgroup.SelectedItems.Count > 10 Then
            MsgBox("You can not specify more than 10 Group columns")
            Exit Function
        End If
        For i = 1 To lstgroup.Items.Count
            If lstgroup.GetSelected(i - 1) Then
                num = num + 1
                pivot_options.group_cols(num) = lstgroup.Items(i - 1).ToString
            End If
        Next i
        pivot_options.group_cols_num = num

        If num = 0 Then
            MsgBox("You must specify at least one Group column")
            Exit Function
        End If

        'no group column can be the same as a pivot col
        If lstpiv.SelectedIndex < 0 Then
            MsgBox("Select a Pivot column")
            Exit Function
        End If

        For i = 1 To pivot_options.group_cols_num
            If pivot_options.group_cols(i) = lstpiv.Text Then
                MsgBox("Pivot column cannot be the same as a Group column")
                Exit Function
            End If
        Next i

        pivot_options.pivot_col = lstpiv.Text
        pivot_options.tabulation = chktab.Checked

        'check out what type of column the name is
        pivotcolno = ModGrid.grid_get_colno_from_name_xg(f.GetXG(), pivot_options.pivot_col, True)
        If pivotcolno = -1 Then
            Exit Function
        End If
        If TypeOf f.GetXG().Columns(pivotcolno).Tag Is aqtdbinterface.aqtcolinfo Then
            pci = f.GetXG().Columns(pivotcolno).Tag
            pivot_options.pivot_col_type = Module1.col_type2(pci.coltype)
        Else
            Exit Function
        End If
        ' S is treated as D, so string slot bounds must pass the date check below.
        If pivot_options.pivot_col_type = "S" Then
            'no slots on string
            pivot_options.pivot_col_type = "D"
        End If
        'check slots values don't get slow
        If (showing_slots) Then
            ' Blank rows are skipped and the remaining bounds are packed into bucket_vals from
            ' index 1; they are sorted after validation.
            pivot_options.num_buckets = xg.DataRows.Count
            If pivot_options.num_buckets > 0 Then
                ReDim pivot_options.bucket_vals(pivot_options.num_buckets)
            End If
            cnum = 0
            For i = 1 To pivot_options.num_buckets
                If (xg.DataRows(i - 1).Cells(0).Value <> "") Then
                    cnum = cnum + 1
                    pivot_options.bucket_vals(cnum) = CStr(xg.DataRows(i - 1).Cells(0).Value)
                End If
            Next i
            pivot_options.num_buckets = cnum
        End If

        ' Buckets need the checkbox to be visible as well as checked, so a pivot type that hid the
        ' slot controls turns buckets off even if the box was left checked.
        pivot_options.use_buckets = chkslots.Checked And chkslots.Visible
        'validate the buckets
        If pivot_options.use_buckets Then
            For i = 1 To pivot_options.num_buckets
                If pivot_options.pivot_col_type = "N" Then
                    If Not IsNumeric(pivot_options.bucket_vals(i)) Then
                        MsgBox("Error - slot value " & pivot_options.bucket_vals(i) & " is not numeric")
                        Exit Function
                    End If
                Else
                    If Not IsDate(pivot_options.bucket_vals(i)) Then
                        MsgBox("Error - slot value " & pivot_options.bucket_vals(i) & " is not a valid date")
                        Exit Function
                    Else
                        'store date in standard format so can be sorted correctly and used in SQL
                        pivot_options.bucket_vals(i) = Format(CDate(pivot_options.bucket_vals(i)), "yyyy-MM-dd")
                    End If
                End If
            Next i
        End If
        ' Bounds are sorted only when they were just read from xg; bounds kept from earlier are
        ' used as stored.
        If (showing_slots) Then
            Call ModString.do_sort_array(pivot_options.num_buckets, pivot_options.bucket_vals, True)
        End If
        'check that we have at least one bucket if N or D type
        If pivot_options.use_buckets And pivot_options.num_buckets = 0 And (pivot_options.pivot_col_type = "N" Or pivot_options.pivot_col_type = "D") Then
            MsgBox("You must define some slots")
            Exit Function
        End If

        pivot_options.buckets_inc_null = (chknull.CheckState = System.Windows.Forms.CheckState.Checked)
        pivot_options.buckets_inc_last = (chklast.CheckState = System.Windows.Forms.CheckState.Checked)
        pivot_options.no_anal_col = (chkanal.CheckState = System.Windows.Forms.CheckState.Checked)

        ' With no analysis column, analysis_col becomes "", and the SQL then counts rows using the
        ' literal 1.
        If lstanal.Items.Count = 0 Or pivot_options.no_anal_col Then
            'no analysis col
            pivot_options.analysis_col = ""
        Else
            If lstanal.SelectedIndex < 0 Then
                MsgBox("Select an Analysis column")
                Exit Function
            End If

            For i = 1 To pivot_options.group_cols_num
                If pivot_options.group_cols(i) = lstanal.Text Then
                    MsgBox("Analysis column cannot be the same as a Group column")
                    Exit Function
                End If
            Next i

            pivot_options.analysis_col = lstanal.Text
        End If
        ' Analysis and pivot may be the same column only when slots are used.
        If pivot_options.analysis_col = pivot_options.pivot_col And Not pivot_options.use_buckets Then
            MsgBox("Analysis column cannot be the same as Pivot column")
            Exit Function
        End If

        pivot_options.sort_cols = (chksort.CheckState = System.Windows.Forms.CheckState.Checked)
        Return True
bad_end:
        Call Module1.err_msg_simple("set_options", Err.Description, "")
    End Function

    ''' <summary>
    ''' Refills lst with the titles of the grid's visible columns. When allcols is False it lists
    ''' only Int32, Decimal and Double columns. The item equal to selectval is selected.
    ''' </summary>
    Private Sub setlist(ByRef lst As System.Windows.Forms.ListBox, ByRef allcols As Boolean, ByRef selectval As String)
        On Error GoTo bad_end
        Dim i As Short
        Dim v As String
        Dim ty As String
        Dim thiscol As Short

        'clear out all previous selections
        lst.Items.Clear()

        ' The lstpiv handler is detached during the refill so that selecting items does not run
        ' check_pivot_type partway through; it is attached again afterwards.
        RemoveHandler lstpiv.SelectedIndexChanged, AddressOf lstpiv_SelectedIndexChanged
        thiscol = f.GetXG().Columns.Count - 1

        For i = 0 To thiscol
            If f.GetXG().Columns(i).Visible Then
                'check whether the column is selectable?
                ty = f.GetXG().Columns(i).DataType.ToString
                If allcols Or ty = "System.Int32" Or ty = "System.Decimal" Or ty = "System.Double" Then
                    v = f.GetXG().Columns(i).Title
                    lst.Items.Add(v)
                    If v = selectval Then
                        'value has been found so set it as selected row
                        lst.SetSelected(lst.Items.Count - 1, True)
                    End If
                End If
            End If
        Next i

        AddHandler lstpiv.SelectedIndexChanged, AddressOf lstpiv_SelectedIndexChanged

        Exit Sub
bad_end:
        Call Module1.err_msg_simple("setlist", Err.Description, "")
    End Sub

    ''' <summary>
    ''' comslots is enabled only while slots are checked. Unchecking also hides the slot panel and
    ''' empties xg.
    ''' </summary>
    Private Sub chkslots_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkslots.CheckStateChanged
        'if changing the slot option then clear out the grid
        comslots.Enabled = chkslots.CheckState = System.Windows.Forms.CheckState.Checked
        If Not chkslots.Checked Then
            fpslot.Visible = False
            xg.DataRows.Clear()
            xg.Columns.Clear()
            xg.Width = fp1.Width

        End If
    End Sub

    Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves a single blank row in the slot editor to type into.
    ''' </summary>
    Private Sub comclear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclear.Click
        xg.DataRows.Clear()
        xg.FixedFooterRows.Clear()
        xg.DataRows.AddNew().EndEdit()
    End Sub

    Private Sub comhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhelp.Click
        Module1.show_help(75)
    End Sub

    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        ' do_pivot is set only after validation; if validation fails the dialog stays open.
        If Not set_options() Then Exit Sub
        pivot_options.do_pivot = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the options, switches xg from slot editor to result view, and runs
    ''' Module2.do_pivot_xg with f's grid as source and xg as target.
    ''' </summary>
    Private Sub comprev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comprev.Click
        If Not set_options() Then Exit Sub
        showing_slots = False
        fpslot.Visible = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Call Module2.do_pivot_xg(db, f.GetXG(), xg, ToolStripStatusLabel1, True, Nothing)
        xg.Visible = True
        xg.Width = fp1.Width
        xg.Location = New System.Drawing.Point(fp1.Location.X, xg.Location.Y)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' The row selector widens by 5 for each digit of the row count; for example, 250 rows give
        ' 25+3*5=40.
        xg.RowSelectorPane.Width = 25 + (xg.DataRows.Count.ToString.Length * 5)
    End Sub

    ''' <summary>
    ''' Rebuilds xg as a one-column editor of slot upper bounds with numbered rows. It loads the
    ''' existing bucket_vals first and then adds 5 blank rows, narrowing xg to leave room for
    ''' fpslot.
    ''' </summary>
    Private Sub comslots_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comslots.Click
        'show the slots
        On Error GoTo bad_end
        Dim i As Integer
        xg.DataRows.Clear()
        xg.Columns.Clear()
        xg.FixedFooterRows.Clear()
        ModGrid.grid_setcols_xg(xg, "n", "400", False, "", "", "f", True, "Specify the upper bound of each slot", False, "")
        Dim r As DataRow
        r = New DataRow(New NumberedRowSelector)
        xg.DataRowTemplate = r
        xg.RowSelectorPane.Visible = True

        If Not pivot_options.bucket_vals Is Nothing Then
            For i = 1 To pivot_options.num_buckets
                xg.DataRows.AddNew().EndEdit()
                xg.DataRows(i - 1).Cells(0).Value = pivot_options.bucket_vals(i)
            Next i
        End If
        For i = 1 To 5
            xg.DataRows.AddNew().EndEdit()
        Next i

        showing_slots = True
        xg.Width = Me.Width - 40 - fpslot.Width
        fpslot.Visible = True
        Exit Sub
bad_end:
        Call Module1.err_msg_simple("comslots_Click", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Sets up the grid and unchecks slots before load_options. The chktab handler is then called
    ''' directly so lstanal and chkanal match tabulation even when the checkbox state did not change
    ''' and raised no event.
    ''' </summary>
    Private Sub dbapiv_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call Module1.initialise_form(Me, False)
        Call Module1.init_menubar(MainMenu1)
        xg.DataRows.Clear()
        xg.Columns.Clear()
        ModGrid.grid_setup_xg(xg, True, True, "simple")
        chkslots.CheckState = System.Windows.Forms.CheckState.Unchecked
        load_options()
        chktab_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub lstpiv_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstpiv.SelectedIndexChanged
        check_pivot_type(lstpiv.Text)
    End Sub

    Public Sub menexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' pivot_file is updated before reading. do_pivot_load_options returns error text, where ""
    ''' means success, and the controls are reloaded only on success.
    ''' </summary>
    Public Sub menload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menload.Click
        On Error GoTo bad_end
        Dim txt As String
        Dim filename, ok As String

        filename = ModFile.get_open_file_name(pivot_file, "Pivot File (pivot*.txt)|pivot*.txt|Text Files (*.txt)|*.txt|All Files (*.*)|*.*", 1, "Load Pivot Options", Nothing, "")
        If filename = "" Then
            Exit Sub
        End If

        pivot_file = filename
        txt = ModFile.read_file(pivot_file, 0, False, True, False, True, True, "")
        ok = Module2.do_pivot_load_options(txt)
        If ok <> "" Then
            MsgBox(ok)
        Else
            load_options()
            ToolStripStatusLabel1.Text = ("Pivot spec retrieved OK")
        End If

        Exit Sub
bad_end:
        Call Module1.err_msg_simple("menload", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Validates first so the saved spec reflects the current controls. An empty status from
    ''' save_file counts as success; any other text is shown in the status bar as is.
    ''' </summary>
    Public Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click
        On Error GoTo bad_end

        Dim msg As String
        Dim filename, status As String

        If Not set_options() Then
            Exit Sub
        End If
        filename = ModFile.get_save_file_name(pivot_file, "Pivot File (pivot*.txt)|pivot*.txt|Text Files (*.txt)|*.txt|All Files (*.*)|*.*", 1, "Save Pivot Options", "", True)
        If filename = "" Then
            Exit Sub
        End If

        pivot_file = filename
        msg = Module2.do_pivot_save_options()
        status = ModFile.save_file(pivot_file, msg, False, True, False, False, False, True)
        If status = "" Then
            status = "Pivot spec saved OK"
        End If
        ToolStripStatusLabel1.Text = status

        Exit Sub
bad_end:

        Call Module1.err_msg_simple("mensave", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Adds five more blank rows to xg.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim i As Short
        For i = 1 To 5
            xg.DataRows.AddNew().EndEdit()
        Next i
    End Sub

    Private Sub dataRowTemplate1_BeginningEdit(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles dataRowTemplate1.BeginningEdit

    End Sub

    ''' <summary>
    ''' In slot mode, editing the last row appends a new blank row, so there is always an empty row
    ''' at the end.
    ''' </summary>
    Private Sub dataRowTemplate1_CellValueChanged(sender As System.Object, e As System.EventArgs) Handles dataRowTemplate1.CellValueChanged
        If TypeOf (xg.CurrentRow) Is DataRow And showing_slots Then
            If xg.DataRows.IndexOf(xg.CurrentRow) = xg.DataRows.Item(xg.DataRows.Count - 1).Index Then
                xg.DataRows.AddNew().EndEdit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tabulation lists every column as a possible analysis column, because literal values are
    ''' aggregated with max; otherwise only numeric columns are listed. Tabulation also requires an
    ''' analysis column, so chkanal is cleared and disabled.
    ''' </summary>
    Private Sub chktab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chktab.CheckedChanged
        Call setlist(lstanal, chktab.Checked, pivot_options.analysis_col)
        If chktab.Checked Then
            chkanal.Checked = False
        End If
        chkanal.Enabled = Not chktab.Checked
    End Sub

    ''' <summary>
    ''' The pivot values are compared unquoted only when the pivot type is N. The SQL is shown by
    ''' gen_pivot_sql_xg itself, and res is always "".
    ''' </summary>
    Private Sub btnGenSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenSQL.Click

        Dim res As String
        If Not set_options() Then Exit Sub
        res = gen_pivot_sql_xg(f.GetXG(), Tname, f.db, pivot_options.pivot_col_type = "N")
    End Sub

    ''' <summary>
    ''' No Handles clause, so this runs only if attached with AddHandler; it sets the shared abort
    ''' flag.
    ''' </summary>
    Private Sub comabort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        abort = True
    End Sub

End Class
