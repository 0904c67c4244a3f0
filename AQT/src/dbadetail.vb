' Shows details for one row picked in a parent dbatab form's grid, either in the xgDetail grid or
' in the edit control ec, and lets the user step to the previous or next row of that parent grid.
' The next and previous handlers move the parent grid's current row. They then call set_prev_next
' to refresh the button states and do_prev_next to read the new row's cells and rerun the query.
' The query's type decides which fill routine runs and whether ec is shown, and ec.Visible then
' decides whether copy, print and select-all act on the text or on the grid. do_prev_next reads f,
' db and ObjDetailEntry without checking them, so these must be set before navigation.
Option Strict Off
Option Explicit On
Imports Xceed.Grid.Collections
Imports Xceed.Grid
Imports Syncfusion.Windows.Forms.Edit
Imports System.Windows.Forms

Partial Friend Class dbadetail
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Parent form whose grid supplies the rows; when it is Nothing, set_prev_next disables both
    ''' navigation items.
    ''' </summary>
    Public f As dbatab
	'Database details of calling object
    Public db As AQTDatabase
    Public dbg As AQTDBGroup
    Public ObjDetailEntry As AQTCfgObjDetailEntry
    'Flag to denote if called by expand button
    Public query_flag As String
    'Objtype is the type for primary object
    Public objtype As String
    ''' <summary>
    ''' Tracks selected cells in xgDetail for copy and select-all; it is created in Load, and the
    ''' cell-change handler ignores events that come before that.
    ''' </summary>
    Private gridsel As GridSelection
    ''' <summary>
    ''' These four values are filled by do_prev_next from the parent's current row and passed as the
    ''' object names and keys to the query routines.
    ''' </summary>
    Private detail1_id As String
    Private detail1 As String
    Private detail2 As String
    Private detail2_id As String
    Public button_id As String
	Private Sub do_prev_next()

		'Does prev or next record exist, if so retrieve it and redisplay

		On Error GoTo detail_dpn

        ToolStripStatusLabel1.Text = ""

		'Get access to form variables

		Dim r As Integer
		Dim resptype As Short
		Dim query_type As String
		Dim msg As String = ""
        'the function of objname and objtype is duplicated
        Dim objname As String = ""
		Dim msgu As String = ""
		Dim replace_owner As Boolean

		'Figure out which row is current row and get detail_full for current row
        '(Need to make new current row before calling database,
        '   else user could change row before display comes back)

        r = f.getxgdata.DataRows.IndexOf(f.getxgdata.CurrentRow)
        ' The first cell gives the primary name, with leading spaces removed.
        detail1 = LTrim(f.getxgdata.DataRows(r).Cells(0).Value)
        ' With datamaxcol = 4, the second name comes from cell 1 and the keys from cells 3 and 4.
        ' With datamaxcol = 0, the key is read from cell 0, the same cell as the name but
        ' untrimmed.
        If f.datamaxcol > 0 Then
            detail2 = f.getxgdata.DataRows(r).Cells(1).Value
            detail1_id = f.getxgdata.DataRows(r).Cells(f.datamaxcol - 1).Value
            detail2_id = f.getxgdata.DataRows(r).Cells(f.datamaxcol).Value
        Else
            detail1_id = f.getxgdata.DataRows(r).Cells(f.datamaxcol).Value
            detail2_id = ""
            detail2 = ""
        End If
        ' "*" moves the second key into the first slot and clears the second name and key, so the
        ' query sees a single object.
        If query_flag = "*" Then
            detail2 = ""
            detail1_id = detail2_id
            detail2_id = ""
        End If
        ' "@" keeps both keys but drops the second name.
        If query_flag = "@" Then
            detail2 = ""
        End If
        'get the query type for object we are going to look at
        resptype = ObjDetailEntry.query

        ' When no system query is found, query_type stays empty and the non-"D" branch runs.
        Dim objMyExSysQuery As ExSysQuery = Get_System_Query(db, resptype)

        If objMyExSysQuery Is Nothing Then
            query_type = ""
        Else
            query_type = objMyExSysQuery.type
        End If
        ' Owner replacement is requested only when the database has a dbms_owner set.
        replace_owner = True
        If db.dbms_owner = "" Then replace_owner = False

        If query_type = "D" Then
            ' Both fill routines return the text used as the window caption; messages come back
            ' through msgu or msg.
            Me.Text = get_tab_cont_xg(xgDetail, _
             db, "Y", 3, "", detail1, detail2, objname, msgu, _
             30, button_id, ToolStripStatusLabel1, comabort, _
             detail1_id, detail2_id, Nothing, Nothing, "")
            ToolStripStatusLabel1.Text = msgu 'msgu contains any messages from this
            'procedure
        Else
            'need to build the top level message, set the window_text and
            Me.Text = get_system_info_xg(xgDetail, _
                4, resptype, db, msg, detail1, detail2, objname, replace_owner, _
                ToolStripStatusLabel1, comabort, ec, _
                detail1_id, detail2_id, objtype, Nothing, "", Nothing, Nothing, False, "T", False, _
                False, False, "", False)
            If Len(msg) = 0 Then
                'if we got a message use it else use "rows displayed"
                ToolStripStatusLabel1.Text = format_word("object", xgDetail.DataRows.Count, False) & " displayed"
            Else
                ToolStripStatusLabel1.Text = msg
            End If
            ' Only types X, W and Q show ec; other types hide it, so the edit actions fall back to
            ' the grid.
            If query_type = "X" Or query_type = "W" Or query_type = "Q" Then
                ec.Visible = True
            Else
                ec.Visible = False
            End If
        End If

		Exit Sub
