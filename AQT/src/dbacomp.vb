''' <summary>
''' A simple compare of two table definitions (comp, filled by the caller, the second table picked
''' in dbanewtab): each column's name, type, length, scale and nulls side by side, paired by column
''' number or by column name, with the differences marked.
''' </summary>
Partial Friend Class dbacomp

    ''' <summary>
    ''' Filled from comp each time the form becomes visible; show_compare and the copy read them,
    ''' and every column kept is a copy taken from the column cache.
    ''' </summary>
    Private cols1, cols2 As List(Of column_type)
    ''' <summary>
    ''' Set while the radio buttons are set from comp, so optcomp_CheckedChanged does not write
    ''' comp.compareby back or redraw halfway; the compare is then drawn once.
    ''' </summary>
    Private loading As Boolean

    Public Sub New()
        InitializeComponent()
        For Each h As String In New String() {"Column", "Type", "Length", "Scale", "Nulls", "Column", "Type", "Length", "Scale", "Nulls", "Difference"}
            ' The two name columns and Difference get width 130, the rest 70; headers 0 and 5 are
            ' later replaced by the two table names.
            lvcomp.Columns.Add(h, IIf(h = "Column" Or h = "Difference", 130, 70))
        Next
    End Sub

    Private Sub dbacomp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
    End Sub

    '--Compared at each showing: the default instance is shown again and again.
    Private Sub dbacomp_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' A hide also raises VisibleChanged, and nothing is compared then.
        If Not Visible Or comp Is Nothing Then Exit Sub
        Try
            Dim t1 As String = get_tabname(comp.db1, comp.schema1, comp.tabname1, False, "", False, False, "")
            ' Only the second table passes comp.dbname2; the first passes "".
            Dim t2 As String = get_tabname(comp.db2, comp.schema2, comp.tabname2, False, comp.dbname2, False, False, "")
            Text = "Compare " & t1 & " (" & comp.db1.Name & ") to " & t2 & " (" & comp.db2.Name & ")"
            lvcomp.Columns(0).Text = t1
            lvcomp.Columns(5).Text = t2
            cols1 = table_cols(comp.db1, comp.schema1, comp.tabname1, "")
            cols2 = table_cols(comp.db2, comp.schema2, comp.tabname2, comp.dbname2)
            loading = True
            ' 0 pairs the columns by number, 1 by name, as in the compare list window.
            _optcomp_0.Checked = comp.compareby = 0
            _optcomp_1.Checked = comp.compareby <> 0
            loading = False
            show_compare()
        Catch ex As Exception
            err_msg_simple("dbacomp > compare: ", ex.Message, "")
        End Try
    End Sub

    '--The table's columns, read through the program's column cache (a copy, as the next read may
    '--reuse the slot).
    Private Function table_cols(ByVal db As AQTDatabase, ByVal schema As String, ByVal tabname As String, ByVal dbname As String) As List(Of column_type)
        Dim l As New List(Of column_type)
        ' A slot number of zero or less returns an empty list, so every column of the other table
        ' then shows as only in that table.
        Dim tabno As Short = get_colinfo(db, "", schema, tabname, dbname, "", "", statmsg, Nothing, True, False, False, "dbacomp", Nothing, False, "T", True, "", False)
        If tabno <= 0 Then Return l
        For Each c As column_type In tabinfo(tabno).cols
            l.Add(c)
        Next
        Return l
    End Function

    Private Sub show_compare()
        lvcomp.BeginUpdate()
        lvcomp.Items.Clear()
        Dim ndiff As Integer = 0
        If _optcomp_0.Checked Then
            ' By number, the loop runs to the longer list and passes Nothing past the shorter one;
            ' with 5 and 3 columns, rows 4 and 5 read "Only in table 1".
            For i As Integer = 0 To Math.Max(cols1.Count, cols2.Count) - 1
                If add_pair(If(i < cols1.Count, cols1(i), Nothing), If(i < cols2.Count, cols2(i), Nothing), True) Then ndiff += 1
            Next
        Else
            For Each c1 As column_type In cols1
                ' By name, the match ignores case and rows follow table 1's order; Find gives
                ' Nothing when table 2 has no such name.
                If add_pair(c1, cols2.Find(Function(c) StrComp(c.Name, c1.Name, CompareMethod.Text) = 0), False) Then ndiff += 1
            Next
            ' A second pass adds table 2's unmatched columns after all of table 1's rows, each
            ' counted as one difference.
            For Each c2 As column_type In cols2
                If Not cols1.Exists(Function(c) StrComp(c.Name, c2.Name, CompareMethod.Text) = 0) Then
                    add_pair(Nothing, c2, False)
                    ndiff += 1
                End If
            Next
        End If
        lvcomp.EndUpdate()
        ' ndiff counts rows that differ, not fields, so a row with a different type and scale adds
        ' 1.
        statmsg.Text = cols1.Count & " and " & cols2.Count & " columns compared: " & IIf(ndiff = 0, "the definitions match", format_word("difference", ndiff, True))
    End Sub

    '--One row of the compare; True when the two columns differ.
    Private Function add_pair(ByVal c1 As column_type, ByVal c2 As column_type, ByVal byno As Boolean) As Boolean
        Dim diff As String = ""
        If c1 Is Nothing Then
            diff = "Only in table 2"
        ElseIf c2 Is Nothing Then
            diff = "Only in table 1"
        Else
            ' Names are compared only when pairing by number, because pairing by name already
            ' matched them ignoring case.
            If byno And StrComp(c1.Name, c2.Name, CompareMethod.Text) <> 0 Then diff = concat(diff, "Name", ", ")
            If StrComp(c1.type, c2.type, CompareMethod.Text) <> 0 Then diff = concat(diff, "Type", ", ")
            If c1.len_Renamed <> c2.len_Renamed Then diff = concat(diff, "Length", ", ")
            If c1.dscale <> c2.dscale Then diff = concat(diff, "Scale", ", ")
            If StrComp(c1.nulls, c2.nulls, CompareMethod.Text) <> 0 Then diff = concat(diff, "Nulls", ", ")
        End If
        Dim lvi As New ListViewItem(col_vals(c1))
        ' Needed so that only the Difference cell takes the yellow back colour and not the whole
        ' row.
        lvi.UseItemStyleForSubItems = False
        For Each v As String In col_vals(c2)
            lvi.SubItems.Add(v)
        Next
        lvi.SubItems.Add(diff).BackColor = IIf(diff = "", lvcomp.BackColor, Color.Yellow)
        lvcomp.Items.Add(lvi)
        Return diff <> ""
    End Function

    Private Function col_vals(ByVal c As column_type) As String()
        ' Five blanks keep every row at eleven cells, so Difference stays in the last column for a
        ' one-sided row.
        If c Is Nothing Then Return New String() {"", "", "", "", ""}
        Return New String() {c.Name, c.type, CStr(c.len_Renamed), CStr(c.dscale), c.nulls}
    End Function

    Private Sub optcomp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _optcomp_0.CheckedChanged, _optcomp_1.CheckedChanged
        ' Switching fires CheckedChanged on both buttons, once unchecking; handling only the
        ' checked one redraws once.
        If loading Or Not CType(sender, RadioButton).Checked Then Exit Sub
        comp.compareby = IIf(_optcomp_0.Checked, 0, 1)
        optcomp_compareby = comp.compareby
        show_compare()
    End Sub

    '--The compare as tab-separated text.
    Private Sub comcopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comcopy.Click
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine(Text)
        For Each lvi As ListViewItem In lvcomp.Items
            Dim vals As New List(Of String)
            ' Each row gives all eleven cells, blanks included, between the window title and the
            ' status line.
            For Each s As ListViewItem.ListViewSubItem In lvi.SubItems
                vals.Add(s.Text)
            Next
            sb.AppendLine(String.Join(vbTab, vals))
        Next
        sb.AppendLine(statmsg.Text)
        clipboard_copy(sb.ToString)
    End Sub

    Private Sub comclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comclose.Click
        Me.Close()
    End Sub
End Class
