' Handles two events on a data-loading form: a change of load mode and a change of table name.
' change_load_mode enables or disables the delete, create and key controls based on the mode combo
' index, and relabels the load button. change_table_name loads details for the chosen table, or
' clears the source, depending on which combo changed. Both methods report any exception through
' err_msg_simple instead of raising it.
Partial Friend Class dbaload
    Inherits System.Windows.Forms.Form

    Public WithEvents chkcreate As System.Windows.Forms.CheckBox
    Public WithEvents _cmbtable_0 As System.Windows.Forms.ComboBox
    Public WithEvents txtkey As System.Windows.Forms.TextBox
    Public WithEvents comkey As System.Windows.Forms.Button
    Public WithEvents cmbmode As System.Windows.Forms.ComboBox
    Public WithEvents txtcolfunc5 As System.Windows.Forms.TextBox
    Public WithEvents txtcoltype5 As System.Windows.Forms.TextBox
    Public WithEvents txtnumrows As System.Windows.Forms.TextBox
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents btnscan As System.Windows.Forms.Button
    Public WithEvents txtdbname As System.Windows.Forms.TextBox
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents txtbulk As System.Windows.Forms.TextBox
    Public WithEvents chkbulk As System.Windows.Forms.CheckBox
    Public WithEvents chkdropwarn As System.Windows.Forms.CheckBox
    Public WithEvents chkdelwarn As System.Windows.Forms.CheckBox
    Public WithEvents txtdelim As System.Windows.Forms.TextBox
    Public WithEvents txthex As System.Windows.Forms.TextBox

    Private Sub change_load_mode()
        Try
            'see if need to turn off create and delete
            Dim mdelon As Boolean = cmbmode.SelectedIndex < 2
            Dim mkeyon As Boolean = cmbmode.SelectedIndex > 0

            chkdel.Enabled = mdelon
            chkcreate.Enabled = mdelon

            txtkey.Enabled = mkeyon
            comkey.Enabled = mkeyon

            Dim label As String
            If mdelon Then
                label = "Load"
            Else
                label = "Update"
            End If

            comload(0).Text = label & " Data"

            ' Disabling chkcreate leaves its check mark in place, so update mode must clear it
            ' explicitly and tell the user.
            If cmbmode.SelectedIndex = 2 And chkcreate.Checked Then
                chkcreate.Checked = False
                MsgBox("Note: Create New Table cannot be used in Update mode. This option has been de-selected", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            err_msg_simple("dbaload > change_load_mode(): ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 means the combo backed by db changed, and index 1 means the source side changed. Any
    ''' other index does nothing.
    ''' </summary>
    Private Sub change_table_name(ByRef index As Short)
        Try
            ' Skips all work while the table list is being filled, so populating the combo does
            ' not trigger reloads.
            If loading_table_list Then Return

            Select Case index
                Case 0
                    set_dbs_color(db)        'revert cmb key fields back to black

                    If Not chkcreate.Checked Then   'don't try to load existing create statement if creating a new table
                        ' The typed name is saved and restored around load_xgtab so the combo
                        ' keeps the chosen table name.
                        Dim strtable As String = _cmbtable_0.Text
                        load_xgtab(db, strtable)
                        _cmbtable_0.Text = strtable
                    End If

                    ' If both options are set, same_schema_name wins over same_name.
                    If ModLoad.load_options.same_schema_name Then
                        set_source_same_schema_name()
                    ElseIf ModLoad.load_options.same_name Then
                        set_source_same_name()
                    End If

                    ' Only the modes that use a key (index 1 or 2) look up the primary key.
                    If cmbmode.SelectedIndex > 0 Then get_pk_for_table()

                Case 1
                    'only if source table is a table: clear out source table and field list
                    If ModLoad.load_options.source_type = "T" And Not setting_up Then
                        reset_source()
                    End If
            End Select
        Catch ex As Exception
            err_msg_simple("dbaload > change_table_name: ", ex.Message, "")
        End Try
    End Sub


End Class
