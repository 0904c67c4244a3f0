' Shows one row of a two-table comparison as a vertical list: each column of the selected row
' becomes a line in xg, with the value from xg1 in one column and the value from xg2 in the next.
' The selected index is kept in rowno. It is set on load from xg1's current row and moved by the
' previous/next buttons, which call get_next_row and then load_grid. Tags on the source rows drive
' the display: a "diff" cell tag highlights a line, the first cell's tag picks the status text,
' and the row tag holds SQL that the resync buttons show or run. xg1, xg2 and msg are read during
' Load, so they must be set before the form is shown.
Imports Xceed.Chart.Standard
Imports Xceed.Grid

Friend Class dbadatacomprow

    ''' <summary>
    ''' Source grids; row rowno of each is only read here, never changed.
    ''' </summary>
    Public xg1, xg2 As Xceed.Grid.GridControl
    ''' <summary>
    ''' msg(0) and msg(1) become the titles of the second and third display columns.
    ''' </summary>
    Public msg(1) As String
    ''' <summary>
    ''' Target of the resync SQL; its name also appears in the show-SQL caption.
    ''' </summary>
    Public db As AQTDatabase

    ''' <summary>
    ''' Index into xg1.DataRows of the row on display; the navigation handlers update it.
    ''' </summary>
    Private rowno As Integer

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        Me.Close()
    End Sub

    Private Sub dbadatacomprow_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Pairs with window_setpos_simple in Load, which uses the same 3, 39 arguments.
        window_savepos_simple(Me, 3, 39, False, 0, 0)
    End Sub

    Private Sub dbadatacomprow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        initialise_form(Me, False)

        window_setpos_simple(Me, 3, 39, "CompRow", True, False, 0, 0, 0, 0, False)

        setup_grid()

        ' With no current row, or a TextRow that has no DataRows index, display starts at row 0.
        If xg1.CurrentRow Is Nothing Or TypeOf xg1.CurrentRow Is Xceed.Grid.TextRow Then
            rowno = 0
        Else
            rowno = xg1.DataRows.IndexOf(xg1.CurrentRow)
        End If

        load_grid(rowno)

        GridSetColWidth(Me.xg, 300, False, -1, False)

    End Sub

    Private Sub setup_grid()
        Try
            grid_setup_xg(Me.xg, True, True, "row")
            ' Three columns: the column name, then one column per side titled from msg, with
            ' widths 150, 80 and 100.
            grid_setcols_xg(Me.xg, "Column," & msg(0) & "," & msg(1), "150,80,100", False, "s,s,s", "t,t,t", "t,t,t", True, "", False, "")
            Me.xg.Columns(0).Fixed = True
            Me.xg.Columns(0).BackColor = Color.FromArgb(214, 219, 231)
            Me.xg.RowSelectorPane.Visible = True
            Me.xg.RowSelectorPane.Width = 30
            Me.xg.DataRowTemplate.MinHeight = 20
            Me.xg.DataRowTemplate.MaxHeight = 100
            ' Rows grow between 20 and 100 pixels so longer values wrap instead of being cut.
            Me.xg.DataRowTemplate.AutoHeightMode = Xceed.Grid.AutoHeightMode.Minimum
            GridSetHotStyle(Me.xg)
        Catch ex As Exception
            err_msg_simple("dbacellhigh > Setup_grid: ", ex.Message, "")
        End Try
    End Sub

    Private Sub load_grid(ByVal rowno As Integer)

        Try
            'Variables
            Dim coli As Int16
            Dim numcolumns As Integer
            Dim jTemplate As Xceed.Grid.DataRow
            Dim jTemplate1 As Xceed.Grid.DataRow, jTemplate2 As Xceed.Grid.DataRow

            ' An index outside either grid gives Nothing for that side, so a row that exists in
            ' only one table still loads.
            If rowno >= 0 And rowno < xg1.DataRows.Count Then
                jTemplate1 = xg1.DataRows(rowno)
            Else
                jTemplate1 = Nothing
            End If

            If rowno >= 0 And rowno < xg2.DataRows.Count Then
                jTemplate2 = xg2.DataRows(rowno)
            Else
                jTemplate2 = Nothing
            End If

            ' numcolumns is the larger cell count. For example, rows of 5 and 7 cells give 7, so
            ' the loop runs for coli 1 to 6. If both rows are missing, the method exits and leaves
            ' xg as it was.
            If jTemplate1 Is Nothing Then
                If jTemplate2 Is Nothing Then
                    Exit Sub
                Else
                    numcolumns = DirectCast(jTemplate2, Xceed.Grid.CellRow).Cells.Count
                End If
            Else
                If jTemplate2 Is Nothing Then
                    numcolumns = DirectCast(jTemplate1, Xceed.Grid.CellRow).Cells.Count
                Else
                    numcolumns = maxI(DirectCast(jTemplate1, Xceed.Grid.CellRow).Cells.Count, DirectCast(jTemplate2, Xceed.Grid.CellRow).Cells.Count)
                End If
            End If

            xg.DataRows.Clear()

            coli = 0
            ' Starts at 1 because cell 0 of each source row is not listed; its Tag holds the row
            ' status read after the loop.
            For coli = 1 To numcolumns - 1
                jTemplate = xg.DataRows.AddNew()
                ' The name comes from xg1's column titles while the first row has that cell, and
                ' from xg2's titles after that.
                If coli < DirectCast(jTemplate1, Xceed.Grid.CellRow).Cells.Count Then
                    DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(0).Value = xg1.Columns(coli).Title
                Else
                    DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(0).Value = xg2.Columns(coli).Title
                End If
                If coli < DirectCast(jTemplate1, Xceed.Grid.CellRow).Cells.Count Then
                    DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(1).Value = DirectCast(jTemplate1, Xceed.Grid.CellRow).Cells(coli).Value
                End If
                ' The third column reads the second row's cell at coli - 1 while coli is at most
                ' its cell count. For example, a second row with 4 cells fills coli 1 to 4 from
                ' cells 0 to 3.
                If Not jTemplate2 Is Nothing AndAlso coli <= DirectCast(jTemplate2, Xceed.Grid.CellRow).Cells.Count Then
                    DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(2).Value = DirectCast(jTemplate2, Xceed.Grid.CellRow).Cells(coli - 1).Value
                End If
                ' A "diff" tag on the first row's cell marks both values yellow; otherwise both
                ' keep the default colour.
                If coli < DirectCast(jTemplate1, Xceed.Grid.CellRow).Cells.Count AndAlso DirectCast(jTemplate1, Xceed.Grid.CellRow).Cells(coli).Tag = "diff" Then
                    DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(1).BackColor = Color.Yellow
                    DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(2).BackColor = Color.Yellow
                Else
                    DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(1).ResetBackColor()
                    DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(2).ResetBackColor()
                End If
                ' Grey marks a side that has no cell for this column, either because the first row
                ' is shorter or because the second row is missing or shorter.
                If coli >= DirectCast(jTemplate1, Xceed.Grid.CellRow).Cells.Count Then
                    DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(1).BackColor = Color.FromArgb(234, 234, 234)
                End If
                If jTemplate2 Is Nothing OrElse coli > DirectCast(jTemplate2, Xceed.Grid.CellRow).Cells.Count Then
                    DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(2).BackColor = Color.FromArgb(234, 234, 234)
                End If
                ' Commits the values just written to the new display row.
                DirectCast(jTemplate, Xceed.Grid.CellRow).EndEdit()
                jTemplate = Nothing

            Next

            Dim s As String

            Dim a As Boolean
            ' The row tag carries the resync SQL. Both SQL buttons are enabled only when it is
            ' set, and it is copied to btnresync.Tag for their handlers.
            a = Not (DirectCast(jTemplate1, Xceed.Grid.CellRow).Tag Is Nothing)
            btnresync.Enabled = a
            btnresync.Tag = DirectCast(jTemplate1, Xceed.Grid.CellRow).Tag
            btnsho.Enabled = a

            ' For example, rowno 4 in 20 rows gives "Row 5 of 20. " followed by the phrase for
            ' cell 0's tag; any other tag adds nothing.
            s = "Row " & CStr(rowno + 1) & " of " & xg1.DataRows.Count & ". "
            Select Case CStr(DirectCast(jTemplate1, Xceed.Grid.CellRow).Cells(0).Tag)
                Case "ok"
                    s = s & "Rows are the same"
                Case "notok"
                    s = s & "Rows are different"
                Case "tab1"
                    s = s & "Row is in table1 but not in table2"
                Case "tab2"
                    s = s & "Row is in table2 but not in table1"
            End Select

            statmsg.Text = s

        Catch ex As Exception
            err_msg_simple("load_grid", ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Steps one row at a time and skips rows of xg1 that are not visible. With diffrow set, it
    ''' also skips rows whose first cell is tagged "ok". It returns the starting rowno when it runs
    ''' past either end, which callers treat as "no move". For example, from 3 going forward with
    ''' diffrow, with row 4 hidden, row 5 "ok" and row 6 "notok", it returns 6.
    ''' </summary>
    Private Function get_next_row(ByVal rowno As Integer, ByVal forward As Boolean, ByVal diffrow As Boolean) As Integer
        Dim r As Integer
        r = rowno
        Do
            If forward Then
                r = r + 1
            Else
                r = r - 1
            End If
            If r < 0 Or r >= xg1.DataRows.Count Then
                Return rowno
            ElseIf xg1.DataRows(r).Visible Then
                If diffrow Then
                    Dim jTemplate As Xceed.Grid.DataRow
                    jTemplate = xg1.DataRows(r)
                    If DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(0).Tag <> "ok" Then Return r
                Else
                    Return r
                End If
            End If
        Loop
    End Function

    Private Sub btnprev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprev.Click
        Dim nextrow As Integer
        nextrow = get_next_row(rowno, False, False)
        ' Tests only the index against 0, not whether an earlier visible row is left.
        btnprevD.Enabled = (nextrow > 0)
        btnprev.Enabled = (nextrow > 0)
        ' With no move, both back buttons are disabled; any move back lets the forward buttons
        ' work again.
        If nextrow = rowno Then
            btnprev.Enabled = False
            btnprevD.Enabled = False
        Else
            btnnext.Enabled = True
            btnnextD.Enabled = True
            rowno = nextrow
            load_grid(rowno)
        End If
    End Sub

    Private Sub btnnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnext.Click
        Dim nextrow As Integer
        nextrow = get_next_row(rowno, True, False)
        ' Tests only the index against the last row, not whether a later visible row is left.
        btnnextD.Enabled = (nextrow < xg1.DataRows.Count - 1)
        btnnext.Enabled = (nextrow < xg1.DataRows.Count - 1)
        If nextrow = rowno Then
            btnnext.Enabled = False
            btnnextD.Enabled = False
        Else
            btnprev.Enabled = True
            btnprevD.Enabled = True
            rowno = nextrow
            load_grid(rowno)
        End If
    End Sub

    Private Sub btnsho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsho.Click
        Try
            If Not db Is Nothing Then
                Dim sql As String
                ' Chr(1) separates statements in the tag; they are shown here one per line.
                sql = btnresync.Tag

                sql = Replace(sql, Chr(1), vbCrLf)

                msg_box(sql, Me, "Resyncronisation SQL. Note: this will run against " & db.Name, True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnresync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnresync.Click

        'Retrieve the row values
        Dim a As String
        a = btnresync.Tag

        Dim f As Microsoft.VisualBasic.Collection, ok As Boolean, msg As String, firstrow As Integer
        ' A single statement runs straight away against db, with the result reported in the status
        ' bar. Several statements are handed to dbalog.
        f = splitup_line_coll(a, Chr(1))
        msg = ""
        If f.Count = 0 Then
            Exit Sub
        ElseIf f.Count = 1 Then
            a = f(1)
            do_sql_new(db, a, opt.maxrows(db), opt.maxcol(db), Nothing, "N", ok, msg, firstrow)
            If ok Then
                statmsg.Text = "SQL run OK"
            Else
                statmsg.Text = "SQL failed: " & vbCrLf & msg
            End If
        Else
            Dim j As Int16
            For j = 1 To f.Count
                ' The statements fill words(1..n) with words_count = n, and the dbalog fields are
                ' set before loadgrid_xg runs them and the form is shown.
                words(j) = f(j)
            Next j
            words_count = f.Count
            dbalog_file = False
            dbalog_run = True

            dbalog.dbasql_called = Nothing
            dbalog.syntaxonly = False
            dbalog.smode = "S"
            dbalog.db = db
            dbalog.from_admtab = False

            'Execute the commands
            dbalog.loadgrid_xg(";", False, False)
            dbalog.Show()

        End If

    End Sub

    Private Sub xg_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentRowChanged

        Try
            ' Shows the hint when either value is longer than 100 characters or isaqtfile accepts
            ' it.
            statmsg.Text = ""
            Dim v1 As String, v2 As String
            Dim jTemplate As Xceed.Grid.DataRow
            jTemplate = xg.CurrentRow
            If Not jTemplate Is Nothing Then
                v1 = DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(1).Value
                v2 = DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(2).Value
                If Len(v1) > 100 Or Len(v2) > 100 Or isaqtfile(v1) Or isaqtfile(v2) Then
                    statmsg.Text = "Double-click to see the values in detail"
                End If
            End If
        Catch ex As Exception
        End Try


    End Sub

    Private Sub xg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xg.MouseDoubleClick
        Dim jTemplate As Xceed.Grid.DataRow
        jTemplate = xg.CurrentRow
        If jTemplate Is Nothing Then Exit Sub
        ' Passes both values of the current line to dbadatacompval, sets the case option and opens
        ' it modally.
        dbadatacompval.setvars(DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(1).Value, _
                               DirectCast(jTemplate, Xceed.Grid.CellRow).Cells(2).Value)
        dbadatacompval.compare_case = datacomp_options.matchcase
        dbadatacompval.ShowDialog()
    End Sub

    Private Sub btnprevD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprevD.Click

        Try
            Dim nextrow As Integer
            ' Like btnprev but stops only on rows not tagged "ok". When there is no move, only
            ' btnprevD is disabled, and btnprev keeps the state set by the index check.
            nextrow = get_next_row(rowno, False, True)
            btnprevD.Enabled = (nextrow > 0)
            btnprev.Enabled = (nextrow > 0)
            If nextrow = rowno Then
                btnprevD.Enabled = False
            Else
                btnnext.Enabled = True
                btnnextD.Enabled = True
                rowno = nextrow
                load_grid(rowno)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnnextD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnextD.Click

        Try
            Dim nextrow As Integer
            nextrow = get_next_row(rowno, True, True)
            ' Mirrors btnprevD going forward, with the index checked against the last row of xg1.
            btnnextD.Enabled = (nextrow < xg1.DataRows.Count - 1)
            btnnext.Enabled = (nextrow < xg1.DataRows.Count - 1)
            If nextrow = rowno Then
                btnnextD.Enabled = False
            Else
                btnprev.Enabled = True
                btnprevD.Enabled = True
                rowno = nextrow
                load_grid(rowno)
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
