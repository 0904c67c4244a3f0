' A form that lists the procedures found in the owning dbatab grid, shows the chosen procedure's
' parameters in an editable Xceed grid, and either runs the procedure and writes output values
' back into the grid or turns it into a CALL statement in a SQL window. set_proc, a list
' selection, a history entry or a typed name all load a procedure the same way: get_proc_info,
' then load_grid builds one row per parminfo entry, then set_inout and init_fields seed the
' values. The grid rows and parminfo share positions: grid row p-1 holds collection item p, and
' most routines walk the two together by index. The gridLoading flag makes the cell-change
' handlers do nothing while rows are rebuilt, and Run copies grid values into parminfo, records
' history, calls do_proc and copies the non-IN results back.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Collections.Generic
Imports aqtdbinterface
Friend Class dbarunproc
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Creator shown in lblc. menpname_Click and menhist_Click compare it with proc_creator to
	''' decide whether to clear the list or which name to display.
	''' </summary>
	Private pc As String
    ''' <summary>
    ''' Source of the procedure list. Load_Procs reads the visible rows of its grid, taking the name
    ''' from the first column, the id from the last column and the extra text from the second-last
    ''' column.
    ''' </summary>
    Public f As dbatab
	Public db As AQTDatabase
	Public proc_creator As String
	Public proc_creator_id As String
	Public proc_name As String
	Public proc_id As String
    Public proc_id2 As String
    ''' <summary>
    ''' Cleared before dbaprochist is shown and tested after it closes. Only a True value makes
    ''' menhist_Click load the chosen history entry.
    ''' </summary>
    Public prochist_return As Boolean
    ''' <summary>
    ''' Set by set_history_proc. comrun_Click writes a history record only when this is False or the
    ''' result text differs from the stored one.
    ''' </summary>
    Private history_same As Boolean 'parms proc history is same as last proc
    ''' <summary>
    ''' Collection of aqtparminfo in parameter order, indexed from 1. gen_proc_sql, init_fields,
    ''' load_grid, set_inout and set_parm_type treat Nothing as "no parameters".
    ''' </summary>
    Private parminfo As Collection
    ''' <summary>
    ''' True while rows are being rebuilt, so the CurrentCell, CurrentColumn and CurrentRow handlers
    ''' return without touching the half-built grid.
    ''' </summary>
    Private gridLoading As Boolean
    ''' <summary>
    ''' Serves as both the editor and the viewer template for the Value column. GridSetUp adds the
    ''' "..." button to its Controls, and the activation handlers fetch that button as Controls(1).
    ''' </summary>
    Dim wtb As New Xceed.Editors.WinTextBox(Xceed.Editors.EnhancedBorderStyle.None)
    ''' <summary>
    ''' Serves as the editor and viewer template for the Out File column, holding its own "..."
    ''' button the same way.
    ''' </summary>
    Dim wtb_outfile As New Xceed.Editors.WinTextBox(Xceed.Editors.EnhancedBorderStyle.None)
    Private dr As Xceed.Grid.DataRow
    ''' <summary>
    ''' Selection helper bound to xgParms in set_proc. StartSel is called when the first row is
    ''' focused and again on every current-cell change.
    ''' </summary>
    Private gridsel As GridSelection
    Private colWidth As Integer

    ''' <summary>
    ''' Builds a CALL statement with one ? placeholder per displayed parameter. Before it goes one
    ''' "--aqt parms" line per parameter, giving number, name, value, in/out kind, data type and
    ''' output file. The text is then opened in a SQL window. For example, with two parameters on a
    ''' non-"P" database the last line is "{ call &lt;name&gt; (?,?) }".
    ''' </summary>
    Private Sub gen_proc_sql()
        On Error GoTo gen_proc_sql_err
        Dim i As aqtparminfo
        Dim c, v, parmlines As String
        Dim p As Short
        ' This local f is separate from the form's dbatab field f, so opening the SQL window
        ' leaves the procedure list source untouched.
        Dim f As dbasql
        Dim isodbc As Boolean

        ' exit if procedure parameter information not set
        If parminfo Is Nothing Then
            Exit Sub
        End If

        With Me
            ' Any connection type other than "P" gets the ODBC call escape: the statement is
            ' wrapped in "{ " and " }".
            isodbc = (db.aqt_type <> "P")
            p = 0
            parmlines = ""
            c = ""
            v = ""

            'call sub to match parmtype column with parm type
            set_parm_type()

            If isodbc Then
                proc_sql = "{ "
            Else
                proc_sql = ""
            End If
            proc_sql = proc_sql & "call " & procnamefull
            If procparmnum_disp > 0 Then
                proc_sql = proc_sql & " ("
                For p = 1 To procparmnum_disp
                    i = parminfo.Item(p)
                    'get the parm value
                    v = CType(xgParms.DataRows(p - 1).Cells(1).Value, String)
                    ' Any value that isnullstring recognises is written as the word Null rather
                    ' than as quoted text.
                    If isnullstring(v) Then
                        c = "Null"
                    Else
                        ' Values containing a comma, and empty values, are wrapped in double
                        ' quotes so the comma-separated parms line stays parsable. For example,
                        ' a,b becomes "a,b" and an empty value becomes "".
                        If (InStr(v, ",") > 0) Or v = "" Then
                            c = """" & v & """"
                        Else
                            c = v
                        End If
                    End If
                    v = "--aqt parms,parmno=" & p
                    Dim parmname As String = CType(xgParms.DataRows(p - 1).Cells(0).Value, String)
                    If parmname <> "" Then
                        v = v & ",parmname=" & parmname
                    End If
                    ' A value is written only for codes 1 and 2. Code 2 is also tagged inout and
                    ' code 4 tagged out; any other code gets neither a value nor a ptype key.
                    If i.parmptype = 1 Or i.parmptype = 2 Then
                        v = v & ",value=" & c
                    End If
                    If i.parmptype = 2 Then
                        v = v & ",ptype=inout"
                    Else
                        If i.parmptype = 4 Then
                            v = v & ",ptype=out"
                        End If
                    End If

                    ' Builds the declared type as type(prec) or type(prec,scale). For example,
                    ' precision 10 with scale 2 gives TYPE(10,2); the comma then forces the
                    ' quoting just below.
                    c = col_type(db.db_group, i.parmtype, False) & "(" & i.parmprec & IIf(i.parmscale > 0, "," & i.parmscale, "") & ")"
                    If InStr(c, ",") > 0 Then
                        c = """" & c & """"
                    End If
                    v = v & ",dtype=" & c

                    'get the outfile
                    If IsOutParm(i.parmptype) Then
                        Dim outfile As String = CType(xgParms.DataRows(p - 1).Cells(4).Value, String)
                        If outfile <> "" Then
                            v = v & ",outfile=" & outfile
                        End If
                    End If

                    parmlines = parmlines & v & vbCrLf
                    ' Each parameter adds a ?, followed by a comma unless it is the last one,
                    ' which closes the bracket. Three parameters give (?,?,?).
                    proc_sql = proc_sql & "?" & IIf(p < procparmnum_disp, ",", ")")
                Next
            End If
            If procparmnum_disp = 0 Then
                ' With no parameters, the empty "()" is added only when this database option asks
                ' for it.
                If opt.use_brak_for_noparm_proc.value(db) Then
                    proc_sql = proc_sql & "()"
                End If
            End If
            ' The parameter description lines go in front of the call, one per line, ending in
            ' CRLF.
            proc_sql = parmlines & proc_sql
            If isodbc Then
                proc_sql = proc_sql & " }"
            End If
            f = dbamdi.getsqlform(False, True)
            ' If check_file_save returns True, the SQL window is neither filled nor shown.
            If f.check_file_save Then Exit Sub
            f.setvars(proc_sql, db, "", "", "", "", "", False, True, True, 0, False, True)
            f.Show()
            f.Activate()
        End With

        Exit Sub

gen_proc_sql_err:
        err_msg_simple("gen_proc_sql", Err.Description, "")
    End Sub
    ''' <summary>
    ''' Works by position: the Parm Type text in row idx decides whether parminfo item idx+1 and its
    ''' Value cell are cleared. The grid must therefore already hold one row per parameter in
    ''' collection order.
    ''' </summary>
    Private Sub init_fields()
        ' blank out the OUT fields to avoid confusion

        On Error GoTo init_fields_err

        Dim o As Xceed.Grid.DataRow
        Dim i As aqtparminfo
        Dim parmptype As Integer
        Dim idx As Integer

        idx = 0
        If Not parminfo Is Nothing Then
            For Each i In parminfo
                If xgParms.DataRows(idx).Cells(3).Value = "OUT" Or xgParms.DataRows(idx).Cells(3).Value = "RETURN" Then
                    i = parminfo.Item(idx + 1)
                    i.parmvalue = ""
                    xgParms.DataRows(idx).Cells(1).Value = ""
                End If
                idx = idx + 1
            Next
        End If
        Exit Sub

