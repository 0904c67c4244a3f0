' Fills the SQL editor's autocomplete (context choice) list with function templates, table names,
' schema names or query-builder columns, and reformats the chosen entry before the editor inserts
' it. EditControl_ContextChoiceUpdate reads the pending ContextUserList value, calls the matching
' list builder and then clears the value. The builders here clear the controller's items, cap
' entries at opt.Intellisense_MaxItems, and register each icon through AddContextImage before
' adding items that use it. The builders set the shared EnquoteName flag, which the insert handler
' reads together with DisplayFunction and ContextType to decide how to rewrite the inserted text.
' LoadIntellMethods runs once on a background thread to enable DropContextChoiceList on a set of
' punctuation lexems.
Option Strict Off
Option Explicit On

Imports System.Threading

Imports Syncfusion.Windows.Forms.Edit
Imports Syncfusion.Windows.Forms.Edit.Implementation.Config
Imports Syncfusion.Windows.Forms.Edit.Interfaces


Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the list with function templates for one column type. When a query builder is
    ''' active with GroupBy on, four aggregate templates come first. Then each function configured
    ''' for the database's group is added when its coltype matches: exact-match entries need a
    ''' case-insensitive equal type, and the others need their coltype to appear inside the
    ''' upper-cased column type. For example, coltype "CHAR" matches "varchar(20)". The ":" in a
    ''' template is later filled in by replace_colon in the insert handler.
    ''' </summary>
    Private Sub ShowFunctionList(ByVal controller As IContextChoiceController, ByVal colType As String, ByVal db As AQTDatabase)
        Try
            controller.Items.Clear()
            Dim grp As AQTDBGroup = db.db_group

            If Not QB Is Nothing Then
                If QB.GroupBy Then
                    Dim imageName As String = "blank"
                    AddContextImage(imageName)
                    controller.Items.Add("SUM(:)", ec.ContextChoiceController.Images.Item(imageName))
                    controller.Items.Add("MIN(:)", ec.ContextChoiceController.Images.Item(imageName))
                    controller.Items.Add("MAX(:)", ec.ContextChoiceController.Images.Item(imageName))
                    controller.Items.Add("AVG(:)", ec.ContextChoiceController.Images.Item(imageName))
                End If
            End If

            For Each func As AQTCfgFunc In grp.funcs
                If (func.exactmatch And StrComp(func.coltype, colType, CompareMethod.Text) = 0) Or (Not func.exactmatch And InStr(UCase(colType), func.coltype) > 0) Then
                    Dim imageName As String = "blank"
                    AddContextImage(imageName)
                    controller.Items.Add(func.text, ec.ContextChoiceController.Images.Item(imageName))
                End If
            Next func
        Catch ex As Exception
            err_msg_simple("ShowFunctionList", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Lists the tables of the schema named by the word just before the cursor, after
    ''' remove_last_char is applied for "." and then for "/". Nothing is shown when that word does
    ''' not resolve to a schemaobj.
    ''' </summary>
    Private Sub ShowContextTable(ByVal controller As IContextChoiceController)
        Dim imageName As String = ""
        Try
            ' A list asked for through ContextUserList is still shown when the ShowTables option
            ' is off.
            If Not opt.Intellisense_ShowTables.value And ContextUserList = "" Then
                Exit Sub
            End If

            Dim line As String = ec.GetLineText(ec.CurrentLine)
            Dim ccol As Integer = ec.CurrentColumn - 1
            Dim firstchar As Integer = 0

            Dim table_name As String = prevword(line, ccol, firstchar, True).Trim
            table_name = remove_last_char(table_name, ".")
            table_name = remove_last_char(table_name, "/")

            Dim sch As schemaobj = get_schemaobj(db, table_name)
            If sch Is Nothing Then
                Exit Sub
            End If

            Dim tab_num As Integer
            Dim tabs As Collection

            tab_num = 0
            ' The item cap is passed to sch.tabs and also enforced in the loop. Leaving through
            ' GoTo ExitSub at the cap skips the EnquoteName assignment, so the flag keeps its
            ' previous value.
            tabs = sch.tabs(opt.Intellisense_MaxItems.value, True, False)
            controller.Items.Clear()

            For Each ts As schematab In tabs
                If tab_num >= opt.Intellisense_MaxItems.value Then
                    GoTo ExitSub
                End If
                ' The icon is registered only when it differs from the previous table's icon, so a
                ' run of tables of the same kind costs one lookup.
                If imageName <> ts.imagename Then
                    imageName = ts.imagename
                    AddContextImage(imageName)
                End If

                add_context_item(controller, ts.tabname, imageName)

                tab_num += 1
            Next

            EnquoteName = True

ExitSub:
        Catch ex As Exception
            err_msg_debug("ShowContextTable", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Registers a named icon with the controller at most once. Empty names are ignored, an image
    ''' already present is kept, and nothing is added when get_image returns Nothing. Exceptions are
    ''' swallowed, so a failed image load never interrupts the caller's list building.
    ''' </summary>
    Private Sub AddContextImage(ByVal imgName As String)
        Try
            Dim added As Boolean = False

            If imgName = "" Then Exit Sub
            If ec.ContextChoiceController.Images.Item(imgName) Is Nothing Then
                Dim img As System.Drawing.Image = get_image(imgName)
                If Not img Is Nothing Then ec.ContextChoiceController.AddImage(imgName, img)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Offers names from the query builder's tables. With one table it lists that table's columns,
    ''' ordered according to cols_sorted, but only when the ShowColumns option is on. With several
    ''' tables, each table adds its correlation name if it has one, otherwise its columns.
    ''' </summary>
    Private Sub ShowWhereDialog(ByVal controller As Syncfusion.Windows.Forms.Edit.Interfaces.IContextChoiceController)
        If QB Is Nothing Then Exit Sub
        If QB.QTabs Is Nothing Then Exit Sub
        If QB.QTabs.Count < 1 Then Exit Sub

        Dim col_num As Integer
        Dim cols As Collection
        Dim imageName As String

        Try
            col_num = 0
            controller.Items.Clear()

            imageName = "blank"
            If QB.QTabs.Count = 1 Then
                Dim tab As QTab
                tab = QB.QTabs.Item(1)
                ' This exit happens after the items were cleared, so the list is left empty.
                If Not opt.Intellisense_ShowColumns.value Then Exit Sub

                cols = GetColumnList(tab, cols_sorted)

                For Each qcol As QTabCol In cols
                    If col_num >= opt.Intellisense_MaxItems.value Then
                        Exit For
                    End If
                    AddContextImage(imageName)
                    controller.Items.Add(qcol.Colname, ec.ContextChoiceController.Images.Item(imageName))
                    col_num += 1
                Next

                EnquoteName = True

            End If

            If QB.QTabs.Count > 1 Then
                For Each tab As QTab In QB.QTabs
                    ' Called on every iteration, but AddContextImage registers "blank" only the
                    ' first time.
                    AddContextImage(imageName)
                    If tab.Correl <> "" Then
                        controller.Items.Add(tab.Correl, ec.ContextChoiceController.Images.Item(imageName))
                    Else
                        cols = GetColumnList(tab, cols_sorted)
                        For Each qcol As QTabCol In cols
                            If col_num >= opt.Intellisense_MaxItems.value Then
                                ' Only the inner loop ends here. col_num counts columns across all
                                ' tables, but correlation names are not counted, so later aliased
                                ' tables are still added after the cap is reached.
                                Exit For
                            End If
                            controller.Items.Add(qcol.Colname, ec.ContextChoiceController.Images.Item(imageName))
                            col_num += 1
                        Next
                        EnquoteName = True
                    End If
                Next

                ' With several tables the flag always ends False, overriding the True set for
                ' column entries above.
                EnquoteName = False

            End If

        Catch ex As Exception
            err_msg_simple("ShowWhereDialog", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' When db.dbms_owner is empty, lists table names from db.tablist; otherwise lists schema names
    ''' from db.schemalist. Entries are capped at MaxItems and EnquoteName is set afterwards.
    ''' Returns with an empty list when no database is connected.
    ''' </summary>
    Private Sub ShowContextSchema(ByVal controller As IContextChoiceController)
        Dim tab_num As Integer
        Dim img_tag As String
        Dim tabs As Collection

        Try
            If Not opt.Intellisense_ShowTables.value And ContextUserList = "" Then
                Exit Sub
            End If

            tab_num = 0
            controller.Items.Clear()
            img_tag = ""

            If db Is Nothing Then
                Exit Sub
            End If

            If db.dbms_owner = "" Then
                tabs = db.tablist
                If Not tabs Is Nothing Then
                    If tabs.Count = 0 Then
                        ' Called when the cached table collection is empty, before the loop reads
                        ' tabs.
                        Call GetODBCTables_xg(db, Nothing, "", "TABLE,VIEW,ALIAS,SYNONYM", "Z", "")
                    End If
                    For Each ts As schematab In tabs
                        If tab_num >= opt.Intellisense_MaxItems.value Then
                            Exit For
                        End If
                        If img_tag <> ts.imagename Then
                            img_tag = ts.imagename
                            AddContextImage(img_tag)
                        End If

                        add_context_item(controller, ts.tabname, img_tag)

                        tab_num += 1
                    Next
                End If
            Else
                Dim old_text As String
                If db.schemalist.Count = 0 Then
                    ' The status bar text is saved and restored around the blocking get_schemalist
                    ' call, so the wait message appears only while schemas load.
                    old_text = statsql.Text
                    statsql.Text = "Getting schema-list - please wait"
                    get_schemalist(db)
                    statsql.Text = old_text
                End If

                tabs = db.schemalist
                ' Every schema entry shares the "closed" icon, registered once before the loop.
                img_tag = "closed"
                AddContextImage(img_tag)

                If Not tabs Is Nothing Then
                    For Each ts As schemaobj In tabs
                        If tab_num >= opt.Intellisense_MaxItems.value Then
                            Exit For
                        End If
                        add_context_item(controller, ts.schemaname, img_tag)
                        tab_num += 1
                    Next
                End If
            End If

            EnquoteName = True

        Catch ex As Exception
            err_msg_debug("ShowContextSchema", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the chosen entry before insertion. In function mode, replace_colon fills the
    ''' template with ColumnName. The word before the cursor, located by findb scanning backward
    ''' from the column left of the cursor, is selected and deleted so the expression replaces it.
    ''' In value mode, literals are formatted for the column type. Otherwise names are passed
    ''' through format_col_name only when a builder set EnquoteName.
    ''' </summary>
    Private Sub EditControl_ContextChoiceSelectedTextInsert(ByVal sender As IContextChoiceController, ByVal e As ContextChoiceTextInsertEventArgs)
        Try
            If DisplayFunction Then
                Dim newExpr As String = replace_colon(e.InsertText, ColumnName)
                Dim tempS As String = ec.CurrentLineText
                Dim _ecol As Integer = ec.CurrentColumn
                Dim _eline As Integer = ec.CurrentLine
                Dim wstart As Short = findb(tempS, _ecol - 1, -1, True, True, True) + 1
                ec.SetSelection(wstart, _eline, _ecol, _eline)
                ec.SelectedText = ""
                e.InsertText = newExpr
                ' Reset so the next insertion is handled as a value or a name, not a function.
                DisplayFunction = False
            Else
                If ContextType = ShowContextType.Vals Then
                    Dim format As String = ""
                    If Not db Is Nothing Then
                        ' For db.aqt_type "O" with contextvals_coltype 11, a column length of 26
                        ' selects TIMESTAMP formatting and any other length selects DATE. Every
                        ' other value goes through format_literal.
                        If db.aqt_type = "O" And contextvals_coltype = 11 Then
                            If contextvals_collen = 26 Then
                                format = "TIMESTAMP"
                            Else
                                format = "DATE"
                            End If
                        End If
                    End If
                    If format <> "" Then
                        e.InsertText = format_date_todate(format, db, e.InsertText, True)
                    Else
                        e.InsertText = format_literal(db, e.InsertText, contextvals_coltype, 0, False, False, False, "", False)
                    End If
                Else
                    If EnquoteName Then
                        e.InsertText = format_col_name(db, e.InsertText.Trim, False, False)
                    End If
                End If
            End If

        Catch ex As Exception
            err_msg_simple("EditControl_ContextChoiceSelectedTextInsert", Err.Description, "")
        End Try
    End Sub

#Region " Context choice list (Intellisense) event handlers "

    Private Sub LoadIntellCollectionsRunThread()

        Try
            Dim intellThread As Thread
            ' Runs LoadIntellMethods on a background thread. Setting IsBackground means the thread
            ' does not keep the process alive when the form closes.
            intellThread = New Thread(New ThreadStart(AddressOf LoadIntellMethods))
            intellThread.IsBackground = True
            intellThread.Start()
        Catch ex As Exception
            err_msg_simple("LoadIntellCollectionsRunThread", Err.Description, "")
        End Try
    End Sub

    ''' <summary>
    ''' Enables DropContextChoiceList on the lexems for ".", ",", space, "(", "/" and "=" in the
    ''' editor's current language.
    ''' </summary>
    Private Sub LoadIntellMethods()
        Try
            Dim confLex As ConfigLexem

            confLex = GetConfigLexem(ec.Language, ".")
            confLex.DropContextChoiceList = True

            confLex = GetConfigLexem(ec.Language, ",")
            confLex.DropContextChoiceList = True

            confLex = GetConfigLexem(ec.Language, " ")
            confLex.DropContextChoiceList = True

            confLex = GetConfigLexem(ec.Language, "(")
            confLex.DropContextChoiceList = True

            confLex = GetConfigLexem(ec.Language, "/")
            confLex.DropContextChoiceList = True

            confLex = GetConfigLexem(ec.Language, "=")
            confLex.DropContextChoiceList = True

        Catch ex As Exception
            err_msg_simple("LoadIntellMethods", Err.Description.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing while doing_manual_context_open is set. A non-empty ContextUserList picks the
    ''' builder for "col", "schema", "tab", "col2" or "val"; any other value calls no builder but is
    ''' still cleared.
    ''' </summary>
    Private Sub EditControl_ContextChoiceUpdate(ByVal controller As Syncfusion.Windows.Forms.Edit.Interfaces.IContextChoiceController)
        Try
            If Me.doing_manual_context_open Then Exit Sub

            If ContextUserList.Length > 0 Then

                Select Case ContextUserList
                    Case "col"
                        ShowContextColumn(ec.ContextChoiceController)
                    Case "schema"
                        ShowContextSchema(ec.ContextChoiceController)
                    Case "tab"
                        ShowContextTable(ec.ContextChoiceController)
                    Case "col2"
                        ShowAliascolumnFunctionlist(ec.ContextChoiceController)
                    Case "val"
                        ShowContextVals(ec.ContextChoiceController)
                End Select

                ' The value is cleared only after the builder has run. ShowContextTable and
                ' ShowContextSchema therefore see the request and bypass the ShowTables option,
                ' and the next update falls back to normal handling.
                ContextUserList = ""

                Exit Sub
            End If

            ' An update that leaves no items closes the popup rather than showing an empty list.
            If controller.Items.Count = 0 Then
                ec.CloseContextChoice()
            End If

        Catch ex As Exception
            err_msg_simple("dbasql_new > EditControl_ContextChoiceUpdate: ", ex.Message, "")
        End Try
    End Sub

#End Region


End Class
