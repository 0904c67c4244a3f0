' Sets up the Xceed grids on the configuration form and fills them from the loaded configuration.
' init_grids builds the column layouts and combo editors and creates the four aqtxref tables;
' load_cols later uses those tables to turn stored codes into display text, so init_grids has to
' run before load_cols. load_actions_act rebuilds the action grid's columns through init_xgact_act
' and lists the actions in dbg whose object types match objtype. load_cmb fills the object-type
' picker from dbg.object_types, so dbg must be set before either loader runs.
Imports Xceed.Grid

Partial Friend Class admconfig
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public WithEvents cmbotype As System.Windows.Forms.ComboBox
#End Region

    ''' <summary>
    ''' Passed to opt.maxwidth when load_cols sizes the parameter grid's columns.
    ''' </summary>
    Public db As AQTDatabase

    ''' <summary>
    ''' Supplies the actions read by load_actions_act and the object types listed by load_cmb.
    ''' </summary>
    Private dbg As AQTDBGroup
    ''' <summary>
    ''' load_actions_act sets this back to False after filling, so loading rows by code never counts
    ''' as a change.
    ''' </summary>
    Public somethingchanged As Boolean

    ''' <summary>
    ''' load_actions_act compares this with each entry of an action's objtypes to decide which
    ''' actions get a row.
    ''' </summary>
    Private objtype As String
    ''' <summary>
    ''' Holds the number of real parameters, counted before load_cols appends its five blank rows.
    ''' </summary>
    Private numparms As Short
    ''' <summary>
    ''' Each table pairs display text with a stored code, and each also feeds the items of one combo
    ''' editor; load_cols passes parameter codes to GetText on these tables.
    ''' </summary>
    Private xref_type As aqtxref
    Private xref_datatype As aqtxref
    Private xref_special As aqtxref
    Private xref_comp As aqtxref

    Private Sub init_grids()
        ' Any error jumps to the handler and skips the rest of the setup, so grids after the
        ' failing one are left unconfigured.
        On Error GoTo errhandler

        grid_setup_xg(xgact, True, True, "simple")
        grid_setup_xg(xgparm, True, True, "simple")
        grid_setcols_xg(xgparm, "Parm", "10000", False, "", "", "", False, "", False, "") 'Xceed.Grid.GridControlColumn.StarWidth
        With xgparm
        End With

        grid_setup_xg(xgcols, True, True, "simple")
        ' The names, type list and flag list are positional, with 22 entries each; the column
        ' indexes used below (3, 8, 9, 14, 18) and the cell indexes in load_cols depend on this
        ' order.
        grid_setcols_xg(xgcols, "Name,Id,Source,Type,Datavals,Default,Mand,Readonly,Datatype,Tab,Desc,Format,AltSQL,ShowParm,Special Type,ShowIf,Enabled, Alt-Enabled,Compare,Warn,Crit,Save", "", False, "s,s,s,s,s,s,b,b,s,s,s,s,s,s,s,s,s,s,s,s,s,b", "", "f,f,f,f,f,f,f,f,f,f,f,f,f,f,f,f,f,f,f,f,f,f", False, "", False, "")
        With xgcols
            ' Name and Id are fixed so they stay in place while the other 20 columns scroll
            ' sideways.
            .Columns(0).Fixed = True
            .Columns(1).Fixed = True

            Dim cmb As New Xceed.Editors.WinComboBox
            ' The editor holds the same combo object, so items added to cmb after this line still
            ' appear in the Type column.
            .Columns(3).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(cmb)
            xref_type = New aqtxref
            ' The second argument is the stored code; several entries share the empty code, and
            ' only the text reaches the combo.
            xref_type.additem("text", "")
            xref_type.additem("check", "c")
            xref_type.additem("list", "l")
            xref_type.additem("xlist", "xl")
            xref_type.additem("large text", "ed")
            xref_type.additem("objT", "")

            cmb.Items.Clear()
            For Each item As aqtxref_item In xref_type.items
                cmb.Items.Add(item.text)
            Next

            ' Type accepts typed values outside the list, while Datatype, Tab and Special Type
            ' below are limited to their lists.
            cmb.AllowFreeText = True

            ' Each column gets a new combo object, because rebinding cmb leaves the previous
            ' editor with its own instance and item list.
            cmb = New Xceed.Editors.WinComboBox
            .Columns(8).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(cmb)
            xref_datatype = New aqtxref
            xref_datatype.additem("char", "c")
            xref_datatype.additem("num", "n")
            xref_datatype.additem("perc", "p")

            cmb.Items.Clear()
            For Each item As aqtxref_item In xref_datatype.items
                cmb.Items.Add(item.text)
            Next

            cmb.AllowFreeText = False

            cmb = New Xceed.Editors.WinComboBox
            .Columns(9).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(cmb)
            cmb.Items.Clear()
            ' The Tab column offers 1 to 5 as strings, which matches load_cols writing SectionNo
            ' with ToString.
            For i As Integer = 1 To 5
                cmb.Items.Add(i.ToString)
            Next
            cmb.AllowFreeText = False

            cmb = New Xceed.Editors.WinComboBox
            .Columns(14).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(cmb)
            xref_special = New aqtxref
            ' The blank first entry lets a parameter have no special type.
            xref_special.additem("", "")
            xref_special.additem("schema", "s")
            xref_special.additem("name", "n")
            xref_special.additem("parent", "p")
            xref_special.additem("fk", "f")
            xref_special.additem("enabler", "e")
            xref_special.additem("auth", "a")
            xref_special.additem("auth-name", "an")
            xref_special.additem("auth-user", "u")
            xref_special.additem("auth-usertype", "t")

            cmb.Items.Clear()
            For Each item As aqtxref_item In xref_special.items
                cmb.Items.Add(item.text)
            Next

            cmb.AllowFreeText = False

            cmb = New Xceed.Editors.WinComboBox
            .Columns(18).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(cmb)
            xref_comp = New aqtxref
            ' Here "y" carries the empty code, so an empty Do_Compare value is meant to show as
            ' "y".
            xref_comp.additem("y", "")
            xref_comp.additem("n", "n")
            xref_comp.additem("compare", "c")
            xref_comp.additem("hide", "h")

            cmb.Items.Clear()
            For Each item As aqtxref_item In xref_comp.items
                cmb.Items.Add(item.text)
            Next

            cmb.AllowFreeText = True


            .RowSelectorPane.Visible = True
            ' With SingleClickEdit off, one click selects a cell without opening its editor.
            .SingleClickEdit = False
        End With

        grid_setup_xg(xgquery, True, True, "simple")
        ' User? is the only boolean column here; the other two hold text.
        grid_setcols_xg(xgquery, "Number,User?,SQL", "", False, "s,b,s", "", "f,f,f", False, "", False, "")
        With xgquery
            .RowSelectorPane.Visible = True
            .ReadOnly = False
            .SingleClickEdit = False
            .Columns(0).Fixed = True
        End With
        grid_setup_xg(xgsquery, True, True, "simple")
        grid_setcols_xg(xgsquery, "Number,SQL", "", False, "", "", "", False, "", False, "")
        With xgsquery
            .RowSelectorPane.Visible = True
            .Columns(0).Fixed = True
        End With
        grid_setup_xg(xgddl, True, True, "simple")
        grid_setcols_xg(xgddl, "Number,SQL", "", False, "", "", "f,f", False, "", False, "")
        With xgddl
            .RowSelectorPane.Visible = True
            .ReadOnly = False
            .SingleClickEdit = False
            .Columns(0).Fixed = True
        End With
        grid_setup_xg(xginfo, True, True, "simple")
        grid_setcols_xg(xginfo, "Parameter,Value", "", False, "", "", "t,f", False, "", False, "")
        With xginfo
            .ReadOnly = False
        End With
        grid_setup_xg(xgqueries, True, True, "simple")
        grid_setcols_xg(xgqueries, "Query,Parameters,Concat Columns,Concat Delimiter,Flag,Runif", "", False, "", "", "f,f,f,f,f,f", False, "", False, "")
        With xgqueries
            .RowSelectorPane.Visible = True
            .ReadOnly = False
        End With
        grid_setup_xg(xgsql, True, True, "simple")
        grid_setcols_xg(xgsql, "SQL,DDL SQL,Redef SQL,GenIf", "", False, "", "", "f,f,f,f", False, "", False, "")
        With xgsql
            .RowSelectorPane.Visible = True
            .ReadOnly = False
        End With
        grid_setup_xg(xgsub, True, True, "simple")
        grid_setcols_xg(xgsub, "Object Name,Parameters,Show,Mandatory,Compare,Showif", "", False, "", "", "f,f,f,f,f,f", False, "", False, "")
        With xgsub
            .RowSelectorPane.Visible = True
            .ReadOnly = False
        End With
        grid_setup_xg(xgrel, True, True, "simple")
        grid_setcols_xg(xgrel, "Object Name,List Query,Query Parms,Cols,Pass Cols,Compare,Parent,Remove Dups,Inline", "", False, "s,s,s,s,s,b,b,b,b", "", "f,f,f,f,f,f,f,f,f", False, "", False, "")
        With xgrel
            .RowSelectorPane.Visible = True
            .ReadOnly = False
            .Columns(0).Fixed = True
        End With
        grid_setup_xg(xgsect, True, True, "simple")
        ' xgsect is the only grid here that gets explicit starting widths, 100 for each column.
        grid_setcols_xg(xgsect, "Name,Style,Show", "100,100,100", False, "", "", "f,f,f", False, "", False, "")
        With xgsect
            .RowSelectorPane.Visible = True
            .ReadOnly = False
        End With

        grid_setup_xg(xgmon, True, True, "simple")
        grid_setcols_xg(xgmon, "Type,Caption,Obj,Query,Parms,Where,Showif,QueryPrompt", "", False, "", "", "f,f,f,f,f,f,f,f", False, "", False, "")
        With xgmon
            .RowSelectorPane.Visible = True
            .SingleClickEdit = False

            Dim cmb As New Xceed.Editors.WinComboBox
            ' The monitor Type column offers det, item and butt, but free text is allowed, so
            ' other values can be typed.
            .Columns(0).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(cmb)

            cmb.Items.Clear()
            cmb.Items.Add("det")
            cmb.Items.Add("item")
            cmb.Items.Add("butt")
            cmb.AllowFreeText = True
        End With
        ' Leaves before the handler so the normal path shows no error message.
        Exit Sub
errhandler:
        err_msg_simple("init_grids", _
                    Err.Description, "")
    End Sub
    ''' <summary>
    ''' Rebuilds xgact for the action view; its Menu-Group and Screen-type lists are longer than in
    ''' init_xgact_obj, and it also fills the Image column.
    ''' </summary>
    Private Sub init_xgact_act()
        On Error GoTo errhandler
        ' The columns are cleared first so that calling this more than once does not add a second
        ' set of columns.
        xgact.Columns.Clear()

        ' The id column is typed "i" because load_actions_act writes actionno into cell 5.
        grid_setcols_xg(xgact, "Obj,Menu-Group,Action,Screen-type,ShowIf,id,Image,User Entry?", "", False, "s,s,s,s,s,i,s,b", "", "f,f,f,f,f,t,f,f", True, "", False, "")
        With xgact

            .ReadOnly = False

        End With

        Dim cmb As New Xceed.Editors.WinComboBox
        xgact.Columns(1).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(cmb)

        cmb.Items.Clear()
        cmb.Height = 200
        cmb.Items.Add("new")
        cmb.Items.Add("prop")
        cmb.Items.Add("ddl")
        cmb.Items.Add("ddl_all")
        cmb.Items.Add("alt")
        cmb.Items.Add("action")
        cmb.Items.Add("drop")
        cmb.Items.Add("auth")
        cmb.Items.Add("comp")
        cmb.Items.Add("mon")
        cmb.Items.Add("other")
        cmb.Items.Add("appl")
        cmb.Items.Add("lock")
        cmb.Items.Add("table")
        cmb.Items.Add("tablespace")
        cmb.Items.Add("bufferpool")
        cmb.Items.Add("config")

        ' Menu-Group accepts typed groups not in the list; Screen-type below does not.
        cmb.AllowFreeText = True


        Dim cmb_stype As New Xceed.Editors.WinComboBox
        xgact.Columns(3).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(cmb_stype)

        cmb_stype.Items.Clear()
        cmb_stype.Items.Add("mult")
        cmb_stype.Items.Add("sing")
        cmb_stype.Items.Add("none")
        cmb_stype.Items.Add("index")
        cmb_stype.Items.Add("comp")
        cmb_stype.Items.Add("pk")
        cmb_stype.Items.Add("fk")
        cmb_stype.Items.Add("tab")
        cmb_stype.Items.Add("auth")
        cmb_stype.Items.Add("mon")
        cmb_stype.AllowFreeText = False

        Dim cmb_img As New Xceed.Editors.WinComboBox
        xgact.Columns(6).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(cmb_img)
        Dim img As String
        ' Keys is zero-based, so i - 1 visits each key once; an empty image list gives no loop
        ' passes and an empty combo.
        For i As Short = 1 To dbamdi.imglAQT.Images.Count
            img = dbamdi.imglAQT.Images.Keys.Item(i - 1)
            cmb_img.Items.Add(img)
        Next



        xgact.RowSelectorPane.Visible = True
        Exit Sub
errhandler:
        err_msg_simple("init_xgact_act", _
                    Err.Description, "")
    End Sub
    ''' <summary>
    ''' The object view of xgact, with the same eight columns, shorter lists, no image choices and
    ''' the id column hidden.
    ''' </summary>
    Private Sub init_xgact_obj()
        On Error GoTo errhandler
        xgact.Columns.Clear()
        grid_setcols_xg(xgact, "Obj,Menu-Group,Action,Screen-type,ShowIf,id,Image,User Entry?", "", False, "s,s,s,s,s,i,s,b", "", "f,f,f,f,f,f,f,f", True, "", False, "")
        With xgact
            .ReadOnly = False
        End With


        Dim cmb As New Xceed.Editors.WinComboBox
        xgact.Columns(1).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(cmb)

        cmb.Items.Clear()
        cmb.Items.Add("new")
        cmb.Items.Add("prop")
        cmb.Items.Add("ddl")
        cmb.Items.Add("alt")
        cmb.Items.Add("action")
        cmb.Items.Add("other")
        ' Unlike the action view, Menu-Group allows only the six listed values here.
        cmb.AllowFreeText = False

        Dim cmb_stype As New Xceed.Editors.WinComboBox
        xgact.Columns(3).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(cmb_stype)

        cmb_stype.Items.Clear()
        cmb_stype.Items.Add("tab")
        cmb_stype.Items.Add("mult")
        cmb_stype.Items.Add("sing")
        cmb_stype.Items.Add("none")
        cmb_stype.Items.Add("index")
        cmb_stype.Items.Add("auth")
        cmb_stype.Items.Add("pk")
        cmb_stype.Items.Add("fk")
        cmb_stype.Items.Add("mon")
        cmb_stype.AllowFreeText = False
        'hide id column
        xgact.Columns(5).Visible = False

        Exit Sub
errhandler:
        err_msg_simple("init_xgact_obj", _
                    Err.Description, "")
    End Sub
    ''' <summary>
    ''' Is True while load_actions_act fills xgact and is set back to False after the rows are
    ''' placed.
    ''' </summary>
    Dim loading_act As Boolean
    ''' <summary>
    ''' Clears every detail grid, rebuilds the xgact columns, then adds one row for each matching
    ''' entry in dbg.actions.admactions.
    ''' </summary>
    Private Sub load_actions_act()
        On Error GoTo errhandler
        loading_act = True
        ' The grid stays hidden while rows are added and columns are resized.
        xgact.Visible = False
        xgact.DataRows.Clear()
        init_xgact_act()
        xginfo.DataRows.Clear()
        xgcols.DataRows.Clear()
        xgsql.DataRows.Clear()
        xgqueries.DataRows.Clear()
        xgsect.DataRows.Clear()
        xgsub.DataRows.Clear()
        xgrel.DataRows.Clear()
        xgparm.DataRows.Clear()
        xgmon.DataRows.Clear()

        Dim myact As admactionobj
        Dim obj As String
        Dim dr As Xceed.Grid.DataRow

        For Each myact In dbg.actions.admactions

            ' The match is plain string equality with objtype, and actions with an empty title are
            ' skipped; an action listing the same type twice would get two rows.
            For Each obj In myact.objtypes
                'check if object matches this one (or *)
                If obj = objtype And myact.title <> "" Then

                    dr = xgact.DataRows.AddNew
                    ' Cell 0 shows every object type of the action joined with commas, e.g.
                    ' objtypes table and view give "table,view", not just the matching one.
                    dr.Cells(0).Value = delimited_list_obj(myact.objtypes, ",", False)
                    dr.Cells(1).Value = myact.menu_group
                    dr.Cells(2).Value = myact.title
                    dr.Cells(3).Value = myact.actiontype
                    dr.Cells(4).Value = myact.ShowIf
                    dr.Cells(5).Value = myact.actionno

                    dr.Cells(6).Value = myact.image
                    If myact.image <> "" Then
                        ' Only non-empty image keys are looked up, so actions without an image
                        ' keep a plain text cell.
                        grid_set_image_imglAQT(dr.Cells(6), myact.image, Nothing)
                    End If


                    dr.Cells(7).Value = myact.user_entry
                    dr.FitHeightToEditors = True
                    ' The Tag keeps the action object itself, so code reading this row can reach
                    ' the full action rather than just the cell text.
                    dr.Tag = myact

                    dr.EndEdit()
                    dr = Nothing

                End If
            Next
        Next
        ' Widths are set after all rows exist, so they fit the loaded values.
        GridSetColWidth(xgact, opt.maxwidth.value, False, -1, False)
        xgact.Visible = True
        loading_act = False
        ' The first row is selected only when there is one; with no matches, CurrentRow is left as
        ' it was.
        If xgact.DataRows.Count > 0 Then
            xgact.CurrentRow = xgact.DataRows(0)
        End If
        somethingchanged = False
        Exit Sub
errhandler:
        err_msg_simple("load_actions_act", _
                    Err.Description, "")
    End Sub
    Private Sub unused_load_actions_obj()
    End Sub
    ''' <summary>
    ''' The first "(objects)" entry and the closing "SQL Window" and "Monitor Window" entries carry
    ''' Nothing; the entries in between carry their AQTCfgObjectTypes object.
    ''' </summary>
    Private Sub load_cmb()
        Dim l As ListItemObj
        Try
            Me.cmbotype.Items.Clear()
            l = New ListItemObj("(objects)", Nothing)
            cmbotype.Items.Add(l)

            For Each obj As AQTCfgObjectTypes In dbg.object_types
                l = New ListItemObj(obj.Desc, obj)
                cmbotype.Items.Add(l)
            Next
            l = New ListItemObj("SQL Window", Nothing)
            cmbotype.Items.Add(l)
            l = New ListItemObj("Monitor Window", Nothing)
            cmbotype.Items.Add(l)
        Catch ex As Exception
            err_msg_simple("admconfig > load_cmb: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' A Nothing argument returns before the grid is cleared, so any rows from earlier stay on
    ''' screen.
    ''' </summary>
    Private Sub load_cols(ByRef adm As admobj)

        On Error GoTo errhandler
        Dim dr As Xceed.Grid.DataRow
        Dim i As Short
        Dim parm As admparm
        If adm Is Nothing Then Exit Sub
        xgcols.DataRows.Clear()
        For Each parm In adm.Parameters
            'write to xg


            dr = xgcols.DataRows.AddNew


            dr.Cells(0).Value = parm.parmname
            dr.Cells(1).Value = parm.id.ToString

            dr.Cells(2).Value = parm.source
            ' The extra parentheses make VB pass a copy of the property value. The code goes
            ' through the aqtxref tables built in init_grids, so those tables must already exist.
            dr.Cells(3).Value = xref_type.GetText((parm.ParmType))
            dr.Cells(4).Value = parm.DataVals
            dr.Cells(5).Value = parm.DefaultVal
            dr.Cells(6).Value = parm.mand
            dr.Cells(7).Value = parm.ReadOnly_Renamed
            dr.Cells(8).Value = xref_datatype.GetText((parm.DataType))
            ' Written as a string so it matches the "1" to "5" items of the Tab combo.
            dr.Cells(9).Value = parm.SectionNo.ToString

            dr.Cells(10).Value = parm.Desc
            dr.Cells(11).Value = parm.Format_Parm
            dr.Cells(12).Value = parm.Alter_SQL
            dr.Cells(13).Value = parm.showparm
            dr.Cells(14).Value = xref_special.GetText((parm.Special_Type))
            dr.Cells(15).Value = parm.showif

            dr.Cells(16).Value = parm.Enabled
            dr.Cells(17).Value = parm.Alt_Enabled
            dr.Cells(18).Value = xref_comp.GetText((parm.Do_Compare))
            dr.Cells(19).Value = parm.warn
            dr.Cells(20).Value = parm.crit
            dr.Cells(21).Value = parm.SaveParm

            dr.FitHeightToEditors = True
            dr.EndEdit()
            dr = Nothing ' end of foreach loop


        Next
        ' Counted before the blank rows are added, so numparms does not include them.
        numparms = adm.Parameters.Count
        GridSetColWidth(xgcols, opt.maxwidth(db), False, -1, False)
        ' Five empty rows follow the loaded parameters, giving space to type new ones; they are
        ' added after the widths are set, so they do not affect the widths.
        For i = 1 To 5
            dr = xgcols.DataRows.AddNew
            dr.EndEdit()
        Next

        Exit Sub

errhandler:
        err_msg_simple("load_cols",
                    Err.Description, "")


    End Sub




End Class