init_fields_err:
        err_msg_simple("init_fields", Err.Description, "")
    End Sub
    ''' <summary>
    ''' Packs every parameter value into one string, with each value followed by "|". Any "|" inside
    ''' a value is first swapped for Chr(4), so menhist_Click can split the string and restore it.
    ''' For example, "a|b" and "c" become "a"+Chr(4)+"b|c|".
    ''' </summary>
    Private Sub set_history_proc()
        ' set the history record

        On Error GoTo set_history_proc_err

        Dim cr As Xceed.Grid.DataRow
        Dim i As aqtparminfo
        Dim s, p As String
        Dim idx As Integer

        s = ""
        history_same = False
        ' Walks procparmnum items, while the grid routines use procparmnum_disp.
        For idx = 1 To procparmnum
            i = parminfo.Item(idx)
            s = s & Replace(i.parmvalue, "|", Chr(4)) & "|"
        Next
        ' Same creator, name, database and packed values as the last run: the existing record,
        ' including its time and result, is kept, and only history_same is set.
        If ProcHistory.pcreator = proc_creator And ProcHistory.pname = proc_name And ProcHistory.Parms = s And ProcHistory.dbs = db.Name Then
            history_same = True
            Exit Sub
        End If
        ProcHistory.pcreator = proc_creator
        ProcHistory.pname = proc_name
        ProcHistory.dbs = db.Name
        ProcHistory.time = Now
        ' Elapsed time and result are left blank here. comrun_Click fills them after do_proc
        ' returns, then writes the record.
        ProcHistory.elapsed = ""
        ProcHistory.Parms = s
        ProcHistory.result = ""
        ProcHistory.pname_id = proc_id

        Exit Sub

set_history_proc_err:
        err_msg_simple("set_history_proc", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Public entry point. Before calling, the caller sets db, f, proc_creator and proc_name or
    ''' proc_id. Everything is rebuilt: columns, procedure list, selection and parameter rows.
    ''' </summary>
    Public Sub set_proc()
        Try
            ' load the parameters for a procedure

            initialise_form(Me, False)

            window_setpos_simple(Me, 3, 23, "RunProcedure", False, False, 0, 0, 0, 0, False)
            Me.BackColor = opt.backcolor.value(db)

            procname = ""
            gridsel = New GridSelection(False)
            gridsel.SetGrid(xgParms)
            gridLoading = True
            ' Clears and recreates all five columns, so any rows added before this point would be
            ' lost.
            GridSetUp()

            ' fill the procedure creator combo with the table creator
            pc = proc_creator
            lblc.Text = pc

            comresult = ""

            ' fill the procedure combo with the procedures for the creator
            Load_Procs("")

            GridApplyStyle(xgParms, "", "AQT1")
            xgParms.BorderStyle = BorderStyle.FixedSingle

            ' New rows are created from this template, which carries a numbered row selector.
            Dim c As New Xceed.Grid.DataRow(New NumberedRowSelector)
            xgParms.DataRowTemplate = c
            xgParms.DataRowTemplate.Visible = True

            statlabel.Text = ""

            ' if name selected from sql screen, set the procedure name
            If proc_id <> "" Then
                Dim item As ListItemObj
                For Each item In lstproc.Items
                    If (CType(item.Data, threevals)).s2 = proc_id Then
                        lstproc.SelectedItem = item
                        Exit For
                    End If
                Next item
            End If

            ' if name not found in list, display the name
            If lstproc.SelectedIndex < 0 Then
                lstproc.Text = proc_name
            End If

            ' The order matters. Parameter info must exist before load_grid builds rows.
            ' set_inout(True) then puts "(null)" into every row not marked OUT or RETURN, and
            ' init_fields finally blanks the OUT and RETURN values.
            get_proc_info()
            setup_screen()
            load_grid()
            set_inout(True)
            init_fields()
            ' Parm Type on this connection type may be wrong, so the user is told it can be
            ' changed in the grid.
            If db.aqt_type = "E" Then
                ' Sybase doesn't tell you if param is in or out
                statlabel.Text = "Note: for Sybase the Parameter Types can be incorrect. You can change a Parm Type by double-clicking it."
            End If
            ' Cell-change handlers are re-enabled only after every row is in place.
            gridLoading = False
            comabort.Enabled = False
            xgParms.Focus()
            ' Puts the cursor on the first parameter's Value cell, ready for typing.
            If xgParms.DataRows.Count > 0 Then
                xgParms.CurrentCell = xgParms.DataRows(0).Cells("Value")
                gridsel.StartSel()
            End If
            ' Each column is fitted to its content plus 20 pixels, but the Value column is kept at
            ' least 120 wide.
            For Each col As Xceed.Grid.Column In xgParms.Columns
                col.Width = col.GetFittedWidth + 20
            Next
            If xgParms.Columns(1).Width < 120 Then
                xgParms.Columns(1).Width = 120
            End If

        Catch ex As Exception
            err_msg_simple("dbarunproc > Set_proc(): ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Value is locked and blanked for OUT, RC and RETURN. Out File can be edited only for OUT and
    ''' INOUT; otherwise it is cleared and greyed. The parmtype argument is passed ByRef but never
    ''' changed.
    ''' </summary>
    Private Sub set_row_style(ByVal dr As Xceed.Grid.DataRow, ByRef parmtype As String)
        If parmtype = "OUT" Or parmtype = "RC" Or parmtype = "RETURN" Then
            dr.Cells(1).ReadOnly = True
            dr.Cells(1).Value = ""
        Else
            dr.Cells(1).ReadOnly = False
        End If
        ' only make the outfile entry able for OUT or INOUT parms
        If parmtype = "OUT" Or parmtype = "INOUT" Then
            dr.Cells(4).ReadOnly = False
            dr.Cells(4).ResetBackColor()
        Else
            dr.Cells(4).ReadOnly = True
            dr.Cells(4).Value = ""
            dr.Cells(4).BackColor = Color.LightGray
        End If

    End Sub
    ''' <summary>
    ''' Puts the database name and procname into the window caption.
    ''' </summary>
    Private Sub setup_screen()

        On Error GoTo setup_screen_err

        With Me
            .Text = db.Name & " - Run Procedure " & procname
        End With
        Exit Sub

setup_screen_err:
        err_msg_simple("setup_screen", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Adds one row per parminfo entry, in order. The aqtparminfo is stored in the row's Tag, where
    ''' set_cell_colour and set_parm_comment read its type and precision. The Out File column is
    ''' shown only when at least one parameter is an out kind.
    ''' </summary>
    Private Sub load_grid()
        On Error GoTo setup_screen_err
        ' fill the grid with the parameters

        Dim i As aqtparminfo
        Dim idx As Short
        Dim parmtype As String
        Dim o As Object
        Dim o2 As Object
        Dim has_outparm As Boolean = False
        Dim dr As Xceed.Grid.DataRow

        With Me
            .Text = db.Name & " - Run Procedure " & procname
            gridLoading = True
            xgParms.DataRows.Clear()
            idx = 0
            If Not parminfo Is Nothing Then
                For Each i In parminfo
                    dr = xgParms.DataRows.AddNew
                    With dr
                        .Cells(0).Value = i.parmname
                        .Cells(2).Value = i.parmdtype
                        ' format_parm_type turns the numeric code into the text shown in the Parm
                        ' Type column. set_parm_type later turns that text back with
                        ' unformat_parm_type.
                        parmtype = format_parm_type(i.parmptype)
                        .Cells(3).Value = parmtype
                        ' Value comes from parminfo, so values restored from history appear
                        ' directly.
                        .Cells(1).Value = i.parmvalue
                        .Tag = i
                        .EndEdit()
                    End With
                    If IsOutParm(i.parmptype) Then
                        has_outparm = True
                    End If
                    set_row_style(dr, parmtype)
                    idx = idx + 1
                Next
            End If
        End With
        ' Column 0 is coloured LightBlue again, replacing the RGB colour GridSetUp gave it.
        xgParms.Columns(0).BackColor = Color.LightBlue
        GridSetColWidth(xgParms, 1000, False, -1, False)
        xgParms.Columns(1).Width = xgParms.Columns(1).Width + 20
        ' Out File is hidden when no parameter is an out kind.
        xgParms.Columns(4).Visible = has_outparm
        SetRowSelectorWidth(xgParms)
        GridSetHotStyle(xgParms)
        gridLoading = False

        Exit Sub

