' Builds a comma-separated value list for one column and hands it back to the calling form f. On
' load, candidate values are copied from f.cmbvalue into lstvals, and the existing f.pass_sql list
' is parsed into grid rows. The user then moves values between the list and the grid, types rows
' directly, pastes values, or fetches them from the database. Save writes the joined, formatted
' grid values to f.pass_sql and sets f.pass_rc to 1, while Cancel sets it to 0. All the Friend
' fields must be set before the form loads.
Imports Xceed.Grid
Imports Xceed.Grid.Collections
Imports Xceed.Grid.Editors
Imports Xceed.Utils.Data

Friend Class dbawherein
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Calling form: read on load for cmbvalue and pass_sql, and written on close with pass_rc and
    ''' pass_sql.
    ''' </summary>
    Friend f As dbawhere
    ''' <summary>
    ''' Together with do_todate and coltype, decides how format_val renders each value.
    ''' </summary>
    Friend do_quotes As Boolean
    Friend do_todate As Boolean
    Friend db As AQTDatabase
    Friend coltype As String
    Friend colname As String
    Friend tabname As String


    ''' <summary>
    ''' Relies on f and db being set already; both are used directly here.
    ''' </summary>
    Private Sub dbawherein_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
        init_menubar(MenuStrip1)
        set_backcolor(Me, db)
        lstvals.Items.Clear()
        For Each aval In f.cmbvalue.Items
            lstvals.Items.Add(aval)
        Next
        grid_setup_xg(xg, True, True, "simple")
        grid_setcols_xg(xg, "Value", "", False, "", "", "", True, "", False, "")
        With xg
            .ReadOnly = False
            .RowSelectorPane.Visible = True
            ' Stretches the single column across the grid, less the row selector and a 5-pixel
            ' margin.
            .Columns(0).Width = Me.xg.Width - .RowSelectorPane.Width - 5
            .Columns(0).CanBeSorted = True
        End With
        xg_cmr.Visible = True
        xg_cmr.AllowColumnResize = True
        Dim ir As New InsertionRow
        InsertionrowAdd(xg, False, ir, Nothing)
        ' splitup_inlist clears the grid first, so the caller's list replaces any rows added so
        ' far.
        splitup_inlist(f.pass_sql)
    End Sub

    Private Sub comcan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comcan.Click
        f.pass_rc = 0
        Me.Close()
    End Sub
    ''' <summary>
    ''' set_clause runs before Close so the caller sees the result as soon as the dialog returns.
    ''' </summary>
    Private Sub comsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsave.Click
        f.pass_rc = 1
        f.pass_sql = set_clause()
        Me.Close()
    End Sub
    Private Sub lstvals_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvals.DoubleClick
        comadd_Click(sender, e)
    End Sub
    Private Sub lstvals_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstvals.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Moves the selected list items into the grid. Items that AddOne rejects as duplicates stay in
    ''' the list.
    ''' </summary>
    Private Sub comadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comadd.Click
        Dim a As String
        Dim i As Short
        Dim c As New Collection
        On Error GoTo err_ch
        If lstvals.SelectedItems.Count = 0 Then
            Return
        End If
        For Each a In lstvals.SelectedItems
            If AddOne(a) Then
                c.Add(a)
            End If
        Next
        ' Remembers the last selected index so a nearby item can be reselected after the moved
        ' items are removed.
        If lstvals.SelectedIndices.Count > 0 Then
            i = lstvals.SelectedIndices.Item(lstvals.SelectedIndices.Count - 1)
        End If
        lstvals.ClearSelected()
        ' If the grid has no rows this raises an error, which err_ch reports.
        xg.CurrentRow = xg.DataRows(xg.DataRows.Count - 1)
        For Each a In c
            lstvals.Items.Remove(a)
        Next
        ' Shifts the remembered index back by the number of removed items. For example, in a
        ' 6-item list with indices 2, 3 and 4 moved, i = 4 - 3 + 1 = 2, which is the former item
        ' 5. In a 5-item list the same move gives 2, which is past the end, so it steps back to 1.
        ' An emptied list gives -1, and nothing is selected.
        i = CShort(i - c.Count + 1)
        If i >= lstvals.Items.Count Then
            i = CShort(i - 1)
        End If
        If Not i < 0 Then
            lstvals.SelectedIndex = i
        End If
        Return
err_ch:
        err_msg_simple("comadd", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Appends a blank committed row and opens its cell for typing.
    ''' </summary>
    Private Sub comaddrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comaddrow.Click
        Dim dr As DataRow
        dr = Me.xg.DataRows.AddNew()
        dr.EndEdit()
        dr = Nothing
        xg.CurrentRow = xg.DataRows(xg.DataRows.Count - 1)
        xg.CurrentCell.EnterEdit()
    End Sub

    Private Sub comdelrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comdelrow.Click
        On Error Resume Next
        If xg.CurrentRow Is Nothing Then
            Return
        End If
        xg.CurrentRow.Remove()
    End Sub
    ''' <summary>
    ''' Walks the rows in their displayed sort order and skips cells whose value is Nothing. Each
    ''' value is formatted with format_val and joined with commas, with no enclosing brackets.
    ''' </summary>
    Public Function set_clause() As String
        On Error GoTo err_ch
        Dim cm As ReadOnlyDataRowList = xg.GetSortedDataRows(False)
        Dim dr As DataRow
        Dim a_val As String
        Dim clause As String
        clause = ""
        For Each dr In cm
            a_val = CStr(dr.Cells(0).Value)
            If IsNothing(a_val) Then GoTo next_dr
            a_val = format_val(a_val)
            If Not clause = "" Then
                clause = clause & ","
            End If
            clause = clause & a_val
