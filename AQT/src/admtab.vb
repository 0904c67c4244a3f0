''' <summary>
''' The window of an admin object whose parts are objects of their own, such as a table and its
''' columns (screen type "tab"): admsing's fields in the mode of the action's menu group, and a
''' page per sub-object with a grid of its rows (read, outside "new", with the sub-object's first
''' query for the object in hand; rows can be added). In the action's SQL, "&lt;sub-object name&gt;"
''' stands for the sub-object's rows, each its first SQL skeleton filled with the row, joined by
''' commas.
''' </summary>
Friend Class admtab
    Inherits admsing

    Private subgrids As New Collection

    Public Sub New()
        MyBase.New()
        Name = "admtab"
    End Sub

    Public Overloads Sub setvars(ByVal indb As AQTDatabase, ByVal actno As Short, ByVal parms() As String, ByVal obtype As String, ByVal rightgrid As Boolean)
        Dim act As admactionobj = sysadmin.adm_get_action(indb.db_group, actno)
        setup(indb, actno, parms, IIf(act Is Nothing, "", act.menu_group), rightgrid, True)
    End Sub

    Protected Overrides Sub layout_fields()
        MyBase.layout_fields()
        Dim m1, m2 As Boolean
        For Each s As admsubobj In adm.SubObjects
            If s.subobj Is Nothing Then Continue For
            Dim xg As New Xceed.Grid.GridControl
            xg.Dock = DockStyle.Fill
            xg.Tag = s
            Dim pg As New TabPage(IIf(s.subobj.title <> "", s.subobj.title, s.obj_name))
            pg.Controls.Add(xg)
            tabs.TabPages.Add(pg)
            sysadmin.adm_set_object_parms_obj(s.subobj, adm.Schema, adm.Tname, adm.fullname, "", "", "", "", "")
            sysadmin.adm_setup_grid_mult_xg(db, xg, s.subobj, modeindex, statmsg, comabort, True, False)
            xg.FixedFooterRows.Add(New Xceed.Grid.InsertionRow)
            If mode <> "new" And s.subobj.queries.Count > 0 Then
                Dim q As admquery = s.subobj.queries.Item(1)
                For i As Short = 1 To 4
                    If q(i) <> "" Then sql_parms_value(i) = sysadmin.adm_gen_sql_obj(db, q(i), s.subobj, m1, m2)
                Next
                sysadmin.adm_populate_grid_mult_xg(db, xg, s.subobj, Nothing, statmsg, comabort, False, "", "")
            End If
            subgrids.Add(xg)
        Next
    End Sub

    Protected Overrides Sub set_log_caller()
        dbalog.from_admtab = True
        dbalog.calling_admtab = Me
    End Sub

    Protected Overrides Function gen_sql() As Boolean
        Dim m1, m2 As Boolean
        If Not MyBase.gen_sql() Then Return False
        For Each xg As Xceed.Grid.GridControl In subgrids
            Dim s As admsubobj = xg.Tag
            Dim rows As String = ""
            If s.subobj.sql.Count > 0 Then
                Dim skel As String = sysadmin.adm_get_sql_obj(dbg, CType(s.subobj.sql(1), admsql).sql, s.subobj)
                For Each dr As Xceed.Grid.DataRow In xg.DataRows
                    Dim i As Integer = 0
                    For Each p As admparm In s.subobj.Parameters
                        i += 1
                        If i > dr.Cells.Count Then Exit For
                        Dim v As Object = dr.Cells(i - 1).Value
                        p.Value = IIf(TypeOf v Is Boolean, set_yn(v), get_obj_value(v))
                    Next
                    rows = concat(rows, sysadmin.adm_gen_sql_obj(db, skel, s.subobj, m1, m2), ", ")
                Next
            End If
            For i As Integer = 1 To sysadmin.adm_sql_count
                sysadmin.adm_sql(i).sql = Replace(sysadmin.adm_sql(i).sql, "<" & s.obj_name & ">", rows, 1, -1, CompareMethod.Text)
            Next
        Next
        Return True
    End Function
End Class
