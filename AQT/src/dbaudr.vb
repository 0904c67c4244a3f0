Option Explicit On
''' <summary>User Defined Relationships: the joins the user gives between tables, kept one a line in
''' the connection's udr file (db.udr_filename) as
''' "table=...;reltable=...;cols=a,b;relcols=c,d;alias=...;where=...;desc=...", where QTab reads them.
''' In add mode a new relationship from table Tname is started.</summary>
Friend Class dbaudr
    Inherits System.Windows.Forms.Form

    Public db As AQTDatabase
    Public Tname As String = ""
    Public addmode As Boolean
    Public called_from_dbagui As Boolean

    ''' <summary>
    ''' The order of these keys matches fields() and the list's columns, so key i, text box i and
    ''' subitem i are the same value when the file is loaded, when a row is selected and when it is
    ''' saved.
    ''' </summary>
    Private ReadOnly keys() As String = {"table", "reltable", "cols", "relcols", "alias", "where", "desc"}

    Private Function fields() As TextBox()
        Return New TextBox() {txttab, txtreltab, txtcols, txtrelcols, txtalias, txtwhere, txtdesc}
    End Function

    ''' <summary>
    ''' The list is rebuilt from the udr file at each showing, so rows added or changed without OK
    ''' are gone when the window is shown again.
    ''' </summary>
    Private Sub dbaudr_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
        Dim v As Dictionary(Of String, String)
        Dim item As ListViewItem
        If Not Me.Visible Then Exit Sub
        lvudr.Items.Clear()
        For Each ln As String In read_file_lines(db.udr_filename)
            If Trim(ln) = "" Then Continue For
            ' Keys match whatever their case, a key given twice keeps its last value, and keys
            ' other than the seven are not kept, so OK writes the line without them.
            v = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each p As twovals In split_into_value_pairs(ln, ";", "=")
                v(p.s1) = p.s2
            Next
            ' The first key's value becomes the item text and the others its subitems, so every
            ' row has seven columns, with "" for a key the line lacks.
            item = Nothing
            For Each k As String In keys
                Dim s As String = If(v.ContainsKey(k), v(k), "")
                If item Is Nothing Then item = lvudr.Items.Add(s) Else item.SubItems.Add(s)
            Next
        Next
        For Each t As TextBox In fields()
            t.Text = ""
        Next
        ' The fields are cleared first, so add mode starts a new relationship holding only table
        ' Tname.
        If addmode Then
            txttab.Text = Tname
            txtreltab.Select()
        End If
        ToolStripStatusLabel1.Text = db.udr_filename
    End Sub

    Private Sub lvudr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvudr.SelectedIndexChanged
        Dim i As Integer
        If lvudr.SelectedItems.Count = 0 Then Exit Sub
        Dim t() As TextBox = fields()
        For i = 0 To t.Length - 1
            ' Subitem 0 is the item text, so the seven boxes take the seven columns in key order.
            t(i).Text = lvudr.SelectedItems(0).SubItems(i).Text
        Next
    End Sub

    '--The list entry the fields give, or Nothing (with a message) when the tables or columns are missing.
    Private Function entry_from_fields() As ListViewItem
        Dim t() As TextBox = fields()
        If Trim(txttab.Text) = "" Or Trim(txtreltab.Text) = "" Or Trim(txtcols.Text) = "" Or Trim(txtrelcols.Text) = "" Then
            MsgBox("Enter both tables and the columns that join them", MsgBoxStyle.Exclamation)
            Return Nothing
        End If
        ' Both column lists must split into as many parts: "a,b" against "c,d" passes (1 = 1),
        ' "a,b" against "c" fails (1 vs 0), and a trailing comma counts as one more part.
        If UBound(Split(txtcols.Text, ",")) <> UBound(Split(txtrelcols.Text, ",")) Then
            MsgBox("Enter as many columns of the related table as of the table", MsgBoxStyle.Exclamation)
            Return Nothing
        End If
        Dim item As New ListViewItem(Trim(t(0).Text))
        For i As Integer = 1 To t.Length - 1
            item.SubItems.Add(Trim(t(i).Text))
        Next
        Return item
    End Function

    Private Sub comadd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comadd.Click
        Dim item As ListViewItem = entry_from_fields()
        If item IsNot Nothing Then lvudr.Items.Add(item)
    End Sub

    Private Sub commod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles commod.Click
        If lvudr.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = entry_from_fields()
        ' The new entry takes the place of the first selected row only.
        If item IsNot Nothing Then lvudr.Items(lvudr.SelectedIndices(0)) = item
    End Sub

    Private Sub comdel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdel.Click
        For Each item As ListViewItem In lvudr.SelectedItems
            lvudr.Items.Remove(item)
        Next
    End Sub

    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        Dim lines As New Collection
        Dim ln, s, emsg As String
        Dim i As Integer
        For Each item As ListViewItem In lvudr.Items
            ln = ""
            For i = 0 To keys.Length - 1
                s = item.SubItems(i).Text
                ' Empty values are left out of the line, and reading gives "" for a missing key,
                ' so they come back unchanged.
                If s = "" Then Continue For
                ' A value holding the separator is quoted.
                If InStr(s, ";") > 0 Then s = """" & s & """"
                ' A row with table T, reltable R, cols a and relcols b is written as
                ' "table=T;reltable=R;cols=a;relcols=b".
                ln = concat(ln, keys(i) & "=" & s, ";")
            Next
            lines.Add(ln)
        Next
        ' The whole file is written again from the list; on an error the window stays open with
        ' the rows as they were.
        emsg = save_file_coll(db.udr_filename, lines)
        If emsg <> "" Then
            MsgBox(emsg, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub
End Class
