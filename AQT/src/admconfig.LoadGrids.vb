' Fills the admin configuration form's Xceed grids from an admobj and from the query and DDL
' collections held by dbg, and writes the column grid back into an action's parameter list.
' load_parm_grids clears and refills the info grid and six child grids, appending five blank rows
' to each child grid for new entries and then sizing columns through ModGrid.GridSetColWidth.
' load_queries and load_ddl follow the same clear, fill, pad and size pattern. save_changes finds
' the action by id, clears its ActionParms, calls save_changes_parms, then appends one string per
' non-blank column row and updates the change flags.
Imports System.DateTime
Imports System.String
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb
Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports Xceed.Chart.Core
Imports Xceed.Chart.Standard

Partial Class admconfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Status strip whose first item receives hint text from showif_message, so it needs at least
    ''' one item before that method runs.
    ''' </summary>
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip

    ''' <summary>
    ''' Set to True by save_changes at the same moment somethingchanged is cleared.
    ''' </summary>
    Private filechanged As Boolean

#Region " Load Grids "

    ''' <summary>
    ''' Which info rows appear depends on the flags: objentry shows Object Name and No Comments
    ''' instead of the obj, parms, mode and pass-query rows; dispwindow "auth" hides Auth,
    ''' Alter/Drop SQL, Add SQL2 and List Query and adds Auth Buttons and Flag; "mult" adds the
    ''' filter, selected and favourite rows.
    ''' </summary>
    Private Sub load_parm_grids(ByRef adm As admobj, ByRef objentry As Boolean, ByRef dispwindow As String)
        Dim i As Short

        ' Any error jumps to the handler and skips the rest, so grids not yet cleared keep
        ' whatever the previous load put in them.
        On Error GoTo err_handler

        xginfo.DataRows.Clear()
        'must do this so that the binding is cleared out

        add_xginfo_row("Title", adm.title)
        add_xginfo_row("Caption", adm.Caption)
        If objentry Then
            add_xginfo_row("Object Name", adm.objname, "objname")
        Else
            add_xginfo_row("obj", adm.obj, "obj")
            add_xginfo_row("Obj Parms", adm.Obj_Pass_parms, "objparms")
            add_xginfo_row("Pass Query (monitor only)", adm.passquery, "passquery")
            add_xginfo_row("Mode", adm.Mode)
            add_xginfo_row("Parms", adm.ParmsProperty)
            add_xginfo_row("Parms (from right grid)", adm.ParmsR, "parmsR")
        End If
        add_xginfo_row("Desc", adm.Desc)
        add_xginfo_row("Copy From", adm.CopyFrom, "copyfrom")
        ' The Boolean is shown as "y" or an empty cell, not "n".
        add_xginfo_row("Use Create/Replace", IIf(adm.UseCreateReplace, "y", ""), "crepl")

        If objentry And dispwindow <> "auth" Then
            add_xginfo_row("Auth", adm.Auth)
            ' A VB array declared with (4) has indexes 0 to 4; only 1 to 4 are filled to match
            ' Auth_Parms numbering, so slot 0 stays Nothing.
            Dim authp(4) As String
            For i = 1 To 4
                authp(i) = adm.Auth_Parms(i)
            Next

            add_xginfo_row("Auth Parms", ModString.delimited_list(authp, ", ", 0, False), "authp")
            add_xginfo_row("Alter SQL", adm.AltSQL, "altsql")
            add_xginfo_row("Drop SQL", adm.DelSQL, "delsql")
        End If
        ' Add SQL1 and Add SQL2 share the tag "addsql", so the tag alone does not tell the two
        ' rows apart.
        add_xginfo_row("Add SQL1", adm.AddSQL(1), "addsql")
        If objentry And dispwindow <> "auth" Then
            add_xginfo_row("Add SQL2", adm.AddSQL(2), "addsql")
            add_xginfo_row("List Query", adm.List_Query, "listq")
        End If

        If dispwindow = "mult" Then
            add_xginfo_row("Filter", set_yn(adm.DoFilter, True), "filter")
            add_xginfo_row("Show Selected", set_yn(adm.DoSelected, True), "sel")
            add_xginfo_row("Copy favourite list", set_yn(adm.Fav_CopyList, True), "fav")
        End If
        add_xginfo_row("Message Query", adm.Msg_Query, "mquery")

        If dispwindow = "auth" Then
            add_xginfo_row("Auth Buttons", adm.Auth_buttons, "authb")
            add_xginfo_row("Auth Flag", adm.Auth_Flags, "authf")
        End If

        If objentry Then
            add_xginfo_row("No Comments?", IIf(adm.No_Comments, "y", ""), "nocomm")
        End If
        add_xginfo_row("FileName of saved-parms", adm.SaveParms, "saveparms")
        ' Width limits differ between grids: opt.maxwidth(db) here and for sql, mon, query and
        ' ddl, opt.maxwidth.value for queries, sections and sub objects, and 0 for rel objects.
        Call ModGrid.GridSetColWidth(xginfo, opt.maxwidth(db), False, -1, False)

        '# ====  queries  ==== #

        xgqueries.DataRows.Clear()
        Dim j As Short = 0
        Dim q As admquery
        ' Each admquery becomes one row; its four numbered parameters, read through the object's
        ' default indexer, are joined with ", " into cell 1.
        For Each q In adm.queries
            Dim drow As DataRow = Me.xgqueries.DataRows.AddNew()
            CType(drow, CellRow).Cells(0).Value = q.Query
            Dim parms(4) As String
            For i = 1 To 4
                parms(i) = q(i)
            Next
            CType(drow, CellRow).Cells(1).Value = ModString.delimited_list(parms, ", ", 0, False)
            CType(drow, CellRow).Cells(2).Value = q.concat
            CType(drow, CellRow).Cells(3).Value = q.concat_delim
            CType(drow, CellRow).Cells(4).Value = q.query_flag
            CType(drow, CellRow).Cells(5).Value = q.runif
            CType(drow, CellRow).FitHeightToEditors = True
            CType(drow, CellRow).EndEdit()
        Next

        ' Five empty rows give the user space to type new entries; EndEdit commits each row so it
        ' shows in the grid.
        For j = 1 To 5
            Dim drow As DataRow = Me.xgqueries.DataRows.AddNew()
            CType(drow, CellRow).EndEdit()
        Next
        Call ModGrid.GridSetColWidth(xgqueries, opt.maxwidth.value, False, -1, False)

        '# ====  sql  ==== #

        xgsql.DataRows.Clear()
        Dim s As admsql
        For Each s In adm.sql
            Dim drow As DataRow = Me.xgsql.DataRows.AddNew()
            CType(drow, CellRow).Cells(0).Value = s.sql
            ' The DDL and redefine variants are written only when they differ from the base SQL,
            ' so an empty cell means "same as column 0".
            If s.sql <> s.sqlddl Then CType(drow, CellRow).Cells(1).Value = s.sqlddl
            If s.sql <> s.sqlredef Then CType(drow, CellRow).Cells(2).Value = s.sqlredef
            CType(drow, CellRow).Cells(3).Value = s.GenIf
            CType(drow, CellRow).FitHeightToEditors = True
            CType(drow, CellRow).EndEdit()
        Next

        For j = 1 To 5
            Dim drow As DataRow = Me.xgsql.DataRows.AddNew()
            CType(drow, CellRow).EndEdit()
        Next
        Call ModGrid.GridSetColWidth(xgsql, opt.maxwidth(db), False, -1, False)

        '# ====  sections  ==== #

        xgsect.DataRows.Clear()
        Dim sect As admsection
        For Each sect In adm.sections
            Dim drow As DataRow = Me.xgsect.DataRows.AddNew()
            CType(drow, CellRow).Cells(0).Value = sect.SectionName
            CType(drow, CellRow).Cells(1).Value = sect.style
            CType(drow, CellRow).Cells(2).Value = sect.showsection
            CType(drow, CellRow).EndEdit()
        Next

        For j = 1 To 5
            Dim drow As DataRow = Me.xgsect.DataRows.AddNew()
            CType(drow, CellRow).EndEdit()
        Next
        Call ModGrid.GridSetColWidth(xgsect, opt.maxwidth.value, False, -1, False)

        '# ====  sub objects  ==== #

        xgsub.DataRows.Clear()
        Dim o As admsubobj
        ' Sub objects use the same four-parameter join as queries, and the mand flag is shown as
        ' "y" or "n".
        For Each o In adm.SubObjects
            Dim drow As DataRow = Me.xgsub.DataRows.AddNew()
            CType(drow, CellRow).Cells(0).Value = o.obj_name
            Dim parms(4) As String
            For i = 1 To 4
                parms(i) = o(i)
            Next
            CType(drow, CellRow).Cells(1).Value = ModString.delimited_list(parms, ", ", 0, False)
            CType(drow, CellRow).Cells(2).Value = o.showparm
            CType(drow, CellRow).Cells(3).Value = IIf(o.mand, "y", "n")
            CType(drow, CellRow).Cells(4).Value = o.compare_this
            CType(drow, CellRow).Cells(5).Value = o.showif
            CType(drow, CellRow).EndEdit()
        Next

        For j = 1 To 5
            Dim drow As DataRow = Me.xgsub.DataRows.AddNew()
            CType(drow, CellRow).EndEdit()
        Next
        Call ModGrid.GridSetColWidth(xgsub, opt.maxwidth.value, False, -1, False)

        '# ====  rel objects  ==== #

        xgrel.DataRows.Clear()
        Dim r As admrelobj
        ' Each related object takes nine cells: list query number, joined list parameters, joined
        ' display columns, display directions and four flags.
        For Each r In adm.RelObjects
            Dim drow As DataRow = Me.xgrel.DataRows.AddNew()
            CType(drow, CellRow).Cells(0).Value = r.obj_name
            CType(drow, CellRow).Cells(1).Value = r.get_list_queryno
            Dim parms(4) As String
            For i = 1 To 4
                parms(i) = r.get_list_parm(i)
            Next
            CType(drow, CellRow).Cells(2).Value = ModString.delimited_list(parms, ", ", 0, False)
            Dim dcols(4) As String
            Dim ddirs(4) As Short
            For i = 1 To 4
                dcols(i) = r.disp_col(i)
                ' Directions are Short values, so they go through delimited_list_int with an empty
                ' separator, not the ", " used for the string lists.
                ddirs(i) = r(i)
            Next
            CType(drow, CellRow).Cells(3).Value = ModString.delimited_list(dcols, ", ", 0, False)
            CType(drow, CellRow).Cells(4).Value = ModString.delimited_list_int(ddirs, "")
            CType(drow, CellRow).Cells(5).Value = r.compare_this
            CType(drow, CellRow).Cells(6).Value = r.is_parent
            CType(drow, CellRow).Cells(7).Value = r.remove_dups
            CType(drow, CellRow).Cells(8).Value = r.gen_inline
            CType(drow, CellRow).EndEdit()
        Next

        For j = 1 To 5
            Dim drow As DataRow = Me.xgrel.DataRows.AddNew()
            CType(drow, CellRow).EndEdit()
        Next
        Call ModGrid.GridSetColWidth(xgrel, 0, False, -1, False)

        '# ====  Monitor Objects (admmonobj)  ==== #

        xgmon.DataRows.Clear()
        Dim m As admmonobj
        ' Each monitor object fills eight cells in the order of its members, and row height
        ' follows the editors so long queries stay visible.
        For Each m In adm.MonObjs
            j += 1
            Dim drow As DataRow = Me.xgmon.DataRows.AddNew()
            CType(drow, CellRow).Cells(0).Value = m.montype
            CType(drow, CellRow).Cells(1).Value = m.Caption
            CType(drow, CellRow).Cells(2).Value = m.objname
            CType(drow, CellRow).Cells(3).Value = m.Query
            CType(drow, CellRow).Cells(4).Value = m.Parms
            CType(drow, CellRow).Cells(5).Value = m.Where
            CType(drow, CellRow).Cells(6).Value = m.ShowIf
            CType(drow, CellRow).Cells(7).Value = m.QueryPrompt

            CType(drow, CellRow).FitHeightToEditors = True
            CType(drow, CellRow).EndEdit()
        Next

        For j = 1 To 5
            Dim drow As DataRow = Me.xgmon.DataRows.AddNew()
            CType(drow, CellRow).EndEdit()
        Next
        Call ModGrid.GridSetColWidth(xgmon, opt.maxwidth(db), False, -1, False)

        Exit Sub
err_handler:
        Call err_msg_simple("load_parm_grids", Err.Description, "")
    End Sub


    ''' <summary>
    ''' Adds one label/value row to the info grid; the row's Tag defaults to the lowercased label,
    ''' so "Title" is tagged "title" and "Mode" "mode". Errors are reported and swallowed, so
    ''' load_parm_grids goes on to the next row.
    ''' </summary>
    Private Sub add_xginfo_row(ByVal val1 As String, ByVal val2 As String, Optional ByVal t As String = "")
        Try
            Dim r As DataRow = Me.xginfo.DataRows.AddNew()
            CType(r, CellRow).Cells(0).Value = val1
            CType(r, CellRow).Cells(1).Value = val2
            If t = "" Then
                CType(r, GridElement).Tag = val1.ToLower
            Else
                CType(r, GridElement).Tag = t
            End If
            CType(r, CellRow).FitHeightToEditors = True
            CType(r, CellRow).EndEdit()
        Catch ex As Exception
            Call err_msg_simple("admconfig > add_xginfo_row: ", ex.Message, "")
        End Try
    End Sub


    ''' <summary>
    ''' Lists the action queries, then the system queries, in two grids; only the first grid gets
    ''' blank rows for new entries.
    ''' </summary>
    Private Sub load_queries()
        On Error GoTo err_handler
        Dim i As Short
        Dim dyn As ExSysQuery

        xgquery.DataRows.Clear()
        Dim q As admqueryobj
        For Each q In Me.dbg.actions.admqueries
            ' Queries with empty SQL are left out, so their numbers do not appear in the grid.
            If q.sql <> "" Then
                Dim r As DataRow = Me.xgquery.DataRows.AddNew()
                CType(r, CellRow).Cells(0).Value = q.queryno.ToString
                CType(r, CellRow).Cells(1).Value = q.userentry
                CType(r, CellRow).Cells(2).Value = q.sql
                CType(r, CellRow).EndEdit()
            End If
        Next

        For i = 1 To 5
            Dim r As DataRow = Me.xgquery.DataRows.AddNew()
            CType(r, CellRow).EndEdit()
        Next
        Call ModGrid.GridSetColWidth(xgquery, opt.maxwidth(db), False, -1, False)

        xgsquery.DataRows.Clear()
        ' System queries are listed as they are, with no padding rows after them.
        For Each dyn In Me.dbg.sysqueries
            Dim r As DataRow = Me.xgsquery.DataRows.AddNew()
            CType(r, CellRow).Cells(0).Value = dyn.querynum.ToString
            CType(r, CellRow).Cells(1).Value = dyn.text

            CType(r, CellRow).EndEdit()
        Next
        Call ModGrid.GridSetColWidth(xgsquery, opt.maxwidth(db), False, -1, False)

        Exit Sub
