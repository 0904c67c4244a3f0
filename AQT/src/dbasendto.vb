' Edits ten rows of file-type definitions (description, file type, default flag and program),
' loaded from the shared sendto array, whose entries 1 to 10 map to rows 0 to 9. On load, one
' shared handler per control kind is attached to every row, and each handler recovers its row
' number from the sender's Tag. OK checks the rows, joins them into one semicolon-separated
' string, saves it under Options/FileTypes, passes it to sendto_build and calls build_sendto on
' every open form named dbadata. Default boxes behave as a single choice, and each is enabled only
' while its row has both a description and a file type.
Partial Friend Class dbasendto
	Inherits System.Windows.Forms.Form
    Private Sub chkdef_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        ' Val turns a non-numeric Tag into 0, so a control without a numeric Tag would act on row
        ' 0.
        Dim index As Short = Val(eventSender.tag)

        ' Clearing happens only when a box is checked, so unchecking can leave no default at all;
        ' the clears re-enter this handler but stop there because those boxes end up unchecked.
        If chkdef(index).CheckState = System.Windows.Forms.CheckState.Checked Then
            Dim i As Short
            For i = 0 To 9
                If index <> i Then chkdef(i).CheckState = System.Windows.Forms.CheckState.Unchecked
            Next
        End If
    End Sub
    Private Sub comcan_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles comcan.Click
        Me.Close()
    End Sub
    Private Sub comok_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles comok.Click
        Dim i As Short
        ' Rows with a description but no file type block the save, and focus moves to the missing
        ' field.
        For i = 0 To 9
            If Trim(txtdesc(i).Text) <> "" And Trim(txtftype(i).Text) = "" Then
                txtftype(i).Focus()
                MsgBox("A File Type must be entered")
                Exit Sub
            End If
        Next
        ' From here on, a runtime error skips to the next statement, so saving, rebuilding and
        ' closing still run.
        On Error Resume Next
        Dim tmp As String
        tmp = ""
        For i = 0 To 9
            ' Each kept row becomes "description,type[+],program;" with "+" marking the default;
            ' for example Text, txt, checked and no program give "Text,txt+,;".
            If Trim(txtdesc(i).Text) <> "" And (Trim(txtftype(i).Text) <> "" Or Trim(txtprog(i).Text) <> "") Then tmp = tmp & Trim(txtdesc(i).Text) & "," & Trim(txtftype(i).Text) & IIf(chkdef(i).CheckState = System.Windows.Forms.CheckState.Checked, "+", "") & "," & Trim(txtprog(i).Text) & ";"
        Next
        ' The same string goes to both the setting and sendto_build, so the saved and in-memory
        ' lists are built from one source.
        Save_Setting("Options", "FileTypes", tmp, False, False, False)

        sendto_build(tmp)
        Dim dba As dbadata
        ' Open forms are matched by Name, so every open dbadata window is refreshed.
        For i = 0 To My.Application.OpenForms.Count - 1
            If My.Application.OpenForms(i).Name = "dbadata" Then
                dba = My.Application.OpenForms(i)
                dba.build_sendto()
            End If
        Next
        Me.Close()
    End Sub
    Private Sub comsel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Dim index As Short = Val(eventSender.tag)
        ' Any error from the dialog jumps to errcom and leaves the text box unchanged.
        On Error GoTo errcom
        dlgOpen.Filter = "Programs (*.exe)|*.exe"
        dlgOpen.FileName = txtprog(index).Text
        dlgOpen.FilterIndex = 2
        ' The dialog result isn't checked; the text box takes whatever FileName holds afterwards,
        ' which starts as its current text.
        dlgOpen.ShowDialog()
        txtprog(index).Text = dlgOpen.FileName
        Exit Sub
