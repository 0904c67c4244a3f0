Option Strict Off
Option Explicit On

Imports Xceed.Grid
Imports Xceed.Grid.Collections

''' <summary>
''' Form that compares the rows of grid xg against either a saved file f or a second grid xg2, and
''' lists each differing value as a row in xgComp.
''' </summary>
Friend Class dbacompr
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Path of the saved file that is read when xg2 is Nothing; it also appears in the error
	''' messages.
	''' </summary>
	Public f As String
	Public showmsg As Boolean
	Public sb As StatusStrip
	''' <summary>
	''' xg is the source grid; xg2 is the grid to compare against, and when it is Nothing the
	''' comparison target is file f instead.
	''' </summary>
	Public xg As Xceed.Grid.GridControl
	Public xg2 As Xceed.Grid.GridControl
	''' <summary>
	''' numcols and numrows are the counts actually compared; setup_compare_net lowers each to the
	''' smaller of the two sides.
	''' </summary>
	Private numcols As Short
	Private numrows As Integer
	''' <summary>
	''' Set by the Stop button and checked once per row, so a running compare can only halt between
	''' rows, after a DoEvents call has let the click through.
	''' </summary>
	Private compstop As Boolean
    ''' <summary>
    ''' One flag per column, True for a column unchecked in lstcols; index i matches xg column i and
    ''' lstcols item i.
    ''' </summary>
    Private bypasscol() As Boolean
    Private filedata As String
    Private filepos As Short

    ''' <summary>
    ''' Shows both lengths, then scans only up to the shorter length for the first 1-based position
    ''' where the characters differ; e.g. "abcd" against "abXd" reports byte 3, while "ab" against
    ''' "abc" reports only the lengths.
    ''' </summary>
    Private Sub compare_value(ByRef s1 As String, ByRef s2 As String)

        Dim N1, N2, i As Integer
        On Error GoTo L0
        N1 = Len(s1)
        N2 = Len(s2)
        statmsg.Text = "VALUE1 is " & N1 & " bytes. " & "VALUE2 is " & N2 & " bytes."
        For i = 1 To minL(N1, N2)
            If Mid(s1, i, 1) <> Mid(s2, i, 1) Then
                statmsg.Text = statmsg.Text & " These values are different at byte " & i
                Exit Sub
            End If
        Next i
L0:
    End Sub

    ''' <summary>
    ''' Fills the info boxes (SQL, run time, database, rows, columns) for source and target, trims
    ''' numrows and numcols to the smaller side, and rebuilds the column checklist; bypasscol is
    ''' allocated here, so this must run before a compare.
    ''' </summary>
    Private Sub setup_compare_net()

        Dim s As String
        Dim firstl As String
        Dim i As Short
        Dim rsa As Short

        Dim numr As Integer
        Dim numc As Integer
        Dim tempmsg As String

        Dim dba As dbadata

        Dim c As Microsoft.VisualBasic.Collection

        Try
            rsa = 0
            firstl = ""
            numr = 0
            numc = 0
            tempmsg = ""
            'Get number of columns

            numcols = xg.Columns.Count
            ' ReDim gives indexes 0 to numcols, one more than the column count, and the loop
            ' clears all of them.
            ReDim bypasscol(numcols)

            For i = 0 To numcols
                bypasscol(i) = False
            Next i

            ' With Option Strict Off this is an implicit cast, so it works only when xg sits on a
            ' dbadata form; any other form throws and ends in the Catch below.
            dba = xg.FindForm()
            Me._txtsql_0.Text = dba.dbadata_sql
            Me._txttime_0.Text = dba.dbadata_rtime
            Me._txtdbs_0.Text = dba.dbadata_dbname
            Me._txtrows_0.Text = CStr(xg.DataRows.Count)
            Me._txtcols_0.Text = CStr(xg.Columns.Count)

            'The compare target is either
            ' (1) data from a saved file, read from its first line
            ' (2) the data of another grid in xg2

            If xg2 Is Nothing Then
                ' Only the file's first line is used, as a tab-separated header: words(1) rows,
                ' words(2) columns, words(4) database, words(5) run time, words(11) SQL, with
                ' words filled by splitup_line.
                c = read_file_lines(Me.f)
                For Each firstl In c
                    Call splitup_line(firstl, vbTab, False, True)
                    numr = Val(words(1))
                    numc = Val(words(2))
                    tempmsg = "saved file"
                    Me._txtsql_1.Text = words(11)
                    Me._txttime_1.Text = words(5)
                    Me._txtdbs_1.Text = words(4)
                    Me._txtrows_1.Text = CStr(numr)
                    Me._txtcols_1.Text = CStr(numc)
                    Exit For
                Next
            Else
                numr = xg2.DataRows.Count
                numc = xg2.Columns.Count
                tempmsg = "grid you are comparing to"
                dba = xg2.FindForm()
                Me._txtsql_1.Text = dba.dbadata_sql
                Me._txttime_1.Text = dba.dbadata_rtime
                Me._txtdbs_1.Text = dba.dbadata_dbname
                Me._txtrows_1.Text = CStr(numr)
                Me._txtcols_1.Text = CStr(numc)
            End If

            'Get number of rows
            numrows = xg.DataRows.Count
            s = ""

            ' numrows becomes the smaller row count; e.g. a source of 100 rows against a target of
            ' 80 compares 80.
            If numr > numrows Then

                s = "less"
            ElseIf numr < numrows Then
                numrows = numr
                s = "more"
            End If

            numcols = xg.Columns.Count
            s = ""
            ' Columns are trimmed the same way, so a target with 4 columns against a source with 6
            ' compares only the first 4.
            If numc > numcols Then

                s = "less"
            ElseIf numc < numcols Then
                s = "more"
                numcols = numc
            End If

            Call do_caption()

            If xg2 Is Nothing Then
                FileClose(rsa)
            End If

            ' One checked item per compared column, so by default no column is bypassed; item
            ' index i lines up with bypasscol(i) and xg column i.
            lstcols.Items.Clear()
            For i = 0 To numcols - 1
                bypasscol(i) = False
                lstcols.Items.Add(xg.Columns(i).Title)
                lstcols.SetItemChecked(i, True)
            Next
            lstcols.TopIndex = 0
        Catch ex As Exception
            ' Resets the cursor so an error message does not appear under a wait cursor.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox("Error while reading file " & f & vbCrLf & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the result grid with five columns; the hidden fifth column "Col" keeps each
    ''' difference's source column index. Reorder and sort are turned off so the fixed
    ''' Cells.Item(0..4) positions stay valid, and setup_compare_net is called last.
    ''' </summary>
    Sub setup_window()
        xgComp.Columns.Clear()
        xgComp.DataRows.Clear()

        grid_setup_xg(xgComp, True, True, "simple")

        grid_setcols_xg(xgComp, "Row,Column,Value1,Value2,Col", "40,170,170,170,1", False, "", "", "", True, "", False, "")
        Me.xgComp.Columns(4).Visible = False
        ColumnManagerRow1.AllowColumnReorder = False
        ColumnManagerRow1.AllowSort = False

        setup_compare_net()
    End Sub

    ''' <summary>
    ''' Copies the checklist into bypasscol, where an unchecked item means True, and counts those
    ''' for the caption, which adds an excluded-columns note only when the count is above zero.
    ''' </summary>
    Private Sub do_caption()

        Dim i, numbypassed As Short

        numbypassed = 0
        ' Before setup_compare_net has allocated bypasscol there is nothing to sync, so the
        ' caption shows no exclusions.
        If bypasscol Is Nothing Then
            numbypassed = 0
        Else
            For i = 0 To lstcols.Items.Count - 1
                If lstcols.GetItemCheckState(i) = CheckState.Checked Then
                    bypasscol(i) = False
                Else
                    bypasscol(i) = True
                    numbypassed = numbypassed + 1
                End If
            Next
        End If

        lblcomp.Text = "Comparing " & CStr(Me.numrows) & " rows and " & CStr(Me.numcols) & " columns" & IIf(numbypassed > 0, " (" & format_word("col", numbypassed, False) & " excluded)", "")

    End Sub

	Private Sub comcols_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcols.Click
		' Toggles the checklist between expanded (grid height plus 20) and collapsed (20 pixels);
		' the button text tracks which state it is in.
		If comcols.Text = ">>>" Then
			comcols.Text = "<<<"
			lstcols.Height = xgComp.Height + 20
		Else
			comcols.Text = ">>>"
			lstcols.Height = 20
		End If


	End Sub
	
	Private Sub comcomp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcomp.Click
        Call do_compare_xg()

	End Sub

	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
		Me.Close()
	End Sub

	Private Sub comstop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comstop.Click
		' Only sets the flag; the compare loop sees it at the start of the next row.
		Me.compstop = True
    End Sub

    Private Sub dbacompr_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call initialise_form(Me, False)
        Call init_menubar(MainMenu1)
        Me.Show()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Pairs rows by their index in xg.DataRows rather than by sorted view, and recomputes numcols
    ''' from xg alone, ignoring the trimming done in setup_compare_net.
    ''' </summary>
    Public Sub do_compare_xg_old()
        Dim i, n1 As Integer
        Dim equal As Boolean
        Dim numvalues, numrows As Integer
        Dim s As String
        Dim filedata As String
        Dim temp As Short
        Dim c As Microsoft.VisualBasic.Collection

        If dbug Then
            Call mod_trace("grid_compare", "", "", "", "", "", "", "", "")
        End If

        'Get number of columns

        numcols = xg.Columns.Count

        Try
            equal = False
            numvalues = 0
            numrows = 0

            Me.compstop = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            comstop.Enabled = True

            Me.comok.Enabled = False
            xgComp.DataRows.Clear()


            c = New Microsoft.VisualBasic.Collection
            If xg2 Is Nothing Then
                'the compare target is an existing file
                c = read_file_lines(Me.f)
            End If


            For n1 = 0 To xg.DataRows.Count - 1
                If xg2 Is Nothing Then
                    If Me.compstop Then
                        MsgBox("Compare halted after " & numrows & " rows")
                        Exit For
                    End If
                    ' The Collection is 1-based and data start at its fourth line, so row n1 reads
                    ' line n1+4; e.g. with 10 lines, rows 0 to 6 are compared and row 7 stops the
                    ' loop.
                    If n1 + 4 > c.Count Then
                        Exit For
                    End If


                    filedata = CStr(c(n1 + 4))
                    s = vbTab
                    temp = 1000
                    temp = splitup_line_simple_net(filedata, s, temp, words, False, False, False, False, "", False, False)

                Else
                    ' Stops once the target grid runs out of rows.
                    If n1 >= xg2.DataRows.Count Then
                        Exit For
                    End If
                    For i = 0 To numcols - 1
                        words(i) = CStr(xg2.DataRows.Item(n1).Cells.Item(i).Value)
                        If IsNothing(words(i)) Then words(i) = ""
                    Next
                End If

                For i = 0 To numcols - 1
                    If bypasscol(i) Then
                    Else
                        numvalues = numvalues + 1

                        If xg2 Is Nothing Then
                            ' File values carry tabs, CR and LF as markers, since raw ones would
                            ' break the tab-separated, line-based layout, so they are turned back
                            ' into real characters before comparing.
                            words(i) = Replace(words(i), "<aqttab>", vbTab)
                            words(i) = Replace(words(i), "<aqtcr>", vbCr)
                            words(i) = Replace(words(i), "<aqtlf>", vbLf)

                        End If

                        ' Both sides are RTrimmed, so trailing spaces never count as a difference;
                        ' CStr of a Nothing cell gives "", so it matches an empty target value.
                        If RTrim(CStr(xg.DataRows.Item(n1).Cells.Item(i).Value)) <> RTrim(words(i)) Then

                            ' A Nothing source cell matches a target written as "(null)", so no
                            ' difference row is added for it.
                            If xg.DataRows.Item(n1).Cells.Item(i).Value Is Nothing And RTrim(words(i)) = "(null)" Then
                            Else
                                'only go here for cases where values do not match
                                If equal = False Then
                                    ' AddNew.EndEdit appends a row, and the lines below address it
                                    ' as the last row (Count - 1); the row number shown is
                                    ' 1-based.
                                    xgComp.DataRows.AddNew.EndEdit()
                                    xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(0).Value = CStr(n1 + 1).ToString
                                    xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(1).Value = xg.Columns.Item(i).Title

                                    If IsNothing(xg.DataRows.Item(n1).Cells.Item(i).Value) Then
                                        xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(2).Value = "(null)"
                                    Else
                                        xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(2).Value = xg.DataRows.Item(n1).Cells.Item(i).Value.ToString
                                    End If

                                    If IsNothing(words(i)) Then
                                        xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(3).Value = "(null)"
                                    Else
                                        xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(3).Value = words(i).ToString
                                    End If
                                    xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(4).Value = i.ToString 'add this col as 5th value to display, but make col invisible
                                End If
                            End If

                        End If
                    End If

                Next i

                numrows = numrows + 1

                ' Updates the status every tenth row (n1 = 0, 10, 20, ...) to limit redraws;
                ' DoEvents keeps the form responsive and lets the Stop click run.
                If (n1 Mod 10 = 0) Then
                    statmsg.Text = CStr(numrows) & " rows " & "(" & numvalues & " values) compared so far. " & "Number of differences=" & xgComp.DataRows.Count.ToString
                End If
                Application.DoEvents()
            Next n1

            s = "Compared " & CStr(numrows) & " rows " & "(" & CStr(numvalues) & " values). " & "Number of differences=" & xgComp.DataRows.Count.ToString

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            comstop.Enabled = False

            Me.comok.Enabled = True
            Me.ToolStripStatusLabel1.Text = s.ToString
            MsgBox(s)

        Catch ex As Exception
            s = "Error while reading file " & f & vbCrLf & ex.Message
            MsgBox(s)
        End Try
    End Sub
    ''' <summary>
    ''' Pairs rows by position in each grid's current sorted view, so the compare follows the order
    ''' on screen, and stops at the end of the shorter side. numcols keeps the trimming from
    ''' setup_compare_net and is further capped by xg's column count.
    ''' </summary>
    Public Sub do_compare_xg()
        Dim i, gs1 As Integer
        Dim equal As Boolean
        Dim numvalues, numrows As Integer
        Dim s As String
        Dim filedata As String
        Dim temp As Short
        Dim c As Microsoft.VisualBasic.Collection

        If dbug Then
            Call mod_trace("grid_compare", "", "", "", "", "", "", "", "")
        End If

        'Get number of columns

        numcols = minL(numcols, xg.Columns.Count)

        Try
            equal = False
            numvalues = 0
            numrows = 0

            Me.compstop = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            comstop.Enabled = True

            Me.comok.Enabled = False
            ' The Compare button stays disabled while running so a second compare cannot start
            ' from within DoEvents.
            Me.comcomp.Enabled = False
            Me.Show()
            xgComp.DataRows.Clear()


            c = New Microsoft.VisualBasic.Collection
            If xg2 Is Nothing Then
                'the compare target is an existing file
                c = read_file_lines(Me.f)
            End If

            Dim dr As Xceed.Grid.Collections.ReadOnlyDataRowList = xg.GetSortedDataRows(True)
            Dim dr2 As Xceed.Grid.Collections.ReadOnlyDataRowList
            If xg2 Is Nothing Then
            Else
                ' dr2 is set only when a second grid exists; the file path never reads it.
                dr2 = xg2.GetSortedDataRows(True)
            End If
            ' gs1 is the zero-based position in the sorted list and also the offset into the file
            ' lines.
            gs1 = -1
            For Each datarow As Xceed.Grid.DataRow In dr
                If Me.compstop Then
                    MsgBox("Compare halted after " & numrows & " rows")
                    Exit For
                End If
                gs1 = gs1 + 1
                If xg2 Is Nothing Then
                    If gs1 + 4 > c.Count Then
                        Exit For
                    End If


                    filedata = CStr(c(gs1 + 4))
                    s = vbTab
                    temp = 1000
                    temp = splitup_line_simple_net(filedata, s, temp, words, False, False, False, False, "", False, False)

                Else
                    If gs1 >= dr2.Count Then
                        Exit For
                    End If
                    ' Nothing cells in the target become "", so a Nothing on both sides compares
                    ' equal.
                    For i = 0 To numcols - 1
                        words(i) = CStr(dr2(gs1).Cells.Item(i).Value)
                        If IsNothing(words(i)) Then words(i) = ""
                    Next
                End If

                For i = 0 To numcols - 1
                    If bypasscol(i) Then
                    Else
                        numvalues = numvalues + 1

                        If xg2 Is Nothing Then
                            words(i) = Replace(words(i), "<aqttab>", vbTab)
                            words(i) = Replace(words(i), "<aqtcr>", vbCr)
                            words(i) = Replace(words(i), "<aqtlf>", vbLf)

                        End If

                        If RTrim(CStr(datarow.Cells.Item(i).Value)) <> RTrim(words(i)) Then

                            If datarow.Cells.Item(i).Value Is Nothing And RTrim(words(i)) = "(null)" Then
                            Else
                                'only go here for cases where values do not match
                                If equal = False Then
                                    xgComp.DataRows.AddNew.EndEdit()
                                    ' The reported row number is the 1-based position in the
                                    ' sorted view, not the row's original index.
                                    xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(0).Value = CStr(gs1 + 1).ToString
                                    xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(1).Value = xg.Columns.Item(i).Title

                                    If IsNothing(datarow.Cells.Item(i).Value) Then
                                        xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(2).Value = "(null)"
                                    Else
                                        xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(2).Value = datarow.Cells.Item(i).Value.ToString
                                    End If

                                    If IsNothing(words(i)) Then
                                        xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(3).Value = "(null)"
                                    Else
                                        xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(3).Value = words(i).ToString
                                    End If
                                    ' The hidden column keeps the source column index beside the
                                    ' column title shown in column 1.
                                    xgComp.DataRows.Item(xgComp.DataRows.Count - 1).Cells.Item(4).Value = i.ToString 'add this col as 5th value to display, but make col invisible
                                End If
                            End If

                        End If
                    End If

                Next i

                numrows = numrows + 1

                ' Progress goes to the form's own status label every tenth row.
                If (gs1 Mod 10 = 0) Then
                    ToolStripStatusLabel1.Text = CStr(numrows) & " rows " & "(" & numvalues & " values) compared so far. " & "Number of differences=" & xgComp.DataRows.Count.ToString
                End If
                Application.DoEvents()
                DoEvents()
            Next
            s = "Compared " & CStr(numrows) & " rows " & "(" & CStr(numvalues) & " values). " & "Number of differences=" & xgComp.DataRows.Count.ToString
            Me.ToolStripStatusLabel1.Text = s.ToString

        Catch ex As Exception
            s = "Error while reading file " & f & vbCrLf & ex.Message
        End Try
        ' The cursor and the buttons are restored whether the compare ended or failed.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        comstop.Enabled = False

        Me.comok.Enabled = True
        Me.comcomp.Enabled = True
        ' Shows the final summary, or the error text set in the Catch.
        MsgBox(s)
    End Sub

	Public Sub menexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexit.Click
        Me.Close()
    End Sub

	Public Sub mh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mh.Click
		Call show_help(280)
	End Sub
	
	Private Sub txtsql_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtsql_0.DoubleClick, _txtsql_1.DoubleClick
		' Puts the full text of whichever SQL box was double-clicked into txtdetail and opens it
		' in the detail dialog.
		txtdetail = eventSender.Text
		My.Forms.dbatxtdetail.ShowDialog()
	End Sub

	Private Sub menpd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menpd.Click
		' Prints the difference list, not the source grids.
		Call Grid_Print(xgComp)
	End Sub

	Private Sub lstcols_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcols.SelectedValueChanged
		' Re-syncs bypasscol and the caption on each checklist change; the compare reads bypasscol
		' directly and does not re-sync it itself.
		Call do_caption()
	End Sub
End Class
