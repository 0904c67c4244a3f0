' Provides a search window that turns per-column criteria typed into a grid into an SQL WHERE
' condition for one table, then hands it to the window that opened it. setvars must run first: it
' builds the grid, adds one row per table column from tabinfo, restores the criteria saved for the
' same table and generates the condition. Every edit, list pick, date pick or clear calls gen_sql.
' gen_sql joins the rows of one search column with "and", joins the search columns with "or", and
' shows the result in txtsql. The criteria are written to the shared frmquery_savespecs array on
' OK, on losing focus and on close, so reopening the same table restores them.
#Region " Imports statements "

Imports Syncfusion
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Grid
Imports Xceed.Grid

#End Region

Friend Class frmquery
    Inherits System.Windows.Forms.Form

#Region " Variables Declarations "

    ''' <summary>
    ''' Name of the table being searched; setvars passes it to get_colinfo, and saved criteria are
    ''' only restored when it matches frmquery_tabname.
    ''' </summary>
    Public Tname As String
    Public db As AQTDatabase
    ''' <summary>
    ''' Index into tabinfo returned by get_colinfo; 0 means no column info was loaded, and the
    ''' row-changed handlers then skip the status bar.
    ''' </summary>
    Dim slotno As Short
    ''' <summary>
    ''' Window that receives the finished filter through frmquery_showdata; all uses check it for
    ''' Nothing first.
    ''' </summary>
    Public f As dbadata
    Public rowno As Short
    ''' <summary>
    ''' When this is "E" or "S", OK and Show All also set the shared frmquery_query, with "*"
    ''' standing for no filter.
    ''' </summary>
    Public comefrom As String
    Private m_previousCurrentCell As Xceed.Grid.Cell
    ''' <summary>
    ''' One text box is shared as editor and viewer by every Search column, so its event handlers
    ''' are attached on activation and removed on deactivation.
    ''' </summary>
    Dim wtb As New Xceed.Editors.WinTextBox(Xceed.Editors.EnhancedBorderStyle.Flat)
    Dim button_is_active As Boolean 'flag for textbox button

#End Region

#Region "Properties"

#End Region