errcom:
    End Sub
    Private Sub dbasendto_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
        Label4.Text = "Use this window to customize the file types you see in the View As list." & vbNewLine & _
                      "Description - your name for the file type (Text, Image)" & vbNewLine & _
                      "File Type   - the file type of the data (txt, bmp) " & vbNewLine & _
                      "Default     - whether this is used as the default viewer. Only applicable when viewing <aqtfile>LOB-files" & vbNewLine & _
                      "Program     - (optional) specify this if you wish to view the data with a particular program" & vbNewLine & _
                      "If Program is not specified, AQT will display the data using the Default program for the file type"
        Dim i As Short
        ' The loop runs 1 to 10 because sendto is indexed from 1 while the controls are indexed
        ' from 0.
        For i = 1 To 10
            AddHandler txtdesc(i - 1).TextChanged, AddressOf txtdesc_TextChanged
            AddHandler txtftype(i - 1).TextChanged, AddressOf txtftype_TextChanged
            AddHandler comsel(i - 1).Click, AddressOf comsel_Click
            AddHandler chkdef(i - 1).CheckStateChanged, AddressOf chkdef_CheckStateChanged

            txtdesc(i - 1).Text = sendto(i).descr
            txtftype(i - 1).Text = sendto(i).fType
            txtprog(i - 1).Text = sendto(i).prog
            ' The CheckStateChanged handler is already attached at this point, so if several
            ' stored entries are marked default, only the last one loaded stays checked.
            chkdef(i - 1).CheckState = IIf(sendto(i).default_Renamed, 1, 0)
            ' The stored values are tested untrimmed here, while SetEnab trims, so a
            ' whitespace-only value enables the box on load but not after editing.
            chkdef(i - 1).Enabled = Len(sendto(i).descr) > 0 And Len(sendto(i).fType) > 0
        Next i
    End Sub
    Private Sub txtdesc_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Dim index As Short = Val(eventSender.tag)
        SetEnab(index)
    End Sub
    Private Sub txtftype_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Dim index As Short = Val(eventSender.tag)
        SetEnab(index)
    End Sub
    Private Sub SetEnab(ByVal index As Short)
        Dim tmp As Boolean
        ' Whitespace-only text counts as empty; disabling the box doesn't uncheck it, so a
        ' disabled row can still carry "+" when it is saved.
        tmp = txtdesc(index).Text.Trim <> "" And txtftype(index).Text.Trim <> ""
        chkdef(index).Enabled = tmp
    End Sub
    Private Function txtdesc(ByVal index As Short) As System.Windows.Forms.TextBox
        ' The Case Else branch sends any index other than 0 to 8, including negative or too-large
        ' values, to row 9; the four lookups below work the same way.
        Select Case index
            Case 0 : txtdesc = _txtdesc_0
            Case 1 : txtdesc = _txtdesc_1
            Case 2 : txtdesc = _txtdesc_2
            Case 3 : txtdesc = _txtdesc_3
            Case 4 : txtdesc = _txtdesc_4
            Case 5 : txtdesc = _txtdesc_5
            Case 6 : txtdesc = _txtdesc_6
            Case 7 : txtdesc = _txtdesc_7
            Case 8 : txtdesc = _txtdesc_8
            Case Else : txtdesc = _txtdesc_9
        End Select
    End Function
    Private Function txtftype(ByVal index As Short) As System.Windows.Forms.TextBox
        Select Case index
            Case 0 : txtftype = _txtftype_0
            Case 1 : txtftype = _txtftype_1
            Case 2 : txtftype = _txtftype_2
            Case 3 : txtftype = _txtftype_3
            Case 4 : txtftype = _txtftype_4
            Case 5 : txtftype = _txtftype_5
            Case 6 : txtftype = _txtftype_6
            Case 7 : txtftype = _txtftype_7
            Case 8 : txtftype = _txtftype_8
            Case Else : txtftype = _txtftype_9
        End Select
    End Function
    Private Function txtprog(ByVal index As Short) As System.Windows.Forms.TextBox
        Select Case index
            Case 0 : txtprog = _txtprog_0
            Case 1 : txtprog = _txtprog_1
            Case 2 : txtprog = _txtprog_2
            Case 3 : txtprog = _txtprog_3
            Case 4 : txtprog = _txtprog_4
            Case 5 : txtprog = _txtprog_5
            Case 6 : txtprog = _txtprog_6
            Case 7 : txtprog = _txtprog_7
            Case 8 : txtprog = _txtprog_8
            Case Else : txtprog = _txtprog_9
        End Select
    End Function
    Private Function chkdef(ByVal index As Short) As System.Windows.Forms.CheckBox
        Select Case index
            Case 0 : chkdef = _chkdef_0
            Case 1 : chkdef = _chkdef_1
            Case 2 : chkdef = _chkdef_2
            Case 3 : chkdef = _chkdef_3
            Case 4 : chkdef = _chkdef_4
            Case 5 : chkdef = _chkdef_5
            Case 6 : chkdef = _chkdef_6
            Case 7 : chkdef = _chkdef_7
            Case 8 : chkdef = _chkdef_8
            Case Else : chkdef = _chkdef_9
        End Select
    End Function
    Private Function comsel(ByVal index As Short) As System.Windows.Forms.Button
        Select Case index
            Case 0 : comsel = _comsel_0
            Case 1 : comsel = _comsel_1
            Case 2 : comsel = _comsel_2
            Case 3 : comsel = _comsel_3
            Case 4 : comsel = _comsel_4
            Case 5 : comsel = _comsel_5
            Case 6 : comsel = _comsel_6
            Case 7 : comsel = _comsel_7
            Case 8 : comsel = _comsel_8
            Case Else : comsel = _comsel_9
        End Select
    End Function
End Class