next_dr:
        Next
        Return clause
err_ch:
        err_msg_simple("set_clause", Err.Description, "")
        Return set_clause
    End Function
    ''' <summary>
    ''' do_todate takes precedence over everything else. When do_quotes is set or the column is BIT,
    ''' values are formatted with the real coltype; otherwise they are formatted as INT.
    ''' </summary>
    Public Function format_val(ByVal v As String) As String
        If do_todate Then
            Return format_date_todate(db, v, do_quotes)
        End If
        If do_quotes Or UCase(coltype) = "BIT" Then
            Return format_literal_string(db, v, coltype, False, False, False)
        Else
            Return format_literal_string(db, v, "INT", False, False, False)
        End If
    End Function
    ''' <summary>
    ''' Splits on commas, up to 1000 pieces, into the shared words array, which is read from index 1
    ''' to words_count. Every single quote is stripped from each piece before it becomes a row.
    ''' </summary>
    Public Sub splitup_inlist(ByVal inval As String)
        Dim x As String
        Dim dr As DataRow
        xg.DataRows.Clear()
        inval = removebrak(inval)
        words_count = splitup_line_simple(inval, ",", 1000, words, False, False, True, False, "", False, False, False)
        For i As Integer = 1 To words_count
            dr = xg.DataRows.AddNew()
            x = removechar(words(i), "'", False)
            dr.Cells(0).Value = x
            dr.EndEdit()
            dr = Nothing
        Next
    End Sub
    Private Sub _comvals_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comvals0.Click
        get_values(0)
    End Sub
    Private Sub comvals1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comvals1.Click
        get_values(1)
    End Sub
    ''' <summary>
    ''' Index 0 fetches up to 500 values through get_vals, and index 1 uses get_vals_extended; both
    ''' fill lstvals. The abort button is visible only while a fetch runs and is hidden again on
    ''' both the success and the error path.
    ''' </summary>
    Public Sub get_values(ByVal index As Integer)
        Dim cn As String
        On Error GoTo err_ch
        comabort.Visible = True
        Select Case index
            Case 0
                get_vals(db, colname, lstvals, statmsg1, comabort, tabname, "", 500, coltype, Nothing, False, "")
            Case 1
                get_vals_extended(db, colname, lstvals, statmsg1, comabort, tabname, Me, Nothing, coltype, Nothing)
        End Select
        comabort.Visible = False
        Return
err_ch:
        comabort.Visible = False
        cn = "vals"
        err_msg_simple(cn, Err.Description, "")
    End Sub
    Private Sub comabort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comabort.Click
        ' Passes db and the abort button's Tag to Database.AbortQuery.
        Database.AbortQuery(db, CStr(comabort.Tag))
    End Sub

    ''' <summary>
    ''' Edits the current value through the shared txtdetail variable and the dbatxtdetail dialog,
    ''' then writes the dialog's text back. Errors are ignored.
    ''' </summary>
    Private Sub comed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comed.Click
        On Error Resume Next
        If xg.CurrentRow Is Nothing Then
            Return
        End If
        Dim dr As DataRow = CType(xg.CurrentRow, DataRow)
        txtdetail = CStr(dr.Cells(0).Value)
        My.Forms.dbatxtdetail.ShowDialog()
        dr.Cells(0).Value = txtdetail
    End Sub

    ''' <summary>
    ''' Returns the value to the list, unless the list already shows it, then deletes the row. The
    ''' string set_clause returns is discarded.
    ''' </summary>
    Private Sub comremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comremove.Click
        On Error GoTo err_ch
        Dim dr As DataRow = CType(xg.CurrentRow, DataRow)
        If dr Is Nothing Then Return
        RemoveOne(CStr(dr.Cells(0).Value))
        xg.CurrentRow.Remove()
        set_clause()
        Return
err_ch:
        err_msg_simple("comrem", Err.Description, "")
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub mena_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mena.Click
        comaddrow_Click(sender, e)
    End Sub

    Private Sub men_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles men.Click
        comdelrow_Click(sender, e)
    End Sub

    Private Sub mene_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mene.Click
        comed_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Collects the added items first and removes them in a second loop, because lstvals.Items
    ''' cannot change while it is being enumerated.
    ''' </summary>
    Private Sub btnadda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadda.Click
        Dim c As New Collection
        On Error GoTo err_ch
        For Each a In lstvals.Items
            If AddOne(a.ToString) Then
                c.Add(a)
            End If
        Next
        For Each a In c
            lstvals.Items.Remove(a)
        Next
        Return
err_ch:
        err_msg_simple("btnadda", Err.Description, "")

    End Sub
    ''' <summary>
    ''' When chkdup is unchecked, a value equal to any existing grid cell is refused and False is
    ''' returned. When it is checked, duplicates are allowed. Returns True only when a row was
    ''' added.
    ''' </summary>
    Private Function AddOne(ByVal s As String) As Boolean
        If Not chkdup.Checked Then
            Dim cm As ReadOnlyDataRowList = xg.DataRows
            Dim dr As DataRow
            For Each dr In cm
                If dr.Cells(0).Value = s Then
                    Return False
                End If
            Next
        End If
        Dim r = xg.DataRows.AddNew
        r.Cells(0).Value = s
        r.EndEdit()
        r = Nothing
        Return True


    End Function

    ''' <summary>
    ''' Returns every grid value to the list before clearing the grid, so no value is lost from both
    ''' places.
    ''' </summary>
    Private Sub btnremA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremA.Click
        Dim a As ReadOnlyDataRowList
        Dim dr As DataRow
        On Error GoTo err_ch
        a = xg.GetSortedDataRows(False)
        For Each dr In a
            RemoveOne(CStr(dr.Cells(0).Value))
        Next
        xg.DataRows.Clear()
        set_clause()
        Return
