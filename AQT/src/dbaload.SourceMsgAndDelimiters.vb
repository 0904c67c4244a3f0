Imports Xceed.Grid
Imports Xceed.Editors
Imports Xceed.Grid.Collections

Imports System.Math
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Environment
Imports Syncfusion.XlsIO
Imports System.Data.OleDb

Partial Friend Class dbaload
    Inherits System.Windows.Forms.Form

    'from d to e, ' or d=e or n from s or d=@
    '(we do this to avoid loops)

    Public WithEvents _comload_0 As System.Windows.Forms.Button
    Public WithEvents _comload_1 As System.Windows.Forms.Button
    Public WithEvents comexit As System.Windows.Forms.Button
    Public WithEvents framebut As System.Windows.Forms.Panel
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Public WithEvents _cmbdbs_2 As System.Windows.Forms.ComboBox
    Public WithEvents _chkmode_1 As System.Windows.Forms.CheckBox
    Public WithEvents _chkmode_0 As System.Windows.Forms.CheckBox
    Public WithEvents chkdrop As System.Windows.Forms.CheckBox
    Public WithEvents _optcommit_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optcommit_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optcommit_2 As System.Windows.Forms.RadioButton

    Private Sub set_source_msg()

        'set the message for the current source

        Try

            Dim drs As Xceed.Grid.DataRow = Nothing
            Dim row_index As Integer
            Dim col_index As Integer
            Dim was_found As Boolean
            Dim ctr, msg, x As String
            Dim red_warning As Boolean = False

            ' No message is built while the grids are being loaded.
            If loading_grid Then Exit Sub
            If xgTab.CurrentRow Is Nothing Then
                txtmsg.Text = ""
                Exit Sub
            End If
            ' Heading rows and other non-data rows get no message. The previous text is left as it
            ' was.
            If Not TypeOf xgTab.CurrentRow Is Xceed.Grid.DataRow Then Exit Sub

            Dim drt As Xceed.Grid.DataRow = CType(xgTab.CurrentRow, Xceed.Grid.DataRow)
            If drt.Cells.Count = 0 Then Exit Sub

            'get the target column number
            row_index = xgTab.DataRows.IndexOf(drt)     'this is the column number from 0 to x (from the user)
            'get the corresponding source data (if there is none, then the row is out of bounds)
            If row_index >= 0 And row_index < xgSource.DataRows.Count Then
                ' Target row N and source row N describe the same column. The two grids are paired
                ' by position, not by name.
                drs = xgSource.DataRows(row_index) 'this is the data definition
            End If

            ' Cell 0 is the load flag. Cell 1 holds the target column name.
            If CBool(drt.Cells(0).Value) Then       'the symbol is checked (no surprise)
                If drs Is Nothing Then     'no data
                    txtmsg.Text = "Warning: no entry in the source table for column " & drt.Cells(1).Value
                Else
                    'there is a definition of this source data
                    ctr = drs.Cells(2).Value    'this is the spec for this bit of the load
                    msg = "using loadspec: " & ctr
                    'test for an inline string
                    was_found = True
                    ' A load spec counts as an inline reference only when it both starts with "<"
                    ' and ends with ">". Any other spec leaves the message as "using loadspec: "
                    ' followed by the raw spec.
                    If Strings.Left(ctr, 1) <> "<" Or Strings.Right(ctr, 1) <> ">" Then
                        was_found = False
                    End If

                    If was_found Then     'there is an inline string
                        ' Strips the brackets, so "<3>" gives "3" and "<n>" gives "n". For "<>"
                        ' this gives an empty string, which is not numeric and not "n", so the
                        ' raw-spec message stays.
                        x = Mid(ctr, 2, Len(ctr) - 2)
                        If IsNumeric(x) Then
                            'it is a column number
                            col_index = CInt(Val(x))
                            Select Case ModLoad.load_options.source_type
                                Case "T", "Q"
                                    'a column heading
                                    If col_index > 0 And col_index <= num_source_cols Then
                                        ' source_headings is read only after the range check,
                                        ' because it is indexed from 1 to num_source_cols.
                                        msg = source_headings(col_index)
                                    Else
                                        msg = col_index.ToString
                                    End If
                                    msg = "from column " & msg & " of the source " & IIf(ModLoad.load_options.source_type = "T", "table", "query")
                                    'Note: for tables the column number is the actual table column number
                                    '(the number that displays to the user)
                                Case "F"
                                    msg = "from field " & x & " in the source file"
                                Case "X"
                                    msg = "from column " & x & " in the Excel worksheet"
                            End Select
                            ' This bound check covers every source type, including files and
                            ' worksheets, so a missing column always ends in a red warning.
                            If col_index < 1 Or col_index > num_source_cols Then
                                msg = msg & ". Warning: column " & col_index & " does not exist in the source!!"
                                red_warning = True
                            End If
                        ElseIf x = "n" Then
                            msg = "the line number"
                        End If
                    End If
                    txtmsg.Text = "Column " & drt.Cells(1).Value & " will be loaded " & msg
                End If
            Else
                ' An unchecked column gets this message whatever its source spec says.
                txtmsg.Text = "Column " & drt.Cells(1).Value & " will not be loaded"
            End If
            If red_warning Then
                txtmsg.ForeColor = Color.Red
            Else
                txtmsg.ForeColor = Color.Black
            End If
        Catch ex As Exception
            err_msg_simple("dbaload > set_source_msg: ", ex.Message, "")
        End Try
    End Sub

    Private Sub tvsource_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvsource.AfterSelect
        'a node in the defined tree is clicked
        Call Set_tv_node_colors(e.Node, prevnode)
        Call nodeclick(e.Node.Name)
    End Sub

    Private Sub comup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comup.Click
        ModGrid.xg_moveupdown(xgSource, True)
        set_source_msg()
    End Sub

    Private Sub comdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comdown.Click
        ModGrid.xg_moveupdown(xgSource, False)
        set_source_msg()
    End Sub
    Private Sub drtS_CellValueChanged(sender As Object, e As EventArgs) Handles drtS.CellValueChanged
        set_source_msg()
    End Sub
    Private Sub ToolStripStatusLabel1_TextChanged(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.TextChanged
        ModMenuToolBar.set_toolstrip_color(ToolStripStatusLabel1)
        Call doresize()
    End Sub
    Private Sub doresize()
        ' The tab control fills the form down to the button panel and the status strip. The panel
        ' then sits 2 pixels below the tab control.
        ss.Height = Me.Height - ss.Top - framebut.Height - statmsg.Height - 40
        framebut.Top = ss.Top + ss.Height + 2
    End Sub
    Private Sub comedit_Click(sender As Object, e As EventArgs) Handles comedit.Click
        Try
            If xgSource.CurrentRow Is Nothing Then Exit Sub
            If Not TypeOf xgSource.CurrentRow Is Xceed.Grid.DataRow Then Exit Sub
            Dim drS As Xceed.Grid.DataRow = CType(xgSource.CurrentRow, Xceed.Grid.DataRow)
            ' txtdetail is how text is passed to and from dbatxtdetail. It is read back only after
            ' the modal dialog closes.
            txtdetail = drS.Cells(2).Value      'load the text box
            dbatxtdetail.ShowDialog()
            drS.Cells(2).Value = txtdetail
            ' Passes Nothing for sender and args, so editor_TextChanged must not rely on them.
            editor_TextChanged(Nothing, Nothing)

        Catch ex As Exception
        End Try
    End Sub
    Function add_header_row(ByVal xg As Xceed.Grid.GridControl, ByVal text As String) As Xceed.Grid.TextRow
        'initialise the grid for browsed columns and create the headings
        'create the first heading (this is a global now)
        Dim dr As New TextRow
        dr.BackColor = Color.FromKnownColor(KnownColor.Control)
        dr.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Center
        dr.Text = text
        ' Inserting at position 0 puts each new heading above any heading added earlier.
        ' FixedHeaderRows(0) below is this same row.
        xg.FixedHeaderRows.Insert(0, dr)

        'set up the format for this row
        Dim r As Xceed.Grid.Row
        r = xg.FixedHeaderRows(0)
        Call ModGrid.grid_set_textrow_style(r, True)
        r.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Center   'this centres the row
        ' The heading row cannot become current, so the current-row handlers see data rows.
        r.CanBeCurrent = False  'cant make this row current
        Return dr   'return the grid row just created
    End Function

    Private Sub chkxlnative_CheckStateChanged(sender As Object, e As EventArgs) Handles chkxlnative.CheckStateChanged
        Try
            Dim msg As String = ""
            If chkxlnative.Checked Then
                OpenNativeExcel()
                ' When checked, the workbook is read through XlsIO. Otherwise Excel itself is
                ' driven through Interop, with CultureSet and CultureReset wrapped around the
                ' Interop calls.
                Me.excelFile = ModLoad.excel_open_workbook(_cmbfile_1.Text, excelEngine.Excel, excelFile, msg, xa, ToolStripStatusLabel1, chkro.Checked)
            Else
                CloseNativeExcel()
                Call CultureSet()
                If xa Is Nothing Then xa = New Microsoft.Office.Interop.Excel.Application
                xw = xa.Workbooks.Add
                Me.xs = ModLoad.excel_open_file(_cmbfile_1.Text, "", xa, xw, msg, False, False, chkro.Checked)
                Call CultureReset()
            End If
            ' A non-empty msg is treated as a failure to open, so the sheet list is cleared and
            ' msg goes to the status bar.
            If msg <> "" Then
                cmbsheet.Items.Clear()
                ToolStripStatusLabel1.Text = msg
            End If
            ' comact is available only in Interop mode.
            comact.Enabled = Not chkxlnative.Checked
        Catch ex As Exception
            err_msg_simple("chkxlnative", ex.Message, "")
        End Try
    End Sub
    Sub SetRunButtons(ByVal running As Boolean)
        Try
            comabort.Enabled = running
            comexit.Enabled = Not running      'can exit when not running (otherwise can leave db = nothing)
            ' Any index other than 0 returns _comload_1.
            comload(0).Enabled = Not running    'when running, disable everything else
            comload(1).Enabled = Not running
        Catch ex As Exception
        End Try
    End Sub
    Private Sub xgSource_CurrentRowChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgSource.CurrentRowChanged
        Dim row_index As Integer
        Try
            'the current row has changed in xgSource, so bring the same row into view in xgtab
            If xgSource.CurrentRow Is Nothing Then Exit Sub
            If Not TypeOf xgSource.CurrentRow Is Xceed.Grid.DataRow Then Exit Sub     'old rows go funny

            row_index = xgSource.DataRows.IndexOf(CType(xgSource.CurrentRow, Xceed.Grid.DataRow))
            ' All rows are reset first, so only the current source row stays highlighted.
            For Each tdr As Xceed.Grid.DataRow In xgSource.DataRows
                tdr.ResetBackColor()
            Next
            xgSource.CurrentRow.BackColor = Color.LightBlue
            ' The target grid follows only when it has a row at the same index.
            If row_index >= 0 And row_index < xgTab.DataRows.Count Then
                xgTab.CurrentRow = xgTab.DataRows(row_index)
                xgTab.CurrentRow.BringIntoView()
            End If
        Catch ex As Exception
            err_msg_simple("dabload > xgSource_crc: ", ex.Message, "")
        End Try
    End Sub

    Private Sub xgSource_FirstVisibleRowChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgSource.FirstVisibleRowChanged
        'scrolling of the two grids is not synchronised (cant find a way to sync these)
    End Sub

    Private Sub xgTab_FirstVisibleRowChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgTab.FirstVisibleRowChanged
        'scrolling of the two grids is not synchronised (can't find a way to sync these)
    End Sub

    Private Sub btnauto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnauto.Click

        'attempt to match the source data to the load spec using the source headings
        Dim sthis As String
        Dim icol, j, found_in_col, max_cols As Short
        Dim nfound As Short
        Dim nnotfound As Short

        Try
            ' Nothing is matched until source headings have been loaded.
            If source_headings Is Nothing Then Exit Sub
            ' If source_headings holds only element 0, max_cols is 0, the search never runs and
            ' every target counts as not matched.
            max_cols = UBound(source_headings)
            nfound = 0
            nnotfound = 0

            'loop through target columns (xgtab)
            For Each dr As Xceed.Grid.DataRow In xgTab.DataRows
                sthis = dr.Cells(1).Value
                icol = CShort(dr.Index)   'get the target index

                'get the index in source to match
                found_in_col = 0
                ' Headings are compared case-insensitively from index 1. The first matching
                ' heading wins, so a later duplicate heading is never used. For example, "Name"
                ' matches a target column called "name".
                For j = 1 To max_cols
                    If StrComp(source_headings(j), sthis, CompareMethod.Text) = 0 Then
                        found_in_col = j
                        Exit For
                    End If
                Next

                'do the update to the source 
                If icol >= 0 And icol < xgSource.DataRows.Count And found_in_col > 0 Then
                    'icol is the target index from 0
                    Dim drS As Xceed.Grid.DataRow = xgSource.DataRows(icol)    'the row in source
                    drS.Cells(0).Value = source_headings(found_in_col)
                    drS.Cells(1).Value = source_coltype(found_in_col)
                    drS.Cells(2).Value = mapping_info(found_in_col)
                    drS.Tag = found_in_col.ToString
                    ' j still equals found_in_col here, because the search loop left through Exit
                    ' For on the match.
                    drS.Cells(4).Value = CInt(j)
                    nfound = nfound + 1
                Else
                    nnotfound = nnotfound + 1
                End If
                ' This runs once for every target row, whether or not that row was matched.
                Call source_setvalue_all()
            Next
            txtmsg.Text = nfound & " columns matched, " & nnotfound & " columns not matched"
            txtmsg.ForeColor = Color.Black
        Catch ex As Exception
            err_msg_simple("btnauto", ex, "")
        End Try
    End Sub

    Sub load_encoding()
        LoadEncoding(cmbencoding, "")
    End Sub

    Private Sub txtcoltype1_TextChanged(sender As Object, e As EventArgs) Handles txtcoltype4.TextChanged, txtcoltype3.TextChanged, txtcoltype2.TextChanged, txtcoltype1.TextChanged   'text changed in one of the column values in tab
        Call set_warning()
    End Sub

    Private Sub btnscan_Click(sender As Object, e As EventArgs) Handles btnscan.Click
        'get column types (ie character etc) of the incoming data and put it in the load spec

        Dim hdg_out() As String
        Dim col_is_char() As Boolean
        Dim ncolumns As Integer     'number of columns in source file

        Try

            ReDim hdg_out(10)
            ReDim col_is_char(10)
            Dim rc As Boolean = False
            Call set_options(rc)
            Cursor.Current = Cursors.WaitCursor
            rc = ModLoad.get_load_column_types(source_db, db, hdg_out, col_is_char, excelFile, ncolumns, ToolStripStatusLabel1, comabort)
            If rc Then
                'put the column type back into the table load load spec
                For i As Short = 0 To xgTab.DataRows.Count - 1
                    'for each column in the table
                    Dim drT As Xceed.Grid.DataRow = xgTab.DataRows(i)
                    ' Target rows beyond the scanned column count keep their existing type and
                    ' character flag.
                    If i < ncolumns Then
                        'there is data for this column
                        drT.Cells(2).Value = hdg_out(i + 1)
                        drT.Cells(3).Value = IIf(col_is_char(i + 1), "Y", "N")
                    End If
                Next
            End If
            GridSetColWidth(xgTab, 200, False, -1, False)
        Catch ex As Exception
            err_msg_simple("dbaload > btnscan: ", ex.Message, "")
        End Try
        ' The cursor is reset after the Try block, so it returns to normal even when the scan
        ' throws and the error is reported.
        Cursor.Current = Cursors.Default
    End Sub
    'THIS IS THE AUTOGENERATED BIT

    Private Sub _comviewoutfile_0_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles _comviewoutfile_0.Click
        comviewoutfile_Click(0)
    End Sub
    Private Sub _comviewoutfile_1_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles _comviewoutfile_1.Click
        comviewoutfile_Click(1)
    End Sub
    Private Sub _comviewoutfile_2_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles _comviewoutfile_2.Click
        comviewoutfile_Click(2)
    End Sub
    Private Sub _comseloutfile_0_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles _comseloutfile_0.Click
        comseloutfile_Click(0)
    End Sub
    Private Sub _comseloutfile_1_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles _comseloutfile_1.Click
        comseloutfile_Click(1)
    End Sub
    Private Sub _comseloutfile_2_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles _comseloutfile_2.Click
        comseloutfile_Click(2)
    End Sub

    Private Sub _optcommit_0_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles _optcommit_0.CheckedChanged
        optcommit_CheckedChanged(_optcommit_0, 0)
    End Sub
    Private Sub _optcommit_1_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles _optcommit_1.CheckedChanged
        optcommit_CheckedChanged(_optcommit_1, 1)
    End Sub
    Private Sub _optcommit_2_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles _optcommit_2.CheckedChanged
        optcommit_CheckedChanged(_optcommit_2, 2)
    End Sub
    Private Sub _optdupstop_0_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles _optdupstop_0.CheckedChanged
        optdupstop_CheckedChanged(_optdupstop_0, 0)
    End Sub
    Private Sub _optdupstop_1_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles _optdupstop_1.CheckedChanged
        optdupstop_CheckedChanged(_optdupstop_1, 1)
    End Sub
    Private Sub _cmbdbs_0_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles _cmbdbs_0.TextChanged
        cmbdbs_TextChanged(0)
    End Sub
    Private Sub _cmbdbs_1_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles _cmbdbs_1.TextChanged
        cmbdbs_TextChanged(1)
    End Sub
    Private Sub _cmbdbs_2_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles _cmbdbs_2.TextChanged
        cmbdbs_TextChanged(2)
    End Sub

    Private Function comload(index As Short) As Button
        ' In these index accessors Case Else returns the last control, so an out-of-range index,
        ' even a negative one, never fails.
        Select Case index
            Case 0 : Return _comload_0
            Case Else : Return _comload_1
        End Select
    End Function
    Private Function cmbdbs(index As Short) As ComboBox
        Select Case index
            Case 0 : Return _cmbdbs_0
            Case 1 : Return _cmbdbs_1
            Case Else : Return _cmbdbs_2
        End Select
    End Function
    Private Function txtoutfile(index As Short) As TextBox
        Select Case index
            Case 0 : Return _txtoutfile_0
            Case 1 : Return _txtoutfile_1
            Case Else : Return _txtoutfile_2
        End Select
    End Function
    Private Function optcommit(index As Short) As RadioButton
        Select Case index
            Case 0 : Return _optcommit_0
            Case 1 : Return _optcommit_1
            Case Else : Return _optcommit_2
        End Select
    End Function
    Private Function optdup(index As Short) As RadioButton
        Select Case index
            Case 0 : Return _optdup_0
            Case Else : Return _optdup_1
        End Select
    End Function
    Private Function optdupstop(index As Short) As RadioButton
        Select Case index
            Case 0 : Return _optdupstop_0
            Case Else : Return _optdupstop_1
        End Select
    End Function
    Private Function optotherstop(index As Short) As RadioButton
        Select Case index
            Case 0 : Return _optotherstop_0
            Case Else : Return _optotherstop_1
        End Select
    End Function
    Private Function optother(index As Short) As RadioButton
        Select Case index
            Case 0 : Return _optother_0
            Case Else : Return _optother_1
        End Select
    End Function
    Private Function chkmode(index As Short) As CheckBox
        Select Case index
            Case 0 : Return _chkmode_0
            Case Else : Return _chkmode_1
        End Select
    End Function

    'THE AUTOGENERATED BIT ENDS

    Private Sub chkidentity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkidentity.CheckedChanged
    End Sub

    Private Sub chktrunc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chktrunc.CheckedChanged
        ' The second truncate option is editable only while truncate is checked. Its value is kept
        ' when it is disabled.
        chktruncR.Enabled = chktrunc.Checked
    End Sub
    Private Sub chkdrop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkdrop.CheckedChanged
        Try
            ' Choosing drop always switches its warning on. Unchecking drop only disables the
            ' warning box and leaves its value as it was.
            If chkdrop.Checked Then
                chkdropwarn.Checked = True
            End If
            chkdropwarn.Enabled = chkdrop.Checked
        Catch ex As Exception
        End Try
    End Sub
    Private Sub chkdel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkdel.CheckedChanged
        Try
            ' Choosing delete always switches its warning on. Unchecking delete only disables the
            ' warning box and leaves its value as it was.
            If chkdel.Checked Then
                chkdelwarn.Checked = True
            End If
            chkdelwarn.Enabled = chkdel.Checked
        Catch ex As Exception
        End Try
    End Sub
    Private Sub rbdelim0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbdelim0.CheckedChanged, rbdelim1.CheckedChanged
        Set_Delim()
    End Sub
    Private Sub rbdelim2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbdelim2.CheckedChanged
        ' Gives the hex box a default so the stored delimiter is never just "0x".
        If txthex.Text = "" Then txthex.Text = "2C"
        Set_Delim()
    End Sub
    Private Sub rbdelim3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbdelim3.CheckedChanged
        ' Gives the text box a default so the stored delimiter is never empty.
        If txtdelim.Text = "" Then txtdelim.Text = ","
        Set_Delim()
    End Sub
    Sub Set_Delim()
        'sets whether or not the text boxes for delim and hex characters are active
        'also resets the status in load_options

        Try
            Dim rbdelim2a As Boolean = False    'radio button for 2 on
            Dim rbdelim3a As Boolean = False   'radio button for 3 on

            'sets the enabled state only
            If rbdelim2.Checked Then rbdelim2a = True
            If rbdelim3.Checked Then rbdelim3a = True
            txthex.Enabled = rbdelim2a
            txtdelim.Enabled = rbdelim3a
            'sets the status if the source_type is "F" (a file)
            If setting_up Then Exit Sub
            Dim st As String = get_delim()
            ' The reload and changed flags are set only when the stored delimiter really differs,
            ' so re-checking the same button does nothing.
            If load_options.delim <> st Then
                ModLoad.load_options.delim = st
                'refresh the source data
                redo_source_data = True
                something_changed = True
            End If
        Catch ex As Exception
        End Try


    End Sub
    Private Function get_delim() As String
        'gets the delimiter in the form it is needed to be stored
        Try
            ' The stored form is "," or "tab", or "0x" followed by the hex text (hex "09" is
            ' stored as "0x09"), or else the literal text typed.
            If rbdelim0.Checked Then
                Return ","
            ElseIf rbdelim1.Checked Then
                Return "tab"
            ElseIf rbdelim2.Checked Then
                'hex
                Return "0x" & txthex.Text
            Else
                'ascii
                Return txtdelim.Text
            End If
        Catch ex As Exception
            Return txtdelim.Text
        End Try
    End Function
    Private Sub Set_Delim(ByVal delim As String)
        'takes the delim in whatever format it is stored in, say which radio button to click
        Try
            If delim = "," Then
                rbdelim0.Checked = True
            ElseIf delim = "tab" Or delim = Chr(9) Then
                rbdelim1.Checked = True
            ElseIf delim.ToLower.StartsWith("0x") Then
                ' Checking this button first fires rbdelim2_CheckedChanged, which may put "2C"
                ' into an empty hex box. The next line then replaces it with the stored hex
                ' digits.
                rbdelim2.Checked = True         'hex
                txthex.Text = Mid(delim, 3)
            Else
                rbdelim3.Checked = True
                txtdelim.Text = delim                        'ascii
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txthex_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txthex.TextChanged, txtdelim.TextChanged
        Set_Delim()
    End Sub
    Private Sub chkxldates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkxldates.CheckedChanged
        ' This change only flags the source data for reload. It does not mark the load spec as
        ' changed.
        redo_source_data = True
    End Sub
End Class
