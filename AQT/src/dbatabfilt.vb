' Edits a table display filter held in the shared string dbatabfilt_value, which is encoded as an
' optional "#" (all cells), then an optional "-" (not), then a mode character ".", "+" or "*",
' then the text. Load decodes that string into the controls, OK re-encodes them, and Cancel closes
' without changing it.
Option Strict Off
Option Explicit On
Friend Class dbatabfilt
    Inherits System.Windows.Forms.Form
    Public dbatabfilt_title As String

    Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub


    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        Dim spec As String
        ' With no text, the mode prefix is dropped whatever option is chosen, though the "-" and
        ' "#" flags can still be added.
        If optmode0.Checked Or txtfilt.Text = "" Then
            spec = ""
        ElseIf optmode1.Checked Then
            spec = "."
        ElseIf optmode2.Checked Then
            spec = "+"
        Else
            spec = "*"
        End If
        dbatabfilt_value = spec & txtfilt.Text
        ' "-" goes on before "#" so that "#" ends up first, e.g. all cells, not, mode 2 and "abc"
        ' give "#-+abc", matching the order Load strips them.
        If chknot.Checked Then dbatabfilt_value = "-" & dbatabfilt_value
        If chkallcells.Checked Then dbatabfilt_value = "#" & dbatabfilt_value
        Me.Close()
    End Sub

    Private Sub dbatabfilt_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_handler
        Dim bf As String ' temp for bit of filter spec
        initialise_form(Me, False)
        ' Add quotes if title contains a space
        If InStr(dbatabfilt_title, " ") > 0 Then dbatabfilt_title = """" & dbatabfilt_title & """"
        Label1.Text = "The display of " & dbatabfilt_title & " will be restricted to entries containing this text."
        bf = dbatabfilt_value
        ' Flags are stripped in the same order they sit in the string, so "#" must be checked
        ' before "-".
        If Strings.Left(bf, 1) = "#" Then
            chkallcells.Checked = True
            bf = Mid(bf, 2)
        End If
        If Strings.Left(bf, 1) = "-" Then
            chknot.Checked = True
            bf = Mid(bf, 2)
        End If
        Select Case Strings.Left(bf, 1)
            Case "."
                optmode1.Checked = True
                bf = Mid(bf, 2)
            Case "+"
                optmode2.Checked = True
                bf = Mid(bf, 2)
            Case "*"
                optmode3.Checked = True
                bf = Mid(bf, 2)
            ' Without a known mode character the whole remainder is kept as the filter text.
            Case Else
                optmode0.Checked = True
        End Select
        txtfilt.Text = bf
        Exit Sub
err_handler: err_msg_simple("Form_Load", Err.Description, "")
    End Sub

End Class
