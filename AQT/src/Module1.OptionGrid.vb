Partial Module Module1

    '-- The option rows of the load and compare windows, the key lists and the shared values of the
    '-- small dialogs (column names of an export, the key of a table).

    '--Whether a connection may run updates and other changes (AQTDatabase.allow_update and
    '--allow_other); any value but yes_ restricts it, no_ (2) refuses.
    Public Enum updateoptions As Integer
        yes_ = 0
        prompt = 1
        no_ = 2
    End Enum

    '--Adds one option row to an options grid: the label in column 0, the value in column 1 and the
    '--number in the row's Tag, which the window's Select Case reads back. coltype "c" gives a
    '--check box (the value read back is True or False), "d" a drop-down of vals.
    Public Sub LoadOptionGridOne(ByVal xg As Xceed.Grid.GridControl, ByVal label As String, ByVal val As Object, ByVal tag As Short,
                                 Optional ByVal coltype As String = "", Optional ByVal vals As Collection = Nothing)
        Dim dr As Xceed.Grid.DataRow = xg.DataRows.AddNew
        dr.Cells(0).Value = label
        Select Case coltype
            Case "c"
                dr.Cells(1).CellEditorManager = New Xceed.Grid.Editors.CheckBoxEditor
                dr.Cells(1).Value = is_yes(val)
            Case "d"
                Dim cmb As New Xceed.Editors.WinComboBox
                If vals IsNot Nothing Then
                    For Each v As Object In vals
                        cmb.Items.Add(v)
                    Next
                End If
                dr.Cells(1).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(cmb)
                dr.Cells(1).Value = val
            Case Else
                dr.Cells(1).Value = IIf(val Is Nothing, "", CStr(val))
        End Select
        dr.Tag = tag
        dr.EndEdit()
    End Sub

    '--The key columns held in slot indexentry of the key arrays, as "col1,col2" (pk_splitcols
    '--reads it back).
    Public Function pk_setcols(ByVal indexentry As Short) As String
        Dim s As String = ""
        For j As Short = 1 To indnum(indexentry)
            s = concat(s, indname(indexentry, j), ",")
        Next
        Return s
    End Function

End Module
