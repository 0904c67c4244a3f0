Imports System.Xml
Imports Xceed.Grid

Partial Module ModGrid

    '----------------------------------------------------------------------------------------
    ' Icons in cells
    '----------------------------------------------------------------------------------------

    ''' <summary>The image key of an object type of a database group: the type's name in lower
    ''' case (as the tab images are keyed), the type itself, or "unknown".</summary>
    Public Function grid_get_cell_icon_xg(ByVal dbg As AQTDBGroup, ByVal objtype As String) As String
        Dim nm As String = objtype
        If dbg IsNot Nothing Then nm = get_objname(dbg, objtype)
        If dbamdi.imagetab.Images.ContainsKey(LCase(nm)) Then Return nm
        If dbamdi.imagetab.Images.ContainsKey(LCase(objtype)) Then Return objtype
        Return "unknown"
    End Function

    ''' <summary>Shows the tab image of the key at the left of a cell. image caches it: when it is
    ''' Nothing the image is looked up and handed back for the next rows of the same key. The cell's
    ''' text moves four spaces right, clear of the image, as the explorer's readers take it (Mid 5, Trim).</summary>
    Public Sub grid_set_image(ByVal cell As Cell, ByVal imagekey As String, ByRef image As Bitmap)
        If image Is Nothing AndAlso dbamdi.imagetab.Images.ContainsKey(imagekey) Then image = CType(dbamdi.imagetab.Images(imagekey), Bitmap)
        If TypeOf cell.Value Is String AndAlso Not CStr(cell.Value).StartsWith(" ") Then cell.Value = "    " & CStr(cell.Value)
        cell.BackgroundImage = image
        cell.BackgroundImageAlignment = ContentAlignment.MiddleLeft
    End Sub

    ''' <summary>As grid_set_image, with the program's own images (menus and actions).</summary>
    Public Sub grid_set_image_imglAQT(ByVal cell As Cell, ByVal imagekey As String, ByRef image As Bitmap)
        If image Is Nothing Then image = CType(get_image(imagekey), Bitmap)
        cell.BackgroundImage = image
        cell.BackgroundImageAlignment = ContentAlignment.MiddleLeft
    End Sub

    '----------------------------------------------------------------------------------------
    ' Moving rows
    '----------------------------------------------------------------------------------------

    ' What a data row holds (its cells' values, tags and images, but those of column seqcol, and its
    ' Tag), so that rows can trade places by trading contents.
    Private Function row_contents(ByVal r As DataRow, ByVal seqcol As String) As Object()
        Dim l As New List(Of Object) From {r.Tag}
        For Each c As Cell In r.Cells
            If StrComp(c.FieldName, seqcol, CompareMethod.Text) <> 0 Then l.AddRange(New Object() {c.Value, c.Tag, c.BackgroundImage})
        Next
        Return l.ToArray
    End Function

    Private Sub set_row_contents(ByVal r As DataRow, ByVal seqcol As String, ByVal v() As Object)
        r.Tag = v(0)
        Dim k As Integer = 1
        For Each c As Cell In r.Cells
            If StrComp(c.FieldName, seqcol, CompareMethod.Text) <> 0 Then
                c.Value = v(k) : c.Tag = v(k + 1) : c.BackgroundImage = v(k + 2)
                k += 3
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves the current row's contents to the row shown above (up) or below it, and that row's
    ''' to the current row; the row now holding the moved contents becomes current. The column
    ''' seqcol (the order of the rows) stays with each row. swapped gets the row that now holds
    ''' the other contents, or stays Nothing when the current row is already first or last.
    ''' </summary>
    Public Sub xg_MoveRow(ByVal xg As GridControl, ByVal up As Boolean, ByVal seqcol As String, ByRef swapped As DataRow)
        swapped = Nothing
        If Not TypeOf xg.CurrentRow Is DataRow Then Exit Sub
        Dim cur As DataRow = CType(xg.CurrentRow, DataRow)
        Dim rows = xg.GetSortedDataRows(True)
        Dim i As Integer = rows.IndexOf(cur)
        Dim j As Integer = If(up, i - 1, i + 1)
        If i < 0 Or j < 0 Or j >= rows.Count Then Exit Sub
        Dim other As DataRow = rows(j)
        Dim v() As Object = row_contents(cur, seqcol)
        set_row_contents(cur, seqcol, row_contents(other, seqcol))
        set_row_contents(other, seqcol, v)
        swapped = cur
        xg.CurrentRow = other
        other.BringIntoView()
    End Sub

    ''' <summary>Moves the current row one place up or down.</summary>
    Public Sub xg_moveupdown(ByVal xg As GridControl, ByVal up As Boolean)
        xg_MoveRow(xg, up, "", Nothing)
    End Sub

    ''' <summary>Moves the current row's contents to place pos (from 0) of the rows shown, the rows
    ''' between shifting by one, and numbers the column seqcol of the rows by their places.</summary>
    Public Sub xg_MoveRowTo(ByVal xg As GridControl, ByVal seqcol As String, ByVal pos As Integer)
        If Not TypeOf xg.CurrentRow Is DataRow Then Exit Sub
        Dim rows As New List(Of DataRow)(xg.GetSortedDataRows(True))
        Dim contents As New List(Of Object())
        For Each r As DataRow In rows
            contents.Add(row_contents(r, seqcol))
        Next
        Dim i As Integer = rows.IndexOf(CType(xg.CurrentRow, DataRow))
        pos = Math.Max(0, Math.Min(pos, rows.Count - 1))
        Dim moved() As Object = contents(i)
        contents.RemoveAt(i)
        contents.Insert(pos, moved)
        For k As Integer = 0 To rows.Count - 1
            set_row_contents(rows(k), seqcol, contents(k))
            If xg.Columns(seqcol) IsNot Nothing Then rows(k).Cells(seqcol).Value = k
        Next
        xg.CurrentRow = rows(pos)
        rows(pos).BringIntoView()
    End Sub

    '----------------------------------------------------------------------------------------
    ' The grid as text: rows of delimited values, each led by the row's Tag (its object type)
    '----------------------------------------------------------------------------------------

    ''' <summary>The data rows as text: fields split by coldelim, rows by rowdelim, each row led by
    ''' its Tag; with header the first row holds the column names.</summary>
    Public Function grid_export(ByVal xg As GridControl, ByVal coldelim As String, ByVal rowdelim As String, ByVal header As Boolean) As String
        Dim sb As New System.Text.StringBuilder
        Dim f As New List(Of String)
        If header Then
            f.Add("")
            For Each col As Column In xg.Columns
                f.Add(col.FieldName)
            Next
            sb.Append(Join(f.ToArray, coldelim)).Append(rowdelim)
        End If
        For Each r As DataRow In xg.DataRows
            f.Clear()
            f.Add(If(TypeOf r.Tag Is String, CStr(r.Tag), ""))
            For Each c As Cell In r.Cells
                f.Add(If(c.Value Is Nothing OrElse IsDBNull(c.Value), "", CStr(c.Value)))
            Next
            sb.Append(Join(f.ToArray, coldelim)).Append(rowdelim)
        Next
        Return sb.ToString
    End Function

    ''' <summary>Adds the rows of grid_export's text to the grid. With header the first row names the
    ''' columns, made as text columns (with their headers) when the grid has none. With dbg, a row's Tag gives its icon.</summary>
    Public Sub grid_import(ByVal xg As GridControl, ByVal dbg As AQTDBGroup, ByVal text As String, ByVal coldelim As String, ByVal rowdelim As String, ByVal header As Boolean)
        Try
            Dim lines() As String = Split(text, rowdelim)
            Dim first As Integer = 0
            If header AndAlso lines.Length > 0 Then
                first = 1
                If xg.Columns.Count = 0 Then
                    Dim names() As String = Split(lines(0), coldelim)
                    For k As Integer = 1 To names.Length - 1
                        xg.Columns.Add(New Column(names(k), GetType(String)))
                    Next
                    grid_add_column_manager_row(xg)
                End If
            End If
            Dim types() As String = Nothing
            grid_coltype_info(xg, types)
            Dim image As Bitmap = Nothing, lastkey As String = Nothing
            For i As Integer = first To lines.Length - 1
                If lines(i) = "" And i = lines.Length - 1 Then Exit For
                Dim f() As String = Split(lines(i), coldelim)
                Dim r As DataRow = xg.DataRows.AddNew()
                For k As Integer = 1 To Math.Min(f.Length - 1, r.Cells.Count)
                    If f(k) <> "" Then grid_set_cell_value(r.Cells(k - 1), f(k), types(k))
                Next
                If f(0) <> "" Then
                    r.Tag = f(0)
                    If dbg IsNot Nothing And r.Cells.Count > 0 Then
                        If f(0) <> lastkey Then image = Nothing : lastkey = f(0)
                        grid_set_image(r.Cells(0), LCase(grid_get_cell_icon_xg(dbg, f(0))), image)
                    End If
                End If
                r.EndEdit()
            Next
        Catch ex As Exception
            err_msg_simple("grid_import", ex.Message, "")
        End Try
    End Sub

    '----------------------------------------------------------------------------------------
    ' Cell highlights
    '----------------------------------------------------------------------------------------

    ' True when the value passes the highlight's test.
    Private Function highlight_matches(ByVal h As CellHighlight, ByVal v As Object) As Boolean
        Dim isnull As Boolean = v Is Nothing OrElse IsDBNull(v)
        If LCase(Trim(h.op)) = "is null" Then Return isnull
        If isnull Then Return False
        Dim s As String = CStr(v)
        Dim c As Integer
        If IsNumeric(s) And IsNumeric(h.value) Then
            c = CDbl(s).CompareTo(CDbl(h.value))
        Else
            c = String.Compare(s, h.value, StringComparison.CurrentCultureIgnoreCase)
        End If
        Select Case LCase(Trim(h.op))
            Case "=" : Return c = 0
            Case "<>" : Return c <> 0
            Case ">" : Return c > 0
            Case "<" : Return c < 0
            Case ">=" : Return c >= 0
            Case "<=" : Return c <= 0
            Case "contains" : Return InStr(s, h.value, CompareMethod.Text) > 0
            Case "starts with" : Return s.StartsWith(h.value, StringComparison.CurrentCultureIgnoreCase)
        End Select
        Return False
    End Function

    ''' <summary>Colours the cells that the highlights (CellHighlight) match; with onlyshow only the
    ''' rows holding such a cell stay shown. Returns the number of cells coloured.</summary>
    Public Function GridHighlightCells(ByVal xg As GridControl, ByVal cellhigh As Collection, ByVal onlyshow As Boolean) As Long
        Dim n As Long = 0
        If cellhigh Is Nothing Then Return 0
        For Each r As DataRow In xg.DataRows
            Dim hit As Boolean = False
            ' Cells that a removed rule or a changed value no longer matches lose their colours.
            For Each c As Cell In r.Cells
                c.ResetBackColor()
                c.ResetForeColor()
            Next
            For Each h As CellHighlight In cellhigh
                For Each c As Cell In r.Cells
                    If (h.colname = "" OrElse StrComp(c.FieldName, h.colname, CompareMethod.Text) = 0 OrElse StrComp(c.ParentColumn.Title, h.colname, CompareMethod.Text) = 0) _
                        AndAlso highlight_matches(h, c.Value) Then
                        c.BackColor = h.backcolor
                        If Not h.forecolor.IsEmpty Then c.ForeColor = h.forecolor
                        hit = True
                        n += 1
                    End If
                Next
            Next
            If onlyshow Then r.Visible = hit
        Next
        Return n
    End Function

    '----------------------------------------------------------------------------------------
    ' XML and JSON shown in a grid
    '----------------------------------------------------------------------------------------

    ''' <summary>
    ''' Shows a table held in XML: the repeated elements under the root (or under its single child)
    ''' are the rows, their child elements and attributes the text columns, and tab gets the row
    ''' element's name; or, in the XMLDataset form, a table element's columns and rows, and tab
    ''' gets the table's name.
    ''' </summary>
    Public Sub XML_ShowInGrid(ByVal xml As String, ByVal xg As GridControl, ByRef tab As String)
        Dim doc As New XmlDocument
        doc.LoadXml(xml)
        show_xml_rows(doc.DocumentElement, xg, tab)
    End Sub

    ''' <summary>Shows a JSON array of objects (or the first such array in an object) in the grid.</summary>
    Public Sub JSON_ShowInGrid(ByVal json As String, ByVal xg As GridControl)
        Dim doc As New XmlDocument
        Using rd As XmlDictionaryReader = System.Runtime.Serialization.Json.JsonReaderWriterFactory.CreateJsonReader( _
                System.Text.Encoding.UTF8.GetBytes(json), XmlDictionaryReaderQuotas.Max)
            doc.Load(rd)
        End Using
        Dim node As XmlElement = doc.DocumentElement
        ' The rows are the items of the first array found, depth first.
        Dim arr As XmlElement = CType(node.SelectSingleNode("descendant-or-self::*[@type='array']"), XmlElement)
        Dim tab As String = ""
        show_xml_rows(If(arr, node), xg, tab)
    End Sub

    ' The name of an element: a JSON member whose name is not an XML name keeps it in the item attribute.
    Private Function xml_name(ByVal e As XmlElement) As String
        If e.LocalName = "item" AndAlso e.HasAttribute("item") Then Return e.GetAttribute("item")
        Return e.Name
    End Function

    ' The XMLDataset form of a table: its name, column elements naming the columns, and rows whose
    ' value (or null) elements are the values in column order.
    Private Sub show_xml_dataset(ByVal tbl As XmlElement, ByVal xg As GridControl, ByRef tab As String)
        xg.DataRows.Clear()
        xg.Columns.Clear()
        tab = tbl.GetAttribute("name")
        For Each c As XmlElement In tbl.SelectNodes("column")
            xg.Columns.Add(New Column(c.InnerText, GetType(String)))
        Next
        For Each r As XmlElement In tbl.SelectNodes("row")
            Dim dr As DataRow = xg.DataRows.AddNew()
            Dim i As Integer = 0
            For Each v As XmlElement In r.SelectNodes("value|null")
                If i < dr.Cells.Count And v.Name = "value" Then dr.Cells(i).Value = v.InnerText
                i += 1
            Next
            dr.EndEdit()
        Next
    End Sub

    Private Sub show_xml_rows(ByVal node As XmlElement, ByVal xg As GridControl, ByRef tab As String)
        Dim tbl As XmlElement = CType(node.SelectSingleNode("descendant-or-self::table[column]"), XmlElement)
        If tbl IsNot Nothing Then
            show_xml_dataset(tbl, xg, tab)
            Exit Sub
        End If
        Dim rows As New List(Of XmlElement)
        For Each n As XmlNode In node.ChildNodes
            If TypeOf n Is XmlElement Then rows.Add(CType(n, XmlElement))
        Next
        ' A single wrapper element (a table inside a data set) leads to the rows.
        If rows.Count = 1 AndAlso rows(0).SelectSingleNode("*/*") IsNot Nothing Then
            show_xml_rows(rows(0), xg, tab)
            Exit Sub
        End If
        ' Elements holding only text make one row of the node itself.
        If rows.Count > 0 AndAlso rows(0).SelectSingleNode("*") Is Nothing AndAlso rows(0).SelectSingleNode("@*[name()!='type' and name()!='item']") Is Nothing Then
            rows.Clear()
            rows.Add(node)
        End If
        xg.DataRows.Clear()
        xg.Columns.Clear()
        tab = If(rows.Count > 0, xml_name(rows(0)), node.Name)
        Dim values As New List(Of Dictionary(Of String, String))
        For Each r As XmlElement In rows
            Dim d As New Dictionary(Of String, String)
            For Each a As XmlAttribute In r.Attributes
                If a.Name <> "type" And a.Name <> "item" And Not a.Name.StartsWith("xmlns") Then d(a.Name) = a.Value
            Next
            For Each n As XmlNode In r.ChildNodes
                If TypeOf n Is XmlElement Then
                    Dim e As XmlElement = CType(n, XmlElement)
                    d(xml_name(e)) = If(e.GetAttribute("type") = "null", Nothing, If(e.SelectSingleNode("*") Is Nothing, e.InnerText, e.InnerXml))
                ElseIf TypeOf n Is XmlText AndAlso Trim(n.Value) <> "" Then
                    d(xml_name(r)) = n.Value
                End If
            Next
            For Each k As String In d.Keys
                If xg.Columns(k) Is Nothing Then xg.Columns.Add(New Column(k, GetType(String)))
            Next
            values.Add(d)
        Next
        For Each d As Dictionary(Of String, String) In values
            Dim dr As DataRow = xg.DataRows.AddNew()
            For Each kv As KeyValuePair(Of String, String) In d
                dr.Cells(kv.Key).Value = kv.Value
            Next
            dr.EndEdit()
        Next
    End Sub

End Module