#Region "Public Functions Subs"

    'Need to stop this window calling the underlying window every time you move the mouse
    Public Sub detach_window()
        ' The same flag is cleared again in FormClosed, so calling this early does no harm.
        If f IsNot Nothing Then
            f.showing_filter_window = False
        End If
    End Sub
    ''' <summary>
    ''' Only columns 3 and up hold search values; 0 is the column name, 1 is Not and 2 is Op, and
    ''' both Not and Op are ignored here. Worked example: with Search1 holding NAME = ABC and QTY =
    ''' &gt;5, and Search2 holding QTY = 0, the result is "(NAME='ABC' and QTY&gt;5) or QTY=0",
    ''' assuming the helpers leave these names and values unchanged.
    ''' </summary>
    Private Sub gen_sql()
        'build SQL based on grid
        'MUST remember to change ALL instances of the searches on the same column to OR

        On Error GoTo ErrorHandler

        Dim colno, rowno As Short
        Dim onecond As String
        Dim allcond As String = ""
        Dim oneline As String
        Dim maxline As Short = xg.Columns.Count - 1

        For colno = 3 To maxline
            oneline = ""
            'for each column, we need to order each non-blank row
            'then build the entire WHERE list

            For rowno = 0 To xg.DataRows.Count - 1
                ' Rows with a blank cell add no condition, so a search column whose cells are all
                ' blank adds nothing to the result.
                If Trim(xg.DataRows(rowno).Cells(colno).Value) <> "" Then
                    onecond = gen_sql_one(rowno, colno)
                    oneline = concat(oneline, onecond, " and ")
                End If
            Next rowno

            If oneline <> "" Then
                'need to do the 'or', except for the last one!
                If InStr(1, oneline, " and ", CompareMethod.Text) > 0 Then
                    oneline = "(" & oneline & ")"
                End If
                allcond = concat(allcond, oneline, " or ")
            End If
        Next colno

        ' Writing txtsql here is what comok_Click later reads as the filter, so every path that
        ' changes a cell must call this routine.
        txtsql.Text = allcond
        Exit Sub

        'Code error handler
        ErrorHandler:
        Call err_msg_simple("frmquery_gensql", Err.Description)
    End Sub

    ''' <summary>
    ''' The cell value is split on commas, and each piece becomes one condition on the row's column;
    ''' the pieces are joined with " or " and bracketed when there is more than one. Example for a
    ''' character column NAME with "ABC*,not XYZ": the first piece gives "NAME like 'ABC%'", the
    ''' second gives "NAME&lt;&gt;'XYZ'", and the result is "(NAME like 'ABC%' or
    ''' NAME&lt;&gt;'XYZ')".
    ''' </summary>
    Private Function gen_sql_one(ByRef rowno As Short, ByRef colno As Short) As String
        'create WHERE condition for a single row

        On Error GoTo ErrorHandler

        Dim s, col_name, word As String
        Dim tok_ors As String
        Dim tok_ands As String
        Dim start, low, high, col, ptr, suffix As String
        Dim negate As String
        Dim between, as_literal As Boolean
        Dim prec, i, j As Short
        Dim x, y As String
        Dim coltype As column_type
        Dim ct As Short


        tok_ors = ""
        tok_ands = ""
        x = ""

        start = xg.DataRows(rowno).Cells(0).Value
        col_name = format_col_name(db, start)

        ' tabinfo columns are indexed from 1 and grid rows from 0, so row n describes column n+1;
        ' load_cols_xg adds rows in that same order.
        coltype = tabinfo(slotno).cols(rowno + 1)
        ct = col_type_rev(db.db_group, coltype.type)

        as_literal = False

        x = xg.DataRows(rowno).Cells(colno).Value
        ' words and words_count are not declared in this routine; each call refills them, up to
        ' 100 pieces.
        words_count = splitup_line_simple(x, ",", 100, words, True)

        For i = 1 To words_count
            between = False
            word = words(i)
            ' The prefix check is case-sensitive and looks only at the first three letters; the
            ' rest of the piece, trimmed, is kept as the value.
            If Strings.Left(word, 3) = "not" Then
                negate = "not "
                word = Trim(Mid(word, 4))
            Else
                negate = ""
            End If

            ' Up to two leading characters from "<", ">" and "=" are moved into col. For example
            ' ">=5" gives col ">=" and value "5", and "<>7" gives col "<>" and value "7".
            x = "<>="
            col = ""
            j = 1
            Do
                If InStr(1, x, Strings.Left(word, 1)) > 0 Then
                    col = col & Strings.Left(word, 1)
                    word = Mid(word, 2)
                End If
                j = j + 1
            Loop While j <= 2

            word = Trim(word)
            Select Case LCase(word)
                Case "null"
                    ' Gives " is null" or " is not null", with no quoting and no type formatting.
                    s = " is " & negate & "null"
                Case Else
                    If LCase(word) = "blank" Then
                        'use "=''" which also matches any nulls, not "is null" which doesn't match blanks
                        word = ""
                        ' "blank" becomes an equality with an empty string unless the user already
                        ' supplied an operator.
                        If col = "" Then col = "="
                    End If

                    ' An "in (" list, as built by lstval_SelectedIndexChanged, is passed through
                    ' as typed, with a leading space.
                    If LCase(Strings.Left(word, 4)) = "in (" Then
                        'allow in ('a',"d","x")
                        s = " " & word
                    Else
                        ' Text of the form "low to high" becomes a between test. Both ends go
                        ' through unformat_literal for the column's type, and the whole word is
                        ' still unformatted afterwards.
                        If findstring(word, 1, outlen, " to ", False) > 0 Then
                            'OK just between for now
                            Call split_two(word, " to ", low, high, False)

                            'set low value
                            low = unformat_literal(db, ct, low, False)

                            'set high value
                            high = unformat_literal(db, ct, high, False)

                            'Note: Between is always inclusive of low and high values
                            between = True
                        End If

                        'NB we don't want to format expressions which we are going to compare against a column
                        word = unformat_literal(db, ct, word, as_literal)

                        ' The row Tag comes from col_type2 in load_cols_xg; "c" rows are quoted as
                        ' text, and all other tags go through format_literal.
                        Select Case LCase(xg.DataRows(rowno).Tag)
                            Case "c"
                                If between Then
                                    s = negate & " between '" & low & "' and '" & high & "'"
                                ElseIf col = "" Then
                                    ' A "*" with no operator becomes a SQL like pattern; "*ABC*"
                                    ' gives "like '%ABC%'".
                                    If Not as_literal And InStr(word, "*") > 0 Then
                                        s = negate & "like '" & Replace(word, "*", "%") & "'"
                                    Else
                                        ' A plain "not" on text without wildcards becomes "<>"
                                        ' instead of a "not" prefix.
                                        If negate = "" Then
                                            s = "='" & word & "'"
                                        Else
                                            s = "<>'" & word & "'"
                                        End If
                                    End If
                                Else
                                    s = negate & col & "'" & word & "'"
                                End If
                            Case Else   'numeric or date or time
                                If between Then
                                    s = negate & " between " & format_literal(db, low, ct, 0, False, False) _
                                        & " and " & format_literal(db, high, ct, 0, False, False)
                                Else
                                    'Assume numeric
                                    If col = "" Or col = "." Then col = "="
                                    ' "not 7" turns into "<>" followed by the formatted 7, instead
                                    ' of "not =".
                                    If negate <> "" And col = "=" Then
                                        col = "<>"
                                        negate = ""
                                    End If
                                    s = format_literal(db, word, ct, 0, False, False)
                                    ' When format_literal returns a null literal, the operator is
                                    ' replaced by " is " so that the comparison can match.
                                    If isnullstring(s) Then col = " is "
                                    s = negate & col & s
                                End If

                        End Select

                        Select Case LCase(xg.DataRows(rowno).Tag)
                            ' For date and time rows, the words "now" and "date" inside the built
                            ' condition are replaced with the current date-time or the current
                            ' date, formatted for the column type.
                            Case "s", "t", "d"
                                s = Replace(s, "now", format_literal(db, get_current_datetime(db, xg.DataRows(rowno).Tag), ct, 0, False, False))
                                s = Replace(s, "date", format_literal(db, get_current_datetime(db, "d"), ct, 0, False, False))
                        End Select
                    End If
            End Select

            'null and like conditions need a space after the column name
            suffix = LCase(Strings.Left(s, 1))
            ' A condition that starts with a letter, "not ..." or "like ...", needs a separating
            ' space after the column name; the others start with an operator or a space.
            If suffix = "n" Or suffix = "l" Then    'null or like
                x = col_name & " " & s
                tok_ors = concat(tok_ors, x, " or ")
            Else
                x = col_name & s
                tok_ors = concat(tok_ors, x, " or ")
            End If
        Next i

        'Add parentheses (brackets) if there was more than one column value
        If words_count > 1 Then
            gen_sql_one = "(" & tok_ors & ")"
        Else
            gen_sql_one = tok_ors
        End If
        Exit Function

        'Code error handler
        ErrorHandler:
        Call err_msg_simple("gen_sql_one", Err.Description)
    End Function

    ''' <summary>
    ''' setup_grid_xg must have added the columns first, or this exits at once. Each row gets the
    ''' column name in cell 0, a type letter in Tag, and "contains" or "=" in Op.
    ''' </summary>
    Private Sub load_cols_xg()

        'Has an error when clearing and loading xg
        On Error GoTo ErrorHandler

        Dim i As Short
        Dim coltype As column_type
        Dim op, descr, name As String
        Dim newrow As Xceed.Grid.DataRow

        If xg.Columns.Count = 0 Then Exit Sub
        ' get_colinfo fills tabinfo and reports progress through the status label and abort
        ' button; a return of 0 leaves the grid empty.
        slotno = get_colinfo(db, Tname, "", "", , , , ToolStripStatusLabel1, comabort)
        ToolStripStatusLabel1.Text = ""
        If slotno = 0 Then Exit Sub

        'get info for each column
        i = 0

        For Each coltype In tabinfo(slotno).cols
            i = i + 1

            ' EndEdit commits the new row so that it can then be reached through DataRows by
            ' index.
            newrow = xg.DataRows.AddNew
            newrow.EndEdit()

            xg.DataRows(i - 1).Cells(0).Value = coltype.name

            Dim n = col_type_rev(db.db_group, coltype.type)
            xg.DataRows(i - 1).Tag = col_type2(n)

            Select Case xg.DataRows(i - 1).Tag.ToString
                Case "C"
                    op = "contains"
                Case Else
                    op = "="
            End Select

            xg.DataRows(i - 1).Cells(2).Value = op

        Next

        ' Reached when get_colinfo returned a slot that has no columns; the shared errmsg text is
        ' appended to the message.
        If tabinfo(slotno).cols.Count = 0 Then
            ToolStripStatusLabel1.Text = "Unable to find column info for " & Tname & " " & errmsg
        End If

        'Code error handler
        OK:
        Exit Sub
        ErrorHandler:
        Call err_msg_simple("frmquery_load_cols", Err.Description)

    End Sub


    ''' <summary>
    ''' Restores Search cells 1 to N from frmquery_savespecs(row, 1..N); index 0, which holds the
    ''' operator, is not restored. If the table now has more rows or more search columns than were
    ''' saved, the bounds error is swallowed, the remaining cells stay blank and the resize is
    ''' skipped.
    ''' </summary>
    Private Sub recall_saved_info()
        Try
            'reload the saved sql arguments as much as possible
            Dim rowno, colno As Short

            If Tname = frmquery_tabname Then
                For rowno = 0 To xg.DataRows.Count - 1
                    For colno = 1 To opt.NumberTabSearchCols.value
                        xg.DataRows(rowno).Cells(colno + 2).Value = frmquery_savespecs(rowno, colno)
                    Next
                Next
            End If

            resize_grid_xg(xg)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Index j of frmquery_savespecs holds grid cell j+2, so index 0 is the Op column and 1..N are
    ''' Search1..SearchN. Any error abandons the save with no message.
    ''' </summary>
    Private Sub save_info()
        On Error GoTo ErrorHandler
        'save column name + values so next time can reopen
        'columns are formatted as 
        '[0]  = column name
        '[1]  = not (we don't save this)
        '[2]  = operator
        '[3]+ = value only

        Dim rowcount As Short
        Dim i, j, numbercols As Integer
        numbercols = opt.NumberTabSearchCols.value

        If xg.DataRows.Count > 0 Then
            'save the values for that table
            frmquery_tabname = Tname

            ' ReDim replaces the whole array, so criteria saved for a previous table are
            ' discarded.
            ReDim frmquery_savespecs(xg.DataRows.Count, numbercols)

            For rowcount = 0 To xg.DataRows.Count - 1
                For j = 0 To numbercols
                    frmquery_savespecs(rowcount, j) = xg.DataRows(rowcount).Cells(j + 2).Value
                Next
            Next
        Else
            ' An empty grid clears the table name, so the next recall_saved_info restores nothing.
            frmquery_tabname = ""
        End If

        'Code error handler
        OK:
        Exit Sub
        ErrorHandler:

    End Sub

    ''' <summary>
    ''' Puts the condition s into Search1 of the row whose trimmed name equals colname
    ''' (case-sensitive), then regenerates the SQL. It does nothing if a filter already exists.
    ''' </summary>
    Public Sub set_condition(ByRef colname As String, ByRef s As String)
        'Setting a condition from a Condition dialog
        'use one row at a time

        On Error GoTo ErrorHandler
        Dim i As Short
        Dim d As String

        'set the corresponding condition
        'that is in the same row, but only if this variable is empty
        If txtsql.Text = "" Then
            For i = 0 To xg.DataRows.Count - 1
                d = xg.DataRows(i).Cells(0).Value.ToString()
                If d.Trim = colname Then
                    xg.DataRows(i).Cells(3).Value = s
                    xg.DataRows(i).Cells(3).EnterEdit()
                    Exit For
                End If
            Next i
            resize_grid_xg(xg)
            'Then regenerate the sql filter
            gen_sql()
        Else
            'We don't want to set the value again
        End If

        'Code error handler
        OK:
        Exit Sub
        ErrorHandler:
        Call err_msg_simple("frmquery_setcond", Err.Description)

    End Sub

    ''' <summary>
    ''' Builds the fixed Column, Not and Op columns, then one editable Search column for each count
    ''' in opt.NumberTabSearchCols. All the Search columns share wtb.
    ''' </summary>
    Private Sub setup_grid_xg()
        Try

            Dim i As Integer

            grid_setup_xg(xg)
            grid_setcols_xg(xg, "Column,Not,Op", "120,50,50")

            xg.Columns("Column").BackColor = Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(231, Byte), Integer))

            ColumnManagerRow1.Font = GetFont(opt.dbadata_fontname.value, opt.dbadata_fontsize.value, opt.dbadata_fontscript.value, True)
            xg.Font = GetFont(opt.dbadata_fontname.value, opt.dbadata_fontsize.value, opt.dbadata_fontscript.value, False)
            xg.ScrollBars = Xceed.Grid.GridScrollBars.None
            dataRowTemplate1.MinHeight = 20

            'persistent button
            wtb.Name = "wtb1"
            wtb.Width = 60
            Dim abut As New System.Windows.Forms.Button
            abut.Visible = False
            abut.Text = "..."
            abut.Width = 20 '20
            abut.BackColor = Color.LightGray
            abut.Visible = False

            ' The "..." button becomes a child of wtb; both editor handlers fetch it as
            ' Controls.Item(1), so it must keep that position.
            wtb.Controls.Add(abut)

            For i = 1 To opt.NumberTabSearchCols.value
                Dim column As New Column("Search" & i.ToString, GetType(String))
                xg.Columns.Add(column)
                With column
                    .ReadOnly = False
                    .Width = 80
                    .MinWidth = 80
                    .CellEditorManager = New Xceed.Grid.Editors.TextEditor(wtb)
                    .CellViewerManager = New Xceed.Grid.Viewers.TextViewer(wtb)

                    ' Activation and deactivation are paired, so the text-change and button
                    ' handlers are attached only while a cell is being edited.
                    AddHandler .CellEditorManager.ActivatingControl, New Xceed.Grid.Editors.CellEditorEventHandler(AddressOf CellEditorManager_ActivatingControl)

                    AddHandler .CellEditorManager.DeactivatingControl, New Xceed.Grid.Editors.CellEditorEventHandler(AddressOf CellEditorManager_DeactivatingControl)
                End With
            Next i

        Catch ex As Exception
            Call err_msg_simple("frmquery > setup_grid_xg: ", ex.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Attaching TextChanged here makes each keystroke update the cell and regenerate the SQL at
    ''' once. The button is shown and wired only when chkshowvals is checked.
    ''' </summary>
    Private Sub CellEditorManager_ActivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
        Dim canSelectMultiple As Boolean
        Dim canEditAsString As Boolean
        Dim itemstr As String
        Dim delimiter As String

        Dim bButton As System.Windows.Forms.Button = CType(e.Control, Xceed.Editors.WinTextBox).Controls.Item(1)
        Dim xtw As Xceed.Editors.WinTextBox = e.Control

        'setup a change handler for the texteditor
        AddHandler xtw.TextBoxArea.TextChanged, AddressOf editor_TextChanged

        If Not (chkshowvals.Checked) Then
            bButton.Visible = False
            Exit Sub
        Else
            bButton.Visible = True

            'setup the click handler if necessary
            AddHandler bButton.Click, AddressOf CellButtonClick
        End If
    End Sub
    ''' <summary>
    ''' The typed text is copied into the current cell straight away, so gen_sql sees the value
    ''' before the edit is committed.
    ''' </summary>
    Private Sub editor_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctext As String = CType(sender, Xceed.Editors.TextBoxArea).Text

        xg.CurrentCell.Value = ctext
        gen_sql()
    End Sub
    ''' <summary>
    ''' Removing both handlers stops them from being attached twice on the shared wtb the next time
    ''' a cell is edited.
    ''' </summary>
    Private Sub CellEditorManager_DeactivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)

        Dim bButton As System.Windows.Forms.Button = CType(e.Control, Xceed.Editors.WinTextBox).Controls.Item(1)

        bButton.Visible = False

        'unwire the click handler
        RemoveHandler bButton.Click, AddressOf CellButtonClick

        Dim xtw As Xceed.Editors.WinTextBox = e.Control

        RemoveHandler xtw.TextBoxArea.TextChanged, AddressOf editor_TextChanged


    End Sub
    ''' <summary>
    ''' Must be called after Tname and db are set. The order matters: the columns must exist before
    ''' rows are loaded, and the rows must exist before saved values are restored and the SQL is
    ''' generated.
    ''' </summary>
    Public Sub setvars()
        'FormSpecificSettings
        On Error GoTo ErrorHandler

        lstval.Visible = False
        txtexample.Visible = True

        chkshowvals.Checked = get_showvals_setting()

        Call setup_grid_xg()
        xg.BorderStyle = System.Windows.Forms.BorderStyle.None

        xg.SingleClickEdit = True

        Call load_cols_xg()

        recall_saved_info()

        gen_sql()

        ckbCloseWindow.Checked = frmquery_CloseOnSearch

        Text = "Search table " & Tname

        set_col_widths()

        'Code error handler
        OK:
        Exit Sub
        ErrorHandler:
        Call err_msg_simple("frmquery_setvars", Err.Description)
    End Sub

