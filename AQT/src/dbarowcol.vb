''' <summary>
''' The value of one cell, to read in full or change: the data window's Edit > Edit Cell. It starts
''' from dbarowcol_val; OK puts the new value there (Nothing for Null) with dbarowcol_return True.
''' List Values fills lstvals with the column's values in the table, and a double-click takes one.
''' The caller sets the fields below before ShowDialog.
''' </summary>
Partial Friend Class dbarowcol

    Public db As AQTDatabase
    Public tabname As String = ""
    Public colname As String = ""
    Public coltype As String = ""  ' C, N, D, T, S ...
    Public coltypef As String = "" ' the type as the database names it, as varchar(30)
    Public coldesc As String = ""
    Public locked As Boolean       ' the value is shown, not changed

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub dbarowcol_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
    End Sub

    '--Filled from the fields at each showing: the default instance is shown again and again.
    Private Sub dbarowcol_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        dbarowcol_return = False
        dbarowcol_selected_fromlist = False
        lblcol.Text = colname & " " & coltypef & IIf(coldesc <> "", vbCrLf & coldesc, "")
        chknull.Checked = dbarowcol_val Is Nothing
        txtval.Text = IIf(dbarowcol_val Is Nothing, "", dbarowcol_val)
        txtval.ReadOnly = locked
        chknull.Enabled = Not locked
        comok.Enabled = Not locked
        comlist.Enabled = db IsNot Nothing And tabname <> "" And colname <> ""
        txtval.Focus()
    End Sub

    Private Sub txtval_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtval.TextChanged
        If txtval.Text <> "" Then chknull.Checked = False
    End Sub

    '--The column's different values in the table, as many as the row limit allows.
    Private Sub comlist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comlist.Click
        Dim q As aqtdbinterface.aqtquery = Nothing
        Try
            Dim c As String = format_col_name(db, colname, False, False)
            Dim sql As String = "select distinct " & c & " from " & tabname & " order by " & c
            Dim ok As Boolean
            Dim errmsg As String = ""
            Dim ncols As Integer
            Cursor.Current = Cursors.WaitCursor
            do_sql_new(db, sql, opt.maxrows(db), opt.maxcol(db), Nothing, "P", ok, errmsg, ncols, False, Nothing, Nothing, q, True, False, False, False, True)
            lstvals.Items.Clear()
            If Not ok Then
                MsgBox(errmsg)
                Exit Sub
            End If
            Dim row(ncols) As String
            Do While q.FetchOne(row, opt.maxcol(db)) = 0
                lstvals.Items.Add(IIf(row(1) Is Nothing, "(null)", row(1)))
            Loop
        Catch ex As Exception
            err_msg_simple("dbarowcol > comlist_Click: ", ex.Message, "")
        Finally
            If q IsNot Nothing Then q.CloseQuery("dbarowcol", True)
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub lstvals_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvals.DoubleClick
        If lstvals.SelectedItem Is Nothing Or locked Then Exit Sub
        Dim v As String = CStr(lstvals.SelectedItem)
        dbarowcol_selected_fromlist = True
        If v = "(null)" Then
            txtval.Text = ""
            chknull.Checked = True
        Else
            txtval.Text = v
        End If
    End Sub

    Private Sub comok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comok.Click
        If chknull.Checked Then
            dbarowcol_val = Nothing
        Else
            dbarowcol_val = txtval.Text
        End If
        dbarowcol_return = True
        Me.Close()
    End Sub

    Private Sub comcan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comcan.Click
        dbarowcol_return = False
        Me.Close()
    End Sub

End Class