' Any error stops the refresh and is reported; the fields set so far keep their new values.
detail_dpn: 
		err_msg_simple("detail_dpn", Err.Description, "")
	End Sub
	Private Sub set_prev_next()

		'set the state of the next and prev buttons depending on where
		'we are in the datarows list

		On Error GoTo detail_spn

		Dim r As Integer
        If f Is Nothing Then
            menprev.Enabled = False
            mennext.Enabled = False
        Else
            ' Example: with 5 rows and the current row at index 4, previous is enabled and next is
            ' disabled.
            r = f.getxgdata().DataRows.IndexOf(f.getxgdata.CurrentRow)
            menprev.Enabled = r > 0
            mennext.Enabled = r < f.getxgdata().DataRows.Count - 1
        End If

		Exit Sub
detail_spn: 
		err_msg_simple("detail_spn", Err.Description, "")
	End Sub
	Private Sub dbadetail_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        set_prev_next()
        'Need to set visibility of Edit menu controls
        menefile.Visible = ec.Visible
        menedw.Visible = ec.Visible
    End Sub
    Private Sub dbadetail_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' Errors are skipped, so a failing setup step does not stop the later ones.
        On Error Resume Next
        initialise_form(Me, False)
        ' Restores the window position under keys 3 and 10, the same keys FormClosed saves under.
        window_setpos_simple(Me, 3, 10, "ShowDetail", False, False, 0, 0, 0, 0, False)
        gridsel = New GridSelection(False)
        gridsel.SetGrid(xgDetail)

        init_ec(ec, True, Nothing, False)
        set_backcolor(Me, db)
        'Need to set visibility of Edit menu controls
        menefile.Visible = ec.Visible
        menedw.Visible = ec.Visible

        init_menubar(MainMenu1)
        set_menu_image(menecopy, "copy")
        set_menu_image(menep, "print")
        set_menu_image(menedw, "wrap")
        set_menu_image(tsmCopy, "copy")
        set_menu_image(tsmPrint, "print")
        set_prev_next()
    End Sub
	Private Sub dbadetail_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		window_savepos_simple(Me, 3, 10, False, 0, 0)
	End Sub
    Public Sub menecopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menecopy.Click, tsmCopy.Click
        Try
            ' Copy targets whichever view is visible: the text in ec or the selected grid cells.
            If ec.Visible Then
                ec.Copy()
                do_copy_msg(ToolStripStatusLabel1)
            Else
                do_copy_new_xg(xgDetail, ToolStripStatusLabel1, Me, False, gridsel, False, False, False, False)
            End If
        Catch ex As Exception

        End Try
	End Sub
	Public Sub menedw_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menedw.Click
		' Toggles the menu check and applies the same state to word wrap in ec.
		menedw.Checked = Not menedw.Checked
		ec.WordWrap = menedw.Checked
	End Sub
	Public Sub menefile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menefile.Click
		ec_copy_file(ec, dlgSave)
	End Sub
	Public Sub menep_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menep.Click, tsmPrint.Click
        Try
            If ec.Visible Then
                ec.PrintPreview()
            Else
                Grid_Print(xgDetail)
            End If

        Catch ex As Exception

        End Try
	End Sub
	Public Sub menexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexit.Click
        Me.Close()
    End Sub
	Public Sub mennext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mennext.Click
		Dim r As Integer

        r = f.getxgdata().DataRows.IndexOf(f.getxgdata.CurrentRow)
        If r < f.getxgdata().DataRows.Count - 1 Then
            'set the current row then branch off to do prev/nxt
            f.getxgdata().CurrentRow = f.getxgdata().DataRows(r + 1)
            set_prev_next()
            do_prev_next()
        End If
    End Sub
	Public Sub menprev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menprev.Click
		Dim r As Integer

        r = f.getxgdata().DataRows.IndexOf(f.getxgdata.CurrentRow)
        If r > 0 Then
            ' Same order as in mennext_Click: move the parent row, refresh the buttons, then
            ' reload the detail.
            f.getxgdata().CurrentRow = f.getxgdata.DataRows(r - 1)
            set_prev_next()
            do_prev_next()
        End If
    End Sub
	Public Sub mensall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensall.Click, tsmSelectAll.Click
        Try
            If ec.Visible Then
                ec.SelectAll()
            Else
                ' Without ec, the whole grid is selected through gridsel, so a following copy
                ' takes every cell.
                gridsel.SelectAll()
            End If
        Catch ex As Exception

        End Try
	End Sub
	
	Private Sub ToolStripStatusLabel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripStatusLabel1.Click
        Dim why As String = ToolStripStatusLabel1.Text
        ' Clicking the status label shows its full text in a message box owned by dbamdi.
        msg_box(why, dbamdi, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
    End Sub
    Private Sub xgDetail_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgDetail.CurrentCellChanged
        Try

            If gridsel Is Nothing Then
                Exit Sub
            End If
            ' Holding Shift extends the selection to the new cell; otherwise the new cell starts a
            ' fresh selection.
            If My.Computer.Keyboard.ShiftKeyDown Then
                gridsel.EndSelection()
            Else
                gridsel.StartSel()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub xgDetail_CurrentColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgDetail.CurrentColumnChanged
        Dim reply As Short
        Try

            ' When no column is current, the handler exits before computing an index.
            If xgDetail.CurrentColumn Is Nothing Then
                Exit Sub
            End If
            reply = xgDetail.Columns.IndexOf(xgDetail.CurrentColumn)
            If reply = 0 Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
