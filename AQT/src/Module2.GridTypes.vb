' Supports the query and result-grid screens with small helpers. It strips literal delimiters from
' values, builds transaction status messages, and rebuilds Xceed grid columns from query column
' metadata, storing each column's info object in its Tag. It also tunes grid row heights, fonts,
' column widths, gridlines and alternating row colours, where grid_increase_fontsize chains into
' the row-height and column-width helpers. Other helpers map column type codes to .NET types,
' recognise table-type codes and XML- or JSON-looking text, keep a most-recent-first word list,
' reload a linked SQL file when its timestamp changes, and handle dash-prefixed startup commands.
' Most grid behaviour is driven by per-database options read through opt.
Partial Module Module2

    ''' <summary>
    ''' Strips '#' only when the database's aqt_type is "A" and the numeric coltype is 9 through 11;
    ''' every other combination strips single quotes. have_remove_char is passed ByRef to
    ''' removechar, so removechar can update the caller's variable.
    ''' </summary>
    Function unformat_literal(ByRef db As AQTDatabase, ByRef coltype As Short, ByRef s As String, Optional ByRef have_remove_char As Boolean = False) As String
        If coltype >= 9 And coltype <= 11 And db.aqt_type = "A" Then
            Return removechar(s, "#", have_remove_char)
        Else
            Return removechar(s, "'", have_remove_char)
        End If
    End Function

    ''' <summary>
    ''' Same rule as the numeric overload, but the type is picked by a case-insensitive "date"
    ''' substring of the type name. For example, "DateTime" on an "A" database strips '#', while
    ''' "varchar" strips "'".
    ''' </summary>
    Function unformat_literal(ByRef db As AQTDatabase, ByRef coltype As String, ByRef s As String, Optional ByRef have_remove_char As Boolean = False) As String
        If coltype.ToLower.Contains("date") And db.aqt_type = "A" Then
            Return removechar(s, "#", have_remove_char)
        Else
            Return removechar(s, "'", have_remove_char)
        End If
    End Function

    Sub unused_set_history_old(ByRef db As AQTDatabase, ByRef sqlline As String, Optional ByRef queryname As String = "", Optional ByRef querytime As String = "", Optional ByRef alwayswrite As Boolean = False)

    End Sub

    ''' <summary>
    ''' Overwrites the shared SQLHistory record with the trimmed SQL, the current time, the database
    ''' name and the query name and time. It blanks the result, elapsed, savedas and expl fields.
    ''' The key is Now.Ticks, a count of 100-nanosecond intervals, so records made at different
    ''' moments get different keys. A Nothing database leaves SQLHistory untouched.
    ''' </summary>
    Public Sub set_history_unused(ByRef db As AQTDatabase, ByRef sqlline As String, Optional ByRef queryname As String = "", Optional ByRef querytime As String = "")
        If db Is Nothing Then Return
        SQLHistory.sqltext = Trim(sqlline)
        SQLHistory.time = Now()
        SQLHistory.result = ""
        SQLHistory.elapsed = ""
        SQLHistory.savedas = ""
        SQLHistory.expl = ""
        SQLHistory.dbs = db.Name
        SQLHistory.query = queryname
        SQLHistory.querytime = querytime
        SQLHistory.key = Now.Ticks

    End Sub

    Sub unused_check_ocx_reg(ByRef classname As String, ByRef ocxname As String, ByRef dlg As Object, Optional ByRef pathname As String = "", Optional ByRef domsg As Boolean = False)

    End Sub

    Sub unused_get_ocx_info(ByRef classname As String, ByRef pathname As String, ByRef classid As String, ByRef classdesc As String, ByRef regtype As Integer, ByRef typelib As String, ByRef version As String)

    End Sub

    Sub unused_RegisterComponent(ByVal filename As String, Optional ByRef RegFunction As Integer = 0, Optional ByRef showmsg As Boolean = False)

    End Sub

    Sub unused_register_xpmenu()

    End Sub

    Function unused_do_filter_one(ByRef sstring As String, ByRef fstring As String, ByRef firstonly As Boolean) As Boolean

        Return False
    End Function

    ''' <summary>
    ''' Returns the message text for numbers 1 to 6. Cases 2 to 6 need db, because they use the
    ''' update summary or the database name. With db Nothing, those cases and any unknown number
    ''' return "".
    ''' </summary>
    Function do_msg(ByRef msgnum As Short, Optional ByRef db As AQTDatabase = Nothing) As String

        Dim retstr As String = "" ' returns str if we always want to return from setting
        Dim upstr As String = ""
        ' The summary combines format_word output for the update count and the rows-updated count
        ' on the database object. It is only built when a database is supplied, so it is never
        ' read from a Nothing db.
        If Not db Is Nothing Then
            upstr = format_word("database update", db.dbobj.NumUpdates, False) & " (involving " & _
                    format_word("row", db.dbobj.NumRowsUpdated, True) & ")"
        End If

        Select Case msgnum
            Case 1
                retstr = "You are in Transaction mode." & vbCrLf & "You cannot exit until you select Commit or Rollback"
            Case 2   'committed
                If Not db Is Nothing Then
                    retstr = upstr & " Committed"
                End If
            Case 3    'Rollback
                If Not db Is Nothing Then
                    retstr = upstr & " Rolled Back"
                End If
            Case 4   'Exiting
                If Not db Is Nothing Then
                    retstr = "You have " & upstr & "." & vbCrLf & "Select Transaction->Commit or Rollback."
                End If
            Case 5   'Disconnecting
                If Not db Is Nothing Then
                    retstr = "You are in Transaction mode." & vbCrLf & "You cannot disconnnect from database " & db.Name & " until you select Commit or Rollback (do this from the Run SQL window)"
                End If

            Case 6   'Disconnecting
                If Not db Is Nothing Then
                    retstr = "You have " & upstr & vbCrLf & "Do you want to Commit before disconnecting from the database?"
                End If

            Case 7    'grid - select multiple spanned cells
                ' Case 7 shows its message box directly instead of returning text, so the caller
                ' receives "".
                MsgBox("Cannot have a two color display when you are using Alternate Selection Color (set in Options > General Options)", MsgBoxStyle.Information)
        End Select
        Return retstr
    End Function

    ''' <summary>
    ''' Stores the SQL editor font name, size and bold flag under the "Fonts" section, with bold
    ''' written as "1" or "0". Resume Next lets the remaining writes run even if one fails.
    ''' </summary>
    Sub ed_save_font()
        On Error Resume Next
        Save_Setting("Fonts", "sqlname", sql_fontname, False, False, False)
        Save_Setting("Fonts", "sqlsize", CStr(sql_fontsize), False, False, False)
        Save_Setting("Fonts", "sqlbold", CStr(IIf(sql_fontbold, "1", "0")), False, False, False)
    End Sub

    ''' <summary>
    ''' Shows "Done!" on the button for about half a second, then restores the old caption. The
    ''' first DoEvents lets the new text paint before Sleep blocks the UI thread; the second
    ''' repaints the restored caption.
    ''' </summary>
    Sub flash_caption(ByRef c As Button)
        Dim oldcaption As String = c.Text
        c.Text = "Done!"
        Application.DoEvents()
        Sleep(500)
        c.Text = oldcaption
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' When the DL interface option is on and the caller allows it, folder choice is handed to
    ''' DLSelectFolder and the dialog is skipped. Otherwise the single FolderBrowserDialog on Dbamdi
    ''' is reconfigured on every call, rooted at My Computer with start_directory preselected.
    ''' </summary>
    Function get_directory(ByRef tit As String, ByRef start_directory As String, Optional ShowDLDirectory As Boolean = True) As String
        If opt.DLEnableInterface.value And ShowDLDirectory Then

            Return DLSelectFolder()
        End If
        Dbamdi.FolderBrowserDialog1.Description = tit
        Dbamdi.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        Dbamdi.FolderBrowserDialog1.SelectedPath = start_directory

        ' Only Cancel counts as no selection and yields ""; any other result returns the dialog's
        ' path.
        If Dbamdi.FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
            Return ""
        End If
        Return Dbamdi.FolderBrowserDialog1.SelectedPath
    End Function

    ''' <summary>
    ''' Builds a path to a fixed subfolder of the roaming application-data folder. Nothing here
    ''' creates the folder.
    ''' </summary>
    Function GetAppDir() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Advanced Query Tool"
    End Function

    ''' <summary>
    ''' Rebuilds the grid's columns from querycols, a 1-based Collection of column info objects.
    ''' Normally rows and columns are cleared first. In appendmode the existing columns stay, and
    ''' only extra query columns are added, always as strings. Any exception is reported through
    ''' err_msg_simple and stops processing of the remaining columns.
    ''' </summary>
    Sub grid_set_coltype_all_xg(db As AQTDatabase,
                             ByRef xg As Xceed.Grid.GridControl,
                             ByVal querycols As Collection,
                             Optional ByRef do_custom As Boolean = False,
                             Optional ByVal numcols As Short = 0,
                             Optional ByRef ColTypes(,) As String = Nothing,
                             Optional appendmode As Boolean = False)

        Dim inum As Short
        Dim cinfo As aqtdbinterface.aqtcolinfo
        Dim coltitle As String
        Dim t As Short
        Dim colname As String
        Dim k As Short
        Dim col As Xceed.Grid.Column

        Try
            'remove all group by, sort by etc..
            RemoveGrouping(xg, querycols)

            If Not appendmode Then
                xg.DataRows.Clear()
                xg.Columns.Clear()
            End If

            ' The numcols argument is replaced by the live column count, which is 0 after a
            ' non-append clear.
            numcols = xg.Columns.Count
            For inum = 1 To querycols.Count

                cinfo = querycols.Item(inum)

                coltitle = cinfo.colname
                'always keep this as sql colname and avoid compatability problem
                'but change to interface colname at last moment
                colname = coltitle

                t = cinfo.coltype
                ' Picks a type letter. With grid formatting on, col_type2 maps the code, and "D"
                ' becomes "C" when grid_format_date is set, so those dates show as text. With grid
                ' formatting off, every column is "C".
                If opt.grid_format(db) Then
                    colname = col_type2(t)
                    If colname = "D" Then
                        If opt.grid_format_date(db) Then colname = "C"
                    End If
                Else
                    colname = "C"
                End If

                If appendmode Then
                    ' Example: with 3 columns already present and 5 query columns, entries 1 to 3
                    ' are skipped and columns 4 and 5 are added as strings.
                    If inum <= numcols Then
                        'This colnum is already there
                        'so we can TRY to leave it the same, if the coltype has not changed
                        Continue For
                    Else
                        colname = "C"
                    End If
                End If

                'Do this late, because we need the repeated duplicate columns in the result
                'that did not matter for the grid (because it has same column name)
                'does it already exist as title for other column
                Dim beforecheck As String
                beforecheck = coltitle
                ' Column keys must be unique. The suffix is appended to the already-suffixed name
                ' on each pass, so the tries run SUM1, SUM12, SUM123 and so on. If all 100 tries
                ' clash, the last name tried is used.
                If Not xg.Columns.Item(coltitle) Is Nothing Then
                    'already exists. It will for expressions as several
                    For k = 1 To 100
                        coltitle = coltitle & k.ToString
                        If xg.Columns.Item(coltitle) Is Nothing Then
                            Exit For
                        End If
                    Next k
                End If

                Select Case colname
                    Case Is = "C"
                        col = New Xceed.Grid.Column(coltitle, GetType(String))
                    Case Is = "N"
                        ' Numeric columns use Double or Decimal by option. They are right-aligned
                        ' when numjust is set and left-aligned otherwise.
                        If opt.DisplayNumericAsDouble(db) Then
                            col = New Xceed.Grid.Column(coltitle, GetType(Double))
                        Else
                            col = New Xceed.Grid.Column(coltitle, GetType(Decimal))
                        End If
                        If opt.numjust(db) Then
                            col.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Right
                        Else
                            col.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Left
                        End If

                    Case Is = "D"
                        col = New Xceed.Grid.Column(coltitle, GetType(Date))
                        ' use .formatspecifier as input string
                        col.FormatSpecifier = opt.date_format(db)

                    ' "T" columns are held as strings in the grid.
                    Case Is = "T"
                        col = New Xceed.Grid.Column(coltitle, GetType(String))
                    Case Is = "Y"
                        ' A Boolean column is made only for the AsString bit option; every other
                        ' bit option gives a String column.
                        Select Case opt.BitDisplayOption(db)
                            Case BitOptions.AsString
                                col = New Xceed.Grid.Column(coltitle, GetType(Boolean))
                            Case Else
                                col = New Xceed.Grid.Column(coltitle, GetType(String))
                        End Select

                    Case Else
                        col = New Xceed.Grid.Column(coltitle, GetType(String))
                End Select


                ' Records the .NET type name, such as "System.Decimal", in slot 3 of this column's
                ' row. ColTypes must therefore be sized to at least querycols.Count by 3.
                If ColTypes IsNot Nothing Then ColTypes(inum, 3) = col.DataType.ToString

                With col
                    'Tag has attached: db, col type, col name
                    .Tag = cinfo ' sets tag to aqtcolinfo
                    .NullText = opt.null_display(db)
                    .WordWrap = True
                    ' The title uses the name before the suffix was added, so duplicate query
                    ' columns display the same heading while keeping distinct keys.
                    .Title = beforecheck
                End With

                'columns should be in increasing order
                xg.Columns.Add(col)

            Next
        Catch ex As Exception
            err_msg_simple("grid_set_coltype", ex.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' Parses the numeric type code with CShort, so non-numeric text throws an
    ''' InvalidCastException. It then maps the col_type2 letter to a .NET type. Here both "D" and
    ''' "T" give Date, and unknown letters give String.
    ''' </summary>
    Public Function GetSystemTypeFromColtype(coltype As String) As Type

        Dim nct As Short
        nct = CShort(coltype)
        Dim [ctype] As String
        [ctype] = col_type2(nct)
        coltype = CStr(nct)
        Select Case [ctype]
            Case Is = "C"
                Return GetType(String)
            Case Is = "N"
                Return GetType(Decimal)
            Case Is = "D"
                Return GetType(Date)
            Case Is = "T"
                Return GetType(Date)  'datetime
            Case Is = "Y"
                Return GetType(Boolean)
            Case Else
                Return GetType(String)
        End Select
    End Function

    ''' <summary>
    ''' With variable heights, word wrap is enabled, and the template and every existing row get the
    ''' min/max limits and AllContent auto-height. ResetHeight makes each row recompute its height
    ''' now. With fixed heights, auto-height is switched off on each row. The template's MaxHeight
    ''' becomes -1, which grid_increase_rowheights later treats as "same as min".
    ''' </summary>
    Sub grid_set_rowheights_xg(ByRef xg As Xceed.Grid.GridControl, ByRef varh As Boolean, ByRef minh As Integer, ByRef maxh As Integer)
        With xg
            If varh Then
                .WordWrap = True
                .DataRowTemplate.MinHeight = minh
                .DataRowTemplate.MaxHeight = maxh
                For Each r As Xceed.Grid.DataRow In xg.DataRows
                    r.MinHeight = minh
                    r.MaxHeight = maxh
                    r.AutoHeightMode = Xceed.Grid.AutoHeightMode.AllContent
                    r.ResetHeight()
                Next
            Else
                For Each r As Xceed.Grid.DataRow In xg.DataRows
                    r.AutoHeightMode = Xceed.Grid.AutoHeightMode.None
                    r.MinHeight = minh
                    r.MaxHeight = maxh
                    r.ResetHeight()
                Next
                .WordWrap = False
                .DataRowTemplate.MaxHeight = -1
            End If
        End With
    End Sub


    ''' <summary>
    ''' Rebuilds the font in the same family with its size shifted by amount_to_inc. Row heights
    ''' change by 3 pixels per point, so +2 gives +6. Widths scale by 1.1 to grow or 0.91 to shrink;
    ''' since 1.1 × 0.91 ≈ 1.001, one step up then one down roughly restores them. A zero amount
    ''' takes the shrink branch. Errors, such as a font size at or below zero, are swallowed.
    ''' </summary>
    Friend Sub grid_increase_fontsize(ByRef xg As Xceed.Grid.GridControl, amount_to_inc As Integer, inc_rowheight As Boolean, inc_colwidth As Boolean)
        Try

            set_font_xg(xg, New Font(xg.Font.FontFamily, xg.Font.Size + amount_to_inc))
            If inc_rowheight Then
                grid_increase_rowheights(xg, amount_to_inc * 3)
            End If
            If inc_colwidth Then
                If amount_to_inc > 0 Then
                    grid_increase_colwidths(xg, 1.1F)  'just best guess
                Else
                    grid_increase_colwidths(xg, 0.91F)  'just best guess
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shifts the template's min and max heights by inc_amount and copies them to every existing
    ''' row. A template max of -1 first takes the min value, so min 20, max -1 and inc 6 gives 26
    ''' for both. Word wrap is forced on.
    ''' </summary>
    Friend Sub grid_increase_rowheights(ByRef xg As Xceed.Grid.GridControl, inc_amount As Integer)
        Dim min_height As Integer
        Dim max_height As Integer

        With xg
            .WordWrap = True
            min_height = .DataRowTemplate.MinHeight
            max_height = .DataRowTemplate.MaxHeight
            If max_height = -1 Then max_height = min_height

            min_height += inc_amount
            max_height += inc_amount
            .DataRowTemplate.MinHeight = min_height
            .DataRowTemplate.MaxHeight = max_height

            For Each r As Xceed.Grid.DataRow In xg.DataRows
                r.MinHeight = min_height
                r.MaxHeight = max_height
                r.ResetHeight()
            Next


        End With

    End Sub

    ''' <summary>
    ''' Scales every column's current width by the factor, so 100 × 1.1 becomes 110. The Single
    ''' product is converted back to the integer width. Any exception is swallowed.
    ''' </summary>
    Friend Sub grid_increase_colwidths(ByRef xg As Xceed.Grid.GridControl, inc_amount As Single)
        'this does not solve individual widths, but we could store these if reqd?
        Try
            For Each col As Xceed.Grid.Column In xg.Columns
                col.Width = col.Width * inc_amount
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles the caller's flag through ByRef. When it is True on entry, a single white data-row
    ''' style is applied and the flag is cleared. Otherwise two data-row styles, white and light
    ''' yellow, are applied and the flag is set.
    ''' </summary>
    Sub grid_two_color_net(ByRef xg As Xceed.Grid.GridControl, ByRef twoColourGrid As Boolean)
        Dim myStyleSheet As New Xceed.Grid.StyleSheet
        If twoColourGrid Then
            myStyleSheet.DataRows.Add(New Xceed.Grid.VisualGridElementStyle)
            myStyleSheet.DataRows.Item(0).BackColor = Color.White
            xg.ApplyStyleSheet(myStyleSheet)
            twoColourGrid = False
        Else
            myStyleSheet.DataRows.Add(New Xceed.Grid.VisualGridElementStyle)
            myStyleSheet.DataRows.Add(New Xceed.Grid.VisualGridElementStyle)
            myStyleSheet.DataRows.Item(0).BackColor = Color.White
            myStyleSheet.DataRows.Item(1).BackColor = Color.LightYellow
            xg.ApplyStyleSheet(myStyleSheet)
            twoColourGrid = True
        End If
    End Sub


    ''' <summary>
    ''' Case-sensitive exact match against a fixed set of object type codes, so "t" or "file" return
    ''' False.
    ''' </summary>
    Public Function is_tabletype(ByRef t As String) As Boolean
        If t = "T" Or t = "Z" Or t = "V" Or _
            t = "S" Or t = "J" Or t = "K" Or t = "C" _
            Or t = "SN" Or t = "ST" Or t = "NN" _
            Or t = "XT" Or t = "FILE" Or t = "SV" Then

            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' After trimming, the value counts as XML if "&lt;?xml" appears in the first 10 characters, or
    ''' if it starts with "&lt;" and ends with "&gt;". For example, "&lt;a&gt;" is True, while a
    ''' lone "&lt;" or an empty string is False.
    ''' </summary>
    Function is_xml_value(ByVal s As String) As Boolean
        s = s.Trim
        If Mid(s, 1, 10).Contains("<?xml") Then Return True
        If Left(s, 1) = "<" And Right(s, 1) = ">" Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Requires more than two characters wrapped in braces, so "{}" is False and "{a}" is True.
    ''' Bracketed arrays such as "[1]" are not recognised.
    ''' </summary>
    Function is_json_value(ByVal s As String) As Boolean
        s = s.Trim
        If Len(s) > 2 Then
            Return s.StartsWith("{") And s.EndsWith("}")
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns True only when the query file's current timestamp text differs from qtime re-parsed
    ''' through CDate, and the user answers Yes to reloading. An empty name or time, or a qtime that
    ''' is not a date, returns False without a prompt.
    ''' </summary>
    Function query_check_changed(ByRef qname As String, ByRef qtime As String) As Boolean
        On Error GoTo query_check_changed_err
        query_check_changed = False
        If Len(qname) > 0 And Len(qtime) > 0 Then
            If Not IsDate(qtime) Then Exit Function
            If FileDateTimeS(qname) <> CDate(qtime).ToString Then
                If MsgBox("Query '" & qname & "' has changed." & vbCrLf & _
                "Do you wish to load the latest version?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Return True
                End If
            End If
        End If
        Exit Function
query_check_changed_err:
        ' Error 53 is reported as the query having been deleted; any other error shows its
        ' description. The function still returns False.
        If Err.Number = 53 Then
            MsgBox("Note: query '" & qname & "' has been deleted.", MsgBoxStyle.Exclamation)
        Else
            MsgBox(Err.Description)
        End If

    End Function

    ''' <summary>
    ''' Keeps a most-recent-first list in slots 1 to UBound, and slot 0 is not touched. If t is
    ''' found, the entries above its last occurrence shift down; if not, the last entry drops off.
    ''' For example, {_,a,b,c} with "c" gives {_,c,a,b}, and with "d" gives {_,d,a,b}. An empty t,
    ''' or one already in slot 1, changes nothing.
    ''' </summary>
    Sub save_wordlist(ByRef l() As String, ByRef t As String)
        Dim i As Short
        Dim lx As Short
        If t = l(1) Then Exit Sub
        If Len(t) = 0 Then Exit Sub
        lx = UBound(l)
        For i = 1 To UBound(l)
            If l(i) = t Then
                lx = i
            End If
        Next
        For i = lx To 2 Step -1
            l(i) = l(i - 1)
        Next
        l(1) = t


    End Sub

    ''' <summary>
    ''' Reads the file through read_file, which may also fill errmsg. Files that IsQryFile accepts
    ''' are passed through read_qry_file to extract their text. An exception replaces errmsg with a
    ''' message naming the file and returns "".
    ''' </summary>
    Function get_file_text(ByRef f As String, ByRef errmsg As String) As String
        Dim filetext As String
        Try
            filetext = read_file(f, 0, False, True, False, True, True, errmsg)
            If IsQryFile(f) Then filetext = read_qry_file(filetext)

        Catch e As Exception
            errmsg = "Error reading file " & f & vbCrLf & e.Message
            filetext = ""
        End Try
        Return filetext
    End Function

    ''' <summary>
    ''' Checks the linked SQL file for a new timestamp. An unchanged time, or no linked file,
    ''' returns False. The new time is stored before reading, so each change is loaded only once
    ''' even if the read fails. When the text is empty, the error message is shown in its place.
    ''' </summary>
    Function get_linked_sql() As Boolean
        On Error GoTo get_linked_sql_err

        Dim filedatetime As String
        If batchfilein = "" Then Return False
        filedatetime = FileDateTimeS(batchfilein)
        If filedatetime = batchfileintime Then Exit Function
        batchfileintime = filedatetime
        Dim errmsg As String
        Dim sqlx As String
        errmsg = ""
        sqlx = get_file_text(batchfilein, errmsg)

        If sqlx = "" Then
            'only used for err msgs
            sqlx = errmsg
        End If

        Dim usedb As AQTDatabase

        Dim dbasqlform As dbasql = Dbamdi.getsqlform(False, True)
        ' The SQL form opens against the first registered database, or with no database when none
        ' exist.
        If Databases.Databases.Count > 0 Then
            usedb = Databases.Databases.Item(1)
        Else
            usedb = Nothing
        End If

        dbasqlform.setvars(sqlx, usedb, "", "", "", "", "", False, True, True, 0, False, True)
        dbasqlform.Show()
        dbasqlform.Activate()
        Return True

' Any runtime error lands here and returns False.
get_linked_sql_err:
    End Function

    Sub grid_lines_xg(ByRef xg As Xceed.Grid.GridControl, show_gridlines As Boolean)
        If show_gridlines Then
            xg.GridLineColor = Color.LightGray
        Else
            ' Transparent keeps the lines in place but makes them invisible.
            xg.GridLineColor = Color.Transparent
        End If
    End Sub


    Function get_db(ByRef dbname As String) As AQTDatabase
        Return Databases.GetDBWithName(dbname)
    End Function

    ''' <summary>
    ''' Inverse of jtype_tochar. Matching is case-sensitive, and any unknown name, including
    ''' "inner", yields 0, the same as "Inner".
    ''' </summary>
    Function jtype_toint(ByRef j As String) As Short
        jtype_toint = 0
        Select Case j
            Case Is = "Inner"
                jtype_toint = 0
            Case Is = "Left"
                jtype_toint = 1
            Case Is = "Right"
                jtype_toint = 2
            Case Is = "Full"
                jtype_toint = 3
        End Select
    End Function

    ''' <summary>
    ''' Maps 0 to 3 back to join names; any other number yields "".
    ''' </summary>
    Function jtype_tochar(ByRef i As Short) As String
        jtype_tochar = ""
        Select Case i
            Case 0
                jtype_tochar = "Inner"
            Case 1
                jtype_tochar = "Left"
            Case 2
                jtype_tochar = "Right"
            Case 3
                jtype_tochar = "Full"
        End Select
    End Function

    Sub load_cmbdbs(ByRef cmbdbs As ComboBox, ByRef db As AQTDatabase)
        Databases.LoadComboBox(cmbdbs, db, False)
    End Sub


    ''' <summary>
    ''' Only arguments starting with "-" are handled; others return False. "-x" is rewritten as
    ''' "--aqt x" for interpret_aqtcomm. An empty result prints a success line with exit code 0;
    ''' otherwise the message is printed with exit code 12. Environment.Exit then ends the process,
    ''' so a handled command never returns to the caller.
    ''' </summary>
    Function run_startup_command(ByRef c As String) As Boolean
        Dim cmd As String = Trim(c)
        If Not cmd.StartsWith("-") Then Return False

        cmd = "--aqt " & Mid(cmd, 2)

        Dim msg As String

        msg = interpret_aqtcomm(cmd, Nothing, Nothing, "", Nothing, Nothing, Nothing, Nothing)

        If msg = "" Then
            ExitCode = 0

            Console.WriteLine("Command Processed OK")
        Else
            Console.WriteLine(msg)
            ExitCode = 12
        End If
        Environment.Exit(ExitCode)


        Return True ' if opened then we do not open a blank sql file
    End Function

    ''' <summary>
    ''' Returns the 1-based position of the first item in the comma-split list that equals parm,
    ''' ignoring case, or 0 if none matches. For example, ("a,B,c", "b") gives 2.
    ''' </summary>
    Function find_parm(ByRef parmstring As String, ByRef parm As String) As Short
        Dim i As Short
        Dim j As Short
        Dim coll As Collection


        i = 0
        j = 0
        coll = splitup_line_coll(parmstring, ",", True, False, False, "", False, False, False, False, False)

        Dim command As Object
        For Each command In coll
            j = j + 1
            If StrComp(command, parm, CompareMethod.Text) = 0 Then
                i = j
                Exit For
            End If

        Next

        Return i

    End Function

    ''' <summary>
    ''' Sets the changed flag on every open dbasql and admmon form. Forms are matched by their Name
    ''' text and then assigned to the typed variable.
    ''' </summary>
    Sub reset_dbslist()
        Dim i As Short
        Dim d As dbasql
        Dim m As admmon

        For i = 0 To My.Application.OpenForms.Count - 1
            If My.Application.OpenForms.Item(i).Name = "dbasql" Then
                d = My.Application.OpenForms.Item(i)
                d.dbasql_cmbdbs_changed = True
            End If
            If My.Application.OpenForms.Item(i).Name = "admmon" Then
                m = My.Application.OpenForms.Item(i)
                m.admmon_dbs_changed = True
            End If
        Next
    End Sub
End Module