#End Region

#Region "Control Events"

    ''' <summary>
    ''' Sets the shared abort flag and passes comabort.Tag to AbortQuery so that a running column or
    ''' value fetch can stop.
    ''' </summary>
    Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click

        abort = True
        AbortQuery(db, comabort.Tag)
    End Sub

    Private Sub comall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comall.Click

        'show all rows, without a filter
        Try
            ' An empty filter is sent to f, while frmquery_query records "*" for callers "E" and
            ' "S".
            If comefrom = "E" Or comefrom = "S" Then
                frmquery_query = "*"
            End If

            If f IsNot Nothing Then
                ToolStripStatusLabel1.Text = "Displaying all rows...."
                f.frmquery_showdata("")
                ToolStripStatusLabel1.Text = ""
            End If

            If ckbCloseWindow.Checked Then
                Me.Close()
            End If

        Catch ex As Exception
            Call err_msg_simple("frmquery > comall_Click: ", ex.Message)
        End Try

    End Sub
    Private Sub comclear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclear.Click

        Try

            Dim i, cellno As Short

            'Were we in the table
            If xg.CurrentColumn Is Nothing OrElse xg.CurrentColumn.Index < 3 Then
                cellno = 3
            Else
                cellno = xg.CurrentColumn.Index
            End If

            If xg.CurrentCell.IsBeingEdited Then
                xg.CurrentCell.LeaveEdit(False)
            End If

            'not a search column
            If cellno < 3 Or cellno > xg.Columns.Count - 1 Then
                Exit Sub
            End If

            'cleared
            For i = 0 To xg.DataRows.Count - 1
                xg.DataRows(i).Cells(cellno).Value = ""
            Next i

            set_col_widths()

            gen_sql()


        Catch ex As Exception
            Call err_msg_simple("frmquery > comclear_Click: ", ex.Message)
        End Try

    End Sub

    Private Sub comdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdate.Click

        On Error GoTo ErrorHandler

        Dim i As Integer
        Dim newcell As Xceed.Grid.Cell

        i = xg.DataRows.IndexOf(xg.CurrentRow)
        dbadate.db = db 'so database function will work
        ' Rows map to tabinfo columns as row index + 1, as in load_cols_xg.
        Dim coltype As column_type = tabinfo(slotno).cols(i + 1)
        dbadate.colprecision = coltype.len_Renamed
        dbadate.datatype = CStr(xg.DataRows(i).Tag)
        dbadate.indate = ""

        dbadate.ShowDialog()

        If dbadate_result <> "" Then

            'Added '=' to filter
            newcell = xg.CurrentCell
            ' The chosen date is formatted as a literal for the column type and written with a
            ' leading "=" into the current cell, replacing its contents.
            newcell.Value = "=" & format_literal(db, dbadate_result, col_type_rev(db.db_group, coltype.type), 0, True, False)
            resize_grid_xg(xg)

            gen_sql()

        End If

        'Code error handler
        OK:
        Exit Sub

        ErrorHandler:
        Call err_msg_simple("comdate_Click", Err.Description)
    End Sub
    Private Sub comexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comexit.Click

        On Error GoTo ErrorHandler

        Me.Close()

        'Code error handler
        OK:
        Exit Sub
        ErrorHandler:
        Call err_msg_simple("comexit_Click", Err.Description)
    End Sub

    Private Sub comhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhelp.Click
        Call show_help(58)

    End Sub

    ''' <summary>
    ''' The filter sent to f is exactly txtsql, which every cell change keeps current through
    ''' gen_sql.
    ''' </summary>
    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click

        On Error GoTo ErrorHandler

        'get the sql filter and show the data
        sqlfilter = txtsql.Text
        ' Saving before f is called keeps the criteria even if the search raises an error.
        save_info()

        If comefrom = "E" Or comefrom = "S" Then 'or else really close!
            frmquery_query = sqlfilter
            ' "*" stands for no filter in frmquery_query, for callers "E" and "S".
            If frmquery_query = "" Then
                frmquery_query = "*"
            End If
        End If

        If f IsNot Nothing Then
            ToolStripStatusLabel1.Text = "Searching...."
            f.frmquery_showdata(sqlfilter)
            ToolStripStatusLabel1.Text = ""
        End If

        If ckbCloseWindow.Checked Then
            Me.Close()
        End If
        Exit Sub

        'Code error handler
        ErrorHandler:
        Call err_msg_simple("frmquery_comok", Err.Description)
    End Sub

    Private Sub frmquery_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            Me.MainMenuStrip = MainMenu1
            initialise_form((Me))
            init_menubar(MainMenu1)

            ' 3 and 26 are passed unchanged to window_savepos_simple in FormClosed.
            window_setpos_simple(Me, 3, 26, "SearchTable")

            frmquery_query = ""
            ' Setting this raises ckbCloseWindow_CheckedChanged, which also sets
            ' frmquery_CloseOnSearch to True.
            ckbCloseWindow.Checked = True
            If xg IsNot Nothing Then
                If xg.CurrentCell IsNot Nothing Then
                    ' The cursor moves to Search1 of the first row only when the grid already has
                    ' a current cell.
                    xg.CurrentCell = xg.DataRows(0).Cells("Search1")
                End If
            End If
        Catch ex As Exception
            Call err_msg_simple("frmquery > frmquery_Load: ", ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Saves the criteria whenever the form loses focus, as well as on OK and on close.
    ''' </summary>
    Private Sub frmquery_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.LostFocus
        'Ideally save at regular intervals so that we can recover after a crash
        save_info()
    End Sub

    ''' <summary>
    ''' Saves the position and the criteria, then lets f resume responding to selection changes
    ''' before giving it focus back.
    ''' </summary>
    Private Sub frmquery_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        window_savepos_simple(Me, 3, 26, False)

        save_info()

        If f IsNot Nothing Then
            'The variable f stops the main window refreshing because it senses a change in selection
            f.showing_filter_window = False
            'Ignore errors when restoring focus to the main window
            On Error Resume Next
            'Restore focus to the main window
            f.Activate()
        End If


    End Sub

    ''' <summary>
    ''' Turns the values picked in lstval into one cell entry. No pick gives an empty cell, one pick
    ''' gives its formatted literal, and several give "in (a,b,...)", which gen_sql_one passes
    ''' through as written.
    ''' </summary>
    Private Sub lstval_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstval.SelectedIndexChanged
        Dim lstnum As Short
        Dim allitems As String
        Dim item As String
        Dim onestr As String
        Dim s As String

        'Several selected values use the operator "IN (...)"

        Try
            s = ""
            lstnum = 0
            allitems = ""
            For Each item In lstval.SelectedItems
                'lstval.Tag = type
                onestr = format_literal(db, item, CType(lstval.Tag, Short), 0, True, False)

                allitems = concat(allitems, onestr, ",")
                lstnum = lstnum + 1
            Next
            Select Case lstnum
                Case 0
                    s = ""
                Case 1
                    s = allitems
                Case Else
                    s = "in (" & allitems & ")"
            End Select

            xg.CurrentCell.Value = s
            gen_sql()

        Catch ex As Exception
            Call err_msg_simple("frmquery > lstval_SelectedIndexChanged: ", ex.Message) : Exit Sub
        End Try
    End Sub

    Private Sub lstval_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstval.DoubleClick
        'select value from list and then, to avoid another click, have it ok'd automatically
        lstval_SelectedIndexChanged(lstval, New System.EventArgs())
        comok_Click(comok, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' This handles both clear menu items alongside their own handlers; the clearing is done in
    ''' _menclear_0_Click and _menclear_1_Click, and this only resizes and regenerates.
    ''' </summary>
    Sub menclear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menclear_0.Click, _menclear_1.Click

        'Clear the filter 

        set_col_widths()

        gen_sql()
    End Sub
    Private Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
        Me.Close()
    End Sub
    Private Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click
        Call show_help(58)
    End Sub

    ' String Grid Functions
    Private Sub xg_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentRowChanged
        'when changing rows, reset values (just in case was changing 1 row)

        On Error GoTo ErrorHandler

        Dim s1 As String
        Dim coltype As column_type

        'if invalid column in record, take no action
        If xg.CurrentRow Is Nothing Then
            Exit Sub
        End If

        'show column info
        If slotno > 0 And xg.DataRows.Count > 0 Then
            ' tabinfo is indexed from 1 and rows from 0, hence the + 1.
            coltype = tabinfo(slotno).cols(xg.DataRows.IndexOf(xg.CurrentRow) + 1)
            statbarPanel1.Text = coltype.Name
            ' This shows the type through format_col_type, while xg_CurrentCellChanged shows
            ' coltype.typefull.
            statbarPanel2.Text = format_col_type(coltype.type, coltype.len_Renamed, coltype.dscale)
            statbarPanel3.Text = coltype.Desc
        End If

        ToolStripStatusLabel1.Text = ""
        lstval.Visible = False
        txtexample.Visible = True
        s1 = LCase(xg.CurrentRow.Tag)

        'Write in examples
        Select Case s1
            Case "c"
                txtexample.Text = "Examples:" & vbNewLine _
                & "ABC     - exactly ABC" & vbNewLine _
                & "*ABC*   - contains ABC" & vbNewLine _
                & "ABC*    - starts with ABC" & vbNewLine _
                & "ABC,DEF - equals ABC or DEF" & vbNewLine _
                & "ABC,*D  - ABC or starts with D" & vbNewLine _
                & "A to D  - between A and D" & vbNewLine _
                & "not ABC - does not contain ABC" & vbNewLine _
                & "null    - is null" & vbNewLine _
                & "blank   - is blank "
            Case "s", "d", "t"
                txtexample.Text = "Examples:" & vbNewLine _
                & "2004-06-20  - equal to date" & vbNewLine _
                & ">2004-06-20 - more recent than" & vbNewLine _
                & "now         - current datetime" & vbNewLine _
                & "date        - current date" & vbNewLine _
                & "xxx to yyy  - between dates" & vbNewLine _
                & "or click on Select Date"
            Case Else
                txtexample.Text = "Examples:" & vbNewLine _
                & "0       - equal zero" & vbNewLine _
                & ">0      - greater than 0" & vbNewLine _
                & "<=0     - less than or equal to 0" & vbNewLine _
                & "0 to 6  - between 0 and 6" & vbNewLine _
                & "=6,>20  - =6 or greater than 20" & vbNewLine _
                & "not 7   - not 7" & vbNewLine _
                & "null    - column is null"
        End Select

        ' The date picker is offered only for rows tagged s, d or t.
        comdate.Visible = (s1 = "s" Or s1 = "d" Or s1 = "t")
        txtexample.Text = txtexample.Text & vbNewLine & "See Help (F1) for more info"

        'Code error handler
        OK:
        Exit Sub
        ErrorHandler:
        Call err_msg_simple("sg_RowColChange", Err.Description)
    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripStatusLabel1.Click
        'Display entire text if truncated in a message box

        If Len(ToolStripStatusLabel1.Text) > 30 Then
            Call msg_box(ToolStripStatusLabel1.Text, dbamdi)
        End If
    End Sub

    ''' <summary>
    ''' Does the same work as xg_CurrentRowChanged, and also hides the Get Values and date buttons
    ''' when the cursor is on Column, Not or Op.
    ''' </summary>
    Private Sub xg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentCellChanged
        'when changing cells, show the column info and the examples for the column type
        Dim sg_type As String
        Dim coltype As column_type


        'if invalid column in record, take no action
        If xg.CurrentCell Is Nothing Then
            Exit Sub
        End If

        'show column info
        If slotno > 0 And xg.DataRows.Count > 0 Then
            coltype = tabinfo(slotno).cols(xg.DataRows.IndexOf(xg.CurrentRow) + 1)
            statbarPanel1.Text = coltype.Name
            statbarPanel2.Text = coltype.typefull
            statbarPanel3.Text = coltype.Desc
        End If

        ToolStripStatusLabel1.Text = ""
        lstval.Visible = False
        txtexample.Visible = True
        sg_type = LCase(xg.CurrentRow.Tag)

        'Write in examples
        Select Case sg_type
            Case "c"
                txtexample.Text = "Examples:" & vbNewLine _
                & "ABC     - exactly ABC" & vbNewLine _
                & "*ABC*   - contains ABC" & vbNewLine _
                & "ABC*    - starts with ABC" & vbNewLine _
                & "ABC,DEF - equals ABC or DEF" & vbNewLine _
                & "ABC,*D  - ABC or starts with D" & vbNewLine _
                & "A to D  - between A and D" & vbNewLine _
                & "not ABC - does not contain ABC" & vbNewLine _
                & "null    - is null" & vbNewLine _
                & "blank   - is blank "
            Case "s", "d", "t"
                txtexample.Text = "Examples:" & vbNewLine _
                & "2004-06-20  - equal to date" & vbNewLine _
                & ">2004-06-20 - more recent than" & vbNewLine _
                & "now         - current datetime" & vbNewLine _
                & "date        - current date" & vbNewLine _
                & "xxx to yyy  - between dates" & vbNewLine _
                & "or click on Select Date"
            Case Else
                txtexample.Text = "Examples:" & vbNewLine _
                & "0       - equal zero" & vbNewLine _
                & ">0      - greater than 0" & vbNewLine _
                & "<=0     - less than or equal to 0" & vbNewLine _
                & "0 to 6  - between 0 and 6" & vbNewLine _
                & "=6,>20  - =6 or greater than 20" & vbNewLine _
                & "not 7   - not 7" & vbNewLine _
                & "null    - column is null"
        End Select

        comdate.Visible = (sg_type = "s" Or sg_type = "d" Or sg_type = "t")
        txtexample.Text = txtexample.Text & vbNewLine & "See Help (F1) for more info"
        'if current cell is 3 or more then show "get values" button
        If xg.CurrentColumn.Index >= 3 Then
            comGetValues.Visible = True
        Else
            comGetValues.Visible = False
            comdate.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Fills lstval with values from the current row's column, so that picks go through
    ''' lstval_SelectedIndexChanged into the current cell. The abort button is visible only while
    ''' get_vals runs.
    ''' </summary>
    Private Sub CellButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim colno As Integer
        Dim cellno As Short
        Dim coltype As column_type
        Dim result, exact, bolshow, bolclose As Boolean

        Try

            'Prepare arguments
            If xg.Columns.Count < 3 Then
                Exit Sub
            End If
            If xg.DataRows.Count < 1 Then
                Exit Sub
            End If
            ' Despite the "zero based" note, adding 1 gives the 1-based tabinfo column index for
            ' the current row.
            colno = xg.DataRows.IndexOf(xg.CurrentRow) + 1 'zero based

            cellno = xg.Columns.IndexOf(xg.CurrentColumn) + 1 'zero based
            coltype = tabinfo(slotno).cols(colno)
            lstval.Visible = True
            ' The type code is stored on the list so that lstval_SelectedIndexChanged can format
            ' values without the row.
            lstval.Tag = col_type_rev(db.db_group, coltype.type)
            txtexample.Visible = False
            comabort.Visible = True
            comabort.Enabled = True
            get_vals(db, coltype.Name, lstval, ToolStripStatusLabel1, comabort, Tname, , 500, coltype.type)
            comabort.Visible = False

        Catch ex As Exception
            Call err_msg_simple("frmquery > CellButtonClick: ", ex.Message) : Exit Sub
        End Try
    End Sub
#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Does the same as the in-cell "..." button.
    ''' </summary>
    Private Sub comGetValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comGetValues.Click
        CellButtonClick(sender, e)
    End Sub
    Private Sub _menclear_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menclear_1.Click
        comclear_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Empties every Search cell in every row, while the Column, Not and Op cells are kept.
    ''' </summary>
    Private Sub _menclear_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menclear_0.Click

        'Clear whole filter
        Try
            Dim i As Integer
            Dim colcount, cellno As Short

            ' The edit is ended first so that the open editor does not restore its text after the
            ' clear.
            If xg.CurrentCell.IsBeingEdited Then
                xg.CurrentCell.LeaveEdit(False)
            End If

            'cleared
            For i = 0 To xg.DataRows.Count - 1
                For cellno = 3 To xg.Columns.Count - 1
                    xg.DataRows(i).Cells(cellno).Value = ""
                Next
            Next
            resize_grid_xg(xg)

            gen_sql()

        Catch ex As Exception
            Call err_msg_simple("frmquery > _menclear_0_Click: ", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Empties only the current cell, whichever column it is in, and regenerates the SQL.
    ''' </summary>
    Private Sub CurrentCellToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentCellToolStripMenuItem.Click

        'Clear current cell
        If xg.CurrentCell IsNot Nothing Then
            If xg.CurrentCell.IsBeingEdited Then
                xg.CurrentCell.LeaveEdit(False)
            End If
            xg.CurrentCell.Value = ""
            gen_sql()
        End If

    End Sub

    ''' <summary>
    ''' frmquery_CloseOnSearch outlives the form, and setvars copies it back into the check box.
    ''' </summary>
    Private Sub ckbCloseWindow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbCloseWindow.CheckedChanged
        'Update the global variable so it remains throughout the session, even when the window is closed.
        frmquery_CloseOnSearch = ckbCloseWindow.Checked
    End Sub

    ''' <summary>
    ''' Gives every column an equal share of the grid width less 10, divided by 6, but only when
    ''' that share is over 100. For example, a width of 730 gives 120 per column, while a width of
    ''' 600 gives 98 and leaves the widths unchanged.
    ''' </summary>
    Private Sub set_col_widths()
        'Resize the column widths, this assumes minimum six columns
        Dim x As Long

        Try

            x = (xg.Width - 10) / 6

            If x > 100 Then
                For Each column As Xceed.Grid.Column In xg.Columns
                    column.Width = CType(x, Integer)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A setting is written only when the box differs from the stored value. Checking deletes the
    ''' entry so the "y" default applies again; unchecking stores "n".
    ''' </summary>
    Private Sub chkshowvals_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkshowvals.CheckedChanged
        'Changes whether the buttons are visible in the grid or not
        'Test if the settings are the same as those stored:
        If get_showvals_setting() <> chkshowvals.Checked Then
            If chkshowvals.Checked Then
                Call Delete_Setting("Zalvitra", "Settings", searchbuttons)
            Else
                Call Save_Setting("Settings", searchbuttons, "n")
            End If
        End If
    End Sub

    Private Const searchbuttons As String = "searchbuttons"
    ''' <summary>
    ''' A missing entry reads as "y", so the cell value buttons are shown by default.
    ''' </summary>
    Public Function get_showvals_setting() As Boolean
        get_showvals_setting = is_yes(Get_Setting("Settings", searchbuttons, "y")) 'Default to "Yes" if nothing is there
    End Function

#End Region


End Class
