Imports Excel = Microsoft.Office.Interop.Excel

Partial Module Module2

    ''' <summary>
    ''' Returns the 1-based position of delim in inline, starting the search at spos, or 0 if there
    ''' is none. String literals, quoted names and comments are skipped.
    ''' </summary>
    Public Function ScanForDelim(ByRef db As AQTDatabase, ByRef inline As String, ByVal delim As String, ByVal spos As Integer) As Integer

        Dim slen As Short, go_delim As Boolean, sws As String = ""
        Dim gotspace As Boolean, nextisspace As Boolean

        ScanForDelim = 0

        On Error GoTo err_handler

        ' A line that iscomment accepts never yields a delimiter.
        If iscomment(db, inline, False) Then
            Exit Function
        End If

        If Len(inline) = 0 Then
            Exit Function
        End If

        delim = delim.ToLower()

        ' "/" and "go" only count when they stand alone: at the start of a line and followed by a
        ' space or a line end.
        If delim = "/" Or delim = "go" Then
            go_delim = True
        End If

        ' A single space delimiter is never searched for, so the result is 0.
        If delim = " " Then
            Exit Function
        End If

        slen = Len(delim)

        Do While True
            If spos > Len(inline) Then
                Exit Function
            End If

            ' Near the end of inline, Mid returns fewer than slen characters, so the text there
            ' cannot match delim.
            sws = Mid(inline, spos, slen)
            sws = sws.ToLower()
            If sws = delim Then
                If go_delim Then
                    'we are looking for /GO which has to be by itself on the first both before and after
                    gotspace = False
                    nextisspace = False
                    If spos = 1 Then
                        gotspace = True
                    Else
                        ' With CRLF line ends, the character just before the start of the next
                        ' line is still the LF.
                        If Mid(inline, spos - 1, 1) = vbLf Then
                            'go is on the first place and after a new line
                            gotspace = True
                        End If
                    End If
                    ' A match ending on the last character counts as followed by a line end.
                    ' Example: inline "GO", spos 1, slen 2 gives 1+2-1 = 2 >= 2.
                    If spos + slen - 1 >= Len(inline) Then
                        nextisspace = True
                    Else
                        Dim nextchar As String = Mid(inline, spos + slen, 1)
                        ' A tab or any other character after the match means it is not a
                        ' standalone GO.
                        If nextchar = vbLf Or nextchar = vbCr Or nextchar = " " Then
                            nextisspace = True
                        End If
                    End If
                    ' A GO that is not standalone is passed over, and the scan continues at the
                    ' next character.
                    If gotspace And nextisspace Then
                        ScanForDelim = spos
                        Exit Function
                    End If
                Else
                    ScanForDelim = spos
                    Exit Function
                End If
            ElseIf Mid(sws, 1, 1) = "'" Then
                'ignore stuff in a string literal
                Dim escquote As Boolean = False
                If Not db Is Nothing Then
                    ' For aqt_type "Y", a quote after a backslash does not open a literal, so only
                    ' that one character is skipped.
                    If db.aqt_type = "Y" And spos > 1 Then
                        sws = Mid(inline, spos - 1, 1)
                        If sws = "\" Then
                            escquote = True
                        End If
                    End If
                End If
                If Not escquote Then
                    ' spos moves to the closing quote, and the step at the end of the loop moves
                    ' past it. A doubled quote closes the literal and opens it again, so the
                    ' literal still ends at the last quote. An unterminated literal returns 0.
                    spos = InStr(spos + 1, inline, "'", vbBinaryCompare)
                    If spos = 0 Then
                        Exit Function
                    End If
                End If
            ElseIf Mid(sws, 1, 1) = """" Then
                spos = InStr(spos + 1, inline, """", vbBinaryCompare)
                If spos = 0 Then
                    Exit Function
                End If
            ElseIf Mid(sws, 1, 1) = "/" Then
                'ignore comment block stuff
                If Mid(inline, spos + 1, 1) = "*" Then
                    spos = InStr(spos + 1, inline, "*/", vbBinaryCompare)
                    If spos = 0 Then
                        Exit Function
                    End If
                End If
            ElseIf Mid(sws, 1, 1) = "-" Then
                'ignore comment to end of line
                If Mid(inline, spos + 1, 1) = "-" Then
                    ' Up to 20 characters from the "--" are passed to isaqtcomm.
                    sws = Mid(inline, spos, 20)
                    If isaqtcomm(sws) Then
                        ' A comment accepted by isaqtcomm works as a delimiter. The result is the
                        ' position of the line feed that ends it, or 0 if no line feed follows.
                        spos = InStr(spos + 1, inline, vbLf, vbBinaryCompare)
                        ScanForDelim = spos
                        Exit Function
                    Else
                        ' An ordinary line comment is skipped to its line feed. A comment on the
                        ' last line, with no line feed, returns 0.
                        spos = InStr(spos + 1, inline, vbLf, vbBinaryCompare)
                        If spos = 0 Then
                            Exit Function
                        End If
                    End If
                End If
            End If
            spos = spos + 1
        Loop
        Exit Function

