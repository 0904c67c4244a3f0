' Turns the contents of the configuration form's grids into saved action, query and DDL data, and
' handles the form events around that save. save_changes_parms walks seven parameter grids in a
' fixed order and appends one encoded text entry per non-blank row to the given action's
' ActionParms. save_query_changes and save_ddl_changes rebuild the dbg.actions collections from
' their grids. Pending action edits are flushed through save_changes(actionid) before the object
' type changes and again once the form has closed. The Load handler binds dbg and clears both
' dirty flags, and closing offers to save through the mengen handler.
Option Strict Off
Option Explicit On
Imports Xceed.Grid
Partial Friend Class admconfig
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Passed to save_changes whenever pending edits are flushed, from the type-combo handler and
    ''' after the form closes.
    ''' </summary>
    Dim actionid As Short
	Public WithEvents mengen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip

    ''' <summary>
    ''' Only appends to admact.ActionParms and never clears it, so entries come out grouped by grid
    ''' in this order: info, queries, sql, sections, subobjects, relations, monitors. On any error
    ''' it jumps to L0 and reports, and entries already added stay in place.
    ''' </summary>
    Private Sub save_changes_parms(ByRef admact As admactionobj)
        On Error GoTo L0
        Dim parmes As String
        Dim valueno As String
        Dim strname As Boolean
        Dim row As Xceed.Grid.DataRow
        For Each row In xginfo.DataRows
            ' Rows with a blank value are skipped. For example, Tag "user" with value "abc" gives
            ' "user=abc", while Tag "authp" with value "x" gives "authp=(x)".
            If Trim(row.Cells(1).Value) = "" Then GoTo sCont
            valueno = CStr(row.Cells(1).Value)
            If row.Tag = "authp" Then valueno = "(" & valueno & ")"
            parmes = row.Tag & "=" & valueno

            admact.ActionParms.Add(parmes)
sCont:
        Next row
        For Each row In xgqueries.DataRows
            If Trim(row.Cells(0).Value) = "" Then GoTo sQueries
            ' Columns 1 to 5 each add a suffix only when non-blank. Query "7" with column 1 "a,b"
            ' and column 4 "y" gives "query=7(a,b),flag(y)".
            parmes = "query=" & row.Cells(0).Value
            If Trim(row.Cells(1).Value) <> "" Then
                parmes = parmes & "(" & row.Cells(1).Value & ")"
            End If
            If Trim(row.Cells(2).Value) <> "" Then
                parmes = parmes & ",concat(" & row.Cells(2).Value & ")"
            End If
            If Trim(row.Cells(3).Value) <> "" Then
                parmes = parmes & ",concatd(" & row.Cells(3).Value & ")"
            End If
            If Trim(row.Cells(4).Value) <> "" Then
                parmes = parmes & ",flag(" & row.Cells(4).Value & ")"
            End If
            If Trim(row.Cells(5).Value) <> "" Then
                parmes = parmes & ",runif(" & row.Cells(5).Value & ")"
            End If
            admact.ActionParms.Add(parmes)
sQueries:
        Next row

        For Each row In xgsql.DataRows
            If Trim(row.Cells(0).Value) = "" Then GoTo skipsql
            parmes = "sql="
            ' If any of columns 1 to 3 has text, a bracketed tuple is built in which columns 1 and
            ' 2 always take a slot, even when empty, and column 3 takes one only when non-empty.
            ' Cells ("Q1","","X","") give "sql=(Q1,,X)", and "Q1" alone gives "sql=Q1".
            If Trim(row.Cells(1).Value) <> "" Or Trim(row.Cells(2).Value) <> "" Or Trim(row.Cells(3).Value) <> "" Then
                Dim bparmes As String
                If row.Cells(3).Value <> "" Then bparmes = "," & Trim(row.Cells(3).Value) Else bparmes = ""
                parmes = parmes & "(" & row.Cells(0).Value & "," & row.Cells(1).Value & "," & row.Cells(2).Value & bparmes & ")"
            Else
                parmes = parmes & row.Cells(0).Value
            End If
            admact.ActionParms.Add(parmes)
skipsql:
        Next row
        Dim srow As Xceed.Grid.DataRow
        strname = False
        For Each srow In xgsect.DataRows
            ' strname is recomputed for every non-blank row, so the exclusion applies only to the
            ' row being built.
            If Trim(srow.Cells(0).Value) <> "" Or Trim(srow.Cells(1).Value) <> "" Then
                ' A main/simple row sets strname to True. That row alone is then left out.
                strname = (srow.Cells(0).Value = "main" And srow.Cells(1).Value = "simple")

                parmes = "section=(" & srow.Cells(0).Value
                ' noname is True for any column 2 value other than "yyyy", blank included. Cells
                ' ("a","","") give "section=(a,,)", and ("a","","yyyy") give "section=(a)".
                Dim noname As Boolean = (Trim(srow.Cells(2).Value) <> "yyyy")
                If Trim(srow.Cells(1).Value) <> "" Or noname = True Then
                    parmes = parmes & "," & srow.Cells(1).Value
                    If noname = True Then parmes = parmes & "," & srow.Cells(2).Value
                End If
                parmes = parmes & ")"

                If strname = False Then admact.ActionParms.Add(parmes)
            End If
        Next srow

        Dim sbrow As Xceed.Grid.DataRow
        For Each sbrow In xgsub.DataRows
            If Trim(sbrow.Cells(0).Value) = "" Then GoTo skipsub

            ' A subobject always has six slots, and column 1 is wrapped in its own brackets only
            ' when non-blank. Cells ("T","k","a","b","c","d") give "subobj=(T,(k),a,b,c,d)".
            parmes = "subobj=(" & sbrow.Cells(0).Value
            If Trim(sbrow.Cells(1).Value) <> "" Then
                parmes = parmes & ",(" & sbrow.Cells(1).Value & ")"
            Else
                parmes = parmes & ","
            End If
            parmes = parmes & "," & sbrow.Cells(2).Value
            parmes = parmes & "," & sbrow.Cells(3).Value
            parmes = parmes & "," & sbrow.Cells(4).Value
            parmes = parmes & "," & sbrow.Cells(5).Value
            parmes = parmes & ")"
            admact.ActionParms.Add(parmes)
skipsub:
        Next sbrow

        Dim rrow As Xceed.Grid.DataRow
        For Each rrow In xgrel.DataRows
            If Trim(rrow.Cells(0).Value) = "" Then GoTo skiprel
            ' Column 1 and the bracketed column 2 are joined with no comma. Cells
            ' ("R","X","c1","c2") begin "relobj=(R,X(c1),(c2)".
            parmes = "relobj=(" & rrow.Cells(0).Value & "," & rrow.Cells(1).Value _
                        & "(" & rrow.Cells(2).Value & "),(" & rrow.Cells(3).Value & ")"
            ' A column 4 value of "1234" is handled like a blank one and leaves an empty slot.
            If Trim(rrow.Cells(4).Value) <> "" And Trim(rrow.Cells(4).Value) <> "1234" Then
                parmes = parmes & ",(" & rrow.Cells(4).Value & ")"
            Else
                parmes = parmes & ","
            End If
            ' Any column 5 value other than "0", blank included, produces "y".
            If rrow.Cells(5).Value <> "0" Then
                parmes = parmes & ",y"
            Else
                parmes = parmes & ","
            End If
            ' Under Option Strict Off, IIf treats columns 6 to 8 as Booleans. True writes "y" and
            ' False leaves an empty slot.
            parmes = parmes & "," & IIf(rrow.Cells(6).Value, "y", "")
            parmes = parmes & "," & IIf(rrow.Cells(7).Value, "y", "")
            parmes = parmes & "," & IIf(rrow.Cells(8).Value, "y", "")
            parmes = parmes & ")"
            admact.ActionParms.Add(parmes)
skiprel:
        Next rrow

        Dim mrow As Xceed.Grid.DataRow
        For Each mrow In xgmon.DataRows
            If Trim(mrow.Cells(0).Value) = "" Then GoTo skipmon
            ' Columns 3, 5 and 7 are written inside double quotes and column 4 inside brackets.
            ' The other columns are written as they stand.
            parmes = "mon=(" & mrow.Cells(0).Value & "," & mrow.Cells(1).Value _
                        & "," & mrow.Cells(2).Value _
                        & "," & """" & mrow.Cells(3).Value & """" _
                        & ",(" & mrow.Cells(4).Value & ")," _
                        & """" & mrow.Cells(5).Value & """" _
                        & "," & mrow.Cells(6).Value _
                        & "," & """" & mrow.Cells(7).Value & """" _
                        & ")"
            admact.ActionParms.Add(parmes)
skipmon:
        Next mrow
        ' Stops the normal path from falling through into the error handler.
        Exit Sub
L0:
        Module1.err_msg_simple("save_changes_parms", Err.Description, "")
    End Sub
    Private Sub save_query_changes()
        Try
            Dim admquery As admqueryobj
            Dim row As Xceed.Grid.DataRow
            ' The collection is cleared first, so it ends up holding exactly the grid rows that
            ' have SQL text. Rows with empty SQL are dropped.
            dbg.actions.admqueries.Clear()
            For Each row In xgquery.DataRows
                If row.Cells(2).Value <> "" Then
                    admquery = New admqueryobj
                    admquery.userentry = row.Cells(1).Value
                    admquery.queryno = row.Cells(0).Value
                    admquery.sql = row.Cells(2).Value
                    ' Replaces every occurrence, starting at position 1 and ignoring case.
                    admquery.sql = Replace(admquery.sql, "DB2390V6", "SYSIBM", 1, -1, CompareMethod.Text)
                    ' numparms is taken from count_char applied to "?", the statement's parameter
                    ' marker.
                    admquery.numparms = count_char(admquery.sql, "?")
                    dbg.actions.admqueries.Add(admquery)
                End If
            Next row


        Catch ex As Exception
            Module1.err_msg_simple("admconfig > save_query_changes: ", ex.Message, "")
        End Try
    End Sub
    Private Sub save_ddl_changes()
        Try
            Dim admddl As admddlobj
            ' col refers to the same collection object, so clearing it and adding to it changes
            ' dbg.actions.admddls directly. Unlike queries, every row is added, blank ones
            ' included.
            Dim col As Collection = dbg.actions.admddls
            col.Clear()
            Dim row As Xceed.Grid.DataRow
            For Each row In xgddl.DataRows
                admddl = New admddlobj
                admddl.ddlno = row.Cells(0).Value
                admddl.sql = row.Cells(1).Value
                col.Add(admddl)
            Next row
        Catch ex As Exception
            Module1.err_msg_simple("admconfig > save_ddl_changes: ", ex.Message, "")
        End Try
    End Sub
    Private Sub showmodes()
        statmsg.Items(0).Text = "Flags are for: Properties,New,Alt,Redef"
    End Sub

    Private Sub cmbotype_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbotype.TextChanged
        On Error GoTo bad
        ' Pending edits are flushed before objtype and the action list change, so edits to the
        ' current action are written under the old selection.
        If somethingchanged Then
            save_changes(actionid)
        End If
        If cmbotype.SelectedItem Is Nothing Then Exit Sub
        If Not TypeOf (cmbotype.SelectedItem) Is ListItemObj Then Exit Sub
        Dim item As ListItemObj
        item = CType(cmbotype.SelectedItem, ListItemObj)
        If item.Data Is Nothing Then
            ' With no Data attached, the first character of Value picks objtype, and any other
            ' first character leaves objtype as it was.
            Select Case Microsoft.VisualBasic.Left(item.Value, 1)
                Case "("
                    objtype = "obj"
                Case "S"
                    objtype = "sql"
                Case "M"
                    objtype = "mon"
            End Select
        Else
            ' Data of any other type clears objtype.
            If TypeOf (item.Data) Is AQTCfgObjectTypes Then
                objtype = CType(item.Data, AQTCfgObjectTypes).type
            Else
                objtype = ""
            End If
        End If
        ' After the reload, the first action becomes current and its details are shown. If the
        ' list is empty, nothing is selected.
        load_actions_act()
        If xgact.DataRows.Count > 0 Then
            xgact.CurrentRow = xgact.DataRows(0)
            display_action_details(xgact.CurrentRow)
        End If
        Exit Sub
bad:
        Module1.err_msg_simple("type_change", Err.Description, "")
    End Sub

    Private Sub cmbotype_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbotype.SelectedIndexChanged
        Try
            ' Forwards to the TextChanged handler, so both events run the same flush-and-reload
            ' path.
            cmbotype_TextChanged(cmbotype, New System.EventArgs)
        Catch ex As Exception
            Module1.err_msg_simple("admconfig > cmbotype_SelectedIndexChanged: ", ex.Message, "")
        End Try
    End Sub
    Private Sub admconfig_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            initialise_form(Me, False)
            init_menubar(MainMenu1)
            do_caption()
            dbg = db.db_group
            init()
            ' The dirty flags are cleared after init, so the form opens as unchanged whatever init
            ' set.
            somethingchanged = False
            filechanged = False
        Catch ex As Exception
            Module1.err_msg_simple("admconfig > admconfig_Load: ", ex.Message, "")
        End Try
    End Sub

    Private Sub admconfig_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            Dim Cancel As Boolean = eventArgs.Cancel
            Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
            If filechanged Or somethingchanged Then
                ' Yes runs the same handler as the mengen menu item, and No closes without saving.
                ' Cancel is written back unchanged, so the close goes ahead either way.
                If MsgBox("Do you want to save your changes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    mengen_Click(mengen, New System.EventArgs())
                End If
            End If
            eventArgs.Cancel = Cancel
        Catch ex As Exception
            Module1.err_msg_simple("admconfig > admconfig_FormClosing: ", ex.Message, "")
        End Try
    End Sub

    Private Sub admconfig_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Action edits still pending after the close are saved without asking.
        If somethingchanged Then
            save_changes(actionid)
        End If
    End Sub
End Class
