' Edits the display format of the columns in another form's grid by listing each of that grid's
' columns as one row of this form's own grid, where alignment, format, hidden, fixed, width and
' sort order can be changed. On load, setup_grid must run before load_grid_xg, because loading
' fills cells and editors that setup_grid creates. Each editor row keeps the target column in its
' Tag, and apply_format_xg walks those rows to write the settings back and to set the column order
' from the editor rows' current order. The same apply step also sets the caption row, stylesheet
' and font on the target grid. The field f must be assigned before the form loads, since every
' step reads or writes f's grid.
Option Strict Off
Option Explicit On
Imports Xceed.Grid
Imports Xceed.Utils
Imports Xceed.Grid.Editors
Imports Xceed.Editors
Imports Xceed.Utils.Collections

Friend Class dbadataformat
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Form whose grid is being formatted; Load and every apply step use it directly, so it must be
	''' set before the form is shown.
	''' </summary>
	Public f As dbadata
	''' <summary>
	''' Last layout path chosen in open or save, offered again as the default file name in both
	''' dialogs.
	''' </summary>
	Public layout_file As String
	''' <summary>
	''' Set only when a style is picked in cmbstyle; while it stays empty, apply_format_xg applies
	''' no stylesheet.
	''' </summary>
	Private stylesheet_name As String
	Private gridsel As GridSelection
    ''' <summary>
    ''' Passed to opt.stylesheet_name on load to pick the default style when the target form has
    ''' none.
    ''' </summary>
    Public db As AQTDatabase

    ''' <summary>
    ''' Writes every setting in the editor grid back to the target columns, then updates the caption
    ''' row, the hidden column list and the font; any exception stops the remaining steps and is
    ''' reported.
    ''' </summary>
    Private Sub apply_format_xg()
        Dim c As Xceed.Grid.Column
        Dim i As Short
        Dim do_sort As Boolean = False
        Dim xgrow As Xceed.Grid.DataRow
        Dim col_algn As Xceed.Grid.HorizontalAlignment
        Dim Sorted_data_rows As Xceed.Grid.Collections.ReadOnlyDataRowList
        Dim header_row_count As Boolean

        Try
            Dim chkedit As New CheckBoxEditor
            ' Rows in the editor's current display order; a row's index in this list becomes its
            ' column's VisibleIndex below, so moving a row up or down reorders the columns.
            Sorted_data_rows = xg.GetSortedDataRows(False)

            If stylesheet_name <> "" Then
                With f
                    GridApplyStyle(.GetXG, stylesheet_name, "AQT1")
                    .stylesheet = stylesheet_name
                End With
            End If
            grid_set_totals_row_style(f.GetXG)

            For Each xgrow In xg.DataRows
                ' The target column was stored in the row's Tag by load_grid_xg.
                c = xgrow.Tag
                'cell alignment
                Select Case xgrow.Cells("Alignment").Value.ToString.Trim
                    Case "Left" : col_algn = Xceed.Grid.HorizontalAlignment.Left
                    Case "Center" : col_algn = Xceed.Grid.HorizontalAlignment.Center
                    Case "Right" : col_algn = Xceed.Grid.HorizontalAlignment.Right
                    ' "Default" and any unknown text both fall through to the grid's default
                    ' alignment.
                    Case Else : col_algn = Xceed.Grid.HorizontalAlignment.Default
                End Select
                c.HorizontalAlignment = col_algn

                'format
                If xgrow.Cells("Type").Value = "Number" Then
                    ' Inverse of FormatSpecifiers: combo names become .NET format strings, for
                    ' example "Currency" becomes "c", and any other text such as "##0.00" is used
                    ' as the format string unchanged.
                    Select Case xgrow.Cells("Format").Value.ToString.ToLower
                        Case "currency" : c.FormatSpecifier = "c"
                        Case "percent" : c.FormatSpecifier = "p"
                        Case "general" : c.ResetFormatSpecifier()
                        Case Else : c.FormatSpecifier = xgrow.Cells("Format").Value.ToString
                    End Select
                ElseIf xgrow.Cells("Type").Value = "Date" Then
                    ' Date names map to the standard date patterns: "Short Date" gives "d", "Long
                    ' Date" gives "D" and "Full Date" gives "f". String, Boolean and Image columns
                    ' keep their format untouched.
                    Select Case xgrow.Cells("Format").Value.ToString.ToLower
                        Case "short date" : c.FormatSpecifier = "d"
                        Case "long date" : c.FormatSpecifier = "D"
                        Case "full date" : c.FormatSpecifier = "f"
                        Case "general" : c.ResetFormatSpecifier()
                        Case Else : c.FormatSpecifier = xgrow.Cells("Format").Value.ToString
                    End Select
                End If

                'hidden
                c.Visible = Not xgrow.Cells("Hidden").Value
                'fixed
                c.Fixed = xgrow.Cells("Fixed").Value
                ' Fixed columns that are shown get a light blue background so they stand apart
                ' from scrolling columns.
                If c.Fixed And c.Visible = True Then
                    c.BackColor = System.Drawing.Color.LightBlue
                End If

                ' A blank or non-numeric width keeps the column's current width.
                If IsNumeric(xgrow.Cells("Width").Value) Then c.Width = Integer.Parse(xgrow.Cells("Width").Value)
                Dim s As SortDirection
                If xgrow.Cells("Sort Order").Value Is Nothing Then
                    s = SortDirection.None
                Else
                    Select Case xgrow.Cells("Sort Order").Value.ToString.Trim
                        Case "Asc" : s = SortDirection.Ascending
                        Case "Desc" : s = SortDirection.Descending
                        Case Else : s = SortDirection.None
                    End Select
                End If
                ' An empty or Nothing sort cell clears any sort on the column; only "Asc" or
                ' "Desc" sets one.
                If xgrow.Cells("Sort Order").Value <> "" Then
                    c.SortDirection = s
                    do_sort = True
                Else
                    c.SortDirection = SortDirection.None
                End If

                ' For example, if the row for the third column has been moved to the top of the
                ' editor, its index here is 0 and that column becomes the first visible one.
                c.VisibleIndex = Sorted_data_rows.IndexOf(xgrow)
            Next xgrow

            Dim b As Short
            Dim dr As New Xceed.Grid.TextRow
            Dim n As Single = 12.0!
            ' A non-empty caption reuses the last text row found among the fixed header rows; when
            ' none exists, the new row built here is inserted at the top.
            If txtcaption.Text <> "" Then
                For b = 0 To f.GetXG().FixedHeaderRows.Count - 1
                    If TypeOf (f.GetXG().FixedHeaderRows(b)) Is Xceed.Grid.TextRow Then
                        dr = f.GetXG().FixedHeaderRows(b)
                        header_row_count = True
                    End If
                Next
                ' The font size falls back to 12 when the size box is not numeric; the caption
                ' font is always bold.
                If IsNumeric(txtfont.Text) Then n = Single.Parse(txtfont.Text)
                dr.Font = New System.Drawing.Font(dr.Font.Name, n, FontStyle.Bold)
                dr.ForeColor = txtcaption.ForeColor
                dr.BackColor = txtcaption.BackColor
                dr.Text = txtcaption.Text
                ' Marks the row as the grid heading so other code can tell it apart from other
                ' header rows.
                dr.AccessibleName = GridHeaderFooterRows.GridHeading.ToString
                dr.CanBeCurrent = False
                Select Case txtcaption.TextAlign
                    Case System.Windows.Forms.HorizontalAlignment.Center : dr.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Center
                    Case System.Windows.Forms.HorizontalAlignment.Left : dr.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Left
                    Case System.Windows.Forms.HorizontalAlignment.Right : dr.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Right
                    Case Else : dr.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Right
                End Select
                If Not header_row_count Then
                    f.GetXG.FixedHeaderRows.Insert(0, dr)
                End If
            Else
                'remove first header row
                For b = 0 To f.GetXG.FixedHeaderRows.Count - 1
                    ' An empty caption removes only the first text row found, then stops.
                    If TypeOf (f.GetXG.FixedHeaderRows.Item(b)) Is TextRow Then
                        f.GetXG.FixedHeaderRows.RemoveAt(b)
                        Exit For
                    End If
                Next
            End If

            'hidden
            If Not f.hidden_cols Is Nothing Then
                ' The list is rebuilt from the Hidden flags and holds each column's Index, not its
                ' visible position.
                f.hidden_cols.Clear()
                For Each xgrow In xg.DataRows
                    If xgrow.Cells("Hidden").Value = True Then
                        f.hidden_cols.Add(CType(xgrow.Tag, Xceed.Grid.Column).Index)
                    End If
                Next xgrow
            End If

            ' Val returns 0 for non-numeric size text, while CInt on non-numeric script text
            ' throws and is caught below.
            f.change_font(txtfontN.Text, CInt(Val(txtfontS.Text)), CInt(txtfontscript.Text))

        Catch ex As Exception
            err_msg_simple("dbadataformat > apply_format_xg: ", 0, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the caption alignment combo (0 Left, 1 Center, 2 Right) onto the caption text box; any
    ''' other index leaves the alignment as it is.
    ''' </summary>
    Private Sub do_align()
        Select Case cmbalign.SelectedIndex
            Case 0
                txtcaption.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
            Case 1
                txtcaption.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Case 2
                txtcaption.TextAlign = System.Windows.Forms.HorizontalAlignment.Right

        End Select
    End Sub

	''' <summary>
	''' Clears and refills the editor grid with one row per target column, reading each column's
	''' current settings, then sizes the editor's columns, rows and the form.
	''' </summary>
	Private Sub load_grid_xg()
        Dim j As Integer
        Dim k As Integer
        Dim e As ComboBoxEditor
        Dim ind As Integer
        Dim row As Xceed.Grid.DataRow
        Dim s As String
        Dim totalw As Integer

        Try
            ' With no columns to edit, the editor grid is left as it was.
            If f.GetXG.Columns.Count < 1 Then Exit Sub
            xg.Columns.Item("Format").ReadOnly = False
            xg.Columns.Item("Width").ReadOnly = False

            ' Clearing here discards any unapplied edits, which is why reopening a layout reloads
            ' from the target grid.
            xg.DataRows.Clear()
            xg.RowSelectorPane.Visible = True

            k = 0
            For Each xgcolumn As Xceed.Grid.Column In grid_get_sorted_column_list(f.GetXG)
                row = xg.DataRows.AddNew
                ' Ends the row's edit before its cells are filled.
                row.EndEdit()
                row.Cells("Column").Value = xgcolumn.Title

                'alignment
                e = row.Cells.Item("Alignment").CellEditorManager
                ind = GridAlignment(xgcolumn.HorizontalAlignment)
                ' The index from GridAlignment picks the matching entry of the Alignment editor;
                ' cell index 1 is the Alignment column in the order set by setup_grid.
                If e.Items.Count > 0 Then row.Cells.Item(1).Value = e.Items(ind).Values(0)
                'type
                s = grid_get_coltype(xgcolumn)
                ' Single-letter type codes become the names that SetupComboFormat and
                ' apply_format_xg test; "n" and "e" both count as Number, and unknown codes give
                ' an empty type.
                Select Case s
                    Case "s" : s = "String"
                    Case "n", "e" : s = "Number"
                    Case "d" : s = "Date"
                    Case "b" : s = "Boolean"
                    Case "p" : s = "Image"
                    Case Else : s = ""
                End Select
                row.Cells.Item("Type").Value = s
                SetupComboFormat(s, row.Cells.Item("Format"), xgcolumn.FormatSpecifier)
                'hidden
                row.Cells.Item("Hidden").Value = Not xgcolumn.Visible
                'fixed
                row.Cells.Item("Fixed").Value = xgcolumn.Fixed
                ' Int drops any fraction, so the Width cell holds a whole number that
                ' Integer.Parse can read back on apply.
                row.Cells.Item("Width").Value = Int(xgcolumn.Width)

                'Sort order
                e = row.Cells.Item("Sort Order").CellEditorManager
                ind = SortDirectionIndex(xgcolumn.SortDirection)
                If e.Items.Count > 0 Then row.Cells.Item("Sort Order").Value = e.Items(ind).Values(0)
                'link datarow to line in grid
                row.Tag = xgcolumn
                ' The original position 0, 1, 2 and so on goes into the "sort" column, which the
                ' move buttons pass to xg_MoveRow and xg_MoveRowTo as the key column.
                row.Cells.Item("sort").Value = k
                k = k + 1
            Next

            Dim tw As Integer = 0
            For Each xgcolumn As Column In xg.Columns
                ' Each editor column is widened to at least its fitted width plus 5 pixels;
                ' columns that are already wider keep their width.
                If xgcolumn.Width < xgcolumn.GetFittedWidth + 5 Then
                    xgcolumn.Width = xgcolumn.GetFittedWidth + 5
                End If
                tw += xgcolumn.Width
            Next

            'probably because rowselector was added after it was calc'd
            'NOTE: this makes it ready to do print preview without needing to go to options>grid appearance
            Me.Width = xg.Width + 30

            If CType(xg.DataRows, Xceed.Grid.Collections.ReadOnlyDataRowList).Count > 0 Then
                For Each xgrow As Xceed.Grid.DataRow In xg.DataRows
                    'WORKAROUND: autofit in grid control does not recalc row height automatically
                    'even though autofit height mode is set
                    xgrow.Height = xgrow.GetFittedHeight(AutoHeightMode.CurrentCell) + 2
                Next xgrow
                ' Starts editing on the first row's first cell.
                xg.CurrentCell = CType(xg.DataRows, Xceed.Grid.Collections.ReadOnlyDataRowList)(0).Cells(0)
                SetRowSelectorWidth(xg)
            End If

        Catch ex As Exception
            err_msg_simple("dbadataformat > load_grid_xg: ", ex.Message)
        End Try

    End Sub

	Private Sub load_grid_xg_old()
	End Sub
	''' <summary>
	''' Gives one Format cell a combo editor that matches its column type and sets the cell's shown
	''' value from the column's format specifier; unsupported types get a read-only "General".
	''' </summary>
	Private Sub SetupComboFormat(ByVal type As String, ByRef cell As Xceed.Grid.Cell, Optional ByVal formatspec As String = "")
		Dim combo As New WinComboBox

		Try

			If type Is Nothing Then Exit Sub

			If type.ToLower = "number" Then
				' Number formats allow free text so any custom .NET number pattern can be typed;
				' the date combo takes only its listed entries.
				combo.AllowFreeText = True
				combo.Items.Add("General")
				combo.Items.Add("#,###,###,##0")
				combo.Items.Add("##0.00")
				combo.Items.Add("#,###,###,##0.00")
				combo.Items.Add("Currency")
				combo.Items.Add("Percent")
				combo.Size = New System.Drawing.Size(100, 150)
			End If

			If type.ToLower = "date" Then
				combo.Items.Add("General")
				combo.Items.Add("Short Date")
				combo.Items.Add("Long Date")
				combo.Items.Add("Full Date")
				combo.Items.Add("yyyy-MM-dd")
				combo.Items.Add("MM-dd-yyyy")
			End If

			If Not combo Is Nothing Then
				Select Case type.ToLower
					Case "number"
						cell.CellEditorManager = New ComboBoxEditor(combo)
						' For Number, an empty specifier leaves the cell blank here and the final
						' check below turns it into "General"; "c" shows as "Currency".
						If formatspec <> "" Then cell.Value = FormatSpecifiers(formatspec, "number")
					Case "date"
						cell.CellEditorManager = New ComboBoxEditor(combo)
						cell.Value = FormatSpecifiers(formatspec, "date")
					Case Else
						'use CellType.Text for those that do not have "General"
						cell.ResetCellEditorManager()
						cell.Value = "General"
						cell.ReadOnly = True
				End Select
			End If

			' Any cell still empty, such as a date column with no specifier, shows "General".
			If cell.Value = "" Then cell.Value = "General"

		Catch ex As Exception
			err_msg_simple("dbadataformat > SetupComboFormat: ", ex.Message)
		End Try

    End Sub

	'Helper function to convert format | specificer to string found in combobox
	'
	'Return:	colformat
	'Called By:
	Private Function FormatSpecifiers(ByVal s As String, ByVal type As String) As String
		' Returns the combo entry for a format specifier, for example "p" gives "Percent"; a type
		' other than "number" or "date" gives an empty string.
		Dim colformat As String = ""

		Try

			Dim ret As String = ""
			If type = "number" Then
				' Number codes are matched case-insensitively, so "C" also gives "Currency".
				Select Case s.ToLower
					Case "p" : ret = "Percent"
					Case "c" : ret = "Currency"
					Case Else : ret = s
				End Select
			End If
			If type = "date" Then
				' Date codes are matched case-sensitively because "d" (Short Date) and "D" (Long
				' Date) differ.
				Select Case s
					Case "d" : ret = "Short Date"
					Case "D" : ret = "Long Date"
					Case "f" : ret = "Full Date"
					Case Else : ret = s
				End Select
			End If
			colformat = ret

		Catch ex As Exception
			err_msg_simple("dbadataformat > FormatSpecifiers: ", ex.Message)
		End Try

        Return colformat
    End Function

	'Helper function to convert text-alignment to int
	'
	'Return:	text-alignment as int
	'Called By:
	Private Function GridAlignment(ByVal horAlign As Xceed.Grid.HorizontalAlignment) As Integer
		' Returned indexes follow the item order of the Alignment editor built in setup_grid:
		' Left, Center, Right, Default.
		Select Case horAlign
			Case Xceed.Grid.HorizontalAlignment.Left
				Return 0
			Case Xceed.Grid.HorizontalAlignment.Center
				Return 1
			Case Xceed.Grid.HorizontalAlignment.Right
				Return 2
			Case Xceed.Grid.HorizontalAlignment.Default
				Return 3
			Case Else
				Return 3
		End Select
	End Function

	''' <summary>
	''' Indexes follow the Sort Order editor's items: the empty entry (none), then "Asc", then
	''' "Desc"; unknown values count as none.
	''' </summary>
	Private Function SortDirectionIndex(ByVal SortD As Xceed.Grid.SortDirection) As Integer
		Select Case SortD
			Case SortDirection.None : Return 0
			Case SortDirection.Ascending : Return 1
			Case SortDirection.Descending : Return 2
			Case Else : Return 0
		End Select
	End Function
	''' <summary>
	''' Defines the editor grid's nine columns and their cell editors; the column names must match
	''' the strings that the load and apply steps use to look up cells.
	''' </summary>
	Private Sub setup_grid()

        Dim row As Xceed.Grid.DataRow
        Dim e As ComboBoxEditor
        Dim chkedit As CheckBoxEditor

        Try

            '*************************************************
            grid_setup_xg(xg, True, True, "simple")
            'Format: format, type, header, width, alignment, key, keywidth
            grid_setcols_xg(xg, "Column,Alignment,Type,Format, Hidden, Fixed, Width, Sort Order,sort", "140,60,60,110,60,60,60,60", False, "s, s,,s s, b,b, i, s, i", "t,t,t,t,t,t,t,t,f ", "t,f,t,f,f,f,f,f,f,t", True, "", False, "")
            xg.SingleClickEdit = True
            '*************************************************

            row = New Xceed.Grid.DataRow(New NumberedRowSelector)
            ' The template gives every new editor row a numbered row selector.
            xg.DataRowTemplate = row

            ' This item order must stay in step with GridAlignment, which returns positions in
            ' this list.
            e = New ComboBoxEditor
            e.Items.Add("Left")
            e.Items.Add("Center")
            e.Items.Add("Right")
            e.Items.Add("Default")
            xg.Columns.Item("Alignment").CellEditorManager = e
            CType(e.TemplateControl, WinComboBox).DropDownSize = New System.Drawing.Size(100, 150)
            xg.Columns.Item("Alignment").ReadOnly = False

            ' Hidden and Fixed each get their own check box editor.
            chkedit = New CheckBoxEditor
            xg.Columns.Item("Hidden").CellEditorManager = chkedit
            chkedit = New CheckBoxEditor
            xg.Columns.Item("Fixed").CellEditorManager = chkedit

            e = New ComboBoxEditor
            ' The empty first item means no sort and must stay at index 0 to match
            ' SortDirectionIndex.
            e.Items.Add("")
            e.Items.Add("Asc")
            e.Items.Add("Desc")
            xg.Columns.Item("Sort Order").CellEditorManager = e
            CType(e.TemplateControl, WinComboBox).DropDownSize = New System.Drawing.Size(60, 100)

        Catch ex As Exception
            err_msg_simple("dbadataformat > Setup_grid: ", ex.Message)
        End Try
    End Sub

	Private Sub cmbalign_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbalign.TextChanged
		do_align()
	End Sub

    Private Sub cmbalign_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbalign.SelectedIndexChanged
        do_align()
    End Sub

    Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
        Close()
    End Sub

    ''' <summary>
    ''' Both color buttons share this handler; the button's Tag selects the colour to edit, 0 for
    ''' background and 1 for text. The dialog starts at the current colour, Cancel changes nothing,
    ''' and errors end the handler silently.
    ''' </summary>
    Private Sub comcolor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _comcolor_0.Click, _comcolor_1.Click

        Dim colornum As Short
        colornum = Val(eventSender.tag)
        On Error GoTo err_exit
        Select Case colornum
            Case 0
                dbamdi.dlgColor.Color = txtcaption.BackColor
            Case 1
                dbamdi.dlgColor.Color = txtcaption.ForeColor
        End Select
        If dbamdi.dlgColor.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Select Case colornum
            Case 0
                txtcaption.BackColor = dbamdi.dlgColor.Color
            Case 1
                txtcaption.ForeColor = dbamdi.dlgColor.Color
        End Select

        Exit Sub
