''' <summary>
''' Shows how SQL inner, left, right and full outer joins differ, using a small customer grid (xga),
''' a revenue grid (xgb) and a result grid (xgc) that holds the joined rows. On load, the form sets
''' up all three grids, fills the two source grids with fixed rows and draws the inner join.
''' Choosing one of the four option buttons stores the join kind in jtype, rebuilds the result grid
''' and rewrites the description label. The result rows are not computed from the source grids;
''' loadGridxgc adds fixed rows chosen by jtype, so the two must be edited together. Picture1 and
''' Picture2 are shaded with Picture3's colour to mark which table keeps its unmatched rows.
''' </summary>
Friend Class dbajointype
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Join kind: 0 inner, 1 left outer, 2 right outer, 3 full outer. It is written by the load
    ''' handler and the option handler and read by loadGridxgc.
    ''' </summary>
    Dim jtype As Short
	
	''' <summary>
	''' Uses the same 0 to 3 scheme as jtype. Any other index leaves Label4, Picture1 and Picture2
	''' unchanged and only sets Picture3.
	''' </summary>
	Private Sub join_desc(ByRef index As Short)
        Try
            ' Cases 1 to 3 copy Picture3.BackColor, so the swatch colour must be set before the
            ' Select.
            Picture3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
            ' For example, index 1 (left outer) shades only Picture1, and index 3 shades both
            ' pictures.
            Select Case index
                Case 0 'inner
                    Label4.Text = "Inner join shows rows only when they match in both tables:" & vbCrLf & vbCrLf & _
                    "Customers which did not have any revenue are excluded from the result" & vbCrLf & vbCrLf & _
                    "Revenue items which do not come from a customer are also excluded" & vbCrLf & vbCrLf & _
                    "This query is often used in cases when you know there will be a match between these tables (eg. when one is a lookup-table)."
                    Picture1.BackColor = System.Drawing.Color.White
                    Picture2.BackColor = System.Drawing.Color.White
                Case 1 'left outer
                    Label4.Text = "Left Outer join gives all rows from the left table (even if they don't have a match in the right table), plus the matching rows in the right table." & vbCrLf & vbCrLf & _
                    "This might be a suitable query to show all customers, and their revenue (if any)" & vbCrLf & vbCrLf & _
                    "Revenue items which do not come from a customer are excluded." & vbCrLf & vbCrLf & _
                    "Where there is a Customer but no Revenue, the Revenue columns are NULL"
                    Picture1.BackColor = Picture3.BackColor
                    Picture2.BackColor = System.Drawing.Color.White
                Case 2 'right outer
                    Label4.Text = "Right Outer join gives all rows from the right table (even if they don't have a match in the left table), plus the matching rows in the left table." & vbCrLf & vbCrLf & _
                    "This might be a suitable query to show all revenue, and the associated customer (if any)" & vbCrLf & vbCrLf & _
                    "Customers which did not have any revenue are excluded from the result" & vbCrLf & vbCrLf & _
                    "Where there is Revenue but no Customer, the Customer columns are NULL"
                    Picture1.BackColor = System.Drawing.Color.White
                    Picture2.BackColor = Picture3.BackColor
                Case 3 ' full outer 
                    Label4.Text = "Full Outer join gives rows from both tables (even if they don't have a match in the other table)" & vbCrLf & vbCrLf & _
                    "All rows in both tables are shown" & vbCrLf & vbCrLf & _
                    "This is generally a less useful query than the others."
                    Picture1.BackColor = Picture3.BackColor
                    Picture2.BackColor = Picture3.BackColor
            End Select
        Catch ex As Exception
            ' Errors are shown to the user rather than raised, so the form stays open.
            err_msg_simple("dbajointype > join_desc: ", ex.Message, "")
        End Try
	End Sub
	
	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' The order matters: grids are built and filled, jtype is set, and only then is the result
	''' grid drawn.
	''' </summary>
	Private Sub dbajointype_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim rowindex As Integer
        Try
            initialise_form(Me, False)
            ' The grids stay hidden while columns and rows are set up and are shown again at the
            ' end.
            xga.Visible = False
            xgb.Visible = False
            xgc.Visible = False
            grid_setup_xg(xga, True, True, "simple")
            grid_setup_xg(xgb, True, True, "simple")
            grid_setup_xg(xgc, True, True, "simple")
            ' The width list matches the header list entry for entry. xgc has six columns: the
            ' three customer columns followed by the three revenue columns.
            grid_setcols_xg(xga, "Customer,Name,City", "40,110,80", False, "", "", "", True, "", False, "")
            grid_setcols_xg(xgb, "Customer,Month,Sales", "60,60,60", False, "", "", "", True, "", False, "")
            grid_setcols_xg(xgc, "Customer,Name,City,Revenue Customer,Month,Sales", "40,110,80,120,60,60", False, "", "", "", True, "", False, "")
            ' Four empty rows are created in each source grid because loadGridxga and loadGridxgb
            ' write directly to DataRows(0) through DataRows(3), which must already exist.
            For rowindex = 0 To 3
                xga.DataRows.AddNew.EndEdit()
                xgb.DataRows.AddNew.EndEdit()
            Next
            loadGridxga()
            loadGridxgb()
            ' jtype must be set before loadGridxgc, which reads it to choose rows.
            jtype = 0 'Inner
            loadGridxgc()
            ' Index 0 matches the jtype just set, so the label and shading agree with the grid.
            join_desc(0)
            xga.Visible = True
            xgb.Visible = True
            xgc.Visible = True
        Catch ex As Exception
            err_msg_simple("dbajointype > dbajointype_Load: ", ex.Message, "")
        End Try
	End Sub
	
	''' <summary>
	''' Fills the four customer rows in place. Keys run 0001 to 0004.
	''' </summary>
	Private Sub loadGridxga()
		xga.DataRows(0).Cells(0).Value = "0001"
		xga.DataRows(0).Cells(1).Value = "Alan Brooks"
		xga.DataRows(0).Cells(2).Value = "Mammoth"
		
		xga.DataRows(1).Cells(0).Value = "0002"
		xga.DataRows(1).Cells(1).Value = "Brian Carter"
		xga.DataRows(1).Cells(2).Value = "Sheffield"
		
		xga.DataRows(2).Cells(0).Value = "0003"
		xga.DataRows(2).Cells(1).Value = "Claude Martin"
		xga.DataRows(2).Cells(2).Value = "Aix"
		
		xga.DataRows(3).Cells(0).Value = "0004"
		xga.DataRows(3).Cells(1).Value = "David Norton"
		xga.DataRows(3).Cells(2).Value = "Pohara"
	End Sub

	
	''' <summary>
	''' The revenue rows have key 0001 twice, key 0003 once and one "(cash)" row that matches no
	''' customer. As a result, customers 0002 and 0004 have no revenue.
	''' </summary>
	Private Sub loadGridxgb()
		xgb.DataRows(0).Cells(0).Value = "0001"
		xgb.DataRows(0).Cells(1).Value = "Feb"
		xgb.DataRows(0).Cells(2).Value = "$2000"
		
		xgb.DataRows(1).Cells(0).Value = "0001"
		xgb.DataRows(1).Cells(1).Value = "Mar"
		xgb.DataRows(1).Cells(2).Value = "$1500"
		
		xgb.DataRows(2).Cells(0).Value = "0003"
		xgb.DataRows(2).Cells(1).Value = "Feb"
		xgb.DataRows(2).Cells(2).Value = "$2000"
		
		xgb.DataRows(3).Cells(0).Value = "(cash)"
		xgb.DataRows(3).Cells(1).Value = "Mar"
		xgb.DataRows(3).Cells(2).Value = "$900"
	End Sub
	
	''' <summary>
	''' Rebuilds the result grid from fixed rows. The three matched rows are always added, unmatched
	''' customers are added for jtype 1 or 3, and the unmatched revenue row is added for jtype 2 or
	''' 3. So inner gives 3 rows, left 5, right 4 and full 6.
	''' </summary>
	Private Sub loadGridxgc()
        Try
            ' Without columns, the Cells(0) to Cells(5) writes below would fail, so the method
            ' stops.
            If xgc.Columns.Count = 0 Then Exit Sub
            ' Clearing first stops rows from building up each time the join kind changes.
            xgc.DataRows.Clear()
            With xgc.DataRows.AddNew
                .Cells(0).Value = "0001"
                .Cells(1).Value = "Alan Brooks"
                .Cells(2).Value = "Mammoth"
                .Cells(3).Value = "0001"
                .Cells(4).Value = "Feb"
                .Cells(5).Value = "$2000"
                .EndEdit()
            End With
            With xgc.DataRows.AddNew
                .Cells(0).Value = "0001"
                .Cells(1).Value = "Alan Brooks"
                .Cells(2).Value = "Mammoth"
                .Cells(3).Value = "0001"
                .Cells(4).Value = "Mar"
                .Cells(5).Value = "$1500"
                .EndEdit()
            End With
            ' Customer 0002 has no revenue, so it appears only when left rows are kept, with
            ' "(null)" in the revenue columns. It is placed here to keep key order.
            If jtype = 1 Or jtype = 3 Then
                With xgc.DataRows.AddNew
                    .Cells(0).Value = "0002"
                    .Cells(1).Value = "Brian Carter"
                    .Cells(2).Value = "Sheffield"
                    .Cells(3).Value = "(null)"
                    .Cells(4).Value = "(null)"
                    .Cells(5).Value = "(null)"
                    .EndEdit()
                End With
            End If
            With xgc.DataRows.AddNew
                .Cells(0).Value = "0003"
                .Cells(1).Value = "Claude Martin"
                .Cells(2).Value = "Aix"
                .Cells(3).Value = "0003"
                .Cells(4).Value = "Feb"
                .Cells(5).Value = "$2000"
                .EndEdit()
            End With
            If jtype = 1 Or jtype = 3 Then
                With xgc.DataRows.AddNew
                    .Cells(0).Value = "0004"
                    .Cells(1).Value = "David Norton"
                    .Cells(2).Value = "Pohara"
                    .Cells(3).Value = "(null)"
                    .Cells(4).Value = "(null)"
                    .Cells(5).Value = "(null)"
                    .EndEdit()
                End With
            End If
            ' The "(cash)" revenue row matches no customer, so it appears only when right rows are
            ' kept, and it is added last.
            If jtype = 2 Or jtype = 3 Then
                With xgc.DataRows.AddNew
                    .Cells(0).Value = "(null)"
                    .Cells(1).Value = "(null)"
                    .Cells(2).Value = "(null)"
                    .Cells(3).Value = "(cash)"
                    .Cells(4).Value = "Mar"
                    .Cells(5).Value = "$900"
                    .EndEdit()
                End With
            End If
        Catch ex As Exception
            err_msg_simple("dabjointype > loadGridxgc: ", ex.Message, "")
        End Try

	End Sub
	
	''' <summary>
	''' CheckedChanged fires both on the button being cleared and on the one being set, so only the
	''' newly checked button acts.
	''' </summary>
	Private Sub optjtype_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optjtype_3.CheckedChanged, _optjtype_2.CheckedChanged, _optjtype_1.CheckedChanged, _optjtype_0.CheckedChanged
        Try
            If eventSender.Checked Then
                ' The join kind comes from the button's Tag. Val returns 0 for a Tag that is not
                ' numeric, which selects the inner join.
                Dim index As Short = CShort(Val(eventSender.tag))
                ' jtype is updated before loadGridxgc runs, because that method reads it.
                jtype = index
                Call loadGridxgc()
                Call join_desc(index)
            End If
        Catch ex As Exception
            err_msg_simple("dbajointype > optjtype_CheckedChanged: ", ex.Message, "")
        End Try
	End Sub
End Class