err_handler:
        Call err_msg_simple("load_queries", Err.Description, "")
    End Sub


    ''' <summary>
    ''' Unlike load_queries, every DDL entry is listed, even one with empty SQL; a failure is
    ''' reported through Try/Catch, not On Error.
    ''' </summary>
    Private Sub load_ddl()
        Dim i As Short
        Try
            xgddl.DataRows.Clear()
            Dim d As admddlobj
            For Each d In Me.dbg.actions.admddls
                Dim r As DataRow = Me.xgddl.DataRows.AddNew()
                CType(r, CellRow).Cells(0).Value = d.ddlno.ToString
                CType(r, CellRow).Cells(1).Value = d.sql

                CType(r, CellRow).EndEdit()
            Next

            For i = 1 To 5
                Dim r As DataRow = Me.xgddl.DataRows.AddNew()
                CType(r, CellRow).EndEdit()
            Next
            Call ModGrid.GridSetColWidth(xgddl, opt.maxwidth(db), False, -1, False)

        Catch ex As Exception
            Call err_msg_simple("admconfig > load_ddl: ", ex.Message, "")
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Shows an example show-if expression in the first status item.
    ''' </summary>
    Private Sub showif_message()
        statmsg.Items(0).Text = "Example: ne(<numparts>,0)"
    End Sub


    ''' <summary>
    ''' Rebuilds the parameter list of the action with this id from the column grid; it returns
    ''' without change when no action is found or its title is Nothing.
    ''' </summary>
    Private Sub save_changes(ByRef id As Short)
        Dim sql As String

        On Error GoTo err_handler


        Dim act As admactionobj = sysadmin.adm_get_action(Me.dbg, id)
        If act Is Nothing Then Exit Sub
        If act.title Is Nothing Then Exit Sub

        ' The list is cleared before save_changes_parms runs, so entries from that call come
        ' before the column rows added below.
        act.ActionParms.Clear()
        Call save_changes_parms(act)
        sql = "("

        '#  =================  action columns  =================  #

        Dim xg As DataRow
        For Each xg In Me.xgcols.DataRows
            ' Rows whose first cell is blank, including the five padding rows, are skipped.
            If Strings.Trim(CType(xg, CellRow).Cells(0).Value) = "" Then Continue For
            Dim obj_name As String = CType(xg, CellRow).Cells(0).Value
            Dim xcaption As String = CType(xg, CellRow).Cells(1).Value
            Dim parm_name As String = CType(xg, CellRow).Cells(2).Value
            ' Dropdown cells hold display text; the xref lookups turn them back into stored codes,
            ' as also done for data type, special and comparison.
            Dim parm_type As String = Me.xref_type.GetCode(CType(xg, CellRow).Cells(3).Value)
            Dim xshowif As String = CType(xg, CellRow).Cells(4).Value
            Dim xwhere As String = CType(xg, CellRow).Cells(5).Value
            ' Checkbox cells are converted to Boolean; a failed conversion jumps to the handler,
            ' leaving ActionParms with only the rows added so far and the change flags not
            ' updated.
            Dim xinc_option As Boolean = CType(xg, CellRow).Cells(6).Value
            Dim xinc_parm As Boolean = CType(xg, CellRow).Cells(7).Value
            Dim xdatatype As String = Me.xref_datatype.GetCode(CType(xg, CellRow).Cells(8).Value)
            Dim xlist As String = CType(xg, CellRow).Cells(9).Value
            Dim related_object As String = CType(xg, CellRow).Cells(10).Value
            Dim related_xcol As String = CType(xg, CellRow).Cells(11).Value
            Dim xscol As String = CType(xg, CellRow).Cells(12).Value
            Dim table_name As String = CType(xg, CellRow).Cells(13).Value
            Dim special As String = Me.xref_special.GetCode(CType(xg, CellRow).Cells(14).Value)
            Dim xdef As String = CType(xg, CellRow).Cells(15).Value
            Dim xinstr As String = CType(xg, CellRow).Cells(16).Value
            Dim xfv_prompt As String = CType(xg, CellRow).Cells(17).Value
            Dim semi_join_comp As String = Me.xref_comp.GetCode(CType(xg, CellRow).Cells(18).Value)
            Dim xsemi_join_lvalue As String = CType(xg, CellRow).Cells(19).Value
            Dim semi_join_rvalue As String = CType(xg, CellRow).Cells(20).Value

            ' All 22 cells are passed in grid order; cell 21 goes straight from the grid without a
            ' named variable.
            sql = sysadmin.adm_save_parm(obj_name, xcaption, parm_name, parm_type, xshowif, xwhere, _
                        xinc_option, xinc_parm, xdatatype, xlist, related_object, related_xcol, xscol, _
                        table_name, special, xdef, xinstr, xfv_prompt, semi_join_comp, xsemi_join_lvalue, semi_join_rvalue, _
                        CType(xg, CellRow).Cells(21).Value)

            act.ActionParms.Add(sql)
        Next
        ' Reached only when every row was saved without error, so the flags mark a full save.
        Me.somethingchanged = False
        Me.filechanged = True

        Exit Sub
err_handler:
        Call err_msg_simple("save_changes", Err.Description, "")
    End Sub

End Class
