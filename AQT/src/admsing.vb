''' <summary>
''' The window of one admin object (an action of screen type "sing", or of none): a field for each
''' parameter shown in the action's mode ("prop", "new", "alt" or "redef", in that order in a
''' parameter's and a section's showparm flags), on one page per section. Outside "new" the values
''' are read with the object's first query. Run fills the action's SQL skeletons (and in "alt" the
''' Alter SQL of each changed parameter) with the values and runs the statements, one directly,
''' several through the run window (dbalog), which hands the results back to process_results.
''' </summary>
Friend Class admsing
    Inherits System.Windows.Forms.Form

    Public tsed As System.Windows.Forms.ToolStrip
    Protected WithEvents comrun As System.Windows.Forms.ToolStripButton
    Protected WithEvents comshow As System.Windows.Forms.ToolStripButton
    Protected WithEvents comclose As System.Windows.Forms.ToolStripButton
    Protected tabs As System.Windows.Forms.TabControl
    Protected txtsql As System.Windows.Forms.TextBox
    Protected statmsg As System.Windows.Forms.ToolStripStatusLabel
    Protected comabort As System.Windows.Forms.Button

    Protected db As AQTDatabase
    Protected dbg As AQTDBGroup
    Protected adm As admobj
    Protected mode As String = ""
    Protected modeindex As Short = 1
    ''' <summary>One field per parameter (Nothing where the parameter is not shown) and the values last read or run.</summary>
    Private fields As New Collection
    Private baseline As New Collection

    Public Sub New()
        MyBase.New()
        tsed = New ToolStrip
        comrun = New ToolStripButton("Run")
        comshow = New ToolStripButton("Show SQL")
        comclose = New ToolStripButton("Close")
        tsed.Items.AddRange(New ToolStripItem() {comrun, comshow, comclose})
        tabs = New TabControl
        tabs.Dock = DockStyle.Fill
        txtsql = New TextBox
        txtsql.Multiline = True
        txtsql.ScrollBars = ScrollBars.Both
        txtsql.Dock = DockStyle.Bottom
        txtsql.Height = 100
        txtsql.Visible = False
        Dim ss As New StatusStrip
        statmsg = New ToolStripStatusLabel
        ss.Items.Add(statmsg)
        comabort = New Button
        comabort.Visible = False
        Controls.Add(tabs)
        Controls.Add(txtsql)
        Controls.Add(tsed)
        Controls.Add(ss)
        Controls.Add(comabort)
        Size = New Size(560, 480)
        Name = "admsing"
    End Sub

    ''' <summary>Reads action actno, puts the passed object in it, lays out the fields and shows the window.</summary>
    Public Sub setvars(ByVal indb As AQTDatabase, ByVal actno As Short, ByVal parms() As String, ByVal obtype As String, ByVal inmode As String, ByVal rightgrid As Boolean)
        setup(indb, actno, parms, inmode, rightgrid, False)
    End Sub

    ''' <summary>setvars' work; load_children also reads the sub-objects' definitions.</summary>
    Protected Sub setup(ByVal indb As AQTDatabase, ByVal actno As Short, ByVal parms() As String, ByVal inmode As String, ByVal rightgrid As Boolean, ByVal load_children As Boolean)
        Try
            db = indb
            dbg = db.db_group
            adm = New admobj
            If Not adm.get_parms(dbg, db, actno, load_children) Then
                MsgBox("AQT admin component cannot find the definition of object ")
                Exit Sub
            End If
            sysadmin.adm_get_passparms(adm, parms, rightgrid)
            mode = LCase(inmode)
            modeindex = CShort(Math.Max(1, Array.IndexOf(New String() {"", "prop", "new", "alt", "redef"}, mode)))
            Dim ignore1, ignore2 As Boolean
            Text = db.Name & " - " & sysadmin.adm_gen_sql_obj(db, adm.title, adm, ignore1, ignore2)
            If mode <> "new" Then sysadmin.adm_load_values(db, adm, statmsg, comabort)
            For Each p As admparm In adm.Parameters
                If mode = "new" And p.Value = "" Then p.Value = p.DefaultVal
            Next
            initialise_form(Me, False)
            layout_fields()
            Show()
        Catch ex As Exception
            err_msg_simple("admsing > setvars: ", ex.Message, "")
        End Try
    End Sub

    Private Function shown_in_mode(ByVal flags As String) As Boolean
        Return Mid(flags, modeindex, 1).ToLower <> "n"
    End Function

    Protected Overridable Sub layout_fields()
        Dim pages As New Collection
        For Each s As admsection In adm.sections
            Dim pg As New TabPage(IIf(s.SectionName <> "", s.SectionName, "General"))
            pg.AutoScroll = True
            pg.Tag = 0
            pages.Add(pg)
            If shown_in_mode(s.showsection) Then tabs.TabPages.Add(pg)
        Next
        If pages.Count = 0 Then
            Dim pg As New TabPage("General")
            pg.AutoScroll = True
            pg.Tag = 0
            pages.Add(pg)
            tabs.TabPages.Add(pg)
        End If
        For Each p As admparm In adm.Parameters
            Dim ctl As Control = Nothing
            Dim pg As TabPage = pages(IIf(p.SectionNo >= 1 And p.SectionNo <= pages.Count, p.SectionNo, 1))
            If shown_in_mode(p.showparm) And sysadmin.adm_showif(db, p.showif, adm) And tabs.TabPages.Contains(pg) Then
                Dim y As Integer = 8 + CInt(pg.Tag)
                Dim lbl As New Label
                lbl.Text = IIf(p.Desc <> "", p.Desc, p.parmname) & IIf(p.mand, " *", "")
                lbl.SetBounds(8, y + 3, 170, 20)
                ctl = make_field(p)
                ctl.SetBounds(185, y, 330, ctl.Height)
                ctl.Enabled = Not p.ReadOnly_Renamed
                pg.Controls.Add(lbl)
                pg.Controls.Add(ctl)
                pg.Tag = CInt(pg.Tag) + ctl.Height + 6
            End If
            fields.Add(ctl)
            baseline.Add(p.Value)
        Next
    End Sub

    ''' <summary>A check box ("c"), a list of the display values ("l", "xl"), a large text box ("ed") or a text box.</summary>
    Private Function make_field(ByVal p As admparm) As Control
        Select Case p.ParmType
            Case "c"
                Dim chk As New CheckBox
                chk.Checked = is_yes(p.Value)
                Return chk
            Case "l", "xl"
                Dim cmb As New ComboBox
                cmb.DropDownStyle = IIf(p.ParmType = "xl", ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                For j As Short = 1 To p.num_datavals
                    cmb.Items.Add(p.get_dataval_array_dispval(j))
                    If StrComp(dataval(p, j), p.Value, CompareMethod.Text) = 0 Then cmb.SelectedIndex = j - 1
                Next
                If cmb.SelectedIndex < 0 And p.ParmType = "xl" Then cmb.Text = p.Value
                Return cmb
            Case Else
                Dim txt As New TextBox
                If p.ParmType = "ed" Then
                    txt.Multiline = True
                    txt.ScrollBars = ScrollBars.Vertical
                    txt.Height = 60
                End If
                txt.Text = p.Value
                Return txt
        End Select
    End Function

    ''' <summary>The value of list item j: the text after "=", or the display text itself.</summary>
    Private Function dataval(ByVal p As admparm, ByVal j As Short) As String
        Dim f As Collection = admobj.split_entry(p.DataVals)
        Dim disp As String = "", v As String = ""
        split_two(admobj.entry_field(f, j), "=", disp, v, True)
        Return IIf(InStr(admobj.entry_field(f, j), "=") > 0, v, disp)
    End Function

    ''' <summary>Puts the fields' values into the parameters, and the object's schema and name.</summary>
    Private Sub read_fields()
        For i As Integer = 1 To adm.Parameters.Count
            Dim p As admparm = adm.Parameters(i)
            Dim ctl As Control = fields(i)
            If TypeOf ctl Is CheckBox Then
                p.Value = set_yn(CType(ctl, CheckBox).Checked)
            ElseIf TypeOf ctl Is ComboBox Then
                Dim cmb As ComboBox = ctl
                p.Value = IIf(cmb.SelectedIndex >= 0, dataval(p, CShort(cmb.SelectedIndex + 1)), cmb.Text)
            ElseIf ctl IsNot Nothing Then
                p.Value = ctl.Text
            End If
        Next
        ' As in the multi-object window: the schema and name parameters name the object.
        If adm.Schema_Parmno > 0 Then adm.Schema = adm.Parameters(adm.Schema_Parmno).Value
        If adm.Name_Parmno > 0 Then adm.Tname = adm.Parameters(adm.Name_Parmno).Value
        If adm.Schema_Parmno > 0 Or adm.Name_Parmno > 0 Then adm.fullname = get_tabname(db, format_col_name(db, adm.Schema), format_col_name(db, adm.Tname))
    End Sub

    ''' <summary>
    ''' The statements of the action for the values in the fields, into sysadmin.adm_sql; False,
    ''' with a message, when a mandatory field is empty.
    ''' </summary>
    Protected Overridable Function gen_sql() As Boolean
        Dim stmts As New Collection
        Dim m1, m2 As Boolean
        read_fields()
        For i As Integer = 1 To adm.Parameters.Count
            Dim p As admparm = adm.Parameters(i)
            If fields(i) IsNot Nothing And p.mand And Trim(p.Value) = "" Then
                MsgBox("A value is needed for " & IIf(p.Desc <> "", p.Desc, p.parmname))
                Return False
            End If
            If mode = "alt" And p.Alter_SQL <> "" And p.Value <> baseline(i) Then
                stmts.Add(sysadmin.adm_gen_sql_obj(db, sysadmin.adm_get_sql_obj(dbg, p.Alter_SQL, adm), adm, m1, m2))
            End If
        Next
        For Each s As admsql In adm.sql
            If s.GenIf <> "" AndAlso Not sysadmin.adm_showif(db, s.GenIf, adm) Then Continue For
            Dim stmt As String = sysadmin.adm_gen_sql_obj(db, sysadmin.adm_get_sql_obj(dbg, IIf(mode = "redef", s.sqlredef, s.sql), adm), adm, m1, m2)
            If Trim(stmt) <> "" Then stmts.Add(stmt)
        Next
        sysadmin.adm_sql_count = stmts.Count
        ReDim sysadmin.adm_sql(stmts.Count)
        For i As Integer = 1 To stmts.Count
            sysadmin.adm_sql(i).sql = stmts(i)
            sysadmin.adm_sql(i).result = ""
        Next
        Return True
    End Function

    Private Sub comshow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comshow.Click
        Try
            If Not gen_sql() Then Exit Sub
            txtsql.Text = sysadmin.adm_sql_from_array(db, False)
            txtsql.Visible = True
        Catch ex As Exception
            err_msg_simple("admsing > comshow_Click: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>Runs the statements: one directly, several through the run window.</summary>
    Private Sub comrun_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comrun.Click
        Dim ok As Boolean, errline As String = "", index As Short
        Try
            If Not gen_sql() Then Exit Sub
            If sysadmin.adm_sql_count = 0 Then
                statmsg.Text = "No SQL to run"
                Exit Sub
            End If
            Module1.words_count = sysadmin.adm_sql_count
            For i As Integer = 1 To sysadmin.adm_sql_count
                Module1.words(i) = sysadmin.adm_sql(i).sql
            Next
            If Module1.words_count = 1 Then
                Call Module1.do_sql_new(db, Module1.words(1), Module1.opt.maxrows(db), Module1.opt.maxcol(db), Nothing, "N", ok, errline, index, False, statmsg, comabort)
                sysadmin.adm_sql(1).result = IIf(ok, "OK", errline)
                process_results()
            Else
                Module1.dbalog_file = False
                Module1.dbalog_run = True
                dbalog.dbasql_called = Nothing
                dbalog.syntaxonly = False
                dbalog.smode = "S"
                set_log_caller()
                dbalog.db = db
                dbalog.loadgrid_xg(";")
                dbalog.Show()
            End If
        Catch ex As Exception
            err_msg_simple("admsing > comrun_Click: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' After a run: when every statement ran, the values run become the ones a later "alt" run
    ''' compares with; else the first error is shown.
    ''' </summary>
    Public Sub process_results()
        For i As Integer = 1 To sysadmin.adm_sql_count
            If sysadmin.adm_sql(i).result <> "OK" Then
                statmsg.Text = Replace(sysadmin.adm_sql(i).result, vbCrLf, " ")
                Exit Sub
            End If
        Next
        baseline = New Collection
        For Each p As admparm In adm.Parameters
            baseline.Add(p.Value)
        Next
        statmsg.Text = "SQL Processed OK"
    End Sub

    ''' <summary>Tells the run window which window takes its results.</summary>
    Protected Overridable Sub set_log_caller()
        dbalog.from_admsing = True
        dbalog.calling_admsing = Me
    End Sub

    Private Sub comclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comclose.Click
        Close()
    End Sub
End Class