setup_screen_err:
        err_msg_simple("setup_screen", Err.Description, "")
    End Sub

    Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
        ' Sets the shared abort flag. The same button is passed to do_proc during a run.
        abort = True
    End Sub

    Private Sub comcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcancel.Click
        ' proc_rc is 0 when the form is closed with Cancel; comrun_Click sets it to 2.
        proc_rc = 0
        Close()
    End Sub

    Private Sub comdef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdef.Click
        set_inout(False)
    End Sub
    ''' <summary>
    ''' With setnull True, every row not marked OUT or RETURN gets "(null)". With False (the
    ''' Defaults button), each such row gets a value typed by col_type2: "" for C, 0 for N, B and Y,
    ''' the current date for D, the current time for T, and date, tsdelim and time joined for S,
    ''' each formatted with the database's formats.
    ''' </summary>
    Private Sub set_inout(ByRef setnull As Boolean)
        Dim t As String
        Dim j As Integer
        Dim parmtype As String
        Dim parm As aqtparminfo
        Dim o As Object
        Dim o2 As Object

        ' set the default values for in parms
        t = ""
        j = 0
        If Not parminfo Is Nothing Then
            For Each parm In parminfo
                ' set the in parm values to default values and remove the out values

                ' only set the value for IN parms or if setnull set all to null
                If (xgParms.DataRows(j).Cells(3).Value <> "OUT") And (xgParms.DataRows(j).Cells(3).Value <> "RETURN") Then
                    If setnull Then
                        xgParms.DataRows(j).Cells(1).Value = "(null)"
                    Else

                        Select Case col_type2(parm.parmtype)
                            Case "C"
                                t = ""
                            Case "N"
                                t = 0
                            Case "D"
                                t = VB6Format(Now, db.dformat)
                            Case "T"
                                t = VB6Format(Now, db.tformat)
                            Case "S"
                                t = VB6Format(Now, db.dformat) & db.tsdelim & VB6Format(Now, db.tformat)
                            Case "B"
                                t = 0
                            Case "Y"
                                t = 0
                        End Select
                        xgParms.DataRows(j).Cells(1).Value = t
                    End If
                End If
                j = j + 1
            Next
            ' Refits the Value column so the new defaults are fully visible.
            xgParms.Columns("Value").Width = xgParms.Columns("Value").GetFittedWidth + 20
        End If
    End Sub
    Private Sub comgo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comgo.Click
        ' Rebuilds the list using the filter box, then blanks the combo text.
        Load_Procs(txtfilter.Text)
        lstproc.Text = " "
        statlabel.Text = "Listbox rebuilt with " & format_word("procedure", lstproc.Items.Count, False)
    End Sub
    ''' <summary>
    ''' Fills lstproc from the visible rows of f's grid. Each item carries threevals(name, id, extra
    ''' text). When the connection type is "3" and extra text exists, it is shown as "name (text)".
    ''' A non-empty filt switches on filtering, but the match itself is a case-insensitive substring
    ''' test of the name against txtfilter.Text.
    ''' </summary>
    Private Sub Load_Procs(ByVal filt As String)
        ' Load the combo box

        Dim name, id, txt As String

        Me.lstproc.Items.Clear()
        For Each cr As Xceed.Grid.DataRow In f.getxgtab.DataRows
            If cr.Visible Then
                name = Trim(CType(cr.Cells(0).Value, String))
                id = Trim(CType(cr.Cells(f.getxgtab.Columns.Count - 1).Value, String))
                ' The extra text is read only when the row has more than two cells; otherwise it
                ' stays empty.
                If cr.Cells.Count > 2 Then
                    txt = Trim(CType(cr.Cells(f.getxgtab.Columns.Count - 2).Value, String))
                Else
                    txt = ""
                End If
                Dim s As String = name
                If db.aqt_type = "3" And txt <> "" Then
                    s = name & " (" & txt & ")"
                End If
                If Len(filt) = 0 Then
                    Dim d As ListItemObj = New ListItemObj(s, New threevals(name, id, txt))
                    Me.lstproc.Items.Add(d)
                Else
                    If InStr(1, name, txtfilter.Text, CompareMethod.Text) > 0 Then
                        Dim d As ListItemObj = New ListItemObj(s, New threevals(name, id, txt))
                        Me.lstproc.Items.Add(d)
                    End If
                End If
            End If 'visible
        Next
    End Sub
    ''' <summary>
    ''' Runs the procedure. Grid values are copied into parminfo, a history entry is prepared, hex
    ''' literals are converted, do_proc is called, results are copied back into non-IN rows, and
    ''' history and the status line are updated. Errors are reported, and Resume Next carries on
    ''' with the following statement.
    ''' </summary>
    Private Sub comrun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comrun.Click
        On Error GoTo comrun_err
        Dim v, c As String
        Dim i As aqtparminfo
        Dim p, j As Integer
        Dim qr As AQTQueryReq

        ' set the parameters for procedure
        proc_rc = 2
        c = ""

        ' do any cell edit controls which are in an open state
        If Not (xgParms.CurrentCell Is Nothing) Then
            If xgParms.CurrentCell.IsBeingEdited Then
                xgParms.CurrentCell.LeaveEdit(True)
            End If
        End If

        ' Blanks OUT and RETURN values, so output left from an earlier run is not passed in again.
        init_fields()
        ' load the values into the procedure info
        For p = 1 To procparmnum_disp
            i = parminfo.Item(p)
            v = CType(xgParms.DataRows(p - 1).Cells(1).Value, String)
            ' Both isnullstring values and an empty Nothing cell are sent as the text NULL.
            If isnullstring(v) Or v Is Nothing Then
                v = "NULL"
            End If
            i.parmvalue = v
            If IsOutParm(i.parmptype) Then
                ' Only out-kind parameters keep an output file name; all others are set to "".
                i.OutFile = CType(xgParms.DataRows(p - 1).Cells(4).Value, String)
            Else
                i.OutFile = ""
            End If
        Next
        ' The Parm Type column is applied to parmptype before history is recorded and do_proc
        ' runs.
        set_parm_type()
        set_history_proc()
        ' With debug tracing on, every parameter's name, codes, type, precision and scale is
        ' logged in one line.
        If dbug Then
            v = "Numparms=" & parminfo.Count
            For Each i In parminfo
                v = v & ";Name=" & i.parmname & ",parmtype=" & i.parmptype & ",coltype=" & i.parmtype & "=" & i.parmdtype & ",prec=" & i.parmprec & ",scale=" & i.parmscale
            Next
            mod_trace("Runproc > Parminfo", v, "", "", "", "", "", "", "")
        End If

        ' if parameter starts with x' and ends with ' then assume parm is a hex string.
        ' So we  convert it to an ascii string
        For p = 1 To procparmnum_disp
            i = parminfo.Item(p)
            Dim t2 As String = i.parmvalue.Trim
            ' Converts a value written as x'...' (case-insensitive x, after trimming). Mid from
            ' position 3 with length Len-3 strips x' and the closing quote; for example, x'4142'
            ' gives 4142, which HexToStr then converts.
            If t2.ToLower.StartsWith("x'") And t2.EndsWith("'") Then
                v = VB.Mid(t2, 3, Len(t2) - 3)
                v = HexToStr(v)
                i.parmvalue = v
            End If
        Next

        'run the procedure and get the result
        Cursor.Current = Cursors.WaitCursor

        statlabel.Text = "Running procedure - please wait"
        comcancel.Enabled = False

        qr = New AQTQueryReq
        ' do_proc returns the result text shown in the status line. It receives the status label
        ' and the abort button, and fills qr, whose elap gives the elapsed seconds.
        c = do_proc(db, proc_creator, proc_name, parminfo, proc_creator_id, proc_id, statlabel, comabort, qr)
        comcancel.Enabled = True
        Activate()
        Cursor.Current = Cursors.Default


        ' load the return values into the parms
        Dim outparm As Boolean = False
        For p = 1 To procparmnum_disp
            i = parminfo.Item(p)
            ' Every row not marked IN gets its value back from parminfo. Hex 00 bytes and
            ' non-printable characters are replaced first when either option is set.
            If (xgParms.DataRows(p - 1).Cells(3).Value <> "IN") Then
                If opt.replace_hex00(db) Or opt.replace_nonprintable.value Then
                    i.parmvalue = replace_hex00(i.parmvalue)
                End If
                xgParms.DataRows(p - 1).Cells(1).Value = i.parmvalue
                outparm = True
            End If
        Next

        Dim col As Xceed.Grid.Column
        If outparm Then
            'outparm : set col width
            col = xgParms.Columns(1)
            ' Fitted width plus 20, kept between 120 and 400. A fitted width of 500 gives 400; 50
            ' gives 120.
            Dim w As Integer = col.GetFittedWidth + 20
            If w < 120 Then
                w = 120
            End If
            If w > 400 Then
                w = 400
            End If
            col.Width = w
        End If

        v = qr.elap.ToString("F2")
        ' Writes to the history file only for a new procedure or parameter set, or when the same
        ' call produced a different result.
        If history_same = False Or ProcHistory.result <> c Then
            ' write it to the history file now, either its a 
            ' new procedure name or a new result
            ProcHistory.result = c
            ProcHistory.elapsed = v

            history_write_one(history_filename_proc_new, history_proc_record_to_string())
        End If

        ' The status reads the result followed by the elapsed time to two decimals, such as "...
        ' (1.23 secs)".
        comresult = c & " (" & v & " secs)"
        statlabel.Text = comresult
        Exit Sub

        Cursor.Current = Cursors.Default

        Exit Sub
comrun_err:

        err_msg_simple("dbarunproc.comrun", Err.Description, "")
        Resume Next
    End Sub

    Private Sub comsql_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comsql.Click
        gen_proc_sql()
    End Sub

    Private Sub dbarunproc_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Refreshes the transaction menu items each time the form gains focus, so they follow db's
        ' current transaction state.
        setmode()
    End Sub

    Private Sub dbarunproc_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        initialise_form(Me, False)

    End Sub

    ''' <summary>
    ''' Creates five columns in fixed order: Parameter Name, Value, Data Type, Parm Type, Out File.
    ''' Code throughout the form uses their indexes 0 to 4. Parm Type gets an IN/INOUT/OUT
    ''' drop-down. Value and Out File get text editors whose "..." buttons are shown only while a
    ''' cell is being edited.
    ''' </summary>
    Private Sub GridSetUp()

        Dim ce As Xceed.Grid.Editors.ComboBoxEditor

        Try

            xgParms.DataRows.Clear()
            xgParms.Columns.Clear()

            grid_setup_xg(xgParms, True, True, "AQT0")
            grid_setcols_xg(xgParms, "Parameter Name,Value,Data Type,Parm Type,Out File", _
                               "160,300,100,100,100", False, "", "", "", True, "", False, "")

            xgParms.SingleClickEdit = True
            xgParms.RowSelectorPane.Visible = True
            xgParms.WordWrap = False
            xgParms.Trimming = System.Drawing.StringTrimming.EllipsisWord
            ColumnManagerRow1.AllowColumnReorder = False
            ColumnManagerRow1.AllowSort = False

            xgParms.Columns(0).Fixed = True
            xgParms.Columns(0).BackColor = Color.LightBlue
            xgParms.Columns(0).ReadOnly = True
            ' Parm Type is set read-only here but made editable again at 602, once its combo
            ' editor is attached.
            xgParms.Columns(3).ReadOnly = True

            ce = New Xceed.Grid.Editors.ComboBoxEditor
            ce.Items.Add(New Object() {"IN"})
            ce.Items.Add(New Object() {"INOUT"})
            ce.Items.Add(New Object() {"OUT"})
            xgParms.Columns(3).CellEditorManager = ce
            CType(ce.TemplateControl, Xceed.Editors.WinTextBox).DropDownSize = New Size(100, 150)
            xgParms.Columns(3).ReadOnly = False

            wtb.Name = "wtb1" ' so we can identify in genericdatamodel
            ' add a button to activate parm details
            Dim vbutton As New Button
            Dim c1 As Xceed.Grid.Column
            c1 = xgParms.Columns("Value")
            vbutton.Visible = False
            vbutton.Text = "..."
            vbutton.Width = 20
            vbutton.BackColor = Color.LightGray
            vbutton.Visible = False
            wtb.Controls.Add(vbutton)

            c1.CellEditorManager = New Xceed.Grid.Editors.TextEditor(wtb)
            ' The activation handlers show the button and wire its click only while a Value cell
            ' is being edited.
            AddHandler c1.CellEditorManager.ActivatingControl, AddressOf CellEditorManager_ActivatingControl
            AddHandler c1.CellEditorManager.DeactivatingControl, AddressOf CellEditorManager_DeactivatingControl

            c1.CellViewerManager = New Xceed.Grid.Viewers.TextViewer(wtb)

            ' add a button to activate parm details
            Dim vbutton2 As New Button
            'add it 
            Dim c2 As Xceed.Grid.Column
            c2 = xgParms.Columns(4)
            vbutton2.Text = "..."
            vbutton2.Width = 20
            vbutton2.BackColor = Color.LightGray
            vbutton2.Visible = False
            c2.ReadOnly = False
            wtb_outfile.Controls.Add(vbutton2)
            c2.CellEditorManager = New Xceed.Grid.Editors.TextEditor(wtb_outfile)
            c2.CellViewerManager = New Xceed.Grid.Viewers.TextViewer(wtb_outfile)
            ' Out File uses its own handlers, which wire only the button and not the keystroke
            ' handler.
            AddHandler c2.CellEditorManager.ActivatingControl, AddressOf CellEditorManager_ActivatingControl2
            AddHandler c2.CellEditorManager.DeactivatingControl, AddressOf CellEditorManager_DeactivatingControl2

            xgParms.Columns(0).BackColor = Color.FromArgb(214, 219, 231)

        Catch ex As Exception
            err_msg_simple("dbarunproc > GridSetUp: ", ex.Message, "")
        End Try

    End Sub
    ''' <summary>
    ''' Shows the Value cell's "..." button and hooks its click to CellButtonClick. It also hooks
    ''' editor_TextChanged, so every keystroke refreshes the length message and colour.
    ''' </summary>
    Private Sub CellEditorManager_ActivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
        Dim b As Button = CType(CType(e.Control, Xceed.Editors.WinTextBox).Controls(1), Button)
        b.Visible = True
        AddHandler b.Click, AddressOf CellButtonClick
        If TypeOf e.Control Is Xceed.Editors.WinTextBox Then
            Dim wtb As Xceed.Editors.WinTextBox = CType(e.Control, Xceed.Editors.WinTextBox)
            AddHandler wtb.TextBoxArea.TextChanged, AddressOf editor_TextChanged
        Else
        End If
    End Sub
    ''' <summary>
    ''' Undoes exactly what ActivatingControl added. Without this, each edit would add another
    ''' handler, and a click or keystroke would fire several times.
    ''' </summary>
    Private Sub CellEditorManager_DeactivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)

        Dim b As Button = CType(CType(e.Control, Xceed.Editors.WinTextBox).Controls(1), Button)
        b.Visible = False
        RemoveHandler b.Click, AddressOf CellButtonClick
        Dim wtb As Xceed.Editors.WinTextBox = CType(e.Control, Xceed.Editors.WinTextBox)
        RemoveHandler wtb.TextBoxArea.TextChanged, AddressOf editor_TextChanged
    End Sub
    ''' <summary>
    ''' Out File version: only the button is shown and wired; typing there gets no length check.
    ''' </summary>
    Private Sub CellEditorManager_ActivatingControl2(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
        Dim b As Button = CType(CType(e.Control, Xceed.Editors.WinTextBox).Controls(1), Button)
        AddHandler b.Click, AddressOf CellButtonClick
        b.Visible = True
    End Sub

    ''' <summary>
    ''' Hides the Out File button and unhooks its click.
    ''' </summary>
    Private Sub CellEditorManager_DeactivatingControl2(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
        Dim b As Button = CType(CType(e.Control, Xceed.Editors.WinTextBox).Controls(1), Button)
        b.Visible = False
        RemoveHandler b.Click, AddressOf CellButtonClick
    End Sub


    ''' <summary>
    ''' Runs only for the Value column. It reads the editor's live text while a cell is being
    ''' edited, and the cell value otherwise. It then rewrites the status message and re-colours the
    ''' value. CellButtonClick also calls it with Nothing arguments.
    ''' </summary>
    Private Sub editor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' user has manually entered a value in the editor
        ' we need to check the number of characters entered
        Try
            If Not (xgParms.Columns.IndexOf(xgParms.CurrentColumn) = 1) Then Exit Sub
            If xgParms.DataRows.Count < 1 Then Exit Sub
            If xgParms.CurrentRow Is Nothing Then Exit Sub
            Dim dr As Xceed.Grid.DataRow = CType(xgParms.CurrentRow, Xceed.Grid.DataRow)
            Dim v As String = ""
            If xgParms.CurrentCell IsNot Nothing Then
                Dim t As String
                If xgParms.CurrentCell.CellEditorControl IsNot Nothing Then
                    t = CType(xgParms.CurrentCell.CellEditorControl, Xceed.Editors.WinTextBox).TextBoxArea.Text
                Else
                    Dim width As Integer = xgParms.CurrentColumn.Width ' stop width changing with autosize.
                    t = xgParms.CurrentCell.Value.ToString
                End If
                set_parm_comment(dr, t)
                If xgParms.CurrentCell.CellEditorControl IsNot Nothing Then
                    set_cell_colour(dr, False, CType(xgParms.CurrentCell.CellEditorControl, Xceed.Editors.WinTextBox).TextBoxArea.Text)
                Else
                    set_cell_colour(dr, False, xgParms.CurrentCell.Value.ToString)
                End If
            End If

        Catch ex As Exception
            err_msg_simple("dbarow2 > editor_TextChanged: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Paints the Value text red or black. Empty and null-marker text always ends black. For
    ''' numeric types, non-numeric text is red. For character types, text longer than parmprec is
    ''' red; for example, precision 5 and a text length of 7 give red. Each warning is appended to
    ''' the status text set just before by set_parm_comment. Rows without an aqtparminfo Tag are
    ''' left unchanged.
    ''' </summary>
    Private Sub set_cell_colour(ByRef dr As Xceed.Grid.DataRow, ByRef setwhite As Boolean, Optional ByVal txt As String = "")
        ' check col text length for supplied value
        Try
            Dim status As Boolean = True
            ' txt is only supplied when character is typed in cell in the editor Assume is charcater text

            If txt = "" Then
                ' not typed in - this is because txt is supplied when user types in 

            Else
                'clear the backcolour of the background and the cell text if it was in an error state
                If isnullstring(txt) Then
                    ' leave container and background as is, but leave the col text alone, as it's a special case
                    ' so return. otherwise we get invalid data colours, but it's not an error
                Else
                    ' check the parm
                    If dr.Tag Is Nothing Then
                        Exit Sub
                    Else
                        If TypeOf dr.Tag Is aqtparminfo Then
                            Dim l As Integer = GetParmTextLength(txt)
                            Select Case col_type2(CType(dr.Tag, aqtparminfo).parmtype)
                                Case "N"
                                    ' numeric values - check it is numeric  
                                    If Not IsNumeric(txt) Then
                                        status = False
                                        statlabel.Text = statlabel.Text & ". Warning: value is not numeric"
                                    End If
                                Case "D" ' date time value - make sure we accept all formats ?????
                                Case "C" ' character value - makle sure each object can handle as much input as we display ??????
                                    If CType(dr.Tag, aqtparminfo).parmprec < l Then
                                        status = False
                                        statlabel.Text = statlabel.Text & ".  Warning: value is too long."
                                    End If
                            End Select
                        Else
                            Exit Sub
                        End If
                    End If
                End If
            End If

            If status = True Then
                CType(dr.Cells(1), Xceed.Grid.GridElement).ForeColor = Color.Black
            Else
                ' set the foreground text colour to red
                CType(dr.Cells(1), Xceed.Grid.GridElement).ForeColor = Color.Red
            End If
        Catch ex As Exception
            err_msg_simple("dbarunproc > set_cell_colour: ", ex.Message, "")
        End Try
    End Sub

    Private Sub dbarunproc_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Saves the window position under the same identifiers that set_proc restores it from,
        ' then brings the main window forward, ignoring errors.
        window_savepos_simple(Me, 3, 23, False, 0, 0)
        On Error Resume Next
        dbamdi.Activate()

    End Sub

    ''' <summary>
    ''' Loads the selected procedure: name from s1, id from s2 and extra text from s3. The load
    ''' order is the same as in set_proc, but the Value column minimum here is 100 rather than 120.
    ''' </summary>
    Private Sub lstproc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstproc.SelectedIndexChanged
        ' load the parameters of the selected procedure

        Dim item As ListItemObj

        Try
            item = CType(lstproc.SelectedItem, ListItemObj)
            proc_name = (CType(item.Data, threevals)).s1
            proc_id = (CType(item.Data, threevals)).s2
            proc_id2 = (CType(item.Data, threevals)).s3
            ' A list selection always uses the creator shown in lblc.
            proc_creator = pc
            get_proc_info()
            setup_screen()
            load_grid()
            set_inout(True)
            init_fields()
            For Each col As Xceed.Grid.Column In xgParms.Columns
                col.Width = col.GetFittedWidth + 20
            Next
            If xgParms.Columns(1).Width < 100 Then
                xgParms.Columns(1).Width = 100
            End If

        Catch ex As Exception
            err_msg_simple("dabrunproc > lstproc_SelectedIndexChanged: ", ex.Message, "")
        End Try

    End Sub
    Private Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click
        show_help(2198)
    End Sub
    ''' <summary>
    ''' Restores a procedure and its values from the history dialog. Saved values are split on "|"
    ''' and each Chr(4) is turned back into "|". For example, "a"+Chr(4)+"b|c|" gives "a|b" and "c".
    ''' Only the first procparmnum values are applied; values beyond that are ignored, and missing
    ''' ones leave the parameter unchanged. Neither set_inout nor init_fields runs afterwards, so
    ''' the restored values stay in the grid.
    ''' </summary>
    Private Sub menhist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhist.Click
        ' load a procedure and its parameter values from the history

        Dim i As aqtparminfo
        Dim Parms As Collection

        Try
            prochist_return = False
            dbaprochist.ShowDialog()

            If prochist_return Then

                proc_creator = ProcHistory.pcreator
                proc_name = ProcHistory.pname
                proc_id = ProcHistory.pname_id

                get_proc_info()

                ' Shows the saved name when its creator matches the label, otherwise procname.
                If proc_creator = pc Then
                    lstproc.Text = proc_name
                Else
                    lstproc.Text = procname
                End If

                ' loop through old parms and set value
                Parms = splitup_line_coll(ProcHistory.Parms, "|", False, True, False, "", False, False, False, False, False)
                For n As Integer = 1 To procparmnum
                    If n <= Parms.Count Then
                        i = parminfo.Item(n)
                        i.parmvalue = Replace(Parms.Item(n), Chr(4), "|")
                        If i.parmvalue Is Nothing Then
                            i.parmvalue = ""
                        End If
                    End If
                Next n

                setup_screen()
                load_grid()

            End If

        Catch ex As Exception
            err_msg_simple("dabrunproc > menhist_Click: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Loads a procedure from a typed name. The local proc_name here hides the form field of the
    ''' same name. split_tabname fills pc with the creator and t with the bare name.
    ''' </summary>
    Private Sub menpname_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menpname.Click
        ' get the procedure name from the user and load it

        Dim t, proc_name As String

        Try
            t = ""
            proc_name = InputBox("Enter Procedure name")
            If proc_name = "" Then
                Exit Sub
            End If
            ' split it up to see if it contains creator
            split_tabname(db, proc_name, pc, t, False, "", "")
            ' reload the procedures if the creator is changed
            If pc <> proc_creator Then
                lstproc.Items.Clear()
            End If
            proc_creator = pc
            proc_creator_id = ""
            lblc.Text = pc
            ' Rebuilds the whole form for the new creator, including the procedure list.
            set_proc() 'refresh the grid info
            ' get the proc id
            lstproc.Text = t ' name of proc only
            ' Setting the text alone may not raise the event, so the handler is called directly to
            ' load the parameters.
            lstproc_SelectedIndexChanged(lstproc, New System.EventArgs())

        Catch ex As Exception
            err_msg_simple("dabrunproc > menpname_Click: ", ex.Message, "")
        End Try

    End Sub

    Private Sub mentrans_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentrans.Click
        On Error GoTo mentrans_err
        ' db_trans returns error text; any non-empty result shows errmsg and leaves the mode
        ' unchanged.
        If Len(db_trans(db, True, True)) > 0 Then
            MsgBox(errmsg)
            Exit Sub
        End If
        setmode()
        MsgBox("System put into Transaction mode." & Chr(13) & "Changes will not be committed until Commit or Rollback is selected.")

        Exit Sub
mentrans_err:
        err_msg_simple("BeginTran", Err.Description, "")
    End Sub
    ''' <summary>
    ''' Commit and Rollback are enabled only inside a transaction, and Begin only outside one.
    ''' Nothing happens before db is set.
    ''' </summary>
    Private Sub setmode()
        ' enable or disable menus depending on whether in transaction mode or not
        If db Is Nothing Then
            Exit Sub
        End If
        If db.dbobj.InTransaction = False Then
            mentransc.Enabled = False
            mentransr.Enabled = False
            mentrans.Enabled = True
        Else
            mentransc.Enabled = True
            mentransr.Enabled = True
            mentrans.Enabled = False
        End If
    End Sub

    Private Sub mentransc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentransc.Click
        ' commit changes to the database

        Try

            ' After a successful commit, db_trans is called with False when autocommit is on; the
            ' menus are then refreshed.
            If Len(db_commit(db, True, True)) > 0 Then
                MsgBox(errmsg)
                Exit Sub
            End If
            If opt.autocommit.value(db) Then
                If Len(db_trans(db, False, True)) > 0 Then
                    MsgBox(errmsg)
                    Exit Sub
                End If
            End If
            setmode()

        Catch ex As Exception
            err_msg_simple("dbarunproc > mentransc_Click: ", ex.Message, "")
        End Try

    End Sub

    Private Sub mentransr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentransr.Click
        ' rollback changes to the database

        Try

            ' Same sequence as commit, but rolling back first.
            If Len(db_rollback(db, True, True)) > 0 Then
                MsgBox(errmsg)
                Exit Sub
            End If
            If opt.autocommit.value(db) Then
                If Len(db_trans(db, False, True)) > 0 Then
                    MsgBox(errmsg)
                    Exit Sub
                End If
            End If
            setmode()

        Catch ex As Exception
            err_msg_simple("dbarunproc > mentransr_Click: ", ex.Message, "")
        End Try

    End Sub

    Private Sub mr2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mr2.Click
        ' Menu shortcut that runs the same code as the Run button.
        comrun_Click(comrun, New System.EventArgs())
    End Sub

    Private Sub dataRowTemplate1_EditEnded(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataRowTemplate1.EditEnded

        Dim txt As String
        Dim dr As Xceed.Grid.DataRow
        Dim cell As Xceed.Grid.Cell

        Try

            dr = CType(xgParms.CurrentRow, Xceed.Grid.DataRow)
            ' After an edit in column index 2, the status comment is refreshed from that cell's
            ' text and the text is written back to the cell.
            If xgParms.CurrentColumn.Index = 2 Then
                cell = xgParms.CurrentCell
                txt = CType(cell.Value, String)
                set_parm_comment(dr, txt)
                cell.Value = txt
            End If
            If xgParms.CurrentColumn.Index = 0 Then
            End If

        Catch ex As Exception
            txt = "dbarunproc > dataRowTemplate1_EditEnded: "
            err_msg_simple(txt, ex.Message, "")
        End Try

    End Sub
    ''' <summary>
    ''' Shared by both "..." buttons and btnEditParm; what it does depends on the current column. On
    ''' Value it opens a detail dialog through the txtdetail value. On Parm Type it reapplies the
    ''' row style. On Out File it asks for a save-file name. Afterwards it refreshes the status and
    ''' colour itself.
    ''' </summary>
    Private Sub CellButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim dr As Xceed.Grid.DataRow = CType(xgParms.CurrentRow, Xceed.Grid.DataRow)
            If dr Is Nothing Then Exit Sub
            If xgParms.CurrentColumn.Index = 1 Then
                dbatxtdetail.Text = "Parameter Detail"
                ' The detail dialog is read-only whenever the Value cell is read-only.
                dbatxtdetail.txtvalue.ReadOnly = CType(dr.Cells(1), Xceed.Grid.GridElement).ReadOnly
                If dr.Cells(1).IsBeingEdited Then
                    ' End the edit if we're being called from an editor exit or validate event
                    dr.Cells(1).LeaveEdit(True)
                End If
                txtdetail = dr.Cells(1).Value.ToString
                Dim parmtype As String = CType(dr.Cells(3).Value, String)

                ' OUT values are only shown in a message box, so the value is not written back.
                If parmtype.ToUpper = "OUT" Then
                    ' disply only - do not allow editing
                    msg_box(txtdetail, Me, "Parameter Value", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
                    Exit Sub
                End If
                dbatxtdetail.Recognize_Hex_Literal = True
                dbatxtdetail.ShowDialog()
                ' Whatever the dialog left in txtdetail replaces the cell value.
                dr.Cells(1).Value = txtdetail

            End If
            If xgParms.CurrentColumn.Index = 3 Then
                Dim v As String
                v = CType(dr.Cells(3).Value, String)
                set_row_style(dr, v)
                dr.Cells(3).Value = v
            End If
            If xgParms.CurrentColumn.Index = 4 Then
                ' outfile
                Dim fn As String = CType(dr.Cells(4).Value, String)
                ' With no name yet, outparm.txt in the default directory is proposed. A name with
                ' no directory part is placed under the default directory.
                If fn = "" Then
                    fn = opt.defdir.value & "\outparm.txt"
                End If
                If file_dir(fn) = "" Then
                    fn = opt.defdir.value & "\" & fn
                End If
                fn = get_save_file_name(fn, "All Files (*.*)|*.*", 1, "Output Parm to File", "", True)
                ' A cancelled save dialog returns "" and leaves the cell unchanged.
                If fn = "" Then
                    Exit Sub
                End If
                dr.Cells(4).Value = fn
                ' The open editor's text is set as well, so the editor shows the new name.
                CType(dr.Cells(4).CellEditorControl, Xceed.Editors.WinTextBox).TextBoxArea.Text = fn
                GridSetColWidthOne(xgParms.Columns(4), 1000)
            End If
            ' we dont get an editor_TextChanged event as the textbox level is 0 after the button is clicked
            ' so do it here
            editor_TextChanged(Nothing, Nothing)

        Catch ex As Exception
            err_msg_simple("dbarunproc > CellButtonClick: ", ex.Message, "")
        End Try

    End Sub
    Private Sub xgParms_CurrentCellChanged(sender As Object, e As EventArgs) Handles xgParms.CurrentCellChanged
        ' Ignored during grid rebuilds. Otherwise it restarts the selection, and Edit is enabled
        ' only in the Value column.
        If gridLoading Then
            Return
        End If
        gridsel.StartSel()
        If xgParms.CurrentColumn.Index = 1 Then
            btnEditParm.Enabled = True
        Else
            btnEditParm.Enabled = False
        End If
    End Sub

    Private Sub xgParms_CurrentColumnChanged(sender As Object, e As EventArgs) Handles xgParms.CurrentColumnChanged

        Dim dr As Xceed.Grid.DataRow
        Dim cell As Xceed.Grid.Cell
        Dim t As String

        Try
            If gridLoading Then
                Exit Sub
            End If
            ' Landing on a Value cell refreshes the status line with that value's length or null
            ' note.
            If xgParms.CurrentColumn.Index = 1 Then
                dr = CType(xgParms.CurrentRow, Xceed.Grid.DataRow)
                cell = dr.Cells(1)
                t = cell.Value
                set_parm_comment(dr, t)
                cell.Value = t
            End If
        Catch ex As Exception
            t = "dbarunproc > xgParms_CurrentColumnChanged: "
            err_msg_simple(t, ex.Message, "")
        End Try


    End Sub

    Private Sub xgParms_CurrentRowChanged(sender As Object, e As EventArgs) Handles xgParms.CurrentRowChanged
        Dim cell As Xceed.Grid.Cell
        Dim t As String, dr As Xceed.Grid.DataRow
        Try
            If gridLoading Then
                Exit Sub
            End If
            If xgParms.CurrentColumn Is Nothing Then
                Exit Sub
            End If
            ' Same refresh when the current row changes while the Value column is current.
            If xgParms.CurrentColumn.Index = 1 Then
                dr = CType(xgParms.CurrentRow, Xceed.Grid.DataRow)
                cell = dr.Cells(1)
                t = cell.Value
                set_parm_comment(dr, t)
                cell.Value = t
            End If

        Catch ex As Exception
            t = "dbarunproc > xgParms_CurrentRowChanged: "
            err_msg_simple(t, ex.Message, "")
        End Try
    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles statlabel.Click
        ' Long status messages can be read in full in a message box by clicking the label.
        If Len(statlabel.Text) > 30 Then
            msg_box((statlabel.Text), dbamdi, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        End If
    End Sub

    Private Sub statlabel_TextChanged(sender As Object, e As EventArgs) Handles statlabel.TextChanged
        Try
            ' Re-colours the status strip and re-lays out the grid after each status change; any
            ' error is ignored.
            set_toolstrip_color(statlabel)
            do_resize()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Status line for a value. Null-marker text reads "Parameter is NULL"; any other text gives
    ''' its character count. Empty text adds a hint about entering NULL, except for parameter codes
    ''' 4 and 5. txt is passed ByRef but not changed here.
    ''' </summary>
    Private Sub set_parm_comment(ByVal dr As Xceed.Grid.DataRow, ByRef txt As String)
        Dim p As aqtparminfo
        Try
            p = CType(dr.Tag, aqtparminfo)
            If isnullstring(txt) Then
                statlabel.Text = "Parameter is NULL"
            Else
                statlabel.Text = "Text length: " & format_word("character", GetParmTextLength(txt), True)
                If Len(txt) = 0 And p.parmptype <> 4 And p.parmptype <> 5 Then
                    statlabel.Text = statlabel.Text & " . Note: to pass a NULL value, enter NULL or (null)"
                End If
            End If
        Catch ex As Exception
            Dim t As String = "dbarunproc > set_parm_comment: "
            err_msg_simple(t, ex.Message, "")
        End Try

    End Sub
    ''' <summary>
    ''' parminfo.ptype value will be column SMALLINT value
    ''' need to map this to corresponding parmtype 1,2,4,5 value
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub set_parm_type()
        Dim i, j As Integer
        Dim parminf As aqtparminfo

        Dim t As Xceed.Grid.Cell
        Dim str As String
        Try
            i = 0
            If parminfo IsNot Nothing Then
                For Each parminf In parminfo
                    ' Row i's Parm Type text is matched to the i-th collection item, so rows and
                    ' items must be in the same order.
                    t = xgParms.DataRows(i).Cells(3)
                    str = t.Value
                    parminf.parmptype = unformat_parm_type(str)
                    t.Value = str
                    i = i + 1
                Next
            End If
        Catch ex As Exception
            Dim msg As String = "dbarunproc > set_parm_type: "
            err_msg_simple(msg, ex.Message, "")
        End Try

    End Sub

    Private Sub menclose_Click(sender As Object, e As EventArgs) Handles menclose.Click
        Me.Close()
    End Sub
            
    Private Sub dbarunproc_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        do_resize()
    End Sub

    ''' <summary>
    ''' Fills the form width less 20 pixels. Height is the form height minus the status strip, the
    ''' grid top, frame1 and a 50-pixel margin, and frame1 sits 10 pixels below the grid. For
    ''' example, a height of 600 with a 22 strip, top 40 and a frame of 80 gives a 408 grid and a
    ''' frame at 458.
    ''' </summary>
    Private Sub do_resize()
        On Error Resume Next
        xgParms.Height = Me.Height - statmsg.Height - xgParms.Top - frame1.Height - 50
        xgParms.Left = 5
        xgParms.Width = Me.Width - 20
        frame1.Top = xgParms.Top + xgParms.Height + 10
    End Sub
    Private Sub menprnt_Click(sender As Object, e As EventArgs) Handles menprnt.Click
        Grid_Print(xgParms)
    End Sub

    Private Sub btnEditParm_Click(sender As Object, e As EventArgs) Handles btnEditParm.Click
        Try
            ' Same action as the in-cell "..." button, for the current cell; errors are swallowed.
            CellButtonClick(Nothing, Nothing)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' With an output file set, the file's contents are shown through the "&lt;aqtfile&gt;" prefix
    ''' of msg_box; a name with no directory is looked up in the default directory, and a missing
    ''' file gives a message instead. Otherwise the displayed Value text is shown.
    ''' </summary>
    Private Sub btnview_Click(sender As Object, e As EventArgs) Handles btnview.Click

        Dim t As String
        Dim dr As Xceed.Grid.DataRow
        Dim fn As String
        Try

            dr = CType(xgParms.CurrentRow, Xceed.Grid.DataRow)
            If dr Is Nothing Then
                Exit Sub
            End If
            If dr.Cells(4).Value <> "" Then
                fn = CType(dr.Cells(4).Value, String)
                If file_dir(fn) = "" Then
                    fn = opt.defdir(db) & "\" & fn
                End If
                If Not fileexists(fn, True) Then
                    MsgBox("File " & fn & " does not exist")
                    Exit Sub
                End If
                t = "<aqtfile>" & fn
                msg_box(t, Me, "Detail of Parameter", True, True, False, True, Nothing, True, Nothing, False, 0, False, False, "", False)
            Else
                ' load the value into the dialog.
                t = dr.Cells(1).GetDisplayText
                msg_box(t, Me, "Detail of Parameter", True, True, False, True, xgParms, False, Nothing, False, 0, False, False, "", False)
            End If
        Catch ex As Exception
            t = "dbarunproc > CellButtonClick: "
            err_msg_simple(t, ex.Message, "")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Codes 2, 4 and 5 count as output parameters. This decides Out File availability, column
    ''' visibility and the outfile key in generated SQL.
    ''' </summary>
    Private Function IsOutParm(ByVal ptype As Int16) As Boolean
        Return ptype = 2 Or ptype = 4 Or ptype = 5
    End Function
End Class
