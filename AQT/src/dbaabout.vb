' An About dialog that shows the application title, its version with 32- or 64-bit mode, the
' executable path and that file's last-write date. Its buttons open the system information tool or
' the license and registration dialogs, or close the form. Loading runs under On Error Resume
' Next, so a failing step is skipped and the next one still runs. One Graphics object is made
' during load, used for the background image and DPI, then disposed.
Option Strict Off
Option Explicit On
Friend Class dbaabout
	Inherits System.Windows.Forms.Form

	Const READ_CONTROL As Integer = &H20000
	Const KEY_QUERY_VALUE As Short = &H1S
	Const KEY_SET_VALUE As Short = &H2S
	Const KEY_CREATE_SUB_KEY As Short = &H4S
	Const KEY_ENUMERATE_SUB_KEYS As Short = &H8S
	Const KEY_NOTIFY As Short = &H10S
	Const KEY_CREATE_LINK As Short = &H20S
	Const KEY_ALL_ACCESS As Double = &H2003F

	' Reg Key ROOT Types...
	Const HKEY_LOCAL_MACHINE As Integer = &H80000002
	Const ERROR_SUCCESS As Short = 0S
	Const REG_SZ As Short = 1S 'Unicode nul terminated string
	Const REG_DWORD As Short = 4S '32-bit number

	Const gREGKEYSYSINFOLOC As String = "SOFTWARE\Microsoft\Shared Tools Location"
	Const gREGVALSYSINFOLOC As String = "MSINFO"
	Const gREGKEYSYSINFO As String = "SOFTWARE\Microsoft\Shared Tools\MSINFO"
	Const gREGVALSYSINFO As String = "PATH"


    Private Sub cmdSysInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSysInfo.Click
        StartSysInfo()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub comlic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comlic.Click
        dbalic.ShowDialog()
    End Sub

    Private Sub comreg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comreg.Click
        dbareg.ShowDialog()
    End Sub

    Private Sub dbaabout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' If a step fails, such as reading file info, that label stays unset and loading
        ' continues.
        On Error Resume Next

        Dim file As String
        Dim gfx As Object

        Call initialise_form(Me, False)

        Me.Text = "About " & My.Application.Info.Title

        lblversion.Text = AQT_Version()
        ' IIf evaluates both branches; on a 64-bit process the label ends with " (64-bit)".
        lblversion.Text = lblversion.Text & " (" & IIf(is_64bit_mode(), "64", "32") & "-bit)"


        lblTitle.Text = My.Application.Info.Title

        file = System.Windows.Forms.Application.ExecutablePath

        lblfile.Text = file

        ' The format gives a two-digit day, an abbreviated month name and a four-digit year.
        lbldate.Text = My.Computer.FileSystem.GetFileInfo(file).LastWriteTime.ToString("dd-MMM-yyyy")

        Label4.Visible = oem_mode

        On Error Resume Next

        Me.BackgroundImageLayout = ImageLayout.Stretch

        ' The object is late bound, which Option Strict Off allows.
        gfx = Me.CreateGraphics()

        Me.BackgroundImage = Image.FromFile(GetBackgroundImage(gfx))

        If philc Then Me.Text = "DPI=" & GetDPI(gfx)

        ' The check covers a failed CreateGraphics, which Resume Next would skip past.
        If gfx IsNot Nothing Then gfx.Dispose()

    End Sub


    'Starts the system information application
    Public Sub StartSysInfo()

        ' Any failure to start the process is reported by message instead of raised.
        Try
            System.Diagnostics.Process.Start("MSINFO32.EXE")
        Catch ex As Exception
            MsgBox("Cannot locate System Information", MsgBoxStyle.OkOnly)
        End Try

    End Sub

End Class
