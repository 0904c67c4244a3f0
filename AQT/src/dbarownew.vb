''' <summary>
''' One row of a result grid, column by column: shown (mode "*"), updated ("U"), deleted ("D"),
''' or inserted as a copy of it ("I") or as a new row ("N") in the table it came from. The
''' statements take the values as parameters and run through do_sql_new; the grid follows the
''' change. Opened by OpenDbarowWindow (SQL, data and find windows) and by the explorer's "Add New
''' Row" (no grid: the table's columns come from tablequeries).
''' </summary>
Partial Friend Class dbarownew

    ''' <summary>
    ''' Set by value_changed on any edit made after the lines are built, and cleared by setvars and
    ''' by a successful OK; it adds " *" to the caption and makes closing ask before losing edits.
    ''' </summary>
    Public has_made_changes As Boolean

    ''' <summary>
    ''' One column's line on the form; txt.Tag points back to it, so the shared handlers can find
    ''' the column a text box belongs to.
    ''' </summary>
    Private Class rowcol
        Public colname As String = ""
        Public typename As String = ""
        Public gridcol As Integer = -1     ' the grid column, -1 without a grid
        Public indb As Boolean             ' a column of the table (not one the grid worked out)
        ''' <summary>
        ''' where_clause matches the row by this value and the update compares against it to find
        ''' changed columns; after a successful update grid_follow replaces it with the value
        ''' written (a string or Nothing).
        ''' </summary>
        Public orig As Object              ' the value the row had
        Public txt As TextBox
        Public chknull As CheckBox
    End Class

    Private f As Form
    Private xg As Xceed.Grid.GridControl
    Private db As AQTDatabase
    Private gi As aqtsqlgridinfo
    Private tablequeries As Collection
    Private tabname As String = ""
    Private mode As String = "*"
    Private dbname As String = ""
    Private row As Xceed.Grid.DataRow
    Private cols As New List(Of rowcol)
    ''' <summary>
    ''' True while the code itself fills the boxes, so value_changed does not count those changes as
    ''' edits by the user.
    ''' </summary>
    Private loading As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sets only the grid, connection and column sources; the mode and the column lines are built
    ''' by setvars.
    ''' </summary>
    Public Sub SetUpdbaLoad(ByVal grid As Xceed.Grid.GridControl, ByVal database As AQTDatabase, ByVal gridinfo As aqtsqlgridinfo, ByVal tabqueries As Collection)
        xg = grid
        db = database
        gi = gridinfo
        tablequeries = tabqueries
    End Sub

    ''' <summary>
    ''' The row to show and what to do with it. Without a connection, a table name, or with a
    ''' read-only, procedure or not-updatable result, the row is only shown (mode "*").
    ''' </summary>
    Public Sub setvars(ByVal caller As Form, ByVal grid As Xceed.Grid.GridControl, ByVal database As AQTDatabase, ByVal table As String,
                       ByVal upmode As String, ByVal upmoden As Short, ByVal dbsactive As Boolean, ByVal dbasename As String,
                       ByVal readonly_mode As Boolean, ByVal caption As String, ByVal fix_row As Boolean, ByVal procquery As Boolean,
                       ByVal tabqueries As Collection)
        f = caller
        xg = grid
        db = database
        tabname = table
        dbname = dbasename
        If tabqueries IsNot Nothing Then tablequeries = tabqueries
        mode = upmode
        ' InStr finds "" at position 1, so an empty mode would pass the first test without the
        ' explicit check.
        If InStr("UDIN", mode) = 0 Or mode = "" Then mode = "*"
        ' Any one of these makes the form display only; for example a "U" request on a read-only
        ' result, or one with no table name, shows the row as "*".
        If readonly_mode Or procquery Or Not dbsactive Or Not fix_row Or tabname = "" Or db Is Nothing Then mode = "*"
        row = Nothing
        ' Only a data row counts as the current row; any other kind of row leaves row as Nothing.
        If xg IsNot Nothing AndAlso TypeOf xg.CurrentRow Is Xceed.Grid.DataRow Then row = CType(xg.CurrentRow, Xceed.Grid.DataRow)
        ' With no current row there is nothing to copy, change or delete: "I" becomes a new-row
        ' insert "N", while "U" and "D" become display only.
        If row Is Nothing And mode <> "N" Then mode = IIf(mode = "I", "N", "*")
        ' build_cols reads mode and row, so it must run after both are settled.
        build_cols()
        has_made_changes = False
        Select Case mode
            Case "U" : comok.Text = "Update Row"
            Case "D" : comok.Text = "Delete Row"
            Case "I", "N" : comok.Text = "Insert Row"
        End Select
        comok.Visible = mode <> "*"
        comprev.Visible = mode <> "*"
        statmsg.Text = ""
        set_caption()
    End Sub

    Public Sub set_caption()
        Dim m As String
        Select Case mode
            Case "U" : m = "Update Row"
            Case "D" : m = "Delete Row"
            Case "I", "N" : m = "Insert Row"
            Case Else : m = "Display Row"
        End Select
        Text = m & IIf(tabname <> "", " - " & tabname, "") & IIf(dbname <> "", " (" & dbname & ")", "") & IIf(has_made_changes, " *", "")
    End Sub

    '--A line for each column: its name, type, value and a null box.
    Private Sub build_cols()
        ' loading is held true throughout, so that filling the boxes and null ticks does not mark
        ' the row as changed.
        loading = True
        pnlcols.SuspendLayout()
        pnlcols.Controls.Clear()
        cols.Clear()
        ' The grid's columns are used when there is a grid; tablequeries is used only without one.
        ' A grid column whose Tag is not an aqtcolinfo is one the grid worked out: it is shown by
        ' its title, is read-only and never goes into a statement.
        If xg IsNot Nothing Then
            For i As Integer = 0 To xg.Columns.Count - 1
                Dim c As New rowcol
                c.gridcol = i
                If TypeOf xg.Columns(i).Tag Is aqtdbinterface.aqtcolinfo Then
                    Dim ci As aqtdbinterface.aqtcolinfo = CType(xg.Columns(i).Tag, aqtdbinterface.aqtcolinfo)
                    c.colname = ci.colname
                    c.indb = True
                    If db IsNot Nothing Then c.typename = col_type(db.db_group, ci.coltype, False)
                Else
                    c.colname = xg.Columns(i).Title
                End If
                ' orig comes from the current row's cell at the same index; without a row it stays
                ' Nothing.
                If row IsNot Nothing Then c.orig = row.Cells(i).Value
                cols.Add(c)
            Next
        ElseIf tablequeries IsNot Nothing Then
            ' Each item of tablequeries is taken as an aqtcolinfo. These columns have no grid
            ' column and no original value.
            For Each ci As aqtdbinterface.aqtcolinfo In tablequeries
                Dim c As New rowcol
                c.colname = ci.colname
                c.indb = True
                If db IsNot Nothing Then c.typename = col_type(db.db_group, ci.coltype, False)
                cols.Add(c)
            Next
        End If
        Dim y As Integer = 4
        Dim w As Integer = pnlcols.ClientSize.Width
        For Each c As rowcol In cols
            Dim lbl As New Label
            lbl.Text = c.colname
            lbl.SetBounds(4, y + 3, 150, 18)
            lbl.AutoEllipsis = True
            Dim lblt As New Label
            lblt.Text = c.typename
            lblt.SetBounds(158, y + 3, 90, 18)
            lblt.ForeColor = SystemColors.GrayText
            c.txt = New TextBox
            ' The box fills the panel width less 330, but is never narrower than 100; a 600-wide
            ' panel gives 270.
            c.txt.SetBounds(252, y, Math.Max(w - 330, 100), 20)
            c.txt.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            ' Values are editable only when updating or inserting, and only for table columns; the
            ' null box is enabled exactly when its text box is editable.
            c.txt.ReadOnly = mode = "*" Or mode = "D" Or Not c.indb
            c.chknull = New CheckBox
            c.chknull.Text = "Null"
            c.chknull.SetBounds(w - 72, y, 60, 20)
            c.chknull.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            c.chknull.Enabled = Not c.txt.ReadOnly
            ' A new row's boxes start empty with Null unticked, so each column stays out of the
            ' INSERT until something is typed or Null is ticked.
            If mode <> "N" Then
                c.txt.Text = value_text(c.orig)
                c.chknull.Checked = c.orig Is Nothing OrElse IsDBNull(c.orig)
            End If
            c.txt.Tag = c
            AddHandler c.txt.TextChanged, AddressOf value_changed
            AddHandler c.txt.DoubleClick, AddressOf value_DoubleClick
            AddHandler c.chknull.CheckedChanged, AddressOf value_changed
            pnlcols.Controls.AddRange(New Control() {lbl, lblt, c.txt, c.chknull})
            y += 24
        Next
        pnlcols.ResumeLayout()
        loading = False
    End Sub

    '--A value as the statement's parameter takes it: dates in ODBC's form, numbers with a point.
    Private Function value_text(ByVal v As Object) As String
        ' Null gives "". A Date gives yyyy-MM-dd HH:mm:ss, True gives "1" and False "0", and 3.5
        ' gives "3.5" whatever the user's culture.
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss")
        If TypeOf v Is Boolean Then Return IIf(CBool(v), "1", "0")
        Return Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture)
    End Function

    '--The value entered: Nothing for null, and for a new row's empty box (left to its default).
    Private Function new_value(ByVal c As rowcol) As String
        ' A ticked Null gives Nothing; otherwise the text is returned, which may be "".
        If c.chknull.Checked Then Return Nothing
        Return c.txt.Text
    End Function

    ''' <summary>
    ''' Ticking Null empties the value box, and typing into a value box unticks Null; both kinds of
    ''' change mark the row as changed.
    ''' </summary>
    Private Sub value_changed(ByVal sender As Object, ByVal e As EventArgs)
        If loading Then Exit Sub
        If TypeOf sender Is CheckBox Then
            Dim chk As CheckBox = CType(sender, CheckBox)
            For Each c As rowcol In cols
                ' The null box is matched to its column by identity. The box is emptied under
                ' loading, so its TextChanged does not untick Null again.
                If c.chknull Is chk And chk.Checked Then
                    loading = True
                    c.txt.Text = ""
                    loading = False
                End If
            Next
        Else
            Dim c As rowcol = CType(CType(sender, TextBox).Tag, rowcol)
            If c.txt.Text <> "" Then c.chknull.Checked = False
        End If
        has_made_changes = True
        set_caption()
    End Sub

    '--The value's full text, to read or edit.
    Private Sub value_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim t As TextBox = CType(sender, TextBox)
        ' The text passes to dbatxtdetail through txtdetail; whatever txtdetail holds afterwards
        ' is written back only into an editable box.
        txtdetail = t.Text
        dbatxtdetail.txtvalue.ReadOnly = t.ReadOnly
        dbatxtdetail.ShowDialog()
        If Not t.ReadOnly Then t.Text = txtdetail
    End Sub

    '--The key columns of the table, or Nothing when it has none.
    Private Function key_cols() As List(Of rowcol)
        ' get_primary_key fills the key arrays' slot 3 (indnum(3) and indname(3, i)) for the
        ' table's owner, name and database as split_tabname gives them.
        Dim owner As String = "", tname As String = "", d As String = ""
        split_tabname(db, tabname, owner, tname, False, d, "")
        get_primary_key(db, 3, owner, tname, d, statmsg, Nothing, False, "", Nothing)
        If indnum(3) = 0 Then Return Nothing
        Dim l As New List(Of rowcol)
        For i As Integer = 1 To indnum(3)
            ' Key names are matched to the table columns without regard to case. If any key column
            ' is missing from the form, Nothing is returned and the caller falls back to all
            ' columns.
            Dim k As rowcol = cols.Find(Function(c) c.indb And StrComp(c.colname, indname(3, i), CompareMethod.Text) = 0)
            If k Is Nothing Then Return Nothing
            l.Add(k)
        Next
        Return l
    End Function

    '--"where" on the row's key columns, else on all its columns, as they were.
    Private Function where_clause(ByVal vals As List(Of String)) As String
        Dim l As List(Of rowcol) = key_cols()
        ' Without a usable key, all table columns are matched: a row a=1, b=Null, c=x gives "a = ?
        ' AND b IS NULL AND c = ?" and adds the values "1" and "x".
        If l Is Nothing Then l = cols.FindAll(Function(c) c.indb)
        Dim s As String = ""
        For Each c As rowcol In l
            ' A null original needs IS NULL, because "= ?" with a null value matches no row.
            If c.orig Is Nothing OrElse IsDBNull(c.orig) Then
                s = concat(s, format_col_name(db, c.colname, False, False) & " IS NULL", " AND ")
            Else
                s = concat(s, format_col_name(db, c.colname, False, False) & " = ?", " AND ")
                vals.Add(value_text(c.orig))
            End If
        Next
        Return " WHERE " & s
    End Function

    '--The statement for the mode, its values in vals; "" when there is nothing to do.
    Private Function gen_sql(ByVal vals As List(Of String)) As String
        ' For an update the SET values go into vals before where_clause appends its own, so the
        ' values line up with the order of the ? marks.
        Dim s As String = "", v As String = ""
        Select Case mode
            Case "U"
                For Each c As rowcol In cols
                    If Not c.indb Then Continue For
                    Dim nv As String = new_value(c)
                    Dim was_null As Boolean = c.orig Is Nothing OrElse IsDBNull(c.orig)
                    ' A column is left out when its nullness and its text are both unchanged: orig
                    ' 10 with box "10" is skipped, but orig Null with an empty box and Null
                    ' unticked is written as "".
                    If (nv Is Nothing) = was_null AndAlso (nv Is Nothing OrElse nv = value_text(c.orig)) Then Continue For
                    s = concat(s, format_col_name(db, c.colname, False, False) & " = ?", ", ")
                    vals.Add(nv)
                Next
                If s = "" Then Return ""
                Return "UPDATE " & tabname & " SET " & s & where_clause(vals)
            Case "D"
                Return "DELETE FROM " & tabname & where_clause(vals)
            Case "I", "N"
                For Each c As rowcol In cols
                    If Not c.indb Then Continue For
                    Dim nv As String = new_value(c)
                    ' An empty, unticked box is left out so the database applies its default. A
                    ' ticked Null is included with Nothing, which becomes NULL.
                    If nv = "" And Not c.chknull.Checked Then Continue For
                    s = concat(s, format_col_name(db, c.colname, False, False), ", ")
                    v = concat(v, "?", ", ")
                    vals.Add(nv)
                Next
                If s = "" Then Return ""
                Return "INSERT INTO " & tabname & " (" & s & ") VALUES (" & v & ")"
        End Select
        Return ""
    End Function

    Private Sub comok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comok.Click
        Try
            If check_db_active(db, True) = False Then Exit Sub
            Dim vals As New List(Of String)
            Dim sql As String = gen_sql(vals)
            If sql = "" Then
                statmsg.Text = "Nothing to change"
                Exit Sub
            End If
            If mode = "D" AndAlso MsgBox("Delete this row from " & tabname & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            Dim ok As Boolean, msg As String = "", ncols As Integer
            ' Parameters go into slots 1 to vals.Count, so the array needs a Length of at least
            ' Count + 1; three values need Length 4, hence the >= test.
            If sql_parms_value Is Nothing OrElse vals.Count >= sql_parms_value.Length Then resize_parms(vals.Count)
            For i As Integer = 1 To vals.Count
                sql_parms_value(i) = vals(i - 1)
            Next
            sql_gotsomeparms = False
            Cursor = Cursors.WaitCursor
            do_sql_new(db, sql, opt.maxrows(db), opt.maxcol(db), Nothing, "N", ok, msg, ncols, False, statmsg, Nothing, Nothing, True, False, False, False, True,
                       Nothing, Nothing, False, False, 1, False, 1, True)
            ' The cursor is reset here on success, and in the Catch block when an exception is
            ' raised.
            Cursor = Cursors.Default
            statmsg.Text = Replace(msg, vbCrLf, " ")
            If Not ok Then
                MsgBox("The row could not be changed: " & msg)
                Exit Sub
            End If
            ' If the prompt_tran option is on and the change left rows updated inside an open
            ' transaction, the do_msg(4) message is shown.
            If opt.prompt_tran.value AndAlso db.dbobj.InTransaction And db.dbobj.NumRowsUpdated > 0 Then MsgBox(do_msg(4, db))
            ' The grid changes only after the statement succeeded. Clearing has_made_changes stops
            ' the close prompt, and a deleted row leaves nothing to show, so the form closes.
            grid_follow()
            has_made_changes = False
            set_caption()
            If mode = "D" Then Me.Close()
        Catch ex As Exception
            Cursor = Cursors.Default
            err_msg_simple("dbarownew > comok_Click: ", ex.Message, "")
        End Try
    End Sub

    '--The grid shows what the table now holds: the row changed, gone or added.
    Private Sub grid_follow()
        Select Case mode
            Case "U"
                For Each c As rowcol In cols
                    If Not c.indb Then Continue For
                    ' orig takes the value written, so a second Update compares against it and
                    ' finds the row by it.
                    c.orig = new_value(c)
                    If row IsNot Nothing AndAlso c.gridcol >= 0 Then row.Cells(c.gridcol).Value = c.orig
                Next
            Case "D"
                ' The deleted row is removed from the grid and forgotten.
                If row IsNot Nothing Then row.Remove()
                row = Nothing
            Case "I", "N"
                ' The explorer's new row has no grid to add to.
                If xg Is Nothing Then Exit Sub
                Dim nr As Xceed.Grid.DataRow = xg.DataRows.AddNew()
                For Each c As rowcol In cols
                    ' Columns the grid works out are left empty in the added row.
                    If c.indb And c.gridcol >= 0 Then nr.Cells(c.gridcol).Value = new_value(c)
                Next
                nr.EndEdit()
        End Select
    End Sub

    '--The statement, with its values, in the preview window, where it can be changed and run.
    Private Sub comprev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comprev.Click
        Try
            Dim vals As New List(Of String)
            Dim sql As String = gen_sql(vals)
            If sql = "" Then
                statmsg.Text = "Nothing to change"
                Exit Sub
            End If
            For i As Integer = 1 To vals.Count
                ' Each value is appended as an SQL comment in ? order, with Nothing shown as NULL,
                ' for example "-- parameter 1: 10".
                sql = sql & vbCrLf & "-- parameter " & i & ": " & IIf(vals(i - 1) Is Nothing, "NULL", vals(i - 1))
            Next
            ' The preview window's fields are set before ShowDialog.
            dbaprev.f = Me
            dbaprev.db = db
            dbaprev.dbaprev_tabname = tabname
            dbaprev.sql_text = sql
            dbaprev.ShowDialog()
        Catch ex As Exception
            err_msg_simple("dbarownew > comprev_Click: ", ex.Message, "")
        End Try
    End Sub

    Private Sub comclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comclose.Click
        Me.Close()
    End Sub

    Private Sub dbarownew_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
    End Sub

    Private Sub dbarownew_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close with unsaved edits asks; answering No keeps the form open.
        If has_made_changes AndAlso e.CloseReason = CloseReason.UserClosing Then
            If MsgBox("Close and lose your changes?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then e.Cancel = True
        End If
    End Sub
End Class
