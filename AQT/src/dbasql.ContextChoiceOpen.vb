' Works out which intellisense dropdown the SQL editor should open and then fills it. The
' before-open handler looks at the character left of the cursor, the word before it and the
' nearest clause keyword, and stores its choice in the shared ContextType field. The open handler
' reads ContextType, copies it to prevContextType, calls the matching filler and then recolors
' every item in the list. GetKeyWord supplies the clause keyword, and GetConfigLexem finds or
' registers a lexem configuration under a container.
Imports Syncfusion.Windows.Forms.Edit
Imports Syncfusion.Windows.Forms.Edit.Implementation
Imports Syncfusion.Windows.Forms.Edit.Interfaces
Imports System.ComponentModel

Partial Friend Class dbasql
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets ContextType from the cursor context; the early returns leave ContextType as it was
    ''' unless a branch assigns it, and only the options check cancels the dropdown.
    ''' </summary>
    Private Sub EditControl_ContextChoiceBeforeOpen(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim LastWord As String
        Dim pos As Integer
        Dim KeyWordBefore As String
        Dim FullLine As String
        Dim lex As Interfaces.ILexem

        ' The phase counter advances as the method runs, so an error report shows which stage
        ' failed.
        Dim phase As Integer

        phase = 0
        Try

            ' Clears a hint left by an earlier "=" trigger so it does not linger past this
            ' dropdown.
            If statsql.Text.StartsWith("Note") Then
                statsql.Text = ""
            End If

            ' A manually requested open goes on only for a schema list; otherwise the type chosen
            ' earlier is kept untouched.
            If doing_manual_context_open Then
                If Not ContextType = ShowContextType.Schema Then
                    Return
                End If
            Else
                ' With columns, tables and values all switched off there is nothing to show, so
                ' the dropdown is cancelled.
                If Not (opt.Intellisense_ShowColumns.value Or opt.Intellisense_ShowTables.value Or opt.Intellisense_ShowVals(db)) Then
                    e.Cancel = True
                    Return
                End If

                phase = 1
                If ContextUserList.Length > 0 Then Return   'Opened from SPACE-click event, so we have a list to show no matter what

            End If

            phase = 4

            KeyWordBefore = ""
            pos = 0

            If ec.GetRealCursorPosition.Line < 2 Then
                pos = CInt(ec.GetRealCursorPosition.Offset)
                phase = 5
            Else
                pos = CInt(ec.GetRealCursorPosition.Offset - (ec.GetRealCursorPosition.Line - 1))
                phase = 6
            End If

            ' LastWord is a single character, the one at index X-2 of the current line (X = 5
            ' reads index 3); X below 2 gives an empty string.
            If ec.CurrentPosition.X < 2 Then
                LastWord = ""
            Else
                LastWord = ec.CurrentLineText.Substring(ec.CurrentPosition.X - 2, 1)
            End If

            phase = 7

            FullLine = ec.Text

            ' A tab trigger with keyword-on-tab disabled shows nothing.
            If LastWord = vbTab Then
                If Not opt.Intellisense_ShowKeywordsOnTab.value Then
                    ContextType = ShowContextType.None
                    Return
                End If
            End If

            KeyWordBefore = AQTUcase(prevword(FullLine, pos, 0, True).Trim(), True)

            phase = 8

            ' Cuts the text at pos so GetKeyWord only sees what precedes the cursor; a pos outside
            ' the text leaves it empty and the method returns at the next check.
            If pos >= 0 And pos <= ec.Text.Length Then
                FullLine = ec.Text.Substring(0, pos)
            Else
                FullLine = ""
            End If

            phase = 9

            If FullLine.Length < 1 Then Return

            EnquoteName = False

            ' A space typed after a word ending in a comma, as in "a, ", is treated like a comma
            ' trigger.
            If LastWord = " " And strRight(KeyWordBefore, 1) = "," Then
                LastWord = ","
            End If


            phase = 10

            ' Without a lexem before the dropper, only two cases open a list: a tab with
            ' keyword-on-tab gives keywords, and an empty editor gives the blank-SQL list.
            lex = IIf(TypeOf ec.ContextChoiceController.LexemBeforeDropper Is Interfaces.ILexem, ec.ContextChoiceController.LexemBeforeDropper, Nothing)

            If lex Is Nothing Then
                ContextType = ShowContextType.None
                If LastWord = vbTab Then
                    If opt.Intellisense_ShowKeywordsOnTab.value Then
                        ContextType = ShowContextType.Keyword
                    End If
                    Return
                Else
                    If ec.Text.Trim = "" Then
                        ContextType = ShowContextType.BlankSQL
                    End If
                End If
                Return
            End If

            ' After a comma, the enclosing clause decides: select lists, ordering, INTO and SET
            ' want columns, while FROM wants another schema or table.
            If LastWord = "," Then
                Select Case AQTUcase(GetKeyWord(FullLine, pos), True)
                    Case "SELECT", "BY", "ORDER BY", "GROUP BY"
                        ContextType = ShowContextType.Column
                    Case "FROM"
                        ContextType = ShowContextType.Schema
                    Case "INTO"
                        ContextType = ShowContextType.Column
                    Case "SET"
                        ContextType = ShowContextType.Column
                    Case Else
                        ContextType = ShowContextType.None
                End Select
                Return
            End If

            phase = 11

            ' After "(", a SELECT suggests a subselect column, and WHERE, AND or OR opens the
            ' where dialog.
            If LastWord = "(" Then
                Select Case AQTUcase(GetKeyWord(FullLine, pos), True)
                    Case "SELECT" 'possibly a subselect
                        ContextType = ShowContextType.Column
                    Case "WHERE", "AND", "OR" 'assuming a subquery generator 
                        ContextType = ShowContextType.WhereDialog
                    Case "INTO"
                        ContextType = ShowContextType.Column
                    Case Else
                        ContextType = ShowContextType.None
                End Select
                Return
            End If

            phase = 12

            ' Unlike the other triggers, a space uses the word just before the cursor rather than
            ' the enclosing clause.
            If LastWord = " " Then

                Select Case KeyWordBefore
                    Case "SELECT", "BY", "SET"
                        ContextType = ShowContextType.Column
                    Case "WHERE", "ON", "AND", "OR"
                        ContextType = ShowContextType.WhereDialog
                    Case "FROM"
                        ContextType = ShowContextType.Schema
                    Case "UPDATE", "INTO", "JOIN"
                        ContextType = ShowContextType.Schema
                    Case Else
                        ContextType = ShowContextType.None
                End Select
                Return
            End If

            phase = 13

            ' A dot inside a table clause qualifies a schema, so tables are listed; anywhere else
            ' it follows an alias, so its columns are listed.
            If LastWord = "." Then
                Select Case AQTUcase(GetKeyWord(FullLine, pos), True)
                    Case "FROM", "UPDATE", "INTO", "JOIN"
                        ContextType = ShowContextType.Table
                    Case Else
                        ContextType = ShowContextType.AliasCol
                End Select
                Return
            End If

            phase = 14

            ' On DB2/400 with system naming, "/" plays the role of the dot.
            If Not db Is Nothing AndAlso (LastWord = "/" And opt.as400_sys_naming_convention.value And db.dbms_name = "DB2/400") Then
                Select Case AQTUcase(GetKeyWord(FullLine, pos), True)
                    Case "FROM", "UPDATE", "INTO", "JOIN"
                        ContextType = ShowContextType.Table
                    Case Else
                        ContextType = ShowContextType.AliasCol
                End Select
                Return
            End If

            phase = 15

            ' Only "=" inside WHERE picks values and shows the shortcut hint in the status bar;
            ' other clauses leave ContextType unchanged.
            If LastWord = "=" Then
                Select Case AQTUcase(GetKeyWord(FullLine, pos), True)
                    Case "WHERE"
                        ContextType = ShowContextType.Vals
                        Dim shortcut As String
                        shortcut = ModMenuToolBar.ShortCutName(menintvals)
                        If shortcut <> "" Then
                            statsql.Text = String.Concat("Note: hit " _
                                                           , shortcut _
                                                           , " to get a dropdown list of values")
                        End If
                    Case Else
                End Select
                Return
            End If
            ' Any other character falls back to keywords when keyword-on-tab is enabled.
            If opt.Intellisense_ShowKeywordsOnTab.value Then
                ContextType = ShowContextType.Keyword
            End If

            phase = 16

        Catch ex As Exception
            ' The phase number tells where the failure happened. The message only appears when
            ' ralmevel is set.
            If ralmevel Then err_msg_simple("EditControl_ContextChoiceBeforeOpen error line: " & phase.ToString, ex.Message, "")
        End Try
    End Sub


    ''' <summary>
    ''' Fills the dropdown for the ContextType set by the before-open handler; any error is reported
    ''' through err_msg_simple.
    ''' </summary>
    Private Sub EditControl_ContextChoiceOpen(ByVal controller As Syncfusion.Windows.Forms.Edit.Interfaces.IContextChoiceController)
        On Error GoTo err_renamed

        ' Records the type actually shown.
        prevContextType = ContextType
        Select Case ContextType
            Case ShowContextType.Column
                ShowContextColumn(controller)
            Case ShowContextType.Keyword
                ShowContextKeyword(controller)
            Case ShowContextType.Schema
                ShowContextSchema(controller)
            Case ShowContextType.WhereDialog
                ShowWhereDialog(controller)
            Case ShowContextType.AliasCol
                ShowAliascolumnFunctionlist(controller)
            Case ShowContextType.Table
                ShowContextTable(controller)
            Case ShowContextType.Vals
                ShowContextVals(controller)
            Case ShowContextType.BlankSQL
                ShowContextBlankSQL(controller)
            Case ShowContextType.From
                ShowContextFrom(controller)
        End Select

        Dim en As System.Collections.IEnumerator
        Dim obj As Interfaces.IContextChoiceItem


        ' Gives every item in the list the same background color; the enumerator is disposed when
        ' it supports it.
        en = ec.ContextChoiceController.Items.GetEnumerator()

        While en.MoveNext()
            obj = CType(en.Current, Interfaces.IContextChoiceItem)
            obj.BackColor = Color.LightSkyBlue
        End While

        If TypeOf en Is IDisposable Then
            TryCast(en, IDisposable).Dispose()
        End If

        Exit Sub
err_renamed:
        err_msg_simple("EditControl_ContextChoiceOpen", Err.Description, "")
    End Sub


    ''' <summary>
    ''' Returns the clause keyword nearest before pos, trimmed, or "" when none is found; on error
    ''' it shows a message and returns Nothing.
    ''' </summary>
    Private Function GetKeyWord(ByVal txt As String, ByVal pos As Integer) As String
        On Error GoTo err_renamed

        Dim words(0 To 10) As String
        Dim word As String

        word = ""

        ' Uppercasing and turning line feeds and tabs into spaces let the space-padded keywords
        ' match; the outer padding catches keywords at either end.
        txt = txt.ToUpper
        txt = txt.Replace(vbLf, " ")
        txt = txt.Replace(vbTab, " ")

        txt = " " & txt & " "

        words(1) = " SELECT "
        words(2) = " ORDER BY "
        words(3) = " GROUP BY "
        words(4) = " SET "
        words(5) = " WHERE "
        words(6) = " FROM "
        words(7) = " UPDATE "
        words(8) = " INTO "
        words(9) = " ON "
        words(10) = " JOIN "


        Dim i As Integer, j As Integer
        Dim best As Integer
        Dim cur As Integer
        best = 0
        cur = 0
        ' Only the last occurrence of each keyword is tested, and it must start at or before pos
        ' and no earlier than the end of the last accepted match. For " SELECT A FROM T WHERE X ",
        ' SELECT at 1 sets cur to 9, FROM at 10 sets it to 16, and WHERE at 17 wins.
        For i = 1 To 10
            j = InStrRev(txt, words(i), , CompareMethod.Binary)
            If j <= pos And j <> 0 And j >= cur Then
                cur = j + words(i).Length
                best = i
            End If
        Next

        If best = 0 Then Return ""

        Return words(best).ToString.Trim

err_renamed:
        err_msg_simple("GetKeyWord", Err.Description, "")

    End Function

    ''' <summary>
    ''' Returns the trimmed uppercase text between the position findb reports when scanning back
    ''' from pos-1 and pos, or "" when findb returns -1 or an error occurs.
    ''' </summary>
    Private Function GetPreviousWord(ByVal txt As String, ByVal pos As Integer) As String
        Dim header As String
        Dim hdr_pos As Integer
        Dim hdr_len As Integer
        Dim p As Integer
        Dim word As String

        Try
            ' The leading space keeps a word at the very start findable.
            txt = " " & txt.ToUpper
            p = pos - 1
            hdr_pos = findb(txt, p, -1, True, True, False)
            hdr_len = pos - hdr_pos
            If hdr_pos <> -1 Then
                header = txt.Substring(hdr_pos, hdr_len + 1)
            Else
                header = ""
            End If

            word = header.Trim

        Catch ex As Exception
            err_msg_simple("GetPreviousWord", Err.Description, "")
            word = ""
        End Try

        Return word

    End Function

    ''' <summary>
    ''' Returns the first sublexem of the container whose begin matches lexemStart, either by its
    ''' regex or by a case-insensitive text comparison; on an error it reports it and returns
    ''' Nothing.
    ''' </summary>
    Private Function GetConfigLexem(ByVal container As Interfaces.IConfigLexem, ByVal lexemStart As String) As Config.ConfigLexem
        Dim conLex As Config.ConfigLexem
        Try
            conLex = Nothing

            For Each lex As Interfaces.IConfigLexem In container.SubLexems
                If lex.IsBeginRegex Then
                    If lex.IsEqualToBegin(lexemStart) Then
                        conLex = CType(lex, Config.ConfigLexem)
                        Exit For
                    End If
                Else
                    If StrComp(lex.BeginBlock, lexemStart, CompareMethod.Text) = 0 Then
                        conLex = CType(lex, Config.ConfigLexem)
                        Exit For
                    End If
                End If
            Next

            ' On a miss, a "PreprocessorKeyword" format is added to the language using the SQL
            ' font settings, and a new custom lexem with that format is attached to the container.
            ' Later lookups then find it, but each miss adds the format again.
            If conLex Is Nothing Then

                With ec.Language.Add("PreprocessorKeyword")
                    .FontColor = Color.DarkSlateGray
                    If sql_fontbold Then
                        .Font = New Font(sql_fontname, sql_fontsize, FontStyle.Bold)
                    Else
                        .Font = New Font(sql_fontname, sql_fontsize, FontStyle.Regular)
                    End If
                End With

                conLex = New Config.ConfigLexem(lexemStart, "", Enums.FormatType.Custom, False)
                conLex.FormatName = "PreprocessorKeyword"
                container.SubLexems.Add(conLex)
                conLex.ParentConfig = container

            End If

            Return conLex

        Catch ex As Exception
            err_msg_simple("dbasql>GeetConfigLexem", ex.Message, "")
            Return Nothing
        End Try
    End Function

End Class
