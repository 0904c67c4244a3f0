' Lets the user review, rename or copy the column names for an insert, using the shared string
' dbainsertc_colnames as both input and output. On load, the string is split into numcols grid
' rows. OK joins the grid names back into that same string and closes the form. Copy fills the
' names from an existing table chosen in the dbanewtab dialog. Callers must set numcols and
' dbainsertc_colnames before showing the form and read the string back afterwards.
Option Strict Off
Option Explicit On
Friend Class dbainsertc
	Inherits System.Windows.Forms.Form
	Public db As AQTDatabase
	''' <summary>
	''' Number of names expected in dbainsertc_colnames; it sizes the split array and sets how many
	''' grid rows load creates.
	''' </summary>
	Public numcols As Short

	Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
		Me.Close()
	End Sub
	
	Private Sub comcopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcopy.Click
        Dim res As String
		Dim i As Short
		Dim ign As String
        Dim msg As String
        Dim ind As Short

        On Error GoTo ErrorHandler
				
        'Get list of existing tables and borrow column list of selected table
		
		dbanewtab_tabonly = True
		dbanewtab_schemaonly = False
		dbanewtab_comfrom = "S"
        dbanewtab.db = db
        dbanewtab.dbg = db.db_group
        dbanewtab.title = "Select Table"
        dbanewtab.showdblist = True
        dbanewtab.showcopy = False
        dbanewtab.allow_diffdb = False
        dbanewtab_type = ""
        dbanewtab.ShowDialog(dbamdi)

        ' An empty table name means the picker closed without a selection, so the grid is left
        ' unchanged.
        If Len(dbanewtab_tabname) = 0 Then
            Exit Sub 'Cancelled the search
        End If
        ' The returned value indexes tabinfo, and 0 is treated below as table not found.
        ind = get_colinfo(dbanewtab_db, dbanewtab_tabname, "", "", "", "", "", ToolStripStatusLabel1, comabort, False, False, False, "", Nothing, False, "T", True, "", False)

        If ind = 0 OrElse tabinfo(ind).cols.Count = 0 Then
            MsgBox("Could not find table " & dbanewtab_tabname & " in database " & dbanewtab_db.Name)
            Exit Sub
        End If

        ' A column-count mismatch only warns; the copy still goes ahead position by position.
        If tabinfo(ind).cols.Count > xgcols.DataRows.Count Then
            msg = "more"
        ElseIf tabinfo(ind).cols.Count < xgcols.DataRows.Count Then
            msg = "less"
        Else
            msg = ""
        End If

        If msg <> "" Then
            MsgBox("Warning: table has " & msg & " columns than being inserted.")
        End If

        ' The tabinfo columns are 1-based and the grid rows are 0-based, hence i - 1. Example:
        ' with 4 grid rows and a 3-column table, rows 0 to 2 take the table's names and row 3 is
        ' blanked; with a 5-column table, the fifth column is ignored.
        For i = 1 To xgcols.DataRows.Count
            If i <= tabinfo(ind).cols.Count Then
                Dim temp_col As column_type = tabinfo(ind).cols.Item(i)
                Me.xgcols.DataRows(i - 1).Cells(1).Value = temp_col.name
            Else
                Me.xgcols.DataRows(i - 1).Cells(1).Value = ""
            End If
        Next

        Exit Sub
ErrorHandler:
        res = "comcopy_Click"
        msg = Err.Description
        ign = ""
        err_msg_simple(res, msg, ign)
        Err.Description = msg

    End Sub

    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        Dim i As Short
        Dim tabname As String
        Dim res As String
        Dim str As String
        Dim ign As String

        Try


            ' Reset so that the result holds only the names now in the grid, in row order.
            dbainsertc_colnames = ""

            For i = 1 To xgcols.DataRows.Count
                ' The first name gets no separator, giving a list such as a,b,c.
                str = IIf(i = 1, "", ",")
                tabname = xgcols.DataRows(i - 1).Cells(1).Value

                dbainsertc_colnames = dbainsertc_colnames & str & enquote(tabname, ",", "(", ")")
            Next

            Me.Close()
        Catch ex As Exception
            ign = "dbainsertc > comok_Click: "
            str = ex.Message
            res = ""
            err_msg_simple(ign, str, res)
        End Try
    End Sub

    Private Sub dbainsertc_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i As Short
        Dim array As String()
        Dim ign As String
        Dim res As String
        Dim str As String

        On Error GoTo ErrorHandler
        initialise_form(Me, False)
        grid_setup_xg(xgcols, True, True, "simple")

        grid_setcols_xg(xgcols, "1,2", "10,320", False, "", "f,t", "t,f", True, "1,Column Name (double-click to change)", False, "")
        ' ReDim creates slots 0 to numcols, so the indices 0 to numcols - 1 used in the loop below
        ' stay in range.
        ReDim array(numcols)
        Grid_Add_Numbers(xgcols)
        splitup_line_simple_net(dbainsertc_colnames, ",", numcols, array, True, False, True, False, "", False, False)

        xgcols.DataRows.Clear()
        ' The grid is hidden while rows are added, then shown again once filling is finished.
        xgcols.Visible = False
        Dim row As Xceed.Grid.DataRow
        For i = 0 To numcols - 1
            row = xgcols.DataRows.AddNew
            Dim col_name As String = removebrak(array(i))
            row.Cells(1).Value = col_name
            row.EndEdit()
        Next
        xgcols.Visible = True
        xgcols.RowSelectorPane.Visible = True
        SetRowSelectorWidth(xgcols)
        Exit Sub
ErrorHandler:
        res = "Form_Load"
        str = Err.Description
        ign = ""
        err_msg_simple(res, str, ign)
        Err.Description = str
    End Sub

    Private Sub dataRowTemplate1_EditEnded(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataRowTemplate1.EditEnded
        ' A blank edit is replaced by "Col" plus the zero-based row index, so clearing the third
        ' row gives Col2.
        If xgcols.CurrentCell.Value = "" Then
            xgcols.DataRows(xgcols.DataRows.IndexOf(xgcols.CurrentRow)).Cells(1).Value = "Col" & xgcols.DataRows.IndexOf(xgcols.CurrentRow)
            MsgBox("Column name cannot be blank", MsgBoxStyle.Information)
        End If
    End Sub
End Class