err_handler:
        ' Errors are reported, and the function returns 0.
        err_msg_simple("ScanForDelim", Err.Description, "")
    End Function

    ''' <summary>Works for both local and remote (DocLoc) files.</summary>
    Function FileDateTimeS(ByVal fname As String) As String
        Try
            If IsDLFile(fname) Then
                Return ""
            End If
            Return FileSystem.FileDateTime(fname)

        Catch ex As Exception
            Return ""
        End Try
    End Function

    Friend Sub SetCursor(Optional ByVal waitcursor As Boolean = True)

        If waitcursor Then
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        Else
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        End If
    End Sub

    '' notes:
    '' using sda_excel.SelectCommand.CommandText = "select * from [" + name + "$]";
    '' found on MSDN forums:
    '' "I Need to read all the Excel Files in a folder one by one and need to insert those data into a
    ''  SQL Table. When I use OLEDB the error message says "it cannot establish a connection to the
    ''  given location" and when I access it directly by passing the folder as Source, it says
    ''  "The Microsoft jet database engine cannot find the input table or query 'Sheet1$'  Make sure it exists
    ''  and that it s name is spelled correctly."
    '' they don't provide a solution so need to test files in a directory and see what they look like
    '' there are either multiple sheets or unique sheet names
    '' means user has to set up sheet and head name as needed only for first one - others can be defaulted

    Friend Sub ViewFile(ByVal fname As String, sheetname As String, delim As String, sdelim As String, use_excel_native As Boolean, openreadonly As Boolean, ToolStripStatusLabel1 As ToolStripStatusLabel)

        Dim line As String, xg As Xceed.Grid.GridControl, i As Int32
        Dim numflds As Int16, lastrow As Int32, firstrow As Int32, firstcol As Int32, lastcol As Int32
        Dim xSheet As Excel.Worksheet = Nothing
        Dim engine As Syncfusion.XlsIO.ExcelEngine = Nothing
        Dim workbook As Syncfusion.XlsIO.IWorkbook = Nothing
        Dim iSheet As Syncfusion.XlsIO.IWorksheet = Nothing
        Dim rl As Collection
        Dim col As Xceed.Grid.Column
        Dim maxnumflds As Short, gotColWidth As Boolean
        Dim dr As Xceed.Grid.DataRow
        Dim xas As String

        On Error GoTo err_handler

        line = ""
        Dim isdone As Boolean = False
        Dim curpos As Long = 0
        Dim s As System.IO.StreamReader
        Dim was_culture_reset As Boolean = False

        maxnumflds = 0
        gotColWidth = False
        xas = file_ext(fname).ToLower
        Dim isExcel As Boolean = file_ext(fname).ToLower.StartsWith("xls")

        ' Only csv and xls* files are loaded into the grid. Any other file goes to the normal file
        ' viewer.
        If xas <> "csv" And Not isExcel Then
            'open with usual reader
            show_file(fname, Nothing, False)
            Exit Sub
        End If

        xg = dbadetail.xgDetail
        grid_setup_xg(xg, True, True, "simple")
        ' The shared detail grid stays hidden while rows are added. The handler at err_handler
        ' shows it again.
        xg.Visible = False
        xg.DataRows.Clear()
        xg.Columns.Clear()

        'numbered row selector
        Dim RowSelectorTemplate As New Xceed.Grid.DataRow(New NumberedRowSelector())
        xg.DataRowTemplate = RowSelectorTemplate
        xg.RowSelectorPane.Visible = True

        xas = ""

        If isExcel Then
            If use_excel_native Then
                If engine Is Nothing Then
                    engine = New Syncfusion.XlsIO.ExcelEngine
                End If

                'excel open workbook closes any old ones
                workbook = excel_open_workbook(fname, engine.Excel, workbook, xas, xa, ToolStripStatusLabel1, openreadonly)
                If xas <> "" Then
                    MsgBox(xas) : GoTo done
                End If

                'excel open worksheet also sets sheetname if they just hit the next button
                'if "" open a list of sheets to choose from
                iSheet = excel_open_sheet(workbook, sheetname, xas)
            Else
                ' The flag lets done restore the culture only when it was changed here.
                was_culture_reset = True
                CultureSet()
                xSheet = excel_open_file(fname, sheetname, xa, xw, xas, openreadonly, False, False)
            End If
            If xas <> "" Then
                MsgBox(xas) : GoTo done
            End If

        End If

        Dim rowcnt As Integer = 0
        If Not isExcel Then
            'open text file
            Dim encode As Text.Encoding = get_file_encoding(fname, False)
            If Not encode Is Nothing Then
                'encoding added because not working with encoding in ASCII
                s = New System.IO.StreamReader(fname, encode)
            Else
                s = New System.IO.StreamReader(fname)
            End If

            Dim delimcode As String = batch_delim_decode(delim)
            Dim sdelimcode As String = batch_delim_decode(sdelim)

            numparms = 0
            numflds = 0
            Do While Not isdone
                If s.EndOfStream Then
                    Exit Do
                End If
                line = s.ReadLine()
                ' Trimming keeps leading and trailing spaces from turning into empty fields.
                If delimcode = " " Then line = Trim(line)

                rl = splitup_line_coll(line, delimcode, True, False, False, sdelimcode, False, False, False, False, False)
                rowcnt += 1

                ' Columns are added as wider rows appear. Example: a 3-field row and then a
                ' 5-field row adds Column 4 and Column 5, and the earlier row keeps those cells
                ' empty.
                If rl.Count > maxnumflds Then
                    For i = maxnumflds + 1 To rl.Count
                        col = New Xceed.Grid.Column("Column " & i.ToString)
                        xg.Columns.Add(col)
                    Next
                    maxnumflds = rl.Count
                End If

                Dim new_row As Xceed.Grid.DataRow = xg.DataRows.AddNew()
                For numflds = 1 To rl.Count
                    ' rl is 1-based and the grid cells are 0-based.
                    new_row.Cells(numflds - 1).Value = removechar(rl(numflds), sdelimcode, False)
                Next
                new_row.EndEdit()
                new_row = Nothing

                ' Every 10 rows, DoEvents lets the Abort click set abort, which is checked below.
                If (rowcnt Mod 10 = 0) Then
                    If Not ToolStripStatusLabel1 Is Nothing Then ToolStripStatusLabel1.Text = "Note: " & CStr(rowcnt) & " rows loaded. Click on Abort to stop loading."
                    System.Windows.Forms.Application.DoEvents()
                End If
                ' Column widths are sized once from the first 100 rows. Shorter loads are sized
                ' after the loop.
                If rowcnt = 100 Then
                    GridSetColWidth(xg, opt.maxwidth.value, False, -1, False)
                    gotColWidth = True
                End If
                If abort Then
                    Exit Do
                End If
            Loop

            s.Close()

        Else
            'open excel file
            firstrow = 1
            firstcol = 1
            If use_excel_native Then
                lastrow = excel_get_lastrow(iSheet)
                lastcol = excel_get_lastcol(iSheet)
            Else
                lastrow = excel_get_lastrow(xSheet)
                lastcol = excel_get_lastcol(xSheet)
            End If

            ' Stops before any column is added when the column count is below 1.
            If firstcol > lastcol Then
                MsgBox("End cell less than start cell") : GoTo done
            End If

            For i = 1 To lastcol - firstcol + 1
                col = New Xceed.Grid.Column("Column " & i.ToString)
                xg.Columns.Add(col)
            Next

            For i = firstrow To lastrow
                rowcnt += 1
                dr = xg.DataRows.AddNew()
                ' Sheet columns are 1-based, so grid column n reads sheet column n + firstcol.
                For numflds = 0 To (xg.Columns.Count - 1) 'offset by 0 because grid array starts at 0, sheet array starts at 1
                    If use_excel_native Then
                        If iSheet.Range(i, numflds + 1 + firstcol - 1).DisplayText Is Nothing Then
                        Else
                            dr.Cells(numflds).Value = iSheet.Range(i, numflds + 1 + firstcol - 1).DisplayText
                        End If
                    Else
                        Dim cell As Excel.Range = xSheet.Cells(i, numflds + 1 + firstcol - 1)
                        ' An empty cell is left blank. The cell's formatted Text is shown, not its
                        ' raw Value.
                        If cell.Value() Is Nothing Then
                        Else
                            dr.Cells(numflds).Value = cell.Text
                        End If
                    End If
                Next
                dr.EndEdit()

                dr = Nothing

                If (rowcnt Mod 10 = 0) Then
                    If Not ToolStripStatusLabel1 Is Nothing Then ToolStripStatusLabel1.Text = "Note: " & CStr(rowcnt) & " rows loaded. Click on Abort to stop loading."
                    System.Windows.Forms.Application.DoEvents()
                End If
                If rowcnt = 100 Then
                    GridSetColWidth(xg, opt.maxwidth.value, False, -1, False)
                    gotColWidth = True
                End If
                If abort Then
                    Exit For
                End If
            Next
        End If

        xg_set_rowselector_width(xg)
        If Not gotColWidth Then GridSetColWidth(xg, opt.maxwidth.value, False, -1, False)
        xg.Visible = True
        If Not ToolStripStatusLabel1 Is Nothing Then
            ToolStripStatusLabel1.Text = ""
        End If
        ' The detail dialog is shared. These fields are cleared before it is shown as a file
        ' viewer.
        dbadetail.f = Nothing
        dbadetail.db = Nothing
        dbadetail.dbg = Nothing
        dbadetail.ec.Visible = False
        dbadetail.xgDetail.BorderStyle = Windows.Forms.BorderStyle.None
        dbadetail.ToolStripStatusLabel1.Text = ""
        dbadetail.Text = "View File " & fname
        dbadetail.button_id = ""
        ' ShowDialog blocks until the dialog closes. Cleanup at done runs after that.
        dbadetail.ShowDialog()
done:
        ' abort is reset so the next load is not stopped at once.
        abort = False
        If was_culture_reset Then CultureReset()
        If Not workbook Is Nothing Then workbook.Close() : workbook = Nothing
        If Not engine Is Nothing Then engine.Dispose() : engine = Nothing
        Exit Sub

err_handler:
        xg.Visible = True
        err_msg_simple("ViewFile", Err.Description, "")
        GoTo done
    End Sub

End Module
