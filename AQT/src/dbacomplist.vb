' Compares the objects of two schemas, possibly in two databases, using shared settings held in
' complist, and lists the results in a grid with an object column and a Cols column for each side
' plus a Compare column. Load fills the from and to fields from complist and attaches a
' GridSelection to the grid. The option buttons, filter box and schema picker write back into
' complist before the run button hands everything to do_tablist_compare. A result row with objects
' on both sides can be compared in detail: set_compare fills a new AQTComp in comp, then dbacomp
' is shown. A menu item turns the same complist values into a batch control statement.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Object
Imports System.Data.Odbc
Imports Xceed
Imports Xceed.Grid
Imports Xceed.Editors
Friend Class dbacomplist
	Inherits System.Windows.Forms.Form
	
	Dim result As String
	Dim eof1 As Boolean
	Dim eof2 As Boolean
	Dim stmt1 As Integer
	Dim stmt2 As Integer
	''' <summary>
	''' Texts describing each side, loaded from complist.query1 and query2 on load; title2 can later
	''' be replaced by the query returned from the schema picker, and both feed the frame captions
	''' and do_tablist_compare.
	''' </summary>
	Dim title1 As String
	Dim title2 As String
    ''' <summary>
    ''' Created in Load, so the menu and cell-change handlers that use it need Load to have run
    ''' first.
    ''' </summary>
    Dim gridsel As GridSelection
	Dim loading_grid As Boolean

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Runs after InitializeComponent so that the per-run fields start from empty strings,
		' False and zero.
		Form_Initialize_Renamed()
	End Sub

	''' <summary>
	''' Builds a "schema in database" label for each side, adding the schema part only when that
	''' database has a dbms_owner; for example schema1 "sales" on a database named "Prod" gives
	''' "sales in Prod", and without an owner just "Prod".
	''' </summary>
	Private Sub set_caption()
	Dim cap1, cap2 As String
	
	cap1 = ""
	cap2 = ""
	If Len(complist.db1.dbms_owner) > 0 Then
		cap1 = complist.schema1 & " in "
	End If
	cap1 = cap1 & complist.db1.Name
    If Not complist.db2 Is Nothing Then
        If Len(complist.db2.dbms_owner) > 0 Then
            cap2 = complist.schema2 & " in "
        End If
    End If
    ' db2.Name is read outside the Nothing check, so callers need complist.db2 to be set.
    cap2 = cap2 & complist.db2.Name

    Me.Text = "Compare Schemas: " & cap1 & " to " & cap2
    ' Columns 0 and 2 are the two object columns in the order set by setup_grid.
    xgcomp.Columns(0).Title = cap1
    xgcomp.Columns(2).Title = cap2
    End Sub

    ''' <summary>
    ''' Copies the selected row's two object names (cells 0 and 2) and the shared settings into a
    ''' fresh AQTComp in comp, which dbacomp reads when comthis_Click shows it. compareby is 0 when
    ''' _optcomp_0 is checked, otherwise 1.
    ''' </summary>
    Sub set_compare(ByRef dr As Xceed.Grid.DataRow)
        comp = New AQTComp
        comp.mode = 1
        comp.db1 = complist.db1
        comp.db2 = complist.db2
        comp.schema1 = complist.schema1 ' _txts_0.Text
        comp.schema2 = complist.schema2 ' _txts_1.Text
        comp.tabname1 = dr.Cells(0).Value
        comp.tabname2 = dr.Cells(2).Value
        comp.compareby = IIf(_optcomp_0.Checked, 0, 1)
        comp.dbname2 = complist.dbname2
        comp.xg = xgcomp

    End Sub
	
	''' <summary>
	''' Unlike set_caption, a header caption here stays empty when that side's database has no
	''' dbms_owner, so the headers only gain database names once set_caption runs.
	''' </summary>
	Private Sub setup_grid()
	
	Dim cap1, cap2 As String
	
	cap1 = ""
	cap2 = ""
	
    If Len(complist.db1.dbms_owner) > 0 Then
        cap1 = complist.schema1 & " in " & complist.db1.Name
    End If
    If Not complist.db2 Is Nothing Then
        If Len(complist.db2.dbms_owner) > 0 Then
            cap2 = complist.schema2 & " in " & complist.db2.Name
        End If
    End If
    Call grid_setup_xg(xgcomp, True, True, "simple")

    Call grid_setcols_xg(xgcomp, "Objects1,Cols1,Objects2,Cols2,Compare", "200,40,200,40,200", False, "", "", "", True, cap1 & ",Cols," & cap2 & ",Cols2,Compare", False, "")
    xgcomp.BorderStyle = Windows.Forms.BorderStyle.None

    End Sub
	
	
	''' <summary>
	''' Stores the chosen database as the target and allows typing or picking a target schema only
	''' when that database uses owners; Load calls this directly to apply the same state at startup.
	''' </summary>
	Private Sub cmbdbs_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbdbs.SelectedIndexChanged
		
	complist.db2 = Databases.GetComboItem(cmbdbs)
	
    _txts_1.Enabled = (Len(complist.db2.dbms_owner) > 0)
	comsel.Enabled = _txts_1.Enabled
	set_caption()
	End Sub
	
	Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
        ' Only raises the shared abort flag; this handler does nothing else.
        abort = True
	End Sub
	
	''' <summary>
	''' A target schema is required only when the target database uses owners, and a file name only
	''' when file output (_optout_1) is chosen.
	''' </summary>
	Private Sub comdoit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdoit.Click
	
	If Len(complist.db2.dbms_owner) > 0 And Len(_txts_1.Text) = 0 Then
		MsgBox("Specify a TO schema name")
		Exit Sub
	End If
	
    If _optout_1.Checked And Len(txtfile.Text) = 0 Then
        MsgBox("Specify a File Name")
        Exit Sub
    End If

    ' Switches to the results tab and disables the detail button until a qualifying row is picked.
    SSTab.SelectedIndex = 1
	comthis.Enabled = False
	set_caption()

	System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
    ' _optwhat_0 is the fast method, which skips column detail, so the grid carries a warning.
    If _optwhat_0.Checked Then
        lblwarn.Text = "(*) note: column detail has not been compared"
    Else
        lblwarn.Text = ""
    End If
	ToolStripStatusLabel1.Text = ""

    ' The result lands in xgcomp, and also in txtfile when _optout_1 is checked; _optfopt_0 and
    ' _opts_0 pass further output choices through unchanged.
    do_tablist_compare(complist.db1, title1, complist.schema1, complist.filter_Renamed, complist.db2, _
    title2, complist.schema2, complist.dbname2, complist.compcols, complist.compbycol, comabort, ToolStripStatusLabel1, _optout_1.Checked, _
                       txtfile.Text, _optfopt_0.Checked, _opts_0.Checked, xgcomp)
                       
	System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	
	' errmsg is shared state that the comparison may set; only a non-empty value is shown.
	If errmsg <> "" Then
		ToolStripStatusLabel1.Text = errmsg
	End If
	' Clearing the selection and current row means xgcomp_CurrentRowChanged must fire again before
	' comthis can be re-enabled.
	xgcomp.SelectedRows.Clear()
	xgcomp.CurrentRow = Nothing
	comthis.Enabled = False
	End Sub
	
	''' <summary>
	''' Both OK buttons close the form; the Tag index makes no difference.
	''' </summary>
	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Comok_0.Click, _Comok_1.Click
	Dim Index As Short = Val(eventSender.tag)
	
    If Index = 0 Then
		Me.Close()
	Else
		Me.Close()
	End If
	
	End Sub
	
	''' <summary>
	''' Opens the shared picker in schema-only mode against the current target database, allowing a
	''' switch to another database; a non-empty dbanewtab_tabname afterwards means a schema was
	''' chosen, and then target database, schema and dbname2 all come from the picker.
	''' </summary>
	Private Sub comsel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comsel.Click
		
	If complist.db2 Is Nothing Then
		MsgBox("Select a database first")
		Exit Sub
	End If
	
	dbanewtab_tabonly = False
	dbanewtab_schemaonly = True
	dbanewtab_comfrom = "C"


    dbanewtab.db = complist.db2
    dbanewtab.showdblist = True
    dbanewtab.allow_diffdb = True
    dbanewtab.dbg = complist.db2.db_group
    dbanewtab.title = "Select Schema for compare"
    dbanewtab_type = ""
    dbanewtab.ShowDialog()

    If Len(dbanewtab_tabname) > 0 Then
        complist.db2 = dbanewtab_db
        complist.schema2 = dbanewtab_tabname
		complist.dbname2 = dbanewtab_dbname
		schema_comp = dbanewtab_tabname
        cmbdbs.Text = complist.db2.Name
        _txts_1.Text = get_schemaname(complist.db2, complist.schema2, complist.dbname2)

        Dim query_text As String = dbanewtab_query
        ' title2 is replaced only when the picker returned a query text.
        If query_text <> "" Then title2 = query_text

        frmto.Text = "To " & title2
        set_caption()
    End If
	
	End Sub
	
	Private Sub comselfile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comselfile.Click
		' Any error in the dialog leaves txtfile as it was.
		On Error GoTo bye
    dlgSave.Filter = "All Files (*.*)|*.*|Text Files (*.txt)|*.txt"
    dlgSave.FileName = txtfile.Text
    dlgSave.FilterIndex = 2
    dlgSave.ShowDialog()
        txtfile.Text = dlgSave.FileName
Exit Sub
bye:
End Sub
	
	''' <summary>
	''' Applies the same checks as xgcomp_CurrentRowChanged, since double-click reaches here without
	''' that handler having enabled the button; any error goes to a message box.
	''' </summary>
	Private Sub comthis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comthis.Click
		
        Try
            If xgcomp.DataRows.Count < 1 Then Exit Sub
            If xgcomp.CurrentRow Is Nothing Then Exit Sub

            If TypeOf xgcomp.CurrentRow Is Xceed.Grid.DataRow Then

                Dim dr As Xceed.Grid.DataRow = DirectCast(xgcomp.CurrentRow, Xceed.Grid.DataRow)

                ' A row with an object on one side only has nothing to compare against.
                If dr.Cells(0).Value = "" Or dr.Cells(2).Value = "" Then Exit Sub

                set_compare(dr)
                dbacomp.ShowDialog()
            End If
		
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
End Sub
	
	Private Sub comview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comview.Click
	show_file(txtfile.Text, Me, True)
	End Sub
	
	
	Private Sub Form_Initialize_Renamed()
		
		result = ""
		eof1 = False
		eof2 = False
		stmt1 = 0
        stmt2 = 0
        title1 = ""
        title2 = ""
		
	End Sub
	
    ''' <summary>
    ''' The grid is built before the fields are filled, and the combo handler runs after load_cmbdbs
    ''' so that complist.db2 and the schema controls match the combo.
    ''' </summary>
    Private Sub dbacomplist_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call window_setpos_simple(Me, 3, 13, "CompareSchemas", False, False, 0, 0, 0, 0, False)
        Call initialise_form(Me, False)
        setup_grid()

        _txts_0.Text = complist.schema1

        _txts_1.Text = get_schemaname(complist.db2, complist.schema2, complist.dbname2)
        _txtd_0.Text = complist.db1.Name


        Call load_cmbdbs(cmbdbs, complist.db2)
        title1 = complist.query1
        title2 = complist.query2

        Call cmbdbs_SelectedIndexChanged(cmbdbs, New System.EventArgs())
        frmfrom.Text = "Comparing " & title1
        txtfilter.Text = complist.filter_Renamed

        frmto.Text = "To " & title2

        comthis.Enabled = False

        set_backcolor(Me, Nothing)
        SSTab.BackColor = Me.BackColor
        SSTab.SelectedTab = SSTab.TabPages.Item(0)

        gridsel = New GridSelection(False)
        gridsel.SetGrid(Me.xgcomp)

    End Sub
	
    Private Sub dbacomplist_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub dbacomplist_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Uses the same 3 and 13 arguments as window_setpos_simple in Load, so the position is
        ' restored next time.
        Call window_savepos_simple(Me, 3, 13, False, 0, 0)
    End Sub

    Public Sub menec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menec.Click
        Call do_copy_new_xg(xgcomp, ToolStripStatusLabel1, Me, False, gridsel, False, False, False, False)
    End Sub

    Public Sub menexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a one-line batch statement from complist; for example, with no filter, compcols True
    ''' and compbycol False it contains ",method=full,colmethod=name". Output always goes to
    ''' compschema.txt under opt.defdir in replace mode, whatever the form's file options are.
    ''' </summary>
    Public Sub mengen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mengen.Click
        Dim mymsg As String
        mymsg = "--aqt compschema,dbs1=" & complist.db1.basename & ",object1=" & complist.query1
        If complist.db1.dbms_owner <> "" Then
            mymsg = mymsg & ",schema1=" & complist.schema1

        End If
        mymsg = mymsg & ",dbs2=" & complist.db2.basename & ",object2=" & complist.query2
        If complist.db2.dbms_owner <> "" Then
            mymsg = mymsg & ",schema2=" & complist.schema2
        End If

        If complist.filter_Renamed <> "" Then
            mymsg = mymsg & ",filter=" & complist.filter_Renamed
        End If

        mymsg = mymsg & ",method=" & IIf(complist.compcols, "full", "fast")
        If complist.compcols Then
            mymsg = mymsg & ",colmethod=" & IIf(complist.compbycol, "colno", "name")
        End If

        If complist.dbname2 <> "" Then
            mymsg = mymsg & ",dbname2=" & complist.dbname2
        End If
        mymsg = mymsg & ",file=" & opt.defdir.value & "\compschema.txt,filemode=replace"
        Call msg_box(mymsg, Me, "Batch Control Statement", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)

    End Sub

    Public Sub menh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menh.Click
        Call show_help(266)
    End Sub

    Public Sub menpd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menpd.Click
        ' Printing errors are ignored.
        On Error Resume Next
        Call Grid_Print(xgcomp)
    End Sub
    Public Sub mensa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensa.Click
        gridsel.SelectAll()
    End Sub

    ''' <summary>
    ''' The tag decides the value: tag 0 sets compbycol True (by column number), tag 1 by name;
    ''' set_compare reads _optcomp_0 directly instead.
    ''' </summary>
    Private Sub optcomp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optcomp_0.CheckedChanged, _optcomp_1.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = Val(eventSender.tag)
            complist.compbycol = (Index = 0)
        End If
    End Sub

    Private Sub optout_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optout_0.CheckedChanged, _optout_1.CheckedChanged
        If eventSender.Checked Then

            Dim Index As Short = Val(eventSender.tag)

            frmfile.Enabled = (Index = 1)

        End If
    End Sub

    ''' <summary>
    ''' Tag 1 is the full method, which enables the column options and sets compcols; tag 0 is the
    ''' fast method.
    ''' </summary>
    Private Sub optwhat_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optwhat_0.CheckedChanged, _optwhat_1.CheckedChanged
        If eventSender.Checked Then

            Dim Index As Short = Val(eventSender.tag)
            frmwhat.Enabled = (Index = 1)
            complist.compcols = (Index = 1)

        End If
    End Sub
    ''' <summary>
    ''' The edit and print menus apply only to the results tab, index 1.
    ''' </summary>
    Private Sub SSTab_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab.SelectedIndexChanged
        Static last_tab As Short = SSTab.SelectedIndex
        mene.Enabled = SSTab.SelectedIndex = 1
        menpt.Enabled = SSTab.SelectedIndex = 1

        last_tab = SSTab.SelectedIndex

    End Sub
    ''' <summary>
    ''' Status texts over 30 characters may be cut off in the strip, so a click shows them in full.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripStatusLabel1.Click
        If Len(ToolStripStatusLabel1.Text) > 30 Then
            Call msg_box(ToolStripStatusLabel1.Text, dbamdi, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        End If
    End Sub

    Private Sub txtfilter_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.TextChanged
        complist.filter_Renamed = txtfilter.Text
    End Sub

    Private Sub xgcomp_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgcomp.CurrentCellChanged
        If loading_grid Then Exit Sub
        ' With Shift held the selection is extended to the new cell; otherwise a new selection
        ' starts there.
        If My.Computer.Keyboard.ShiftKeyDown Then
            gridsel.EndSelection()
        Else
            gridsel.StartSel()
        End If
    End Sub
    ''' <summary>
    ''' IndexOf is below zero when the current row is not a data row, which keeps comthis disabled;
    ''' otherwise it is enabled only when both object cells are filled.
    ''' </summary>
    Private Sub xgcomp_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgcomp.CurrentRowChanged
        If xgcomp.CurrentRow Is Nothing Then Exit Sub
        If xgcomp.DataRows.Count < 1 Then Exit Sub

        If xgcomp.DataRows.IndexOf(xgcomp.CurrentRow) < 0 Then
            comthis.Enabled = False
            Exit Sub
        End If

        If xgcomp.DataRows(xgcomp.DataRows.IndexOf(xgcomp.CurrentRow)).Cells(0).Value = "" Or xgcomp.DataRows(xgcomp.DataRows.IndexOf(xgcomp.CurrentRow)).Cells(2).Value = "" Then
            comthis.Enabled = False
        Else
            comthis.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' comthis_Click ignores its arguments, so passing Nothing works.
    ''' </summary>
    Private Sub xgcomp_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgcomp.MouseDoubleClick
        Call comthis_Click(Nothing, Nothing)
    End Sub
End Class
