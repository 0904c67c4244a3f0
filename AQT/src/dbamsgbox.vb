''' <summary>
''' The window msg_box shows a long text in: a message, a plan, a file's contents. The text can be
''' copied, saved, sent to a SQL window, wrapped, shown on one line, in hex or as indented XML.
''' </summary>
Partial Friend Class dbamsgbox

    ''' <summary>
    ''' The text as given. show_text always starts again from it, so the view options never change
    ''' it, and both the title's character count and Copy to SQL use it.
    ''' </summary>
    Public displaytext As String = ""
    ''' <summary>
    ''' The name Save offers first.
    ''' </summary>
    Public fname As String = ""
    ''' <summary>
    ''' Passed to the SQL window by Copy to SQL.
    ''' </summary>
    Public db As AQTDatabase
    Public cannot_copy As Boolean
    ''' <summary>
    ''' Set by the caller to keep a font it chose, such as set_mono's, instead of the saved
    ''' message-box font.
    ''' </summary>
    Public fontSet As Boolean
    Public ShowXML As Boolean
    Public view_hex As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub set_mono()
        txtmsg.Font = New Font(FontFamily.GenericMonospace, txtmsg.Font.Size)
    End Sub

    Private Sub dbamsgbox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The saved font is used only when its name isn't empty and its size is above 0.
        If Not fontSet And msgbox_fontname <> "" And msgbox_fontsize > 0 Then
            txtmsg.Font = New Font(msgbox_fontname, msgbox_fontsize)
        End If
        menwrapt.Checked = dbamsgwrap
        menhex.Checked = view_hex
        menxml.Checked = ShowXML
        If msgboxshowlen Then Text = Text & " (" & format_word("character", Len(displaytext), True) & ")"
        show_text()
    End Sub

    '--The text as the buttons ask for it.
    Private Sub show_text()
        ' XML indentation runs first, then clean_text, then hex or NUL marking, so the hex view
        ' shows the indented, cleaned text. Text that doesn't parse as XML is left as it was.
        Dim t As String = displaytext
        If menxml.Checked Then
            Try
                t = System.Xml.Linq.XDocument.Parse(t).ToString()
            Catch ex As Exception
            End Try
        End If
        If mencr.Checked Then t = clean_text(t, 0)
        If menhex.Checked Then
            Dim sb As New System.Text.StringBuilder
            ' Takes 16 characters per line: 40 characters give lines starting at 1, 17 and 33, and
            ' the last holds 8.
            For i As Integer = 1 To Len(t) Step 16
                sb.Append(StringToHex(Mid(t, i, 16), 0, True, False)).Append(vbCrLf)
            Next
            t = sb.ToString
        ElseIf InStr(t, Chr(0)) > 0 Then
            t = Replace(t, Chr(0), "^")
        End If
        txtmsg.WordWrap = menwrapt.Checked
        txtmsg.Text = t
        txtmsg.SelectionStart = 0
        txtmsg.SelectionLength = 0
    End Sub

    Private Sub menopt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menhex.Click, menxml.Click, mencr.Click, menwrapt.Click
        ' dbamsgwrap carries the wrap choice over to later message boxes.
        dbamsgwrap = menwrapt.Checked
        show_text()
    End Sub

    Private Sub mencopyt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mencopyt.Click
        ' Copies the selection when there is one, otherwise all the shown text.
        clipboard_copy(IIf(txtmsg.SelectionLength > 0, txtmsg.SelectedText, txtmsg.Text))
    End Sub

    Private Sub mencopysql_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mencopysql.Click
        Dim sqlform As dbasql = dbamdi.getsqlform(False, True)
        ' When check_file_save returns True, the method stops before the SQL window's text is
        ' replaced.
        If sqlform.check_file_save() Then Exit Sub
        sqlform.setvars(displaytext, db, "", "", "", "", "", False, True, True, 0, False, True)
        sqlform.Show()
        Close()
    End Sub

    Private Sub mensave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mensave.Click
        Dim f As String = get_save_file_name(fname, "Text Files (*.txt)|*.txt|All Files (*.*)|*.*", 1, "Save Text", "", True)
        If f = "" Then Exit Sub
        ' Saves the text as shown, in hex or indented, unlike Copy to SQL, which sends
        ' displaytext.
        Dim msg As String = save_file(f, txtmsg.Text)
        If msg <> "" Then MsgBox(msg, MsgBoxStyle.Exclamation)
    End Sub

    '--Chooses the font of this window, kept for the next time.
    Private Sub menfont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menfont.Click
        Using dlg As New FontDialog
            dlg.Font = txtmsg.Font
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            txtmsg.Font = dlg.Font
            msgbox_fontname = dlg.Font.Name
            ' CShort rounds, so a 9.75-point font is stored as 10.
            msgbox_fontsize = CShort(dlg.Font.Size)
            Save_Setting(FONTS, "msgname", msgbox_fontname, False, False, False)
            Save_Setting(FONTS, "msgsize", CStr(msgbox_fontsize), False, False, False)
        End Using
    End Sub

    Private Sub menclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menclose.Click
        Close()
    End Sub

    '--The window is opened through its default instance; disposing it gives the next message a
    '--fresh one.
    Private Sub dbamsgbox_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

End Class
