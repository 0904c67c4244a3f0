' Lists past stored-procedure runs from a history file in an Xceed grid, lets the user pick one to
' hand back to the run-procedure form, and can open, save or purge history files. GridSetup clears
' the grid and loads history_file into it. Set_ProcHist copies one grid row's cells into the
' ProcHistory record, which ProcHistReturn, DisplayText and write_history then read, so each of
' them calls it first. The gridloading flag makes the selection and text-display handlers do
' nothing while GridSetup rebuilds the grid. A pick is returned by setting
' dbarunproc.prochist_return and closing the form.
Option Strict Off
Option Explicit On

Imports Xceed.Grid
Imports Xceed.Grid.Editors


Friend Class dbaprochist
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Path of the history file shown in the caption, loaded by GridSetup, replaced by the Open
	''' menu and overwritten by Purge.
	''' </summary>
	Private history_file As String
	''' <summary>
	''' True while GridSetup rebuilds the grid, so DisplayText and the cell-change handler skip the
	''' events that the rebuild raises.
	''' </summary>
	Private gridloading As Boolean
	''' <summary>
	''' A new GridSelection is created and bound to xgHist on every GridSetup call.
	''' </summary>
	Private gridsel As GridSelection
	
	''' <summary>
	''' An index outside the data rows returns without touching ProcHistory, so the record keeps the
	''' values of the last row read.
	''' </summary>
	Private Sub Set_ProcHist(ByRef rowno As Integer)
		If rowno < 0 Or rowno >= xgHist.DataRows.Count Then Exit Sub
		Dim dr As DataRow = xgHist.DataRows(rowno)
		Set_ProcHist(dr)
	End Sub
	''' <summary>
	''' With On Error Resume Next, a missing or unconvertible cell skips only that field, which then
	''' keeps its previous value in ProcHistory; the result is read from column 6, the "Result
	''' (click to expand)" column.
	''' </summary>
	Private Sub Set_ProcHist(ByRef dr As DataRow)
		On Error Resume Next
		If dr Is Nothing Then Exit Sub
		
		With ProcHistory

			.dbs = CStr(dr.Cells("Database").Value)
			.elapsed = CStr(dr.Cells("Elapsed").Value)
			.result = CStr(dr.Cells(6).Value)

			.pcreator = CStr(dr.Cells("creator").Value)
			.pname = CStr(dr.Cells("name").Value)
			.Parms = CStr(dr.Cells("parms").Value)

			.pname_id = CStr(dr.Cells("nameid").Value)

			Dim d As String = CStr(dr.Cells("date").Value)
			' The time is only replaced when the date text parses as a date.
			If IsDate(d) Then .time = CDate(d)

		End With
	End Sub
	Private Sub comexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comexit.Click
		Me.Close()
	End Sub
	Private Sub comret_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comret.Click
		ProcHistReturn()
	End Sub
    Private Sub ProcHistReturn()
        Dim dr As DataRow = TryCast(xgHist.CurrentRow, DataRow)
        If dr Is Nothing Then Exit Sub
        Set_ProcHist(dr)
        ' A row whose creator and name are both empty returns nothing, and the form stays open.
        If ProcHistory.pcreator = "" And ProcHistory.pname = "" Then Exit Sub
        dbarunproc.prochist_return = True
        Me.Close()

    End Sub

	Private Sub dbaprochist_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Try
			
			' GridSetup runs before set_caption because it assigns the default history_file that
			' the caption shows.
			initialise_form(Me, False)
			GridSetup()
			init_menubar(MenuStrip1)
			set_caption()
		Catch ex As Exception
			err_msg_simple("dbaprochist > dbaprochist_Load: ", ex.Message, "")
		End Try
	End Sub
	Private Sub GridSetup()
		
		Try
            
            gridloading = True
            xgHist.DataRows.Clear()
            xgHist.Columns.Clear()
            xgHist.Visible = False

            grid_setup_xg(xgHist, True, True, "simple")
            ' Seven display columns are followed by six lower-case data columns (creator through
            ' nameid), which Set_ProcHist reads by name.
            grid_setcols_xg(xgHist, "Date,Time,Database,Procedure,Parms,Elapsed,Result (click to expand),creator,name,parms,date,seq,nameid", "80,50,80,180,140,60,200,10", _
                False, "", "t,t,t,t,t,t,t,f,f,f,f,f,f", "", True, "", False, "")

            ' The default history file is used only when no file has been opened yet, so a
            ' file that was opened from the menu is kept after purging.
            If history_file = "" Then history_file = history_filename_proc_new
            xgHist.RowSelectorPane.Visible = True
            Grid_Add_Numbers(xgHist)

            history_read_proc_xg(history_file, xgHist)
            GridApplyStyle(xgHist, "", "AQT1")


            gridsel = New GridSelection(False)
            gridsel.SetGrid(xgHist)


            ' Sorts on Date, then Time, both descending.
            xgHist.Columns(0).SortDirection = SortDirection.Descending
            xgHist.Columns(1).SortDirection = SortDirection.Descending
            xgHist.Visible = True
            ' Cleared only after the load and sort are done, so row and cell events fired during
            ' the rebuild are ignored.
            gridloading = False

			
		Catch ex As Exception
			err_msg_simple("dbaprochist > GridSetup: ", ex.Message, "")
		End Try
	End Sub

	
	Private Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
		Me.Close()
	End Sub
	
	Private Sub menopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menopen.Click
		Try
			
			Dim tempname As String
			' The dialog starts from the default history file, not from the current history_file
			' as Save does; if neither that file nor the options history folder exists, it opens
			' with no initial folder.
			tempname = history_filename_proc_new
			dlgOpen.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
			If System.IO.File.Exists(tempname) = True Then
				dlgOpen.FileName = tempname
			Else
				If System.IO.Directory.Exists(opt.histdir.value) = True Then
					dlgOpen.InitialDirectory = opt.histdir.value
				Else
					dlgOpen.InitialDirectory = ""
				End If
			End If
			
			dlgOpen.FilterIndex = 1
			
			If dlgOpen.ShowDialog = System.Windows.Forms.DialogResult.OK Then
				
				' Keeps the Save dialog pointing at the file just opened.
				dlgSave.FileName = dlgOpen.FileName
				history_file = dlgOpen.FileName
				set_caption()
				
				xgHist.Visible = False
				xgHist.DataRows.Clear()
				history_read_proc_xg(history_file, xgHist)
				xgHist.Visible = True
				
			End If
		Catch ex As Exception
			err_msg_simple("dbaprochist > menopen_Click: ", ex.Message, "")
			Exit Sub
		End Try
		
	End Sub
	Private Sub set_caption()
		
		Me.Text = "Run Procedure History (" & history_file & ")"
		
	End Sub
	Private Sub menoptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menoptions.Click
		
		' Opens the options window on its history tab with no database attached.
		opt_flag = "N"
		dbaoptions.start_tab = "hist"
		dbaoptions.db = Nothing
		dbaoptions.Show(dbamdi)
	End Sub
	
	Private Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click
		
		Try
			
			Dim tempname As String
			tempname = history_file
			
			dlgSave.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
			
			If System.IO.File.Exists(tempname) = True Then
				dlgSave.FileName = tempname
			Else
				If System.IO.Directory.Exists(opt.histdir.value) = True Then
					dlgSave.InitialDirectory = opt.histdir.value
				Else
					' Unlike Open, Save stops here when neither the current file nor the
					' configured history folder exists.
					System.Windows.Forms.MessageBox.Show("Invalid file Path. See Options > File Locations - Location of History Files")
					Exit Sub
				End If
			End If
			dlgSave.FilterIndex = 1

			If dlgSave.ShowDialog = System.Windows.Forms.DialogResult.OK Then
				dlgOpen.FileName = dlgSave.FileName
				tempname = dlgOpen.FileName
				' Passing the full row count writes every row.
				write_history(tempname, xgHist.DataRows.Count)
			End If
			
		Catch ex As Exception
			err_msg_simple("dbaprochist > mensave_Click: ", ex.Message, "")
			Exit Sub
		End Try
	End Sub
	''' <summary>
	''' Overwrites fname (append is False) in Unicode with one line per row, built by
	''' history_proc_record_to_string from the ProcHistory record that Set_ProcHist fills for each
	''' index.
	''' </summary>
	Private Sub write_history(ByRef fname As String, ByRef numentries As Integer, Optional ByRef remove_failed_SQL As Boolean = False)
		
		On Error GoTo Err_Renamed
		Dim outf As System.IO.StreamWriter
		Dim transstring As String
        Dim n As Integer, count As Integer
        count = numentries
        ' The count is capped at the grid's row count, so with 10 rows a request for
        ' 5 writes rows 4 down to 0, and a request for 50 writes rows 9 down to 0.
        If numentries > xgHist.DataRows.Count Then count = xgHist.DataRows.Count

        transstring = ""
        outf = My.Computer.FileSystem.OpenTextFileWriter(fname, False, System.Text.Encoding.Unicode)

        For n = count - 1 To 0 Step -1
            Set_ProcHist(n)
            ' When remove_failed_SQL is set, any row whose result text is not exactly "OK" is
            ' skipped.
            If remove_failed_SQL Then
                If ProcHistory.result <> "OK" Then GoTo next_row
            End If

            transstring = history_proc_record_to_string()

            outf.WriteLine(transstring)
next_row:
        Next n

        outf.Close()

        MsgBox(CStr(count) & " entries written to " & fname, MsgBoxStyle.Information)
        Exit Sub
Err_Renamed: 
        err_msg_simple("write_history", Err.Description, "")
    End Sub
	
    Private Sub xgHist_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles xgHist.CurrentCellChanged
        ' Selection is not started for cell changes caused by GridSetup.
        If gridloading Then Exit Sub
        gridsel.StartSel()
    End Sub

    ''' <summary>
    ''' The grid double-click, the row-template double-click and the mouse double-click all lead to
    ''' ProcHistReturn.
    ''' </summary>
    Private Sub Cell_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgHist.DoubleClick
        ProcHistReturn()

    End Sub

    Private Sub dataRowTemplate1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataRowTemplate1.DoubleClick
        Call comret_Click(comret, New System.EventArgs)
    End Sub

    Private Sub xgHist_CurrentColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgHist.CurrentColumnChanged
        DisplayText()
    End Sub

    Private Sub xgHist_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgHist.CurrentRowChanged
        DisplayText()
    End Sub
    Private Sub DisplayText()
        Try
            If gridloading Then Exit Sub

            Dim dr As DataRow = xgHist.CurrentRow
            If dr Is Nothing Then Exit Sub

            Set_ProcHist(dr)
            With ProcHistory
                ' Column 6 holds the result, so its full text is shown in text1; any other column
                ' shows a summary built from the Date and Time cells and the database.
                If xgHist.CurrentColumn.Index = 6 Then
                    text1.Text = xgHist.CurrentCell.Value.ToString

                Else

                    Me.text1.Text = "Procedure run on " & dr.Cells(0).Value & " - " & dr.Cells(1).Value & " against database " & ProcHistory.dbs
                End If
            End With
        Catch ex As Exception
            err_msg_simple("dbaprochist > xgHist_DataRowsChanged: ", ex.Message, "")

        End Try
    End Sub

    Private Sub menpurge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menpurge.Click
        'purges the current history file, keeping the most recent entries
        Dim n As Integer
        Dim retainStr As String

        Try

            retainStr = InputBox("Enter the number of entries you wish to retain in the Procedure History file " & history_file)
            ' An empty reply, which is also what Cancel gives, leaves the file unchanged.
            If retainStr = "" Then Exit Sub
            If Not IsNumeric(retainStr) Then
                MsgBox("You must enter a numeric value")
                Exit Sub
            End If

            ' Val then CInt rounds, so "12.7" keeps 13 entries; a negative number becomes 0, which
            ' leaves the file empty.
            n = CInt(Val(retainStr))
            If n < 0 Then n = 0

            ' The purge rewrites the open history file in place, and GridSetup then reloads the
            ' grid from it.
            write_history(history_file, n)

            GridSetup() 'reread the file into the grid

        Catch ex As Exception
            err_msg_simple("dbaprochist > menpurge_Click: ", ex.Message, "")
        End Try
    End Sub

    Private Sub xgHist_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgHist.MouseDoubleClick
        Dim c As Cell = xgHist.CurrentCell
        ' Each guard exits quietly: an empty grid, no current cell, or a current row that is not a
        ' data row.
        If xgHist.DataRows.Count < 1 Then Exit Sub
        If c Is Nothing Then Exit Sub
        If Not TypeOf (xgHist.CurrentRow) Is DataRow Then Exit Sub

        ProcHistReturn()


    End Sub
End Class
