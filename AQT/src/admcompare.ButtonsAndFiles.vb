' Handles the compare form's buttons and option controls, and reads and writes compare option
' files. The resync button fills the shared dbalog settings and shows that dialog with the
' generated script. SaveOptions writes a title line, the options block and the compare details,
' using the same CRLF and ";" separators that OpenOptions passes to adm_load_compoptions. The
' index accessor functions pick between paired "_0"/"_1" controls.
Option Explicit On
Partial Friend Class admcompare
    Inherits System.Windows.Forms.Form

    Public WithEvents _comsel_0 As System.Windows.Forms.Button
    Public WithEvents _txtschema_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtschema_0 As System.Windows.Forms.TextBox
    Public WithEvents _optcomp_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optcomp_1 As System.Windows.Forms.RadioButton
    Public WithEvents _txtobj_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtobj_1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Exits quietly unless objcomp reports that a resync was generated and it has a file name. It
    ''' targets db(0) when resync_schema1 is set, otherwise db(1).
    ''' </summary>
    Private Sub btnrscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrscript.Click
        Try

            If Not objcomp.gen_resync Then Exit Sub

            Dim dbr As AQTDatabase

            If objcomp.resync_schema1 Then
                dbr = db(0)
            Else
                dbr = db(1)
            End If

            If objcomp.resync_file_actual = "" Then Exit Sub


            ' The dbalog settings and shared flags must all be set before loadgrid_xg, because the
            ' dialog reads them when it loads the file.
            dbalog_fname = objcomp.resync_file_actual
            fd_start = 1

            dbalog_file = True
            dbalog_run = False
            dbalog.dbasql_called = Nothing
            dbalog.syntaxonly = False
            dbalog.smode = "S"
            dbalog.db = dbr

            dbalog.loadgrid_xg(objcomp.resync_delim, False, False)
            ' ShowDialog is modal, so this handler waits until the dialog is closed.
            dbalog.ShowDialog(dbamdi)
        Catch ex As Exception
            err_msg_simple("admcomnpare > btnrscript_Click", ex.Message, "")
        End Try
    End Sub


    Private Sub btnall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnall.Click
        SelectList(True)
    End Sub

    ''' <summary>
    ''' Sets every item to one state. Any exception is swallowed, so a failure part-way leaves only
    ''' the earlier items changed.
    ''' </summary>
    Private Sub SelectList(ByVal selectall As Boolean)
        Try
            Dim i As Short

            With lstcomp
                For i = 0 To lstcomp.Items.Count - 1
                    .SetItemCheckState(i, IIf(selectall, CheckState.Checked, CheckState.Unchecked))
                Next
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnnone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnone.Click
        SelectList(False)
    End Sub
    ''' <summary>
    ''' Maps the three resync radio buttons to 0, 1 or 2. If neither optresync1 nor optresync2 is
    ''' checked, the value is 2.
    ''' </summary>
    Private Sub SetResyncDesc()
        Dim resyncint As Short
        If Me.optresync1.Checked Then
            resyncint = 0
        ElseIf Me.optresync2.Checked Then
            resyncint = 1
        Else
            resyncint = 2
        End If
        lblchg.Text = adm_CompareResyncDesc(optcomp(0).Checked, resyncint, txtobj(0).Text, txtobj(1).Text, txtschema(0).Text, txtschema(1).Text, txtdbs0.Text, cmbdbs.Text)
    End Sub
    Private Sub optresync2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optresync3.CheckedChanged, optresync2.CheckedChanged
        SetResyncDesc()
    End Sub
    Private Sub btnpause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpause.Click
        pause = True
    End Sub
    Private Sub btngoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngoto.Click
        OpenDirectory(file_dir(txtfname.Text))
    End Sub
    Private Sub btngotoR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngotoR.Click
        OpenDirectory(file_dir(txtresync.Text))
    End Sub
    ''' <summary>
    ''' Index 0 returns the "_0" control. Any other index, such as 1 or 5, returns the "_1" control.
    ''' The other accessors below follow the same rule.
    ''' </summary>
    Private Function txtschema(ByVal Index As Short) As TextBox
        Select Case Index
            Case 0
                Return _txtschema_0
        End Select

        Return _txtschema_1
    End Function
    Private Function txtobj(ByVal Index As Short) As TextBox
        Select Case Index
            Case 0
                Return _txtobj_0
        End Select

        Return _txtobj_1
    End Function
    Private Function optcomp(ByVal Index As Short) As RadioButton
        Select Case Index
            Case 0
                Return _optcomp_0
        End Select

        Return _optcomp_1
    End Function
    Private Function comsel(ByVal Index As Short) As Button
        Select Case Index
            Case 0
                Return _comsel_0
        End Select

        Return _comsel_1
    End Function

    Private Sub txtfilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.TextChanged
        SetFilterColour(txtfilter)
    End Sub

    ''' <summary>
    ''' Builds querydir plus "\compare_&lt;DBTypeName&gt;_&lt;objname in lower case&gt;.txt". For
    ''' example, type "X" and objname "Emp" give "...\compare_X_emp.txt". Any exception yields "".
    ''' </summary>
    Private Function GetDefaultFilename() As String


        Try
            Dim fn As String = opt.querydir(db(0))

            fn &= "\compare_" & db(0).DBTypeName & "_" & adm(0).objname.ToLower & ".txt"
            GetDefaultFilename = fn
        Catch
            GetDefaultFilename = ""
        End Try

    End Function
    Private Sub DoAutoSave()
        ' Saves without a confirmation message, so autosave stays silent.
        If chkauto.Checked Then SaveOptions(DefaultFilename, False)
    End Sub
    Private Sub OpenOptions(ByVal fname As String, ByVal domsg As Boolean)

        Dim strErr As String
        Dim fstr As String
        Dim objname As String = ""

        fstr = read_file(fname, 0, False, True, False, True, True, "")

        ' A non-empty strErr means parsing failed. In that case the method returns before any
        ' control is changed.
        strErr = adm_load_compoptions(fstr, adm(0), compare_objects_list, vbCrLf, ";", True, objname)
        If strErr <> "" Then
            If domsg Then
                MsgBox(strErr, MsgBoxStyle.ApplicationModal)
            End If

            Exit Sub
        End If

        LoadCompOptions(objname)

        Dim i As Integer
        Dim savedobj As sysadmin.compare_obj_type

        ' compare_objects_list is 1-based and lstcomp is 0-based, so saved item i sets the check
        ' on list row i-1. This matches by position, not by name.
        For i = 1 To compare_objects_list.Count
            savedobj = compare_objects_list.Item(i)
            lstcomp.SetItemChecked(i - 1, savedobj.Do_Compare)
        Next

        If lstcomp.Items.Count > 0 Then
            ' Runs the selection handler directly so the controls tied to the selected item
            ' refresh after loading.
            lstcomp_SelectedIndexChanged(Nothing, Nothing)
        End If

    End Sub
    Private Sub SaveOptions(ByVal fname As String, ByVal show_saved_msg As Boolean)
        Dim fstr As String


        fstr = Me.adm(0).title & vbCrLf & SaveCompOptions() & vbCrLf
        fstr = fstr & SaveCompareDetails(";", vbCrLf)

        ' The file name is recorded in ModComp before the write.
        ModComp.objcomp_filename = fname
        save_to_file(fname, fstr, False, show_saved_msg, False)
    End Sub

    Private Sub chkauto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkauto.CheckedChanged
        Try

            ' Stored as "Y" or "N". The status note is skipped while setting_up is true, so
            ' restoring the setting during setup shows no message.
            Save_Setting("Settings", COMPAUTOSAVE, IIf(chkauto.Checked, "Y", "N"), False, False, False)
            If chkauto.Checked And Not setting_up Then ToolStripStatusLabel1.Text = "Note: the Options will be saved when you next run a compare or close the window"

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripStatusLabel1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.TextChanged
        set_toolstrip_color(ToolStripStatusLabel1)
    End Sub
    Private Sub chkredef_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkredef.CheckedChanged
        ' The name box can be used only while redefinition is checked.
        chkredefname.Enabled = chkredef.Checked
    End Sub
End Class
