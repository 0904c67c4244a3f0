Option Explicit On
''' <summary>Tools > Generate Text: one line of text a selected object of the object list (f),
''' from a template in which $1 stands for the schema and $2 for the object name.</summary>
Friend Class dbasource
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The calling form must set f and db before the form loads, because dbasource_Load reads both
    ''' at once.
    ''' </summary>
    Public f As AQT.dbatab
    Public db As AQTDatabase

    Private Sub dbasource_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim drow As Xceed.Grid.DataRow
        Dim schema, name As String
        Dim has_schemas As Boolean = f.MiddleGridHasSchemas()
        Dim i As Integer

        ' dbasource_text keeps the template between openings, since comgen_Click stores the edited
        ' template back into it. When it is still empty, the default "$1.$2" is used.
        If dbasource_text = "" Then dbasource_text = "$1.$2"
        txttemplate.Text = dbasource_text
        Me.Text = Me.Text & " - " & db.Name
        lstobj.Items.Clear()
        ' Only visible rows are listed, so filtering the grid limits the choices. The grid's
        ' current row starts out checked.
        For Each drow In f.getxgtab.DataRows
            If drow.Visible Then
                ' A grid listing several schemas has the schema first; otherwise the schema is the one shown.
                If has_schemas Then
                    schema = Trim(CStr(drow.Cells(0).Value))
                    name = Trim(CStr(drow.Cells(1).Value))
                Else
                    schema = f.creator
                    name = Trim(CStr(drow.Cells(0).Value))
                End If
                ' The name goes in first and the schema second, which is why comgen_Click puts s2
                ' in place of $1 and s1 in place of $2.
                i = lstobj.Items.Add(New twovals(name, schema))
                lstobj.SetItemChecked(i, drow.IsCurrent)
            End If
        Next
    End Sub

    Private Sub comgen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comgen.Click
        Dim sb As New System.Text.StringBuilder
        Dim obj As twovals
        dbasource_text = txttemplate.Text
        For Each obj In lstobj.CheckedItems
            ' Template "$1.$2" with schema "HR" and name "EMP" gives the line "HR.EMP". Each
            ' checked item adds one line, and no checked items gives empty output.
            sb.Append(Replace(Replace(dbasource_text, "$1", obj.s2), "$2", obj.s1)).Append(vbCrLf)
        Next
        txtout.Text = sb.ToString
    End Sub

    Private Sub comselall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comselall.Click
        Dim i As Integer
        For i = 0 To lstobj.Items.Count - 1
            lstobj.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub comcopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcopy.Click
        ' Clipboard.SetText rejects an empty string, so nothing is copied before any text has been
        ' generated.
        If txtout.Text <> "" Then Clipboard.SetText(txtout.Text)
    End Sub

    Private Sub comclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclose.Click
        Me.Close()
    End Sub
End Class