err_exit:

    End Sub

    Private Sub comhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhelp.Click
		show_help(27)
	End Sub

	''' <summary>
	''' Changes reach the target grid only through this apply step, which runs before the form
	''' closes.
	''' </summary>
	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
		apply_format_xg()
		Close()
	End Sub

	''' <summary>
	''' Fills the style list, chooses the target form's stylesheet or the option default for db,
	''' builds and loads the editor grid, and then reads the caption and font from the target grid.
	''' </summary>
	Private Sub dbadataformat_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try

            initialise_form(Me, False)
            Label1.Text = "You can use this window to format the data in your display. Click on Help for further information on this."

            cmbalign.Items.Clear()
            cmbalign.Items.Add("Left")
            cmbalign.Items.Add("Center")
            cmbalign.Items.Add("Right")

            load_styles(cmbstyle, Nothing)

            If f.stylesheet <> "" Then cmbstyle.Text = f.stylesheet.Trim Else cmbstyle.Text = opt.stylesheet_name(db)
            setup_grid()
            load_grid_xg()

            'text
            SetPageControls()

            'Selection
            gridsel = New GridSelection(False)
            gridsel.SetGrid(xg)
            gridsel.StartSel()

            setfont(f.GetXG().Font)

        Catch ex As Exception
            err_msg_simple("dbadataformat > dbadataformat_Load: ", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the caption controls to defaults (empty text, black on yellow, size 13, left) and
    ''' then copies the settings of each text header row found, so the last one wins.
    ''' </summary>
    Private Sub SetPageControls()

        Try
            Dim dr As New Xceed.Grid.TextRow

            With Me
                txtcaption.Text = ""
                txtcaption.BackColor = Color.Yellow
                txtcaption.ForeColor = Color.Black
                txtfont.Text = "13"

                cmbalign.SelectedIndex = 0
                Dim j As Short
                For Each c As Xceed.Grid.Row In f.GetXG.FixedHeaderRows
                    If TypeOf (c) Is Xceed.Grid.TextRow Then
                        dr = c
                        txtcaption.Text = dr.Text
                        ' Rebuilding the colour from its ARGB value gives a plain colour for the
                        ' text box.
                        txtcaption.ForeColor = Color.FromArgb(dr.ForeColor.ToArgb)
                        txtcaption.BackColor = Color.FromArgb(dr.BackColor.ToArgb)
                        Select Case dr.HorizontalAlignment
                            Case Xceed.Grid.HorizontalAlignment.Center : cmbalign.SelectedIndex = 1
                            Case Xceed.Grid.HorizontalAlignment.Left : cmbalign.SelectedIndex = 0
                            Case Xceed.Grid.HorizontalAlignment.Right : cmbalign.SelectedIndex = 2
                        End Select
                        txtfont.Text = dr.Font.Size.ToString
                    End If
                Next
            End With

        Catch ex As Exception
            err_msg_simple("dbadataformat > SetPageControls: ", ex.Message)
        End Try
    End Sub
    Private Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Loads a layout file into the target form, then rebuilds the editor grid, caption controls
    ''' and font boxes from the changed grid; a cancelled dialog returns an empty name and changes
    ''' nothing.
    ''' </summary>
    Private Sub menopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menopen.Click
        Dim fname As String

        On Error GoTo err_exit
        fname = get_open_file_name(layout_file, "All Files (*.*)|*.*|Layout Files (layout*.txt)|lay*.txt", 2, "Load Grid Layout", Nothing, "")
        If fname = "" Then Exit Sub
        layout_file = fname
        f.apply_layout(layout_file, False, False, False, False)
        load_grid_xg()
        SetPageControls()
        setfont(f.GetXG().Font)
        Exit Sub
err_exit:
        err_msg_simple("menopen", Err.Description)
    End Sub

    ''' <summary>
    ''' Applies the pending edits to the target grid before saving, so the saved layout includes
    ''' them.
    ''' </summary>
    Private Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click
        Dim fname As String

        On Error GoTo err_exit
        fname = get_save_file_name(layout_file, "All Files (*.*)|*.*|Layout Files (layout*.txt)|lay*.txt", 2, "Save Grid Layout", "", True)
        If fname = "" Then Exit Sub
        layout_file = fname
        apply_format_xg()
        f.save_layout(fname)
        Exit Sub
err_exit:
        err_msg_simple("mensave", Err.Description)
    End Sub

    Private Sub xg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentCellChanged
        Try
            If Not gridsel Is Nothing Then gridsel.StartSel()

        Catch ex As Exception
            err_msg_simple("dbadataformat > xg_CurrentCellChanged: ", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a help line in the status bar for the column being edited; columns without an entry
    ''' (Type, Fixed and sort) clear the message.
    ''' </summary>
    Private Sub xg_CurrentColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentColumnChanged
        Try
            Dim s As String
            s = ""
            If Not xg.CurrentColumn Is Nothing Then
                If IsNumeric(xg.CurrentColumn.Index) Then
                    'set status bar message to column help
                    Select Case xg.CurrentColumn.Index
                        Case 0
                            s = "Click on Move Up/Down/To to change column order. Click on header to sort by column name"
                        Case 1
                            s = "Set the column alignment"
                        Case 3
                            s = "You can specify any particular formatting of a column. See Help for more info"
                        Case 4
                            s = "Whether column is hidden in the display"
                        Case 6
                            s = "You can customize the columns widths here"
                        Case 7
                            s = "Specify the sort columns. You can sort by multiple columns."
                    End Select
                End If
                ToolStripStatusLabel1.Text = s
            End If
        Catch ex As Exception
            err_msg_simple("dbadataformat > xg_CurrentColumnChanged: ", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both move buttons pass the "sort" column to xg_MoveRow as the key that holds the row order.
    ''' </summary>
    Private Sub comup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comup.Click
        xg_MoveRow(xg, True, "sort", Nothing)
    End Sub
    Private Sub comdown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comdown.Click
        xg_MoveRow(xg, False, "sort", Nothing)
    End Sub

    Private Sub cmbstyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbstyle.SelectedIndexChanged
        stylesheet_name = cmbstyle.SelectedItem
    End Sub
    ''' <summary>
    ''' Asks for a 1-based position and passes it as 0-based, so entering 3 moves the current row to
    ''' index 2; non-numeric input is ignored and errors are swallowed.
    ''' </summary>
    Private Sub commoveto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles commoveto.Click
        Dim i As Short
        Dim s As String
        Try
            s = InputBox("Enter new column position (1 to " & CType(xg.DataRows, Xceed.Grid.Collections.ReadOnlyDataRowList).Count.ToString & ")")
            If IsNumeric(s) Then
                i = Val(s) - 1
                Const SORTEDDATA_COLUMN_KEY As String = "sort"
                xg_MoveRowTo(xg, SORTEDDATA_COLUMN_KEY, i)
            End If
        Catch
        End Try
    End Sub
    Private Sub xg_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentRowChanged

    End Sub
    Private Sub menselA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menselA.Click
        selcol(False)
    End Sub

    ''' <summary>
    ''' Sets the Hidden box on every editor row; the target grid changes only when the edits are
    ''' applied.
    ''' </summary>
    Public Sub selcol(ByVal hidden As Boolean)
        Try
            For Each dr As Xceed.Grid.DataRow In xg.DataRows
                dr.Cells("Hidden").Value = hidden
            Next

        Catch ex As Exception
        End Try
    End Sub
    Private Sub menselN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menselN.Click
        selcol(True)
    End Sub

    ''' <summary>
    ''' Fills the three font text boxes that apply_format_xg later passes to change_font; the size
    ''' arrives as text and is converted again with Val when applied.
    ''' </summary>
    Public Sub setfont(ByVal fontname As String, ByVal fontsize As String, ByVal fontscript As Integer)
        txtfontN.Text = fontname
        txtfontS.Text = fontsize
        txtfontscript.Text = fontscript.ToString
    End Sub
    Public Sub setfont(ByVal f As System.Drawing.Font)
        ' The Font overload always passes 0 for the script value.
        setfont(f.Name, f.Size, 0)
    End Sub

    Private Sub btnfontN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfontN.Click
        setfont("Courier new", 8, 0)
    End Sub

    Private Sub btndeffont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndeffont.Click
        setfont(opt.dbadata_fontname.defaultval, opt.dbadata_fontsize.defaultval, 0)
    End Sub
    Private Sub btnselfont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselfont.Click
        On Error GoTo err_exit
        ' The dialog starts from the font now typed in the boxes, and its GdiCharSet becomes the
        ' script value passed to change_font on apply.
        fd.Font = GetFont(txtfontN.Text, txtfontS.Text, txtfontscript.Text, False)
        fd.ShowDialog()
        setfont(fd.Font.Name, fd.Font.Size, fd.Font.GdiCharSet)
            ' A larger font than the target grid now uses brings a reminder that row height is set
            ' separately.
            If fd.Font.Size > f.GetXG.Font.Size Then
                MsgBox("If you have changed to a larger font, you may wish to increase the row height." & vbNewLine & "This is done with Options > Grid Appearance > Minimum Row Height", MsgBoxStyle.Information)
            End If
        Exit Sub
err_exit:
    End Sub
    Public Sub CellValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Public Sub SortOrderChanged(ByVal c As Cell, ByVal dr As Xceed.Grid.DataRow)

    End Sub
End Class