err_ch:
        err_msg_simple("btnremA", Err.Description, "")

    End Sub
    ''' <summary>
    ''' Ignores Nothing. Adds s only if no list item has the same text, so values moved back from
    ''' the grid are never listed twice.
    ''' </summary>
    Sub RemoveOne(ByVal s As String)
        Dim disp As String
        If IsNothing(s) Then Return
        For Each i In lstvals.Items
            disp = i.ToString
            If disp = s Then Return
        Next
        lstvals.Items.Add(s)
    End Sub

    ''' <summary>
    ''' Pastes clipboard text into the list. The keywords blank, tab and lf are matched
    ''' case-insensitively, and any other input is used literally as the delimiter. Empty input
    ''' cancels. Pasted pieces are added without any duplicate check.
    ''' </summary>
    Private Sub btnpaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpaste.Click
        Dim clip, delimit As String
        Dim col As Collection
        Dim l As String
        Try
            clip = clipboard_get()
            delimit = InputBox("Enter Delimiter for your values." & vbCrLf & "Specify BLANK for blank, TAB for tab, LF for newline", , )
            If delimit = "" Then Return
            Select Case delimit.ToLower
                Case "blank"
                    delimit = " "
                Case "tab"
                    delimit = vbTab
                Case "lf"
                    delimit = vbCrLf
            End Select
            col = splitup_line_coll(clip, delimit, False, False, False, "", False, False, False, False, False)
            For Each l In col
                lstvals.Items.Add(l)
            Next
        Catch ex As Exception
            err_msg_simple("paste", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Empties only the candidate list; grid rows are kept.
    ''' </summary>
    Private Sub btnclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclear.Click
        lstvals.Items.Clear()
    End Sub

    ''' <summary>
    ''' Drops every grid row without returning the values to the list, unlike btnremA.
    ''' </summary>
    Private Sub btnclearG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclearG.Click
        xg.DataRows.Clear()
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        show_help(2128)
    End Sub
End Class
