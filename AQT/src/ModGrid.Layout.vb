Imports System.Xml
Imports Xceed.Grid

Partial Module ModGrid

    ' Saved layouts start with this marker; a layout file without it is of the older kind (V8).
    Private Const LAYOUT_MARKER As String = "**aqtv9**"

    '----------------------------------------------------------------------------------------
    ' The layout of a result grid, saved to a string (a layout file) and put back on a grid
    '----------------------------------------------------------------------------------------

    ''' <summary>
    ''' The grid's layout as text: each column's title, width, place, visibility, fixing, format,
    ''' alignment and sorting, the grouping, the totals and filter rows, the caption, the font, and the
    ''' window's own settings handed in (group calculations, style sheet, group-by box, row
    ''' selectors, fixed row height, cell highlights).
    ''' </summary>
    Public Function grid_save_state_net(ByVal xg As GridControl, ByVal groupcals As Collection, ByVal groupcalsTxtRow As Boolean, ByVal groupcalsText As String, _
                                        ByVal stylesheet As String, ByVal show_groupbyrow As Boolean, ByVal show_rowselectors As Boolean, ByVal fixed_height As Boolean, _
                                        ByVal groupcalsShowWhenCollapsed As Boolean, ByVal cellhighlights As Collection, ByVal cellhighlight_onlyshow As Boolean) As String
        ' Any failure is reported through err_msg_simple and yields an empty string instead of a
        ' layout.
        Try
            Dim doc As New XmlDocument
            ' The root's attributes hold the window-wide settings; column, group, groupcalc,
            ' highlight and caption child elements hold the rest.
            Dim root As XmlElement = doc.AppendChild(doc.CreateElement("gridlayout"))
            Dim filter As Boolean = False
            ' The filter flag is set when any filter row among the fixed header rows is visible.
            For Each r As Row In xg.FixedHeaderRows
                If TypeOf r Is FilterRow AndAlso r.Visible Then filter = True
            Next
            ' set_attrs writes every value through CStr, so booleans are stored as "True" or
            ' "False" and attr_bool reads them back with CBool. The font uses the invariant form
            ' so that a layout saved under one culture loads under another.
            set_attrs(root, "stylesheet", stylesheet, "groupbyrow", show_groupbyrow, "rowselectors", show_rowselectors, "fixedheight", fixed_height, _
                      "totals", grid_get_total_row(xg) IsNot Nothing, "filter", filter, "groupcalstxtrow", groupcalsTxtRow, "groupcalstext", groupcalsText, _
                      "showwhencollapsed", groupcalsShowWhenCollapsed, "highlightonly", cellhighlight_onlyshow, _
                      "font", New FontConverter().ConvertToInvariantString(xg.Font))
            For Each col As Column In xg.Columns
                ' sortindex is the column's place in SortedColumns, or -1 when it is not sorted.
                ' index is its visible place, which grid_set_state_net uses to restore the column
                ' order.
                set_attrs(root.AppendChild(doc.CreateElement("column")), "field", col.FieldName, "title", col.Title, "width", col.Width, "visible", col.Visible, _
                          "fixed", col.Fixed, "index", col.VisibleIndex, "sort", col.SortDirection.ToString, "sortindex", New List(Of Column)(xg.SortedColumns).IndexOf(col), _
                          "format", col.FormatSpecifier, "align", col.HorizontalAlignment.ToString)
            Next
            ' Only the grouping column's name is kept for each group template.
            For Each g As Group In xg.GroupTemplates
                set_attrs(root.AppendChild(doc.CreateElement("group")), "by", g.GroupBy)
            Next
            If groupcals IsNot Nothing Then
                For Each gc As GroupCalc In groupcals
                    set_attrs(root.AppendChild(doc.CreateElement("groupcalc")), "col", gc.colname, "stat", gc.statistic)
                Next
            End If
            If cellhighlights IsNot Nothing Then
                For Each h As CellHighlight In cellhighlights
                    ' Colours are stored as HTML colour strings and read back with
                    ' ColorTranslator.FromHtml on load.
                    set_attrs(root.AppendChild(doc.CreateElement("highlight")), "col", h.colname, "op", h.op, "value", h.value, _
                              "back", ColorTranslator.ToHtml(h.backcolor), "fore", ColorTranslator.ToHtml(h.forecolor))
                Next
            End If
            ' The caption is saved only when the grid has a caption row that grid_get_caption_row
            ' can find.
            Dim cap As TextRow = grid_get_caption_row(xg)
            If cap IsNot Nothing Then
                set_attrs(root.AppendChild(doc.CreateElement("caption")), "text", cap.Text, "font", New FontConverter().ConvertToInvariantString(cap.Font), _
                          "fore", ColorTranslator.ToHtml(cap.ForeColor), "back", ColorTranslator.ToHtml(cap.BackColor), "align", cap.HorizontalAlignment.ToString)
            End If
            ' The marker comes first, then a line break, then the XML. The loader tests for the
            ' marker and parses from the first "<".
            Return LAYOUT_MARKER & vbCrLf & doc.OuterXml
        Catch ex As Exception
            err_msg_simple("grid_save_state_net", ex.Message, "")
            Return ""
        End Try
    End Function

    ' The caption row that the format window puts at the top of the grid, or Nothing.
    Private Function grid_get_caption_row(ByVal xg As GridControl) As TextRow
        For Each r As Row In xg.FixedHeaderRows
            ' A caption row is recognised by its AccessibleName. grid_set_state_net gives a new
            ' caption row the same name, so the row is found again on the next save.
            If TypeOf r Is TextRow AndAlso r.AccessibleName = GridHeaderFooterRows.GridHeading.ToString Then Return CType(r, TextRow)
        Next
        Return Nothing
    End Function

    ' Sets attributes from name, value pairs.
    Private Sub set_attrs(ByVal e As XmlNode, ByVal ParamArray nv() As Object)
        ' Values are read in pairs: for seven items, i takes 0, 2 and 4, giving three attributes.
        ' An odd last item has no partner and is ignored.
        For i As Integer = 0 To nv.Length - 2 Step 2
            CType(e, XmlElement).SetAttribute(CStr(nv(i)), CStr(nv(i + 1)))
        Next
    End Sub

    ' A boolean attribute, or dflt when the element has none.
    Private Function attr_bool(ByVal e As XmlElement, ByVal name As String, Optional ByVal dflt As Boolean = False) As Boolean
        ' A missing attribute falls back to dflt, so older layouts without a newer setting keep
        ' the caller's value.
        If Not e.HasAttribute(name) Then Return dflt
        Return CBool(e.GetAttribute(name))
    End Function

    ''' <summary>
    ''' Puts a layout of grid_save_state_net back on the grid, and hands the window its own
    ''' settings from it. Column widths are set only with apply_colwidths. A layout of the older
    ''' kind (V8) or without the marker changes nothing. totals and showfilter tell whether the
    ''' layout shows the totals row and the filter row.
    ''' </summary>
    Public Sub grid_set_state_net(ByVal xg As GridControl, ByVal state As String, ByVal groupbyrow As GroupByRow, ByRef groupcals As Collection, _
                                  ByRef groupcalsText As String, ByRef groupcalsTxtRow As Boolean, ByRef totals As Boolean, ByRef showfilter As Boolean, _
                                  ByRef stylesheet As String, ByVal refreshing As Boolean, ByRef grid_varh As Boolean, ByVal db As AQTDatabase, _
                                  ByVal V8 As Boolean, ByVal apply_colwidths As Boolean, ByRef groupcalsShowWhenCollapsed As Boolean, _
                                  ByRef cellhighlights As Collection, ByRef cellhighlight_onlyshow As Boolean)
        Try
            ' In these cases the method returns at once, and every ByRef argument keeps the value
            ' the caller passed in.
            If V8 OrElse state Is Nothing OrElse Not state.Contains(LAYOUT_MARKER) Then Exit Sub
            Dim doc As New XmlDocument
            ' Starting at the first "<" skips the marker line written by grid_save_state_net.
            doc.LoadXml(Mid(state, InStr(state, "<")))
            Dim root As XmlElement = doc.DocumentElement

            ' A stylesheet stored in the layout replaces the caller's. Without one, the caller's
            ' stylesheet is still applied.
            If root.GetAttribute("stylesheet") <> "" Then stylesheet = root.GetAttribute("stylesheet")
            If stylesheet <> "" Then GridApplyStyle(xg, stylesheet, "AQT1")
            If root.GetAttribute("font") <> "" Then set_font_xg(xg, CType(New FontConverter().ConvertFromInvariantString(root.GetAttribute("font")), Font))
            If groupbyrow IsNot Nothing Then groupbyrow.Visible = attr_bool(root, "groupbyrow", groupbyrow.Visible)
            xg.RowSelectorPane.Visible = attr_bool(root, "rowselectors", xg.RowSelectorPane.Visible)
            ' grid_varh is the opposite of fixedheight. Passing Not grid_varh as the default
            ' leaves it unchanged when the attribute is missing.
            grid_varh = Not attr_bool(root, "fixedheight", Not grid_varh)
            ' Unlike the settings above, these default to False when the layout lacks them.
            totals = attr_bool(root, "totals")
            showfilter = attr_bool(root, "filter")
            groupcalsTxtRow = attr_bool(root, "groupcalstxtrow")
            groupcalsText = root.GetAttribute("groupcalstext")
            groupcalsShowWhenCollapsed = attr_bool(root, "showwhencollapsed")
            cellhighlight_onlyshow = attr_bool(root, "highlightonly")

            ' Columns: their looks, then their places, then the sorting.
            Dim placed As New SortedList(Of Integer, Column)
            Dim sorted As New SortedList(Of Integer, Column)
            ' Sorting is rebuilt from scratch below, so any sort the grid had before is dropped.
            xg.SortedColumns.Clear()
            For Each e As XmlElement In root.SelectNodes("column")
                Dim col As Column = xg.Columns(e.GetAttribute("field"))
                ' Saved columns the grid no longer has are skipped. Grid columns absent from the
                ' layout keep their settings and are not placed by the loop below.
                If col Is Nothing Then Continue For
                col.Title = e.GetAttribute("title")
                col.Visible = attr_bool(e, "visible", True)
                col.Fixed = attr_bool(e, "fixed")
                col.FormatSpecifier = e.GetAttribute("format")
                col.HorizontalAlignment = CType([Enum].Parse(GetType(HorizontalAlignment), e.GetAttribute("align")), HorizontalAlignment)
                If apply_colwidths Then col.Width = CInt(e.GetAttribute("width"))
                ' The key orders by saved place first, then by current column index. For example,
                ' saved place 2 with column index 5 gives 2005, so two columns saved at the same
                ' place do not overwrite each other.
                placed(CInt(e.GetAttribute("index")) * 1000 + col.Index) = col
                If e.GetAttribute("sort") <> SortDirection.None.ToString Then sorted(CInt(e.GetAttribute("sortindex"))) = col
            Next
            Dim k As Integer = 0
            ' Reading the sorted keys in order gives the placed columns consecutive visible places
            ' 0, 1, 2 and so on.
            For Each col As Column In placed.Values
                col.VisibleIndex = k
                k += 1
            Next
            ' Columns are added in their saved sort order (sortindex).
            For Each col As Column In sorted.Values
                ' The second argument is ascending unless the layout marks this field as
                ' Descending. Apostrophes are removed from the name so that it fits inside the
                ' quoted XPath literal.
                xg.SortedColumns.Add(col, root.SelectSingleNode("column[@field='" & col.FieldName.Replace("'", "") & "' and @sort='Descending']") Is Nothing)
            Next

            ' Groupings on columns the grid no longer has are dropped.
            xg.GroupTemplates.Clear()
            For Each e As XmlElement In root.SelectNodes("group")
                If xg.Columns(e.GetAttribute("by")) IsNot Nothing Then
                    Dim g As New Group
                    g.GroupBy = e.GetAttribute("by")
                    xg.GroupTemplates.Add(g)
                End If
            Next

            ' The caller's group calculations are always replaced, and are left empty when the
            ' layout has none.
            groupcals = New Collection
            For Each e As XmlElement In root.SelectNodes("groupcalc")
                Dim gc As New GroupCalc
                gc.colname = e.GetAttribute("col")
                gc.statistic = CInt(e.GetAttribute("stat"))
                groupcals.Add(gc)
            Next

            Dim hl As XmlNodeList = root.SelectNodes("highlight")
            ' With no highlight elements the result is Nothing, for which GridHighlightCells
            ' colours nothing and returns 0.
            cellhighlights = If(hl.Count = 0, Nothing, New Collection)
            For Each e As XmlElement In hl
                Dim h As New CellHighlight
                h.colname = e.GetAttribute("col")
                h.op = e.GetAttribute("op")
                h.value = e.GetAttribute("value")
                h.backcolor = ColorTranslator.FromHtml(e.GetAttribute("back"))
                h.forecolor = ColorTranslator.FromHtml(e.GetAttribute("fore"))
                cellhighlights.Add(h)
            Next
            Dim ce As XmlElement = CType(root.SelectSingleNode("caption"), XmlElement)
            If ce IsNot Nothing Then
                Dim cap As TextRow = grid_get_caption_row(xg)
                ' A new caption row is named so grid_get_caption_row finds it, cannot become the
                ' current row, and goes above every other fixed header row.
                If cap Is Nothing Then
                    cap = New TextRow()
                    cap.AccessibleName = GridHeaderFooterRows.GridHeading.ToString
                    cap.CanBeCurrent = False
                    xg.FixedHeaderRows.Insert(0, cap)
                End If
                cap.Text = ce.GetAttribute("text")
                cap.Font = CType(New FontConverter().ConvertFromInvariantString(ce.GetAttribute("font")), Font)
                cap.ForeColor = ColorTranslator.FromHtml(ce.GetAttribute("fore"))
                cap.BackColor = ColorTranslator.FromHtml(ce.GetAttribute("back"))
                cap.HorizontalAlignment = CType([Enum].Parse(GetType(HorizontalAlignment), ce.GetAttribute("align")), HorizontalAlignment)
            End If
        Catch ex As Exception
            ' An error partway through leaves the settings applied up to that point in place.
            err_msg_simple("grid_set_state_net", ex.Message, "")
        End Try
    End Sub

End Module
