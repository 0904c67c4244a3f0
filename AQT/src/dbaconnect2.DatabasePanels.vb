' Code-behind for the connection dialog. It switches between the database-type panels, keeps the
' shared txtdbs name and lbldbtype label in step with each panel's fields, and fills a panel from
' a saved connection string. It also manages the recent-connections list: widening it to show
' descriptions, filtering and sorting it, and editing descriptions. selectiontype is the shared
' state that records which panel is active. Each lbl*_Click handler sets it, and dbotheritem_click
' routes a stored type code back to the matching handler.
Imports aqtdbinterface
Partial Friend Class dbaconnect2
    Inherits Form

    Private Sub mendemo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mendemo.Click
        ' The sample database is created before load_datasources runs, so the reloaded list
        ' already includes it.
        create_sample_database(True)
        load_datasources()
    End Sub

    Private Sub do_caption()
        Dim regty As String
        ' Only "R" and "X" name an edition; any other regtype value, including empty, falls to the
        ' evaluation caption.
        Select Case regtype
            Case "R"
                regty = "Standard Edition"
            Case "X"
                regty = "Extended Edition"
            Case Else
                regty = "Evaluation Version"
        End Select
        lblver.Text = text_before(AQT_Version(), "(") & IIf(is_64bit_mode(), "(64-bit) ", "(32-bit) ") & regty
    End Sub

    Private Sub lbldelacc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbldelacc.Click

        Try
            ' A negative index means nothing is selected, so nothing is removed.
            If lstacc.SelectedIndex < 0 Then Exit Sub
            Dim itemtext As String
            itemtext = lstacc.SelectedItem
            lstacc.Items.RemoveAt(lstacc.SelectedIndex)
            Dim i As Short
            ' Scans saved slots Access1..Access20 and deletes only the first slot whose value
            ' equals the removed text; later duplicates are kept.
            For i = 1 To 20
                If Get_Setting("Save", "Access" & CStr(i), "", False, False) = itemtext Then
                    Delete_Setting("Zalvitra", "Save", "Access" & CStr(i), False)
                    Exit For
                End If
            Next i

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtpwd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpwd.GotFocus
        ' If HideShowPassword is False, Not gives -1 and 1 And -1 is 1, so pb2 is enabled; if it
        ' is True the result is 0 and pb2 is disabled. A non-empty box leaves pb2 unchanged.
        If txtpwd.Text = "" Then pb2.Enabled = CBool(1 And Not opt.HideShowPassword.value)
    End Sub

    Private Sub txtpwd_TextChanged(sender As Object, e As EventArgs) Handles txtpwd.TextChanged
        If txtpwd.Text = "" Then pb2.Enabled = CBool(1 And Not opt.HideShowPassword.value)
    End Sub

    Public Function showhelp() As Short
        ' Maps the current selectiontype code to a fixed number, with 4 returned for any code not
        ' listed, including "d".
        Select Case selectiontype
            Case "f"
                Return 1575
            Case "c"
                Return 1147

            Case "a"
                Return 1577
            Case "db2"
                Return 401
            Case "o"
                Return 402
            Case "sql"
                Return 403
            Case "mysql"
                Return 404
            Case Else
                Return 4
        End Select
    End Function

    Private Sub mensortrec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mensortrec.Click
        ' The sort column and order are set on lvrecent_so before Sort is called, so the sort uses
        ' column 0 ascending.
        lvrecent_so.SortColumn = 0
        lvrecent_so.Order = SortOrder.Ascending
        lvrecent.Sort()
    End Sub

    Private Sub pbrec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbrec.Click
        Dim showdesc As Boolean
        ' Toggles the panel: a width under 400 (the collapsed 243) expands it, and the expanded
        ' 523 collapses it.
        showdesc = pnlrec.Width < (400)
        setup_recent_display(showdesc)
    End Sub

    ''' <summary>
    ''' showdesc True widens the panel, shows the description column and its menus, and hides
    ''' Panel3, Label8 and the sort menu; False reverses every one of these settings.
    ''' </summary>
    Private Sub setup_recent_display(ByVal showdesc As Boolean)
        If showdesc Then
            pnlrec.Width = (523)
            pbrec.Image = dbamdi.imglAQT.Images("left")
            ToolStripStatusLabel1.Text = "Note: right-click an entry to add a description"
            lvrecent.Columns(1).Width = (250)
            lvrecent.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            pnlrec.Width = (243)
            pbrec.Image = dbamdi.imglAQT.Images("right")
            ToolStripStatusLabel1.Text = default_msg
            lvrecent.Columns(1).Width = 0
            lvrecent.HeaderStyle = ColumnHeaderStyle.None
        End If
        Panel3.Visible = Not showdesc
        Label8.Visible = Not showdesc
        mensortrec.Visible = Not showdesc
        mendesc.Visible = showdesc
        mendescr.Visible = showdesc
        pbfiltR.Visible = showdesc
        ' The list and toggle button follow the panel width; for example 523 gives a list width of
        ' 510 with the button at 500.
        lvrecent.Width = pnlrec.Width - (13)
        pbrec.Left = lvrecent.Width - (10)

    End Sub
    ''' <summary>
    ''' Shared by both description menu items: a sender tagged "a" prompts for text through
    ''' dbarename, and any other sender clears the description.
    ''' </summary>
    Private Sub mendesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mendesc.Click
        Try
            If lvrecent.IsDisposed Then Exit Sub
            If lvrecent.SelectedItems.Count = 0 Then Exit Sub
            Dim litem As ListViewItem
            Dim dbrec As DB_list_type
            litem = lvrecent.SelectedItems(0)
            dbrec = litem.Tag
            If sender.tag = "a" Then
                ' dbarename_file passes the current description into the dialog and carries the
                ' edited text back after ShowDialog returns.
                dbarename_file = dbrec.Desc
                dbarename.Text = "Enter Database description"
                dbarename.ShowDialog()
            Else
                dbarename_file = ""
            End If
            ' Both branches write the same value to the visible column and to the record stored in
            ' the item's Tag.
            litem.SubItems(1).Text = dbarename_file
            dbrec.Desc = dbarename_file

        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtfilterR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilterR.TextChanged
        ' The recent list is reloaded on every keystroke in the filter box.
        load_recent(True)
    End Sub

    ''' <summary>
    ''' Tests one filter term against a string, without regard to case. A leading "-" negates the
    ''' result and a following "." requires a match at the start. For example, filter "-.abc" on
    ''' "abcdef" finds a match at position 1, so b is True and is then negated to False.
    ''' </summary>
    Private Function do_filter_one(ByVal instring As String, ByVal filter As String) As Boolean
        Try

            ' An empty filter, or one that is empty after removing its prefixes, matches
            ' everything.
            If filter = "" Then Return True
            filter = filter.Trim
            Dim isneg As Boolean
            Dim atfront As Boolean
            Dim b As Boolean
            If filter.StartsWith("-") Then
                isneg = True
                filter = Mid(filter, 2)
            Else
                isneg = False
            End If
            If filter.StartsWith(".") Then
                atfront = True
                filter = Mid(filter, 2)
            Else
                atfront = False
            End If
            b = True
            If Len(filter) > 0 Then
                Dim i As Short
                i = InStr(1, instring, filter, CompareMethod.Text)
                b = (i = 1 And atfront) Or (Not atfront And i > 0)
                If isneg Then b = Not b
            End If
            Return b
        Catch ex As Exception
            ' Any failure counts as a match, so the entry stays in the list.
            Return True
        End Try

    End Function

    Private Sub ToolStripStatusLabel1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.TextChanged
        set_toolstrip_color(ToolStripStatusLabel1)
    End Sub

    Private Sub lbldb2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbldb2.Click
        ' The port default is filled in only when the box is empty, so a value the user typed or
        ' loaded from a connection is kept.
        If txtdb2port.Text = "" Then txtdb2port.Text = 50000
        selectiontype = "db2"
        lbltype.Text = selectiontype
        SetDb2Name()
        lbldbtype.Text = cmbdb2.Text
        reset_checked(lbldb2)
        MovePanel(pnldb2, True)
    End Sub

    Private Sub txtdb2host_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdb2host.TextChanged
        SetDb2Name()
    End Sub

    ''' <summary>
    ''' Builds the display name: a non-empty alias wins; otherwise it is host-database, and the dash
    ''' is added whenever the host is set, so host "h" with no database gives "h-".
    ''' </summary>
    Sub SetDb2Name()

        If txtdb2alias.Text <> "" Then
            txtdbs.Text = txtdb2alias.Text
        Else
            txtdbs.Text = txtdb2host.Text
            If txtdbs.Text <> "" Then
                txtdbs.Text = txtdbs.Text & "-" & txtdb2db.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' A TNS name wins; otherwise the name is the host, with "-service" appended only when a
    ''' service is given.
    ''' </summary>
    Sub SetOracleName()
        If txtoratns.Text <> "" Then
            txtdbs.Text = txtoratns.Text
        Else
            txtdbs.Text = txtorahost.Text
            If txtoraserv.Text <> "" Then
                txtdbs.Text = txtdbs.Text & "-" & txtoraserv.Text

            End If
        End If

    End Sub
    ''' <summary>
    ''' The name is the machine, with "-database" appended only when a database is given.
    ''' </summary>
    Sub SetSQLName()
        txtdbs.Text = txtsqlmach.Text
        If txtsqldbs.Text <> "" Then txtdbs.Text = txtdbs.Text & "-" & txtsqldbs.Text
    End Sub

    Sub SetMySQLName()
        txtdbs.Text = txtmysqlhost.Text
        If txtmysqldbs.Text <> "" Then txtdbs.Text = txtdbs.Text & "-" & txtmysqldbs.Text
    End Sub



    Private Sub txtdb2db_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdb2db.TextChanged
        SetDb2Name()
    End Sub

    Public Function checkfield(ByVal t As TextBox, ByVal desc As String) As Boolean
        If t.Text = "" Then
            ' Focus moves to the empty box before the message, so the user lands on the field to
            ' fix.
            t.Focus()
            MsgBox("Specify " & desc)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Lists every driver whose name contains the driver text, without regard to case, and returns
    ''' how many were added. The combo is cleared first, and an exception returns 0.
    ''' </summary>
    Public Function loadDriversForDatabase(ByVal cmb As ComboBox, ByVal driver As String) As Short
        Try
            Dim dpos As Short = -1
            cmb.Items.Clear()
            Dim dbdrivers As Collection = dbenv.GetDrivers
            Dim drv As aqtdb_Driver
            For Each drv In dbdrivers
                If InStr(drv.DriverName, driver, CompareMethod.Text) > 0 Then
                    cmb.Items.Add(drv.DriverName)
                    ' dpos -1 means "none chosen yet". When every matching name contains
                    ' "Microsoft", the first driver stays selected.
                    If dpos = -1 And Not drv.DriverName.Contains("Microsoft") Then dpos = cmb.Items.Count - 1
                End If
            Next
            ' When no driver matched the Microsoft rule, index 0 is chosen; the index is applied
            ' only if at least one driver was added.
            If dpos < 0 Then dpos = 0
            If cmb.Items.Count > 0 Then cmb.SelectedIndex = dpos
            Return cmb.Items.Count
        Catch ex As Exception
            Return 0
        End Try

    End Function


    ''' <summary>
    ''' Every field is blanked first, so keys missing from the connection string leave empty fields
    ''' instead of values from a previous load.
    ''' </summary>
    Public Sub SetDB2Connection(ByVal recdbs As DB_list_type)
        Try
            txtdb2host.Text = ""
            txtdb2port.Text = ""
            cmbdb2.Text = ""
            txtdb2db.Text = ""
            txtdb2alias.Text = ""

            ' The string is split into key=value pairs on ";". Keys are compared in lower case,
            ' unknown keys are ignored, and a repeated key overwrites the earlier value.
            Dim pairs As Collection = splitup_parm_pairs(recdbs.connect_string, ";", "=")
            Dim arec As ModString.twovals
            For Each arec In pairs
                Select Case arec.s1.ToLower
                    Case "hostname"
                        txtdb2host.Text = arec.s2
                    Case "port"
                        txtdb2port.Text = arec.s2
                    Case "driver"
                        ' Surrounding braces are removed from the driver value so it matches the
                        ' plain names listed in the combo.
                        cmbdb2.Text = remove_from_start_end(arec.s2, "{", "}")
                    Case "database"
                        txtdb2db.Text = arec.s2
                    Case "dbalias"
                        txtdb2alias.Text = arec.s2
                End Select
            Next arec
        Catch ex As Exception

        End Try
    End Sub

    Public Sub SetOracleConnection(ByVal recdbs As DB_list_type)
        Try
            txtoratns.Text = ""
            txtorahost.Text = ""
            cmbora.Text = ""
            txtoraport.Text = ""
            txtoraserv.Text = ""
            Dim pairs As Collection = splitup_parm_pairs(recdbs.connect_string, ";", "=")
            Dim arec As ModString.twovals
            For Each arec In pairs
                'arec.s1 contains parameter, arec.s2 contains value
                Select Case arec.s1.ToLower
                    Case "driver"
                        cmbora.Text = remove_from_start_end(arec.s2, "{", "}")
                    Case "dbq", "servername"
                        ' A value without ":" is treated as a TNS name; a value like "h:1521/XE"
                        ' is split into host, port and service fields.
                        If InStr(arec.s2, ":") = 0 Then
                            txtoratns.Text = arec.s2
                        Else
                            Dim rhost As String = ""
                            Dim rport As String = ""
                            split_two(arec.s2, ":", rhost, rport, True)
                            txtorahost.Text = rhost
                            txtoraport.Text = text_before(rport, "/")
                            txtoraserv.Text = text_after(rport, "/")
                        End If

                End Select
            Next arec
        Catch ex As Exception

        End Try
    End Sub

    Public Sub SetSQLServerConnection(ByVal recdbs As DB_list_type)
        Try
            txtsqlmach.Text = ""
            txtsqldbs.Text = ""
            cmbsqlserver.Text = ""
            chksqltrust.Checked = False
            Dim pairs As Collection = splitup_parm_pairs(recdbs.connect_string, ";", "=")
            Dim arec As ModString.twovals
            For Each arec In pairs
                Select Case arec.s1.ToLower
                    Case "server"
                        txtsqlmach.Text = arec.s2
                    Case "driver"
                        cmbsqlserver.Text = remove_from_start_end(arec.s2, "{", "}")
                    Case "database"
                        txtsqldbs.Text = arec.s2
                    ' Only the key's presence matters: its value is not read, so any value checks
                    ' the box.
                    Case "trusted_connection"
                        chksqltrust.Checked = True
                End Select
            Next arec
        Catch ex As Exception

        End Try
    End Sub
    Public Sub SetMySQLConnection(ByVal recdbs As DB_list_type)
        Try
            txtmysqlhost.Text = ""
            txtmysqldbs.Text = ""
            cmbmysql.Text = ""
            txtmysqlport.Text = ""
            Dim pairs As Collection = splitup_parm_pairs(recdbs.connect_string, ";", "=")
            Dim arec As ModString.twovals
            For Each arec In pairs
                Select Case arec.s1.ToLower
                    Case "server"
                        txtmysqlhost.Text = arec.s2
                    Case "driver"
                        cmbmysql.Text = remove_from_start_end(arec.s2, "{", "}")
                    Case "database"
                        txtmysqldbs.Text = arec.s2
                    Case "port"
                        txtmysqlport.Text = arec.s2
                End Select
            Next arec
        Catch ex As Exception

        End Try
    End Sub
    Private Sub lbloracle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbloracle.Click
        Try
            ' Oracle fields get port 1521 and service "XE" only when they are empty.
            If txtoraport.Text = "" Then txtoraport.Text = 1521
            If txtoraserv.Text = "" Then txtoraserv.Text = "XE"
            selectiontype = "o"
            lbltype.Text = selectiontype
            SetOracleName()
            lbldbtype.Text = cmbora.Text
            reset_checked(lbloracle)
            MovePanel(pnloracle, True)
            Exit Sub

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btncloseother_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncloseother.Click
        Try
            pnlother.Visible = False
            ' Closing the panel returns to the "d" selection and makes the name box read-only and
            ' empty.
            selectiontype = "d"
            txtdbs.ReadOnly = True
            txtdbs.Text = ""

        Catch ex As Exception

        End Try
    End Sub

    Private Sub lblother_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblother.Click
        Try
            pnlother.Visible = True
            ' The panel is placed over pnldbs, and the panel type is read from its Tag and
            ' dispatched.
            pnlother.Left = pnldbs.Left
            pnlother.Top = pnldbs.Top
            txtdbs.ReadOnly = False
            txtdbs.Text = ""
            selectiontype = CStr(pnlother.Tag)
            dbotheritem_click(selectiontype)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Replays a panel selection from its type code by calling that panel's click handler with
    ''' Nothing arguments; an unknown code does nothing.
    ''' </summary>
    Public Sub dbotheritem_click(ByVal itemtype As String)
        Try
            Select Case itemtype
                Case "a"
                    lblacc_Click(Nothing, Nothing)
                Case "f"
                    lbldsn_Click(Nothing, Nothing)
                Case "d"
                    lblconn_Click(Nothing, Nothing)
                Case "db2"
                    lbldb2_Click(Nothing, Nothing)
                Case "o"
                    lbloracle_Click(Nothing, Nothing)
                Case "sql"
                    lblsqlserver_Click(Nothing, Nothing)
                Case "mysql"
                    lblmysql_Click(Nothing, Nothing)
            End Select
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtoratns_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtoratns.TextChanged
        SetOracleName()
    End Sub

    Private Sub cmbdb2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdb2.SelectedIndexChanged
        ' Keeps the type label in step when a different driver is chosen.
        lbldbtype.Text = cmbdb2.Text
    End Sub
    Private Sub cmbora_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbora.SelectedIndexChanged
        lbldbtype.Text = cmbora.Text
    End Sub

    Private Sub lblsqlserver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblsqlserver.Click
        selectiontype = "sql"
        lbltype.Text = selectiontype
        SetSQLName()
        lbldbtype.Text = cmbsqlserver.Text
        reset_checked(lblsqlserver)
        MovePanel(pnlsqlserver, True)
    End Sub

    Private Sub txtsqlmach_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsqlmach.Enter
        ' The hint is visible only while the machine box has focus.
        lblsqlhint.Visible = True
    End Sub

    Private Sub txtsqlmach_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsqlmach.Leave
        lblsqlhint.Visible = False
    End Sub

    Private Sub txtsqlmach_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsqlmach.TextChanged
        SetSQLName()
    End Sub

    Private Sub txtsqldbs_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsqldbs.TextChanged
        SetSQLName()
    End Sub

    Private Sub lblmysql_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblmysql.Click
        selectiontype = "mysql"
        ' The MySQL port box gets 3306 only when it is empty.
        If txtmysqlport.Text = "" Then txtmysqlport.Text = 3306
        lbltype.Text = selectiontype
        SetMySQLName()
        lbldbtype.Text = cmbmysql.Text
        reset_checked(lblmysql)
        MovePanel(pnlmysql, True)
    End Sub

    Private Sub txtmysqlhost_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmysqlhost.TextChanged
        SetMySQLName()
    End Sub

    Private Sub txtmysqldbs_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmysqldbs.TextChanged
        SetMySQLName()
    End Sub

    Private Sub txtdb2alias_TextChanged(sender As Object, e As EventArgs) Handles txtdb2alias.TextChanged
        ' An alias overrides the host-database name, so a change to it rebuilds the name.
        SetDb2Name()
    End Sub
End Class
