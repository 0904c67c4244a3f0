' Lets the user view and edit the batch parameter list held in batch_parms, along with whether
' parameters are enabled and which binding character marks them. On load the grid is built and
' then filled from batch_parms, one row per entry. Every method here relies on the column order
' Name, Desc, Pwd, Value. OK rebuilds batch_parms from the grid and stores it with the two
' options. Delete removes an entry from the list and the grid at once, so a later Cancel does not
' bring it back.
Imports Xceed.Grid
Imports Xceed
Imports Xceed.Editors
Imports Xceed.Grid.Editors
Imports System.ComponentModel
Imports aqt.ModString
Imports aqt.ModGrid
Partial Friend Class dbaparameters
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Clears the grid first so a reload never duplicates rows; each entry becomes one committed
    ''' row, with pwd stored in its text form.
    ''' </summary>
    Private Sub load_parms()
        Try
            Dim c As aqt_batch_parms
            Dim r As DataRow
            Me.xg.DataRows.Clear()
            For Each c In batch_parms
                r = Me.xg.DataRows.AddNew
                r.Cells(0).Value = c.Name
                r.Cells(1).Value = c.Desc
                r.Cells(2).Value = c.pwd.ToString
                r.Cells(3).Value = c.Value
                r.EndEdit()
                r = Nothing
            Next
        Catch ex As Exception
            err_msg_simple("load_parms", ex.Message)
            Exit Sub
        End Try
    End Sub
    Private Sub setup_grid()

        On Error GoTo Err_
        grid_setup_xg(xg, True, True, "simple")
        ' The column indexes 0 to 3 set up here are the ones load_parms, comok_Click and
        ' comdel_Click read and write.
        Call grid_setcols_xg(xg, "Parameter,Desc,Pwd,Value", "100,1,1,300", False, "", "t,f,f,t", "f,f,f,f")
        Call set_font_xg( _
            xg, _
            opt.dbadata_fontname.defaultval, _
            opt.dbadata_fontsize.defaultval, _
                        True, True, _
                            opt.dbadata_fontscript.value)
        xg.RowSelectorPane.Visible = True
        ' Keeps the insertion row editable so new parameters can be typed in; EndRowEdit checks
        ' each one before it is added.
        InsertionRow1.ReadOnly = False
        Exit Sub
Err_:
        err_msg_simple("setup_grid", Err.Description)

    End Sub

    Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click


        On Error GoTo Err_
        Me.Close()
        Exit Sub
Err_:
        err_msg_simple("comcan_Click", Err.Description)

    End Sub
    Private Sub comhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhelp.Click
        On Error GoTo Err_
        Call show_help(59)
        Exit Sub
Err_:
        err_msg_simple("comhelp_Click", Err.Description)

    End Sub
    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click


        On Error GoTo Err_

        ' The list is rebuilt from the grid, so deleted rows vanish and the Name, Desc, Pwd and
        ' Value columns are carried over. An error part way leaves it partly filled and the dialog open.
        batch_parms.Clear()
        Dim x As aqt_batch_parms
        Dim r As DataRow
        For Each r In xg.DataRows
            x = New aqt_batch_parms()
            x.Name = r.Cells(0).Value
            x.Desc = r.Cells(1).Value
            x.pwd = r.Cells(2).Value
            x.Value = r.Cells(3).Value
            batch_parms.Add(x)
        Next
        parms_write()


        ' The two options are saved only after parms_write succeeds; an earlier error skips them
        ' and leaves the dialog open.
        opt_enable_parms = chkparms.CheckState = CheckState.Checked
        Save_Setting("Options", "parms", set_yn(opt_enable_parms))
        opt_parms_char = cmbind.Text
        Save_Setting("Options", "parmchar", opt_parms_char)

        Me.Close()
        Exit Sub
Err_:
        err_msg_simple("comok", Err.Description)

    End Sub
    Private Sub dbaparameters_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        On Error GoTo Err_

        initialise_form(Me, False)
        Me.chkparms.CheckState = IIf(opt_enable_parms, CheckState.Checked, CheckState.Unchecked)
        ' The columns must exist before load_parms fills cells, so this call has to come first.
        setup_grid

        Call load_parms()

        'populate the binding variable cmb
        cmbind.Items.Clear()
        cmbind.Items.Add("$")
        cmbind.Items.Add(":")
        ' The saved character is shown as it is, whether or not it matches one of the two listed
        ' choices.
        cmbind.Text = opt_parms_char
        ' The handler is attached after loading, so only rows the user adds go through the name
        ' check.
        AddHandler Me.InsertionRow1.EndingEdit, AddressOf Me.EndRowEdit
        Exit Sub
Err_:
        err_msg_simple("Form_Load", Err.Description)
    End Sub
    Private Sub EndRowEdit(ByVal sender As Object, ByVal e As CancelEventArgs)

        Try
            ' Cancelling keeps the new row in edit until a parameter name is entered, so a row
            ' with no name is never added.
            If TypeOf sender Is InsertionRow Then
                Dim row As InsertionRow = CType(sender, InsertionRow)
                ' if the user did not enter the parameter name
                If row.Cells(0).Value Is Nothing Then
                    e.Cancel = True ' cancel the insertion
                    xg.CurrentCell = row.Cells(0) ' give back the focus to the cell to fill
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub comdel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comdel.Click

        Try
            Dim r As DataRow
            Dim parm As String
            r = xg.CurrentRow
            If IsNothing(r) Then Exit Sub
            parm = r.Cells(0).Value
            Dim c As Integer
            Dim cc As Integer
            Dim z As aqt_batch_parms
            cc = batch_parms.Count
            ' Walks batch_parms by index from Count down to 1, so the last entry with the row's
            ' name is removed; batch_parms_changed is set only when a stored entry matched.
            For c = cc To 1 Step -1
                z = batch_parms.Item(c)
                If z.Name = parm Then
                    batch_parms_changed = True
                    batch_parms.Remove(c)
                    r.Remove()
                    Exit Sub
                End If
            Next
            ' a row added in this dialog is not stored yet
            r.Remove()
        Catch ex As Exception

        End Try
    End Sub
End Class
