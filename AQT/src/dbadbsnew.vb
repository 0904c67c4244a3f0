Option Explicit On
''' <summary>New Database: adds an ODBC data source for a chosen driver (the driver's own setup asks
''' for anything more where it has one). The callers look for the new name in the data source list
''' afterwards.</summary>
Friend Class dbadbsnew
    Inherits System.Windows.Forms.Form

    Private Sub dbadbsnew_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
        Dim driver_obj As aqtdbinterface.aqtdb_Driver
        If Not Me.Visible Then Exit Sub
        lstdrivers.Items.Clear()
        For Each driver_obj In dbenv.GetDrivers
            lstdrivers.Items.Add(driver_obj.DriverName)
        Next
        If lstdrivers.Items.Count > 0 Then lstdrivers.SelectedIndex = 0
        txtdsn.Text = ""
        txtattr.Text = ""
    End Sub

    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        Dim driver As String = CStr(lstdrivers.SelectedItem)
        Dim attr As String
        Dim request As Short
        If driver = "" Or Trim(txtdsn.Text) = "" Then
            MsgBox("Select a driver and enter a name for the new database", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The attributes are "key=value" pairs, one a line or separated by ";", passed on NUL-separated.
        attr = "DSN=" & Trim(txtdsn.Text) & vbNullChar
        For Each pair As String In Split(Replace(Replace(txtattr.Text, vbCrLf, ";"), vbLf, ";"), ";")
            If Trim(pair) <> "" Then attr = attr & Trim(pair) & vbNullChar
        Next
        attr = attr & vbNullChar
        If optsys.Checked Then request = ODBC.ODBC_ADD_SYS_DSN Else request = ODBC.ODBC_ADD_DSN
        If ODBC.SQLConfigDataSource(Me.Handle, request, driver, attr) = 0 Then
            MsgBox("Unable to create data source " & Trim(txtdsn.Text), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub
End Class
