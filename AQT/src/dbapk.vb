''' <summary>
''' The key columns of a table: the columns that find one row, for the data window's update mode,
''' the loader's updates and the data compare. The table's columns are listed with the key held in
''' slot 3 of the key arrays ticked; OK puts the ticked columns there (dbapk_return True) and, where
''' the caller allows it, keeps them in the connection's key file for the next time. The caller sets
''' the fields below before ShowDialog.
''' </summary>
Partial Friend Class dbapk

    Public db As AQTDatabase
    Public Tname As String = ""
    Public called_by_data As Boolean ' the data window asks for a key to update rows by
    Public ask_to_save_pk As Boolean ' the user may keep the key in the key file
    Public auto_save_pk As Boolean   ' the key is kept without asking

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub dbapk_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
    End Sub

    '--Filled from the fields at each showing: the default instance is shown again and again.
    Private Sub dbapk_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        Try
            dbapk_return = False
            lblcaption.Text = "Tick the columns that identify one row of " & Tname &
                IIf(called_by_data, " (needed to update its rows)", "")
            chksave.Visible = ask_to_save_pk And Not auto_save_pk
            chksave.Checked = False
            lstcols.Items.Clear()
            Dim dg As Short = get_colinfo(db, Tname, "", "", "", "", "", Nothing, Nothing, False, False, False, "", Nothing, False, "T", True, "", False)
            If dg = 0 Then Exit Sub
            For Each cl As column_type In tabinfo(dg).cols
                Dim ticked As Boolean = False
                For j As Integer = 1 To indnum(3)
                    If StrComp(dequote(indname(3, j)), cl.Name, CompareMethod.Text) = 0 Then ticked = True
                Next
                lstcols.Items.Add(cl.Name, ticked)
            Next
        Catch ex As Exception
            err_msg_simple("dbapk > VisibleChanged: ", ex.Message, "")
        End Try
    End Sub

    Private Sub comclear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comclear.Click
        For i As Integer = 0 To lstcols.Items.Count - 1
            lstcols.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub comok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comok.Click
        Try
            If lstcols.CheckedItems.Count = 0 Then
                MsgBox("Tick the key columns first")
                Exit Sub
            End If
            Dim cols As String = ""
            For Each c As Object In lstcols.CheckedItems
                cols = concat(cols, format_col_name(db, CStr(c), False, False), ",")
            Next
            ' The key file names the table as get_primary_key looks it up.
            Dim creator As String = "", tn As String = "", dbname As String = ""
            split_tabname(db, Tname, creator, tn, False, dbname, "")
            Dim t As String = get_tabname(db, creator, tn, True, dbname, True, False, "")
            pk_splitcols(cols, 3, db, t)
            indunique(3) = True
            If auto_save_pk Or (ask_to_save_pk And chksave.Checked) Then
                pk_remove(db, t, dbname)
                pk_add(db, t, dbname, 3)
            End If
            dbapk_return = True
            Me.Close()
        Catch ex As Exception
            err_msg_simple("dbapk > comok_Click: ", ex.Message, "")
        End Try
    End Sub

    Private Sub comcan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comcan.Click
        dbapk_return = False
        Me.Close()
    End Sub

End Class
