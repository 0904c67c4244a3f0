Option Explicit On
''' <summary>The values of a query's parameters (parms_desc, parms_value... 1 to numparms), asked
''' for before the SQL or a batch query runs. A parameter with a dropdown gets the list its SELECT
''' gives (with an id parameter, the second column is the id), or a file to pick when the dropdown
''' is "file". parms_done is "c" when cancelled.</summary>
Friend Class dbaparms
    Inherits System.Windows.Forms.Form

    Public db As AQTDatabase
    Public called_from_dosql As Boolean

    Private valctl() As Control

    Private Sub load_parms()
        Dim k As Integer
        Dim y As Integer = 4
        Dim lbl As Label
        Dim cmb As ComboBox
        Dim txt As TextBox
        Dim btn As Button
        Dim desc As String
        Dim dd As String

        parms_done = ""
        pnlparms.Controls.Clear()
        ReDim valctl(numparms)
        For k = 1 To numparms
            desc = parms_desc(k)
            If desc = "" Then desc = "Parameter " & k
            If called_from_dosql And parms_type(k) <> "" Then desc = desc & " (" & parms_type(k) & ")"
            ' Dropdowns come with the parameters of a batch query only.
            dd = If(called_from_dosql, "", parms_dropdown(k))
            lbl = New Label
            lbl.AutoSize = False
            lbl.Text = desc
            lbl.SetBounds(4, y + 3, 200, 20)
            pnlparms.Controls.Add(lbl)

            If parms_type(k) = "pwd" And Not called_from_dosql Then
                txt = New TextBox
                txt.PasswordChar = "*"c
                txt.Text = parms_value(k)
                valctl(k) = txt
            Else
                cmb = New ComboBox
                cmb.DropDownStyle = ComboBoxStyle.DropDown
                If dd <> "" And LCase(dd) <> "file" Then
                    get_data_cmb(db, opt.maxrows(db), cmb, dd, Nothing, ToolStripStatusLabel1, True, Nothing, parms_idparms(k) <> "")
                End If
                cmb.Text = parms_value(k)
                valctl(k) = cmb
            End If
            valctl(k).SetBounds(208, y, 280, 21)
            valctl(k).Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            pnlparms.Controls.Add(valctl(k))

            If LCase(dd) = "file" Then
                btn = New Button
                btn.Text = "..."
                btn.Tag = k
                btn.SetBounds(492, y, 28, 21)
                btn.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                AddHandler btn.Click, AddressOf combrowse_Click
                pnlparms.Controls.Add(btn)
            End If
            y = y + 28
        Next
    End Sub

    Private Sub combrowse_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim k As Integer = CInt(CType(sender, Button).Tag)
        Dim filter As String = parms_filetype(k)
        If filter = "" Then filter = "All Files (*.*)|*.*"
        Dim f As String = get_open_file_name(valctl(k).Text, filter, 1, parms_desc(k), Nothing, parms_filedir(k))
        If f <> "" Then valctl(k).Text = f
    End Sub

    Private Sub dbaparms_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then load_parms()
    End Sub

    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        Dim k As Integer
        For k = 1 To numparms
            parms_value(k) = valctl(k).Text
            parms_idparmvalue(k) = ""
            If TypeOf valctl(k) Is ComboBox Then
                ' An item of a two-column list carries the id parameter's value.
                Dim it As Object = CType(valctl(k), ComboBox).SelectedItem
                If TypeOf it Is twovals AndAlso CType(it, twovals).s1 = parms_value(k) Then
                    parms_idparmvalue(k) = CType(it, twovals).s2
                End If
            End If
        Next
        parms_done = "y"
        Me.Close()
    End Sub

    Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub

    Private Sub dbaparms_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closed any way but OK counts as cancelled.
        If parms_done <> "y" Then parms_done = "c"
    End Sub
End Class
